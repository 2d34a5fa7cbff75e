''' <summary>
''' Builds and shows match matrices by comparing every mask in one list from Matrix32 with every
''' mask in a second list, marking a pair when one mask fully contains the other or when the two
''' share at least a required number of set bits. Button1 runs Matrix32 over a range of (select,
''' base, occer) counts and saves each result under My.Settings.FilterPath as
''' Data.6.{select}.{base}.{occer}.MatrixFilter. Button2 loads the one file named by the same
''' numeric inputs and paints its set cells as red rectangles on Panel1. The three public functions
''' work out the same marking inside the form and return it as row BitArrays, a Boolean grid or a
''' bitmap; the button handlers do not call them. The settings path is shared by saving, loading and
''' the status bar text shown when the form loads.
''' </summary>
Public Class CreateForm
    '共通部分
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '初期値設定
        Dim Baseの初期値 As Integer = 6
        ' The base count passed to Matrix32 is fixed at 6 for every file. NumericUpDown3 sets
        ' where the Bases loop starts and NumericUpDown5 sets where the Occers loop starts, but
        ' both apply only to the first pass and are reset to 3 afterwards. So NumericUpDown1, 3
        ' and 5 mark where generation begins, and NumericUpDown2, 4 and 6 mark where it ends.
        Dim Occerの初期値 As Integer = NumericUpDown3.Value
        Dim Matchの初期値 As Integer = NumericUpDown5.Value

        ' The whole run is synchronous on the UI thread, so the form stops responding until every
        ' file has been written. Answering No skips all the work, and no completion message is
        ' shown.
        If MessageBox.Show("生成には時間がかかります。よろしいですか？", "重たくなります！！", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then

            Dim Selects As Integer

            ' The outer loop over the select count includes both ends. If NumericUpDown1 is larger
            ' than NumericUpDown2, the body never runs and only the completion message appears.
            For Selects = NumericUpDown1.Value To NumericUpDown2.Value
                Dim BaseLimit As Integer
                Dim Bases As Integer

                ' Only the last select count stops the Bases loop at NumericUpDown4. Every earlier
                ' select count runs Bases up to the fixed 6.
                If Selects = NumericUpDown2.Value Then
                    BaseLimit = NumericUpDown4.Value
                Else
                    BaseLimit = Baseの初期値
                End If

                Dim Occers As Integer
                Dim Matchs As Integer

                ' Worked example with NumericUpDown1 to 6 set to 10, 11, 4, 5, 4, 5. Select 10
                ' runs Bases 4, 5 and 6 with Occers 4..4, 3..5 and 3..5. Select 11 runs Bases 3, 4
                ' and 5 with Occers 3..3, 3..4 and 3..5. That makes 13 combinations in all.
                For Bases = Occerの初期値 To BaseLimit
                    ' The end cell is the last select count together with the last base count, and
                    ' it takes its upper Occers bound from NumericUpDown6. Otherwise Bases equal
                    ' to 6 caps Occers at 5, and any other base count lets Occers run up to Bases
                    ' itself.
                    If Selects = NumericUpDown2.Value And Bases = NumericUpDown4.Value Then
                        Matchs = NumericUpDown6.Value
                    ElseIf Bases = Baseの初期値 Then
                        Matchs = 5
                    Else
                        Matchs = Bases
                    End If
                    ' If the start value is greater than the bound (for example NumericUpDown5
                    ' larger than NumericUpDown3 on the first pass), this loop runs zero times and
                    ' that base count produces no file.
                    For Occers = Matchの初期値 To Matchs
                        ' Arguments go to Matrix32 in the order select count, fixed base 6, Bases,
                        ' Occers. The file name below repeats the same order.
                        Dim Matrix As Matrix32 = New Matrix32(Selects, Baseの初期値, Bases, Occers)
                        Dim BA() As BitArray = Matrix.CreateMatrixBitArray
                        ' CreateMatrixBitArray can return Nothing. In that case no file is written
                        ' for this combination and the loops carry on.
                        If Not BA Is Nothing Then
                            ' The format items are deliberately out of argument order: {2} is the
                            ' fixed 6 and {1} is the select count. So select 10, Bases 5, Occers 3
                            ' gives Data.6.10.5.3.MatrixFilter. Button2 rebuilds this same pattern
                            ' to find a file.
                            Dim Path As String = String.Format("{0}\Data.{2}.{1}.{3}.{4}.MatrixFilter", My.Settings.FilterPath, Selects, Baseの初期値, Bases, Occers)
                            Matrix.SaveToBinaryFile(BA, Path)
                        End If
                        '後始末
                        Matrix = Nothing
                        ' References to the matrix and its bit arrays are dropped before the
                        ' forced collection. Their memory can then be reclaimed before the next,
                        ' possibly larger, combination is built, rather than piling up across the
                        ' many iterations of a run.
                        BA = Nothing
                        System.GC.Collect()
                    Next
                    ' Only the first Bases value of the first select count starts Occers at
                    ' NumericUpDown5. From here on every Occers loop starts at 3.
                    Matchの初期値 = 3
                Next
                ' In the same way, only the first select count starts Bases at NumericUpDown3.
                ' Every later select count starts Bases at 3.
                Occerの初期値 = 3
            Next

            ' Shown once after every combination in the range has been processed, even if some
            ' returned Nothing and wrote no file.
            MessageBox.Show("作成完了")
        End If
    End Sub

    'NF330 ビット制御
    Public Function _XXX_CreateMatrixBitArray(ByVal SelectCount As Integer, _
                                ByVal BaseCount As Integer, _
                                ByVal OccerCount As Integer, _
                                ByVal MatchCount As Integer) As BitArray()

        ' Returns one BitArray per entry of the occer list (row F), each with one bit per entry of
        ' the base list (column D). Both lists are sized with Matrix32.Combination and filled by
        ' Matrix32.MakeBitArray, and each entry is then treated as a 32-bit mask. The result
        ' therefore has Combination(SelectCount, OccerCount) rows of Combination(SelectCount,
        ' BaseCount) bits each.
        Dim BaseCountlist() As UInt32 = New UInt32(Matrix32.Combination(SelectCount, BaseCount) - 1) {}
        Dim D, F, OtherCount As Integer
        Dim E, G As UInt32
        Dim OtherCountList() As UInt32 = New UInt32(Matrix32.Combination(SelectCount, OccerCount) - 1) {}

        ' Both lists must be filled before any comparison, because the BitArrays below take their
        ' sizes from the list lengths.
        Matrix32.MakeBitArray(OtherCountList, 1, SelectCount, OccerCount, 0, 0)
        Matrix32.MakeBitArray(BaseCountlist, 1, SelectCount, BaseCount, 0, 0)

        ' Rows follow the occer list and bits follow the base list. This is the reverse of the
        ' index order in CreateMatrixBitSheet. A new BitArray starts all False, so only matching
        ' pairs need to be set.
        Dim TestBaseBit(OtherCountList.Length - 1) As BitArray
        For i = 0 To TestBaseBit.Length - 1
            TestBaseBit(i) = New BitArray(BaseCountlist.Length)
        Next

        ' Each base mask E is compared with every occer mask, so the work grows with the product
        ' of the two list lengths.
        For D = 0 To BaseCountlist.Count() - 1
            E = BaseCountlist(D)
            For F = 0 To OtherCountList.Count - 1
                ' When the occer and match counts are equal, the test is containment: every bit of
                ' the occer mask must also be set in E. For example, with E = 1011 the mask 0011
                ' passes, but 0101 fails because bit 2 is not set in E.
                If OccerCount = MatchCount Then '絞込がなし
                    If (E And OtherCountList(F)) = OtherCountList(F) Then
                        TestBaseBit(F)(D) = True
                    End If
                Else
                    ' Otherwise the code counts the bits that E and the occer mask share, and
                    ' marks the pair when at least MatchCount of them are shared.
                    G = (E And OtherCountList(F))
                    ' This is a parallel bit count. Each step adds neighbouring fields and doubles
                    ' the field width, from 1 bit to 2, 4, 8, 16 and 32, so after five steps G
                    ' holds the number of set bits (0 to 32). Example with G = 1011: step one
                    ' gives 0110 (pair counts 1 and 2), step two gives 0011 = 3, and the later
                    ' steps leave 3 unchanged.
                    G = ((G And &HAAAAAAAAUI) >> 1) + (G And &H55555555UI)
                    G = ((G And &HCCCCCCCCUI) >> 2) + (G And &H33333333UI)
                    G = ((G And &HF0F0F0F0UI) >> 4) + (G And &HF0F0F0FUI)
                    G = ((G And &HFF00FF00UI) >> 8) + (G And &HFF00FFUI)
                    G = ((G And &HFFFF0000UI) >> 16) + (G And &HFFFFUI) '抗議の数
                    ' The count is at most 32, so converting it to Integer cannot overflow.
                    OtherCount = G
                    If OtherCount >= MatchCount Then
                        TestBaseBit(F)(D) = True
                    End If

                End If
            Next
        Next

        ' Pairs that never matched keep their initial False bits.
        Return TestBaseBit
    End Function

    Public Function CreateMatrixBitSheet(ByVal SelectCount As Integer, _
                            ByVal BaseCount As Integer, _
                            ByVal OccerCount As Integer, _
                            ByVal MatchCount As Integer) As Boolean(,)

        ' Makes the same comparison as _XXX_CreateMatrixBitArray, but returns a two-dimensional
        ' Boolean array indexed (base entry D, occer entry F). Shared bits are counted by testing
        ' bit positions one at a time instead of with the parallel count.
        Dim BaseCountlist() As UInt32 = New UInt32(Matrix32.Combination(SelectCount, BaseCount) - 1) {}
        Dim D, F, OtherCount As Integer
        Dim E, G As UInt32
        Dim OtherCountList() As UInt32 = New UInt32(Matrix32.Combination(SelectCount, OccerCount) - 1) {}

        Matrix32.MakeBitArray(OtherCountList, 1, SelectCount, OccerCount, 0, 0)
        Matrix32.MakeBitArray(BaseCountlist, 1, SelectCount, BaseCount, 0, 0)

        ' VB array bounds are upper bounds, so this array has one more row and one more column
        ' than the two list lengths. The loops only touch indices below the lengths, so the last
        ' row and the last column stay False.
        Dim TestBaseSeet(,) As Boolean = New Boolean(BaseCountlist.Length, OtherCountList.Length) {}

        For D = 0 To BaseCountlist.Count() - 1
            E = BaseCountlist(D)
            For F = 0 To OtherCountList.Count - 1
                If OccerCount = MatchCount Then '絞込がなし
                    If (E And OtherCountList(F)) = OtherCountList(F) Then
                        TestBaseSeet(D, F) = True
                    End If
                Else
                    G = (E And OtherCountList(F))
                    ' Only the lowest SelectCount bits of G are counted, with one term per bit.
                    ' Shifts bind tighter than And, so each term is (G >> k) And 1. Example:
                    ' SelectCount 4 and G = 1010 give 0 + 1 + 0 + 1 = 2. A SelectCount outside 1
                    ' to 32 matches no case and leaves OtherCount as it was.
                    Select Case SelectCount
                        Case 1
                            OtherCount = G And 1
                        Case 2
                            OtherCount = (G And 1) + (G >> 1 And 1)
                        Case 3
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1)
                        Case 4
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1)
                        Case 5
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1)
                        Case 6
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1)
                        Case 7
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1)
                        Case 8
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1)
                        Case 9
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1)
                        Case 10
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1)
                        Case 11
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1)
                        Case 12
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1)
                        Case 13
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1)
                        Case 14
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1)
                        Case 15
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1)
                        Case 16
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1)
                        Case 17
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1)
                        Case 18
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1)
                        Case 19
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1)
                        Case 20
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1)
                        Case 21
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1)
                        Case 22
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1)
                        Case 23
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1) + (G >> 22 And 1)
                        Case 24
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1) + (G >> 22 And 1) + (G >> 23 And 1)
                        Case 25
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1) + (G >> 22 And 1) + (G >> 23 And 1) + (G >> 24 And 1)
                        Case 26
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1) + (G >> 22 And 1) + (G >> 23 And 1) + (G >> 24 And 1) + (G >> 25 And 1)
                        Case 27
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1) + (G >> 22 And 1) + (G >> 23 And 1) + (G >> 24 And 1) + (G >> 25 And 1) + (G >> 26 And 1)
                        Case 28
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1) + (G >> 22 And 1) + (G >> 23 And 1) + (G >> 24 And 1) + (G >> 25 And 1) + (G >> 26 And 1) + (G >> 27 And 1)
                        Case 29
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1) + (G >> 22 And 1) + (G >> 23 And 1) + (G >> 24 And 1) + (G >> 25 And 1) + (G >> 26 And 1) + (G >> 27 And 1) + (G >> 28 And 1)
                        Case 30
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1) + (G >> 22 And 1) + (G >> 23 And 1) + (G >> 24 And 1) + (G >> 25 And 1) + (G >> 26 And 1) + (G >> 27 And 1) + (G >> 28 And 1) + (G >> 29 And 1)
                        Case 31
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1) + (G >> 22 And 1) + (G >> 23 And 1) + (G >> 24 And 1) + (G >> 25 And 1) + (G >> 26 And 1) + (G >> 27 And 1) + (G >> 28 And 1) + (G >> 29 And 1) + (G >> 30 And 1)
                        Case 32
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1) + (G >> 22 And 1) + (G >> 23 And 1) + (G >> 24 And 1) + (G >> 25 And 1) + (G >> 26 And 1) + (G >> 27 And 1) + (G >> 28 And 1) + (G >> 29 And 1) + (G >> 30 And 1) + (G >> 31 And 1)
                    End Select
                    ' Same threshold as the BitArray version: at least MatchCount shared bits
                    ' marks the cell True.
                    If OtherCount >= MatchCount Then
                        TestBaseSeet(D, F) = True
                    End If
                End If
            Next
        Next

        ' Returned with the extra last row and column left False.
        Return TestBaseSeet
    End Function

    Public Function CreateMatrixSheet(ByVal SelectCount As Integer, _
                        ByVal BaseCount As Integer, _
                        ByVal OccerCount As Integer, _
                        ByVal MatchCount As Integer) As Bitmap

        ' Makes the same comparison again but draws the result, one pixel per pair. The x
        ' coordinate is the base entry and the y coordinate is the occer entry, which matches the
        ' row and bit layout of _XXX_CreateMatrixBitArray.
        Dim BaseCountlist() As UInt32 = New UInt32(Matrix32.Combination(SelectCount, BaseCount) - 1) {}
        Dim D, F, OtherCount As Integer
        Dim E, G As UInt32
        Dim OtherCountList() As UInt32 = New UInt32(Matrix32.Combination(SelectCount, OccerCount) - 1) {}

        Matrix32.MakeBitArray(OtherCountList, 1, SelectCount, OccerCount, 0, 0)
        Matrix32.MakeBitArray(BaseCountlist, 1, SelectCount, BaseCount, 0, 0)

        ' The image size is exactly the two list lengths, so large counts give very large images.
        ' The caller receives the bitmap, which is IDisposable, and must dispose it when finished.
        Dim MapImg As New Bitmap(BaseCountlist.Length, OtherCountList.Length, Imaging.PixelFormat.Format16bppRgb555)

        ' The Graphics is used only to paint the background white. It is disposed before SetPixel,
        ' which writes to the bitmap directly.
        Using pnl As Graphics = Graphics.FromImage(MapImg)
            pnl.Clear(Color.White)
        End Using

        For D = 0 To BaseCountlist.Count() - 1
            E = BaseCountlist(D)
            For F = 0 To OtherCountList.Count - 1
                If OccerCount = MatchCount Then '絞込がなし
                    If (E And OtherCountList(F)) = OtherCountList(F) Then
                        MapImg.SetPixel(D, F, Color.Red)
                    End If
                Else
                    G = (E And OtherCountList(F))
                    ' Counted the same way as in CreateMatrixBitSheet, using only the lowest
                    ' SelectCount bits of G.
                    Select Case SelectCount
                        Case 1
                            OtherCount = G And 1
                        Case 2
                            OtherCount = (G And 1) + (G >> 1 And 1)
                        Case 3
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1)
                        Case 4
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1)
                        Case 5
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1)
                        Case 6
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1)
                        Case 7
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1)
                        Case 8
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1)
                        Case 9
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1)
                        Case 10
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1)
                        Case 11
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1)
                        Case 12
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1)
                        Case 13
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1)
                        Case 14
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1)
                        Case 15
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1)
                        Case 16
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1)
                        Case 17
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1)
                        Case 18
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1)
                        Case 19
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1)
                        Case 20
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1)
                        Case 21
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1)
                        Case 22
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1)
                        Case 23
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1) + (G >> 22 And 1)
                        Case 24
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1) + (G >> 22 And 1) + (G >> 23 And 1)
                        Case 25
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1) + (G >> 22 And 1) + (G >> 23 And 1) + (G >> 24 And 1)
                        Case 26
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1) + (G >> 22 And 1) + (G >> 23 And 1) + (G >> 24 And 1) + (G >> 25 And 1)
                        Case 27
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1) + (G >> 22 And 1) + (G >> 23 And 1) + (G >> 24 And 1) + (G >> 25 And 1) + (G >> 26 And 1)
                        Case 28
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1) + (G >> 22 And 1) + (G >> 23 And 1) + (G >> 24 And 1) + (G >> 25 And 1) + (G >> 26 And 1) + (G >> 27 And 1)
                        Case 29
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1) + (G >> 22 And 1) + (G >> 23 And 1) + (G >> 24 And 1) + (G >> 25 And 1) + (G >> 26 And 1) + (G >> 27 And 1) + (G >> 28 And 1)
                        Case 30
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1) + (G >> 22 And 1) + (G >> 23 And 1) + (G >> 24 And 1) + (G >> 25 And 1) + (G >> 26 And 1) + (G >> 27 And 1) + (G >> 28 And 1) + (G >> 29 And 1)
                        Case 31
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1) + (G >> 22 And 1) + (G >> 23 And 1) + (G >> 24 And 1) + (G >> 25 And 1) + (G >> 26 And 1) + (G >> 27 And 1) + (G >> 28 And 1) + (G >> 29 And 1) + (G >> 30 And 1)
                        Case 32
                            OtherCount = (G And 1) + (G >> 1 And 1) + (G >> 2 And 1) + (G >> 3 And 1) + (G >> 4 And 1) + (G >> 5 And 1) + (G >> 6 And 1) + (G >> 7 And 1) + (G >> 8 And 1) + (G >> 9 And 1) + (G >> 10 And 1) + (G >> 11 And 1) + (G >> 12 And 1) + (G >> 13 And 1) + (G >> 14 And 1) + (G >> 15 And 1) + (G >> 16 And 1) + (G >> 17 And 1) + (G >> 18 And 1) + (G >> 19 And 1) + (G >> 20 And 1) + (G >> 21 And 1) + (G >> 22 And 1) + (G >> 23 And 1) + (G >> 24 And 1) + (G >> 25 And 1) + (G >> 26 And 1) + (G >> 27 And 1) + (G >> 28 And 1) + (G >> 29 And 1) + (G >> 30 And 1) + (G >> 31 And 1)
                    End Select
                    ' Matching pairs become red pixels, and everything else stays white.
                    If OtherCount >= MatchCount Then
                        MapImg.SetPixel(D, F, Color.Red)
                    End If
                End If
            Next
        Next

        Return MapImg
    End Function


    ''' <summary>
    ''' Draws one saved file chosen by NumericUpDown1, 3 and 5 as a grid of red cells scaled to fill
    ''' Panel1.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Drawing goes straight onto the panel's window, so the picture is not kept and disappears
        ' when the panel repaints. Using disposes the Graphics on every way out, including the
        ' Exit Sub below.
        Using g As Graphics = Graphics.FromHwnd(Panel1.Handle)
            g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            g.Clear(Color.White)
            ' This instance is used only to call LoadFromBinaryFile. Its constructor arguments
            ' play no part in choosing the file.
            Dim mx As Matrix32 = New Matrix32(1, 1, 1, 1)
            Dim BA() As BitArray
            Dim path As String
            Dim WW, HH, W, H As Single
            Try
                ' The file name follows Button1's pattern, with NumericUpDown1 as the select
                ' count, NumericUpDown3 as Bases and NumericUpDown5 as Occers. For example, 10, 5
                ' and 3 load Data.6.10.5.3.MatrixFilter.
                path = String.Format("{0}\Data.6.{1}.{2}.{3}.MatrixFilter", My.Settings.FilterPath, Me.NumericUpDown1.Value, Me.NumericUpDown3.Value, Me.NumericUpDown5.Value)
                BA = mx.LoadFromBinaryFile(path)
            Catch ex As Exception
                MessageBox.Show("ファイルがありません。")
                Exit Sub
            Finally
                ' Finally runs on both the success path and the failure path, so the loader
                ' reference is always dropped.
                mx = Nothing
            End Try

            ' Cell width is the panel width divided by the length of the first row. Cell height is
            ' the panel height divided by the number of rows, so the grid fills the panel.
            ' Example: a panel 600 px wide with 300 columns gives 2 px cells.
            WW = Me.Panel1.Width / BA(0).Length
            HH = Me.Panel1.Height / BA.Length

            ' Row j is drawn at y = j * HH and bit i at x = i * WW. Only set bits are painted, so
            ' unset cells stay white.
            For j = 0 To BA.GetUpperBound(0)
                For i = 0 To (BA(j).Length - 1)
                    If BA(j)(i) = True Then
                        W = i * WW
                        H = j * HH
                        g.FillRectangle(Brushes.Red, W, H, WW, HH)
                    End If
                Next
            Next
        End Using
    End Sub

    '処理部分
    Private Sub CreateForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows the folder that Button1 saves to and Button2 reads from, both taken from
        ' My.Settings.FilterPath.
        ToolStripStatusLabel1.Text = "保存先：" & My.Settings.FilterPath
    End Sub

End Class
