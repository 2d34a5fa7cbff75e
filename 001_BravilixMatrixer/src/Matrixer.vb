Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO
Imports System.IO.Compression

''' <summary>
''' 【機能】
''' 思考錯誤を抑えるライブラリです。符号理論って感じ？
''' </summary>
''' <remarks></remarks>
Public Class Matrix32
   ''' <summary>
   ''' Signature shared by the Message and Progress events; both pass a MessageEventArgs whose
   ''' fields are filled in by the raising method.
   ''' </summary>
   Public Delegate Sub MatrixEventHandler(ByVal sender As Object, ByVal e As MessageEventArgs)

   ''' <summary>
   ''' Each entry is a bitmask in which bit k-1 stands for element k; FixListFastWithFile fills it
   ''' with every BaseCount-element subset in lexicographic order, and its indexes are the bit
   ''' positions of the filter rows, so a filter only fits a Big built from the same counts. Zero
   ''' marks an entry already picked.
   ''' </summary>
   Private Big() As UInt32 = New UInt32() {}
   ''' <summary>
   ''' Number of elements; with one bit per element in a UInt32 it can be at most 32.
   ''' </summary>
   Private SelectCount As Integer
   Private BaseCount As Integer
   ''' <summary>
   ''' OccerCount is the size of the smaller subsets to be covered, MatchCount how many of their
   ''' elements a picked subset must share to cover one; when the two are equal a plain subset test
   ''' is used instead of a bit count.
   ''' </summary>
   Private OccerCount As Integer
   Private MatchCount As Integer

   Public Event Message As MatrixEventHandler
   Public Event Progress As MatrixEventHandler

   ''' <summary>
   ''' Only stores the counts; no array is built until CreateMatrixBitArray or FixListFastWithFile
   ''' runs.
   ''' </summary>
   Public Sub New(ByVal SelectCount As Integer, ByVal BaseCount As Integer, ByVal OccerCount As Integer, ByVal MatchCount As Integer)
      Me.SelectCount = SelectCount
      Me.BaseCount = BaseCount
      Me.OccerCount = OccerCount
      Me.MatchCount = MatchCount
   End Sub

   ''' <summary>
   ''' フィルターファイルと解析結果ファイルの型（BitArray、List(Of UInt32)）だけを通し、ほかの型があれば読み込みを止める
   ''' </summary>
   Private Class MatrixFileBinder
      Inherits System.Runtime.Serialization.SerializationBinder
      ''' <summary>
      ''' Only the type name is compared and the assembly name is ignored; any name other than the
      ''' two exact full names stops deserialization with an exception.
      ''' </summary>
      Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
         If typeName = GetType(BitArray).FullName Then Return GetType(BitArray)
         If typeName = GetType(List(Of UInt32)).FullName Then Return GetType(List(Of UInt32))
         Throw New System.Runtime.Serialization.SerializationException("不正なファイル形式です。")
      End Function
   End Class

   ''' <summary>
   ''' バイナリファイルから読み込む
   ''' </summary>
   ''' <param name="path"></param>
   ''' <remarks></remarks>
   Public Function LoadFromBinaryFile(ByVal path As String) As Object
      ' A missing file ends in the exception below, which FixListFastWithFile catches and reports
      ' through Message.
      If My.Computer.FileSystem.FileExists(path) Then
         Dim MyEventArgs As New MessageEventArgs
         Dim obj As Object
         MyEventArgs.Message = "ファイル読み込み中…"
         RaiseEvent Message(Me, MyEventArgs)
         Using fs As New System.IO.FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim bf As New BinaryFormatter
            bf.Binder = New MatrixFileBinder()
            ' Reading mirrors SaveToBinaryFile: the file is gunzipped first, then deserialized
            ' through the binder.
            Using gzs As New GZipStream(fs, CompressionMode.Decompress)
               obj = bf.Deserialize(gzs)
            End Using
         End Using
         MyEventArgs.Message = "読み込みました。"
         RaiseEvent [Message](Me, MyEventArgs)
         Return obj
      Else
         Throw New Exception("該当するMatrixFilterがありません。MatrixFilterを入手してから再度実行してください。")
      End If
   End Function

   ''' <summary>
   ''' バイナリファイルに保存する
   ''' </summary>
   ''' <param name="obj">オブジェクト</param>
   ''' <param name="path">ファイルのパス</param>
   ''' <remarks></remarks>
   Public Sub SaveToBinaryFile(ByVal obj As Object, ByVal path As String)
      'ファイルに書き込むためのFileStreamを開く
      Using fs As New System.IO.FileStream(path, System.IO.FileMode.Create, _
          System.IO.FileAccess.Write)
         'BinaryFormatterオブジェクトを作成
         Dim bf As New BinaryFormatter()
         'シリアル化を圧縮する（書庫にする）ためのGZipStreamを追加する
         Using gzipStrm As New System.IO.Compression.GZipStream(fs, _
             System.IO.Compression.CompressionMode.Compress)
            '再構成できるようにシリアル化する
            bf.Serialize(gzipStrm, obj)
         End Using
      End Using
      'イベント発生
      Dim MyEventArgs As New MessageEventArgs
      ' Raised only after both Using blocks have closed, gzip before fs, so listeners hear of the
      ' save once the file is complete; FileMode.Create replaces any file already at path.
      MyEventArgs.Message = "ファイルを保存しました。"
      RaiseEvent Message(Me, MyEventArgs)
   End Sub

   ''' <summary>
   ''' ファイルを読み込みながらフィルタリング（おそらく速いと思われます。メモリも略）
   ''' </summary>
   ''' <param name="path"></param>
   ''' <remarks></remarks>
   Public Sub FixListFastWithFile(ByVal path As String)
      If Me.Big Is Nothing Then Me.Big = New UInt32() {}
      ' ReDim without Preserve leaves every entry zero, which MakeBitArray needs because it adds
      ' bits onto the values already there.
      ReDim Me.Big(0 To Combination(SelectCount, BaseCount) - 1)
      Dim i, j, DeleteOccerCount As Integer
      Dim Number As UInt32
      ' Nothing gives 0 here, so the first Progress event reports Volume 0.
      Dim MaxDeleteCount As Integer = Nothing
      Dim MatchCount As Integer
      Dim FixIndex As Integer
      Dim BestNum As Integer = -1
      DeleteOccerCount = 0
      FixIndex = 0
      Dim MyEventArgs As New MessageEventArgs
      MyEventArgs.Message = "フィルターリング中…"
      RaiseEvent [Message](Me, MyEventArgs)
      ' Fills Big with all BaseCount-subsets of 1..SelectCount; e.g. for 4 and 2: 0011, 0101,
      ' 1001, 0110, 1010, 1100.
      MakeBitArray(Me.Big, 1, SelectCount, BaseCount)
      Dim MatrixFilter() As BitArray
      ' The file is expected to hold the BitArray() from CreateMatrixBitArray made with the same
      ' counts; a missing file or a rejected type is reported through Message and the method
      ' returns without picking anything.
      Try
         MatrixFilter = CType(LoadFromBinaryFile(path), BitArray())
      Catch ex As Exception
         MyEventArgs.Message = ex.Message
         RaiseEvent [Message](Me, MyEventArgs)
         Exit Sub
      End Try
      ' Each pass takes the entry at FixIndex, reports it through Progress with Volume set to how
      ' many filter rows it was found to cover (0 for the fixed blocks), and zeroes it so it
      ' cannot be picked again.
      Do
         Number = Me.Big(FixIndex)
         Me.Big(FixIndex) = 0
         DeleteOccerCount += 1
         MyEventArgs.Number = Number
         MyEventArgs.Volume = MaxDeleteCount
         RaiseEvent [Progress](Me, MyEventArgs)

         ' Fixed phase first: while another disjoint block of BaseCount elements still fits, the
         ' next pick is that block; e.g. SelectCount 7, BaseCount 3: after {1,2,3} at index 0,
         ' 7-3=4 is at least 3, so the next is C(7,3)-C(4,3)=35-4=31, the index of {4,5,6}; after
         ' that 7-6=1 is below 3 and the greedy phase begins.
         If SelectCount - (BaseCount * DeleteOccerCount) < BaseCount Then
            ' Rows whose bit FixIndex is set are covered by the pick just made and are dropped by
            ' setting them to Nothing; Nothing rows are skipped from then on.
            For j = 0 To MatrixFilter.Length - 1
               If Not MatrixFilter(j) Is Nothing Then
                  If MatrixFilter(j).Item(FixIndex) Then MatrixFilter(j) = Nothing
               End If
            Next
            GC.Collect()
            MaxDeleteCount = 0
            BestNum = -1
            ' Greedy step: for each entry not yet picked, count the remaining rows it covers; the
            ' strict comparison keeps the lowest index on ties.
            For i = 0 To Me.Big.Length - 1
               MatchCount = 0
               If Not Me.Big(i) = 0 Then
                  For j = 0 To MatrixFilter.Length - 1
                     If Not MatrixFilter(j) Is Nothing Then
                        If MatrixFilter(j).Item(i) Then
                           MatchCount += 1
                        End If
                     End If
                  Next
                  If MaxDeleteCount < MatchCount Then
                     MaxDeleteCount = MatchCount
                     BestNum = i
                  End If
               End If
            Next

            ' BestNum stays -1 when no remaining entry covers any remaining row, which ends the
            ' loop; this also ends it at once when every row is Nothing.
            FixIndex = BestNum
         Else
            ' Index of the first subset using only elements above BaseCount*DeleteOccerCount, i.e.
            ' the next disjoint block, the same formula CreateMatrixBitArray uses.
            FixIndex = Combination(SelectCount, BaseCount) - Combination(SelectCount - (BaseCount * DeleteOccerCount), BaseCount)
            MaxDeleteCount = 0
         End If
      Loop Until FixIndex = -1
      MyEventArgs.Message = "完了"
      RaiseEvent [Message](Me, MyEventArgs)
      ' Big is released; the next call rebuilds it from the counts.
      Me.Big = Nothing
      MatrixFilter = Nothing
      MyEventArgs = Nothing
      GC.Collect()
   End Sub
#Region "マトリクスフィルター"

   ''' <summary>
   ''' マトリクス掘り進み虫あみに匹敵する失敗せんべつ法。
   ''' </summary>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public Function CreateMatrixBitArray() As BitArray()
      ' Builds the coverage table FixListFastWithFile reads: one row per OccerCount-subset not
      ' already covered by the fixed disjoint blocks, one bit per BaseCount-subset, set when that
      ' subset covers the row.
      Dim AllCount As Integer
      Dim MatchNum As Integer
      Dim DeleteCount As Integer
      Dim i As Integer
      Dim Number As UInt32
      ' DeleteList holds every BaseCount-subset and DeleteFilter every OccerCount-subset, both
      ' zeroed here and then filled in MakeBitArray order.
      Dim DeleteList() As UInt32 = New UInt32((Combination(SelectCount, BaseCount) - 1)) {}
      Dim OrBitArray As BitArray
      Dim DeleteBetArray() As BitArray
      Dim DeleteFilter() As UInt32 = New UInt32((Combination(SelectCount, OccerCount) - 1)) {}
      Dim MyFilter As BitArray()
      MakeBitArray(DeleteFilter, 1, SelectCount, OccerCount)
      MakeBitArray(DeleteList, 1, SelectCount, BaseCount)
      ' Number of disjoint blocks {1..B}, {B+1..2B}, … that fit in SelectCount elements;
      ' FixListFastWithFile picks the same blocks first.
      AllCount = SelectCount \ BaseCount
      DeleteCount = 0
      ReDim DeleteBetArray(AllCount)
      ' OrBitArray collects, per OccerCount-subset, whether any fixed block covers it.
      OrBitArray = New BitArray(DeleteFilter.Length)
      Try
         ' Every per-block BitArray is allocated before any work is done; running out of memory
         ' here drops the arrays and rethrows with a message.
         For i = 0 To DeleteBetArray.Length - 1
            DeleteBetArray(i) = New BitArray(DeleteFilter.Length)
         Next
      Catch ex As OutOfMemoryException
         DeleteBetArray = Nothing
         OrBitArray = Nothing
         DeleteList = Nothing
         DeleteFilter = Nothing
         Throw New OutOfMemoryException("時間をかけた上で申し訳ないのですが、メモリ不足で計算が出来ませんでした。", ex)
      End Try

      ' The For bound is evaluated once, so reusing AllCount inside the loop as an index does not
      ' change how many blocks are visited.
      For i = 0 To AllCount - 1
         ' Index of block i in DeleteList; e.g. SelectCount 6, BaseCount 2, i=1 gives 15-6=9, the
         ' index of {3,4}.
         AllCount = Combination(SelectCount, BaseCount) - Combination(SelectCount - (BaseCount * i), BaseCount)
         Number = DeleteList(AllCount)
         Dim x As Integer = 0
         While x < DeleteFilter.Count
            ' With OccerCount equal to MatchCount, covering means containing every element, so the
            ' subset test gives the bit count's answer without counting.
            If OccerCount = MatchCount Then
               If (Number And DeleteFilter(x)) = DeleteFilter(x) Then DeleteBetArray(i).Item(x) = True
            Else
               Dim ex As UInt32
               ' Counts the bits of the intersection by summing adjacent 1-, 2-, 4-, 8- and 16-bit
               ' fields; e.g. 1011 becomes 0110, then 0011, i.e. 3 shared elements.
               ex = Number And DeleteFilter(x)
               ex = ((ex And &HAAAAAAAA) >> 1) + (ex And &H55555555)
               ex = ((ex And &HCCCCCCCC) >> 2) + (ex And &H33333333)
               ex = ((ex And &HF0F0F0F0) >> 4) + (ex And &HF0F0F0F)
               ex = ((ex And &HFF00FF00) >> 8) + (ex And &HFF00FF)
               ex = ((ex And &HFFFF0000) >> 16) + (ex And &HFFFF)
               MatchNum = CInt(ex)
               If MatchNum >= Me.MatchCount Then DeleteBetArray(i).Item(x) = True
            End If
            x += 1
         End While
         OrBitArray = OrBitArray.Or(DeleteBetArray(i))
      Next
      DeleteBetArray = Nothing
      GC.Collect()
      For Each MyBit As Boolean In OrBitArray
         If MyBit = True Then DeleteCount += 1
      Next

      ' If the blocks already cover every OccerCount-subset, an array of DeleteList.Length + 1
      ' Nothing rows is returned; FixListFastWithFile treats Nothing rows as covered and stops
      ' after the blocks.
      If DeleteCount = OrBitArray.Length Then
         Return New BitArray(DeleteList.Length) {}
      End If

      ' One row per OccerCount-subset the blocks leave uncovered.
      ReDim MyFilter(DeleteFilter.Length - DeleteCount - 1)
      For i = 0 To MyFilter.Length - 1
         MyFilter(i) = New BitArray(DeleteList.Length)
      Next
      ' AllCount is reused here as the index into DeleteList, i.e. the bit position within every
      ' row.
      For AllCount = 0 To DeleteList.Count - 1
         Number = DeleteList(AllCount)
         Dim n As Integer = 0
         Dim m As Integer = 0
         Do While n < DeleteFilter.Count
            ' m counts covered subsets skipped so far, so n - m is the compacted row index; e.g.
            ' with OrBitArray F,T,F, n=0 goes to row 0 and n=2 to row 1.
            If OrBitArray.Item(n) Then
               m += 1
            Else
               If OccerCount = MatchCount Then
                  If (Number And DeleteFilter(n)) = DeleteFilter(n) Then MyFilter(n - m).Item(AllCount) = True
               Else
                  Dim ex As UInt32
                  ex = Number And DeleteFilter(n)
                  ex = ((ex And &HAAAAAAAA) >> 1) + (ex And &H55555555)
                  ex = ((ex And &HCCCCCCCC) >> 2) + (ex And &H33333333)
                  ex = ((ex And &HF0F0F0F0) >> 4) + (ex And &HF0F0F0F)
                  ex = ((ex And &HFF00FF00) >> 8) + (ex And &HFF00FF)
                  ex = ((ex And &HFFFF0000) >> 16) + (ex And &HFFFF)
                  MatchNum = CInt(ex)
                  If MatchNum >= Me.MatchCount Then
                     MyFilter(n - m).Item(AllCount) = True
                  End If
               End If
            End If
            n += 1
         Loop
      Next
      DeleteList = Nothing
      DeleteFilter = Nothing
      OrBitArray = Nothing
      GC.Collect()
      Return MyFilter

   End Function
#End Region

#Region "解析関数"
   ''' <summary>
   ''' 解析関数（今回は速くないけど速いマトリクスフィルター、FFとしておきます（まだ速いかわからない））
   ''' </summary>
   ''' <param name="Big">集合</param>
   ''' <param name="Small">集合</param>
   ''' <param name="AllCount">全数</param>
   ''' <param name="OccerCount">出現数</param>
   ''' <param name="MatchCount">成立数</param>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public Shared Function FixListFast(ByRef Big() As UInt32, ByRef Small() As UInt32, _
       ByVal AllCount As Integer, ByVal OccerCount As Integer, ByVal MatchCount As Integer) As List(Of UInt32)
      ' Greedy cover over the caller's arrays: Big(0) is taken first, then each round takes the
      ' nonzero Big entry covering the most nonzero Small entries until none covers any; picks and
      ' covered Small entries are set to zero in place, so zero cannot serve as a real value and
      ' Big must not be empty.
      Dim i, j, DeleteOccerCount As Integer
      Dim Number As UInt32
      Dim MaxDeleteCount As Integer
      Dim MatchNum As Integer
      Dim FixIndex As Integer
      Dim BestNum As Integer = -1
      Dim FoundList As New List(Of UInt32)
      FixIndex = 0
      ' Coverage is computed once into this Big.Length by Small.Length table and only looked up
      ' afterwards; entries for zeroed Big or Small items are never read because every lookup
      ' checks for zero first.
      Dim FoundMatrix(Big.Length - 1, Small.Length - 1) As Boolean
      Number = Big(FixIndex)
      FoundList.Add(Number)
      Big(FixIndex) = 0
      ' Small entries covered by the first pick are removed before the table is built, so they are
      ' left out of it.
      If OccerCount = MatchCount Then
         i = 0
         Do While i < Small.Count
            If Not Small(i) = 0 Then
               If (Number And Small(i)) = Small(i) Then Small(i) = 0
            End If
            i += 1
         Loop
      Else
         i = 0
         Do While i < Small.Count
            If Not Small(i) = 0 Then
               Dim ex As UInt32
               ex = Number And Small(i)
               ex = ((ex And &HAAAAAAAA) >> 1) + (ex And &H55555555)
               ex = ((ex And &HCCCCCCCC) >> 2) + (ex And &H33333333)
               ex = ((ex And &HF0F0F0F0) >> 4) + (ex And &HF0F0F0F)
               ex = ((ex And &HFF00FF00) >> 8) + (ex And &HFF00FF)
               ex = ((ex And &HFFFF0000) >> 16) + (ex And &HFFFF)
               MatchNum = CInt(ex)
               If MatchNum >= MatchCount Then Small(i) = 0
            End If
            i += 1
         Loop
      End If
      i = 0
      MaxDeleteCount = 0
      BestNum = -1
      ' Fills the table for every remaining pair and at the same time finds the first greedy pick;
      ' ties keep the lowest index.
      Do While Not i = Big.Count
         Number = Big(i)
         DeleteOccerCount = 0
         If Number <> 0 Then
            j = 0
            Do While j < Small.Count
               If Not Small(j) = 0 Then
                  If OccerCount = MatchCount Then
                     If (Number And Small(j)) = Small(j) Then
                        FoundMatrix(i, j) = True
                        DeleteOccerCount += 1
                     End If
                  Else
                     Dim ex As UInt32
                     ex = Number And Small(j)
                     ex = ((ex And &HAAAAAAAA) >> 1) + (ex And &H55555555)
                     ex = ((ex And &HCCCCCCCC) >> 2) + (ex And &H33333333)
                     ex = ((ex And &HF0F0F0F0) >> 4) + (ex And &HF0F0F0F)
                     ex = ((ex And &HFF00FF00) >> 8) + (ex And &HFF00FF)
                     ex = ((ex And &HFFFF0000) >> 16) + (ex And &HFFFF)
                     MatchNum = CInt(ex)
                     If MatchNum >= MatchCount Then
                        FoundMatrix(i, j) = True
                        DeleteOccerCount += 1
                     End If
                  End If
               End If
               j += 1
            Loop
            If MaxDeleteCount < DeleteOccerCount Then
               MaxDeleteCount = DeleteOccerCount
               BestNum = i
            End If
         End If
         i += 1
      Loop
      FixIndex = BestNum
      ' Each round zeroes the pick and the Small entries its table row marks, then recounts the
      ' remaining entries per Big row; BestNum -1 means no candidate covers anything left.
      Do While Not FixIndex = -1
         Number = Big(FixIndex)

         FoundList.Add(Number)
         Big(FixIndex) = 0
         j = 0
         Do While j < Small.Count
            If Not Small(j) = 0 AndAlso FoundMatrix(FixIndex, j) Then Small(j) = 0
            j += 1
         Loop
         MaxDeleteCount = 0
         BestNum = -1
         i = 0
         Do While Not i = Big.Count
            DeleteOccerCount = 0
            If Big(i) <> 0 Then
               j = 0
               Do While j < Small.Count
                  If Not Small(j) = 0 AndAlso FoundMatrix(i, j) Then DeleteOccerCount += 1
                  j += 1
               Loop
               If MaxDeleteCount < DeleteOccerCount Then
                  MaxDeleteCount = DeleteOccerCount
                  BestNum = i
               End If
            End If
            i += 1
         Loop
         FixIndex = BestNum
      Loop
      ' The list holds the picked bitmasks in the order taken, starting with the original Big(0).
      Return FoundList
   End Function
   ''' <summary>
   ''' 解析関数（選択要素を削除してイタレートしていくだけの速くないけど速いマトリクスフィルター）
   ''' </summary>
   ''' <param name="Big">集合</param>
   ''' <param name="Small">集合</param>
   ''' <param name="AllCount">全数</param>
   ''' <param name="OccerCount">出現数</param>
   ''' <param name="MatchCount">成立数</param>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public Shared Function FixList(ByRef Big() As UInt32, ByRef Small() As UInt32, _
      ByVal AllCount As Integer, ByVal OccerCount As Integer, ByVal MatchCount As Integer) As List(Of UInt32)
      ' Same greedy cover as FixListFast without the table: coverage is recomputed with the bit
      ' tests every round, trading time for memory.
      Dim i, n, DeleteOccerCount As Integer
      Dim Number As UInt32
      Dim MaxDeleteCount As Integer
      Dim MatchNum As Integer
      Dim FixIndex As Integer
      Dim BestNum As Integer
      Dim FoundList As New List(Of UInt32)

      FixIndex = 0
      Do
         ' The first pass always takes Big(0); later passes take BestNum.
         Number = Big(FixIndex)
         FoundList.Add(Number)
         Big(FixIndex) = 0
         n = 0
         If OccerCount = MatchCount Then
            Do While n <> Small.Count
               If Not Small(n) = 0 AndAlso (Number And Small(n)) = Small(n) Then Small(n) = 0
               n += 1
            Loop
         Else
            Do While n <> Small.Count
               If Not Small(n) = 0 Then
                  Dim ex As UInt32
                  ex = Number And Small(n)
                  ex = ((ex And &HAAAAAAAA) >> 1) + (ex And &H55555555)
                  ex = ((ex And &HCCCCCCCC) >> 2) + (ex And &H33333333)
                  ex = ((ex And &HF0F0F0F0) >> 4) + (ex And &HF0F0F0F)
                  ex = ((ex And &HFF00FF00) >> 8) + (ex And &HFF00FF)
                  ex = ((ex And &HFFFF0000) >> 16) + (ex And &HFFFF)
                  MatchNum = CInt(ex)
                  If MatchNum >= MatchCount Then Small(n) = 0
               End If
               n += 1
            Loop
         End If
         ' The scan runs from the last index down to 1, so on ties the highest index wins and
         ' index 0, already taken, is not revisited.
         i = Big.Count - 1
         MaxDeleteCount = 0
         BestNum = -1
         Do While Not i = 0
            DeleteOccerCount = 0
            If Not Big(i) = 0 Then
               n = 0
               Do While n <> Small.Count
                  If Not Small(n) = 0 Then
                     If OccerCount = MatchCount Then
                        If (Big(i) And Small(n)) = Small(n) Then DeleteOccerCount += 1
                     Else
                        Dim ex As UInt32
                        ex = Big(i) And Small(n)
                        ex = ((ex And &HAAAAAAAA) >> 1) + (ex And &H55555555)
                        ex = ((ex And &HCCCCCCCC) >> 2) + (ex And &H33333333)
                        ex = ((ex And &HF0F0F0F0) >> 4) + (ex And &HF0F0F0F)
                        ex = ((ex And &HFF00FF00) >> 8) + (ex And &HFF00FF)
                        ex = ((ex And &HFFFF0000) >> 16) + (ex And &HFFFF)
                        MatchNum = CInt(ex)
                        If MatchNum >= MatchCount Then DeleteOccerCount += 1
                     End If
                  End If
                  n += 1
               Loop
               If MaxDeleteCount < DeleteOccerCount Then
                  MaxDeleteCount = DeleteOccerCount
                  BestNum = i
               End If
            End If
            i -= 1
         Loop
         ' -1 when no remaining Big entry covers any remaining Small entry, which ends the loop.
         FixIndex = BestNum
      Loop Until FixIndex = -1
      Return FoundList
   End Function
   ''' <summary>
   ''' 解析関数（表示可能数が1の場合しか当たりを表示しないけど速い）
   ''' </summary>
   ''' <param name="Big">集合</param>
   ''' <param name="Small">集合</param>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public Shared Function FixListSimple(ByRef Big() As UInt32, ByRef Small() As UInt32) As List(Of UInt32)
      ' Uses only the subset test: for each nonzero Small entry in order, the first nonzero Big
      ' entry containing it is picked, and every later Big entry containing the same Small entry
      ' is zeroed so it cannot be picked.
      Dim i, n As Integer
      Dim nowNum As UInt32
      Dim targetNum As UInt32
      Dim FoundList As New List(Of UInt32)
      i = 0
      For x As Integer = 0 To Small.Count - 1
         targetNum = Small(x)
         If Not targetNum = 0 Then
            ' i marks the start of the leading run of zero Big entries that later scans skip; it
            ' only advances while the scan is still on that run, so a zero further on leaves it in
            ' place.
            n = i
            Do While n < Big.Count
               nowNum = Big(n)
               If nowNum = 0 Then
                  If i = n Then i = n + 1
                  n += 1
               Else
                  If (nowNum And targetNum) = targetNum Then
                     Big(n) = 0
                     Small(x) = 0
                     ' Clearing later Big entries that also contain targetNum means each Small
                     ' entry yields at most one pick.
                     Dim m As Integer = n + 1
                     Do While m < Big.Count
                        If Not Big(m) = 0 AndAlso (targetNum And Big(m)) = targetNum Then Big(m) = 0
                        m += 1
                     Loop
                     ' Small entries from x on that the pick contains are cleared too; e.g. Big
                     ' 011, 101, 110 and Small 001, 010, 100: 011 is picked for 001, clearing 101
                     ' and 010, then 110 is picked for 100.
                     m = x
                     Do While m < Small.Count
                        If Not Small(m) = 0 AndAlso (Small(m) And nowNum) = Small(m) Then Small(m) = 0
                        m += 1
                     Loop
                     FoundList.Add(nowNum)
                  End If
                  n += 1
               End If
            Loop
         End If
      Next
      Return FoundList
   End Function
#End Region

   ''' <summary>
   ''' 組み合わせの全数を出現数とした場合に表示できる数を求める関数
   ''' </summary>
   ''' <param name="AllNumberCount">全数</param>
   ''' <param name="SelectCount">出現数</param>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public Shared Function Combination(ByVal AllNumberCount As Integer, Optional ByVal SelectCount As Integer = -1) As Integer
      ' Error codes vbObjectError+4 and +5 reject a choice larger than the total and a total below
      ' 1.
      If SelectCount > AllNumberCount Then Err.Raise(vbObjectError + 4, , )
      If AllNumberCount < 1 Then Err.Raise(vbObjectError + 5, , )
      ' A negative choice, the default -1, becomes the total, so Combination(n) returns 1.
      If SelectCount < 0 Then SelectCount = AllNumberCount
      If SelectCount = 0 Or SelectCount = AllNumberCount Then Return 1
      ' Pascal's rule with no caching, so the number of calls grows with the result; e.g. C(5,2) =
      ' C(4,2) + C(4,1) = 6 + 4 = 10.
      Return Combination(AllNumberCount - 1, SelectCount) + Combination(AllNumberCount - 1, SelectCount - 1)
   End Function
   ''' <summary>
   ''' 組み合わせの具体例を作る関数
   ''' </summary>
   ''' <param name="Numbers"></param>
   ''' <param name="MinNumber"></param>
   ''' <param name="MaxNumber"></param>
   ''' <param name="ChoiceCount"></param>
   ''' <param name="StartPoint"></param>
   ''' <param name="ShiftTemplate"></param>
   ''' <remarks></remarks>
   Public Shared Sub MakeBitArray(ByVal Numbers() As UInt32, ByVal MinNumber As Integer, ByVal MaxNumber As Integer, ByVal ChoiceCount As Integer, Optional ByVal StartPoint As Integer = 0, Optional ByVal ShiftTemplate As UInt32 = 0)
      ' Writes every ChoiceCount-subset of MinNumber..MaxNumber into Numbers from StartPoint on,
      ' in lexicographic order, by adding one bit per recursion level; those slots must start at
      ' zero and there must be Combination(MaxNumber-MinNumber+1, ChoiceCount) of them.
      Dim k, i, j As Integer
      Dim NowCountup As UInt32
      Dim BreakPoint As Integer
      Dim BitPosition As Integer
      Dim NewStartPoint As Integer
      BreakPoint = StartPoint
      ' Last level: element MinNumber+i is added to slot StartPoint+i, one slot per remaining
      ' element.
      If ChoiceCount <= 1 Then
#Region "Last Loop"
         For i = 0 To MaxNumber - MinNumber
            If ShiftTemplate = 0 Then
               Numbers(StartPoint + i) = CUInt(Numbers(StartPoint + i) + 2 ^ (MinNumber + i - 1))
            Else
               ' With a ShiftTemplate, element k goes to the position of the k-th set bit of the
               ' template, counted up from bit 0, instead of bit k-1.
               k = 0
               BitPosition = -1
               NowCountup = ShiftTemplate
               Do Until k = MinNumber + i Or BitPosition = 32
                  BitPosition += 1
                  If NowCountup Mod 2 = 1 Then k += 1
                  NowCountup >>= 1
               Loop
               Numbers(StartPoint + i) = CUInt(Numbers(StartPoint + i) + 2 ^ (BitPosition))
            End If
         Next
#End Region
      Else
#Region "Main Loop"
         ' k stops at MaxNumber-ChoiceCount+1 so enough larger elements remain to complete the
         ' subset.
         For k = MinNumber To MaxNumber - ChoiceCount + 1
            NewStartPoint = BreakPoint
            ' Subsets whose smallest element is k fill Combination(MaxNumber-k, ChoiceCount-1)
            ' consecutive slots; e.g. 1..4 choose 2: k=1 fills slots 0-2, k=2 slots 3-4, k=3 slot
            ' 5.
            BreakPoint += Combination(MaxNumber - k, ChoiceCount - 1)
            If ShiftTemplate = 0 Then
               BitPosition = k - 1
            Else
               i = 0
               BitPosition = -1
               NowCountup = ShiftTemplate
               Do Until i = k Or BitPosition = 31
                  BitPosition += 1
                  If NowCountup Mod 2 = 1 Then i += 1
                  NowCountup >>= 1
               Loop
            End If
            For j = NewStartPoint To BreakPoint - 1
               Numbers(j) = CUInt(Numbers(j) + 2 ^ BitPosition)
            Next
            ' The recursion adds the remaining ChoiceCount-1 elements, all above k, to the same
            ' block of slots.
            MakeBitArray(Numbers, k + 1, MaxNumber, ChoiceCount - 1, NewStartPoint, ShiftTemplate)
         Next
#End Region
      End If
   End Sub

End Class
''' <summary>
''' Message carries status text; in Progress events Number is the bitmask just picked and Volume how
''' many filter rows it was found to cover.
''' </summary>
Public Class MessageEventArgs
   Inherits EventArgs
   Public Message As String
   Public Number As UInt32
   Public Volume As Integer
   Public Status As BitArray
End Class
