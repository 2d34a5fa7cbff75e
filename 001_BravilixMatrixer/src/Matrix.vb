' Treats each combination of numbers as a bitmask with one bit per number, and picks from a set of
' candidate masks (Big) a group that covers a set of pattern masks (Small). MakeElements writes
' every ChoiceCount-element combination of a number range as rows of numbers, while MakeBitArray,
' MakeBitArray32 and MakeBitList write them as masks into zeroed storage sized with Combination;
' the mask builders can map number k onto the k-th set bit of a template mask. The Contains family
' decides whether a Big mask covers a Small pattern, either as a full subset or by sharing at
' least MatchCount bits. The Fix routines build on these tests: some take a Big, drop every Small
' it covers, then repeatedly take the Big covering the most remaining Smalls, while others take
' the first Big that contains a pattern. Callers' arrays and lists are changed in place, and a
' value of 0 marks an entry already taken or cleared.
Option Explicit On

''' <summary>
''' マトリクスを扱うアルゴリズム
''' </summary>
Public Class Matrix
    Private Const CHECK As Integer = 0
    Private mSelectNumbers As Long()
    Private mMatchNumbers As Long()
    Private mMatrixNumbers As Collections.Generic.List(Of Long)
    Private mAllBalls As Integer
    Private mBaseCount As Integer
    Private mSelectCount As Integer
    Private mInCount As Integer
    Private mMatchCount As Integer

    Public Enum DataType As Integer
        AllPattarn = 0
        MatchedPattarn = 1
        MatrixPattarn = 2
    End Enum
    Public Enum SerchType As Integer
        TopOnly = 0
        BottomOnly = 1
        CenterOnly = 2
        TopBottomLoop = 3
        TopCenterLoop = 4
        CenterBottomLoop = 5
        TopCenterBottomLoop = 6
    End Enum
    Private mSerchType As SerchType

    Public Enum FilterType As Integer
        Loto6 = 43
        MiniLoto = 31
    End Enum

    Public ReadOnly Property SelectCount() As Integer
        Get
            SelectCount = mSelectCount
        End Get
    End Property
    Public ReadOnly Property InCount() As Integer
        Get
            InCount = mInCount
        End Get
    End Property
    Public ReadOnly Property MatchCount() As Integer
        Get
            MatchCount = mMatchCount
        End Get
    End Property
    Public ReadOnly Property AllBalls() As Integer
        Get
            AllBalls = mAllBalls
        End Get
    End Property
    Public ReadOnly Property BaseCount() As Integer
        Get
            BaseCount = mBaseCount
        End Get
    End Property

    ''' <summary>
    ''' SearchNums()で作られた２値配列をフィルタする
    ''' </summary>
    Public Shared Function FixArray( _
        ByRef Big() As Long, ByRef Small() As Long, _
        ByVal OccerCount As Integer, _
        ByVal MatchCount As Integer) As Collections.Generic.List(Of Long)
        ' Smallに対して最大限ヒットするBigを調査する
        ' 再帰的に繰り返す
        Dim BigIndex As Integer
        Dim BigData As Long
        Dim ret As New Collections.Generic.List(Of Long)

        ' Greedy cover. The first pick is always Big(0), taken before any coverage is counted, so
        ' Big must hold at least one element or the read throws. Each pass then zeroes the taken
        ' entry so ContainMaxIndexOfArray skips it, clears every Small entry it covers, and asks
        ' for the index of the Big covering the most remaining Smalls. A result of -1 means no
        ' remaining Big covers even one Small, which ends the loop. Ties go to the lowest index
        ' because the max search replaces its best only on a strictly larger count.
        BigIndex = 0
        Do
            BigData = Big(BigIndex)
            ' ret keeps picks in the order they were chosen, so its first element is always the
            ' original Big(0), even if that entry was already 0.
            ret.Add(BigData)
            Big(BigIndex) = 0

            ' hit data is null
            ClearContainsOfArray(Small, BigData, OccerCount, MatchCount)

            ' Example: with Smalls A, B and C left after the first pick, if Big(2) covers A and B
            ' and Big(5) covers only C, this returns 2; after A and B are cleared the next call
            ' returns 5, and once C is cleared the call returns -1 and the loop stops.
            BigIndex = ContainMaxIndexOfArray(Big, Small, OccerCount, MatchCount)
        Loop Until BigIndex = -1

        Return ret
    End Function
    Public Shared Function FixArray32( _
        ByRef Big() As Integer, ByRef Small() As Integer, _
        ByVal AllCount As Integer, _
        ByVal OccerCount As Integer, _
        ByVal MatchCount As Integer) As Collections.Generic.List(Of Long)
        ' Smallに対して最大限ヒットするBigを調査する
        ' 再帰的に繰り返す
        Dim BigIndex As Integer
        Dim BigData As Integer
        Dim ret As New Collections.Generic.List(Of Long)

        Dim i As Integer

        ' Same greedy loop as FixArray on 32-bit Integer masks, with the clearing step written
        ' inline. AllCount is the number of low bits ContainsOfArray32 counts, so it has to reach
        ' the highest bit any pattern uses or shared bits above it are ignored. Big(0) is again
        ' taken unconditionally, so Big must not be empty.
        BigIndex = 0
        Do
            BigData = Big(BigIndex)
            ret.Add(BigData)
            Big(BigIndex) = 0

            ' hit data is null
            i = 0
            ' When MatchCount equals OccerCount a Small is covered only if all of its bits are in
            ' BigData, so a plain subset test replaces the bit count. Example: BigData 0b1011
            ' covers Small 0b0011 (the And gives 0b0011 back) but not 0b0110 (the And gives
            ' 0b0010).
            If MatchCount = OccerCount Then
                For i = 0 To Small.Count - 1
                    If (BigData And Small(i)) = Small(i) Then
                        Small(i) = 0
                    End If
                Next
            Else
                ' Otherwise a Small is covered when it shares at least MatchCount set bits with
                ' BigData among the low AllCount bits. Entries already 0 never pass, because
                ' ContainsOfArray32 returns False for an empty intersection, so they simply stay
                ' 0.
                While i < Small.Count
                    If ContainsOfArray32(BigData, Small(i), AllCount, MatchCount) Then
                        Small(i) = 0
                    End If
                    i += 1
                End While
            End If

            ' The search skips zeroed Bigs and Smalls and returns -1 when no remaining Big covers
            ' any remaining Small, which is the loop's only exit.
            BigIndex = ContainMaxIndexOfArray32(Big, Small, AllCount, OccerCount, MatchCount)
        Loop Until BigIndex = -1

        Return ret
    End Function
    Public Shared Function FixArray32Full(ByRef Big() As Integer, ByRef Small() As Integer, ByVal AllCount As Integer, _
            ByVal OccerCount As Integer, ByVal MatchCount As Integer) As Collections.Generic.List(Of Long)
        ' Smallに対して最大限ヒットするBigを調査する
        ' 再帰的に繰り返す
        Dim cnt As Integer
        Dim BigIndex As Integer
        Dim BigData As Integer
        Dim ret As New Collections.Generic.List(Of Long)

        Dim i As Integer

        ' Same greedy cover as FixArray32, but the partial-match bit count and the max-coverage
        ' search are written out inline instead of calling ContainsOfArray32 and
        ' ContainMaxIndexOfArray32, and zero Small entries are skipped before any test. The first
        ' pick is Big(0) without any check, so Big must hold at least one element.
        BigIndex = 0
        Do
            BigData = Big(BigIndex)
            ret.Add(BigData)
            Big(BigIndex) = 0

            ' hit data is null
            i = 0
            ' Both branches skip Small entries already at 0, so cleared patterns cost no work here
            ' and are never cleared twice.
            If MatchCount = OccerCount Then
                For i = 0 To Small.Count - 1
                    If Small(i) <> 0 Then
                        If (BigData And Small(i)) = Small(i) Then
                            Small(i) = 0
                        End If
                    End If
                Next
            Else
                While i < Small.Count
                    If Small(i) <> 0 Then
                        ' t keeps only the numbers shared by the taken Big and this pattern; the
                        ' number of its set bits is the size of the match.
                        Dim t As Integer
                        ' 最大限Matchを探す
                        t = BigData And Small(i)

                        ' 遅いがまぁコレで
                        Select Case AllCount
                            ' Each case adds bits 0 through AllCount − 1 of t one at a time; only
                            ' AllCount values 7 to 32 have a case. Shifting a negative Integer
                            ' right is arithmetic, but And 1 still isolates a single bit, so bit
                            ' 31 is counted correctly. Example: BigData 0b101101 and Small
                            ' 0b100111 give t = 0b100101, so cnt = 3.
                            Case 7 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1)
                            Case 8 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1)
                            Case 9 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1)
                            Case 10 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1)
                            Case 11 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1)
                            Case 12 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1)
                            Case 13 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1)
                            Case 14 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1)
                            Case 15 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1)
                            Case 16 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1)
                            Case 17 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1)
                            Case 18 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1)
                            Case 19 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1)
                            Case 20 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1)
                            Case 21 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1)
                            Case 22 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1)
                            Case 23 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1) + ((t >> 22) And 1)
                            Case 24 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1) + ((t >> 22) And 1) + ((t >> 23) And 1)
                            Case 25 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1) + ((t >> 22) And 1) + ((t >> 23) And 1) + ((t >> 24) And 1)
                            Case 26 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1) + ((t >> 22) And 1) + ((t >> 23) And 1) + ((t >> 24) And 1) + ((t >> 25) And 1)
                            Case 27 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1) + ((t >> 22) And 1) + ((t >> 23) And 1) + ((t >> 24) And 1) + ((t >> 25) And 1) + ((t >> 26) And 1)
                            Case 28 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1) + ((t >> 22) And 1) + ((t >> 23) And 1) + ((t >> 24) And 1) + ((t >> 25) And 1) + ((t >> 26) And 1) + ((t >> 27) And 1)
                            Case 29 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1) + ((t >> 22) And 1) + ((t >> 23) And 1) + ((t >> 24) And 1) + ((t >> 25) And 1) + ((t >> 26) And 1) + ((t >> 27) And 1) + ((t >> 28) And 1)
                            Case 30 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1) + ((t >> 22) And 1) + ((t >> 23) And 1) + ((t >> 24) And 1) + ((t >> 25) And 1) + ((t >> 26) And 1) + ((t >> 27) And 1) + ((t >> 28) And 1) + ((t >> 29) And 1)
                            Case 31 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1) + ((t >> 22) And 1) + ((t >> 23) And 1) + ((t >> 24) And 1) + ((t >> 25) And 1) + ((t >> 26) And 1) + ((t >> 27) And 1) + ((t >> 28) And 1) + ((t >> 29) And 1) + ((t >> 30) And 1)
                            Case 32 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1) + ((t >> 22) And 1) + ((t >> 23) And 1) + ((t >> 24) And 1) + ((t >> 25) And 1) + ((t >> 26) And 1) + ((t >> 27) And 1) + ((t >> 28) And 1) + ((t >> 29) And 1) + ((t >> 30) And 1) + ((t >> 31) And 1)
                        End Select

                        ' A Small counts as covered at MatchCount or more shared bits; with
                        ' MatchCount 3 the example above is cleared, while a t of 0b000101 (two
                        ' bits) would leave the pattern in place.
                        If cnt >= MatchCount Then
                            ' Bigに含まれている
                            Small(i) = 0
                        End If
                    End If
                    i += 1
                End While
            End If

            ' This block does ContainMaxIndexOfArray32's work inline: for each nonzero Big it
            ' counts how many nonzero Smalls it covers, keeps the first index with the highest
            ' count, and leaves maxIndex at -1 when every count is 0. The variable i is reused as
            ' the Small index, which is fine because the clearing loop above is finished with it.
            BigIndex = 0
            Dim hitCount As Integer
            Dim maxCount As Integer = 0
            Dim maxIndex As Integer = -1
            While BigIndex < Big.Count
                hitCount = 0
                ' Bigs already taken and Smalls already cleared are 0 and are skipped, which is
                ' how the loop excludes earlier picks without resizing either array.
                If Big(BigIndex) <> 0 Then
                    ' 総数配列のデータが空でなければ
                    ' 最大限ヒットするmaxCountとmaxIndexを見る
                    For i = 0 To Small.Count - 1
                        If Small(i) <> 0 Then
                            If MatchCount = OccerCount Then
                                If (Big(BigIndex) And Small(i)) = Small(i) Then
                                    hitCount += 1
                                End If
                            Else
                                Dim t As Integer
                                ' 遅いがまぁコレで
                                t = Big(BigIndex) And Small(i)
                                Select Case AllCount
                                    Case 7 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1)
                                    Case 8 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1)
                                    Case 9 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1)
                                    Case 10 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1)
                                    Case 11 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1)
                                    Case 12 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1)
                                    Case 13 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1)
                                    Case 14 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1)
                                    Case 15 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1)
                                    Case 16 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1)
                                    Case 17 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1)
                                    Case 18 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1)
                                    Case 19 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1)
                                    Case 20 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1)
                                    Case 21 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1)
                                    Case 22 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1)
                                    Case 23 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1) + ((t >> 22) And 1)
                                    Case 24 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1) + ((t >> 22) And 1) + ((t >> 23) And 1)
                                    Case 25 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1) + ((t >> 22) And 1) + ((t >> 23) And 1) + ((t >> 24) And 1)
                                    Case 26 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1) + ((t >> 22) And 1) + ((t >> 23) And 1) + ((t >> 24) And 1) + ((t >> 25) And 1)
                                    Case 27 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1) + ((t >> 22) And 1) + ((t >> 23) And 1) + ((t >> 24) And 1) + ((t >> 25) And 1) + ((t >> 26) And 1)
                                    Case 28 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1) + ((t >> 22) And 1) + ((t >> 23) And 1) + ((t >> 24) And 1) + ((t >> 25) And 1) + ((t >> 26) And 1) + ((t >> 27) And 1)
                                    Case 29 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1) + ((t >> 22) And 1) + ((t >> 23) And 1) + ((t >> 24) And 1) + ((t >> 25) And 1) + ((t >> 26) And 1) + ((t >> 27) And 1) + ((t >> 28) And 1)
                                    Case 30 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1) + ((t >> 22) And 1) + ((t >> 23) And 1) + ((t >> 24) And 1) + ((t >> 25) And 1) + ((t >> 26) And 1) + ((t >> 27) And 1) + ((t >> 28) And 1) + ((t >> 29) And 1)
                                    Case 31 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1) + ((t >> 22) And 1) + ((t >> 23) And 1) + ((t >> 24) And 1) + ((t >> 25) And 1) + ((t >> 26) And 1) + ((t >> 27) And 1) + ((t >> 28) And 1) + ((t >> 29) And 1) + ((t >> 30) And 1)
                                    Case 32 : cnt = (t And 1) + ((t >> 1) And 1) + ((t >> 2) And 1) + ((t >> 3) And 1) + ((t >> 4) And 1) + ((t >> 5) And 1) + ((t >> 6) And 1) + ((t >> 7) And 1) + ((t >> 8) And 1) + ((t >> 9) And 1) + ((t >> 10) And 1) + ((t >> 11) And 1) + ((t >> 12) And 1) + ((t >> 13) And 1) + ((t >> 14) And 1) + ((t >> 15) And 1) + ((t >> 16) And 1) + ((t >> 17) And 1) + ((t >> 18) And 1) + ((t >> 19) And 1) + ((t >> 20) And 1) + ((t >> 21) And 1) + ((t >> 22) And 1) + ((t >> 23) And 1) + ((t >> 24) And 1) + ((t >> 25) And 1) + ((t >> 26) And 1) + ((t >> 27) And 1) + ((t >> 28) And 1) + ((t >> 29) And 1) + ((t >> 30) And 1) + ((t >> 31) And 1)
                                End Select
                                If cnt >= MatchCount Then
                                    hitCount += 1
                                End If
                            End If
                        End If
                    Next
                    ' The strict comparison keeps the earliest Big among equal counts, and a count
                    ' of 0 can never set maxIndex, so -1 survives when nothing is covered.
                    If maxCount < hitCount Then
                        maxCount = hitCount
                        maxIndex = BigIndex
                    End If
                End If
                BigIndex += 1
            End While
            ' Passing maxIndex back through BigIndex lets the Loop Until test stop on -1 and
            ' otherwise names the Big to take at the top of the next pass.
            BigIndex = maxIndex
        Loop Until BigIndex = -1

        Return ret
    End Function

    ''' <summary>
    ''' SearchNums()で作られた配列をフィルタする
    ''' </summary>
    Public Shared Function FixList( _
        ByRef Big As Collections.Generic.List(Of Long), _
        ByRef Small As Collections.Generic.List(Of Long), _
        ByVal OccerCount As Integer, _
        ByVal MatchCount As Integer) As Collections.Generic.List(Of Long)
        ' Smallに対して最大限ヒットするBigを調査する
        ' 再帰的に繰り返す
        Dim BigIndex As Integer
        Dim BigData As Long
        Dim ret As New Collections.Generic.List(Of Long)

        ' List(Of Long) counterpart of FixArray. The taken entry is zeroed rather than removed, so
        ' the indexes ContainMaxIndex returns stay aligned with the list; covered Smalls are
        ' zeroed by ClearContains. Big(0) is always the first pick, so Big must not be empty.
        BigIndex = 0
        Do
            BigData = Big(BigIndex)
            ret.Add(BigData)
            Big(BigIndex) = 0

            ' hit data is null
            ClearContains(Small, BigData, OccerCount, MatchCount)

            ' -1 comes back once every remaining nonzero Big covers no remaining nonzero Small,
            ' ending the loop.
            BigIndex = ContainMaxIndex(Big, Small, OccerCount, MatchCount)
        Loop Until BigIndex = -1

        Return ret
    End Function

    ''' <summary>
    ''' Dataのうち、パターンのデータに含まれているものがあれば
    ''' それを抽出する。
    ''' 抽出されれば、パターン中のデータをゼロクリアする
    ''' </summary>
    ''' <param name="Big">Data</param>
    ''' <param name="Small">Pattern</param>
    Public Shared Function FixListSimple( _
            ByRef Big As Collections.Generic.List(Of Long), _
            ByRef Small As Collections.Generic.List(Of Long)) As Collections.Generic.List(Of Long)

        Dim iBig As Integer
        Dim nSmall As Long
        Dim nBig As Long
        Dim ret As New Collections.Generic.List(Of Long)

        ' First-fit rather than max cover: Smalls are visited in order, and for each nonzero
        ' pattern every nonzero Big that contains all of its bits is taken. Taking a Big zeroes
        ' every Small lying entirely inside it (the current one included) and zeroes the Big
        ' itself. Because nSmall keeps the value read before clearing, the scan over Big continues
        ' after a hit, so several Bigs containing the same pattern can all be returned. Both lists
        ' are changed in place.
        For I As Integer = 0 To Small.Count - 1
            nSmall = Small(I)
            If (nSmall <> 0) Then
                For iBig = 0 To Big.Count - 1
                    nBig = Big(iBig)
                    If nBig <> 0 Then
                        ' Bigに含まれている
                        If ((nBig And nSmall) = nSmall) Then
                            ' smallがBigに含まれている
                            ' Smallの組み合わせがBigに含まれていること
                            ' そのものである
                            ' つまり同じ形である
                            ' じゃなきゃ組み合わせが違う
                            For J As Integer = 0 To Small.Count - 1
                                ' A zero entry would pass the subset test trivially; skipping it
                                ' avoids rewriting entries that are already cleared.
                                If Small(J) <> 0 Then
                                    If (Small(J) And nBig) = Small(J) Then
                                        ' smallの組み合わせがBigに含まれている
                                        Small(J) = 0
                                    End If
                                End If
                            Next
                            ' Example: Smalls {0b011, 0b101} and Bigs {0b111, 0b011}. Small 0b011
                            ' matches Big 0b111 first, which clears both Smalls; Big 0b011 still
                            ' contains the saved nSmall and is returned as well, so ret = {0b111,
                            ' 0b011}.
                            ret.Add(nBig)

                            ' 既出のBigをゼロクリアする
                            Big(iBig) = 0
                        End If
                    End If
                Next
            End If
        Next I

        Return ret
    End Function
    Public Shared Function FixListSimple( _
            ByRef Big As Collections.Generic.List(Of Integer), _
            ByRef Small As Collections.Generic.List(Of Integer)) As Collections.Generic.List(Of Integer)

        Dim iBig As Integer
        Dim nSmall As Integer
        Dim nBig As Integer
        Dim ret As New Collections.Generic.List(Of Integer)

        ' Integer-list version of the overload above with the same first-fit behaviour: each
        ' nonzero Big containing the current pattern is returned, zeroed, and used to zero every
        ' pattern it fully contains.
        For I As Integer = 0 To Small.Count - 1
            nSmall = Small(I)
            If (nSmall <> 0) Then
                For iBig = 0 To Big.Count - 1
                    nBig = Big(iBig)
                    If nBig <> 0 Then
                        ' Bigに含まれている
                        If ((nBig And nSmall) = nSmall) Then
                            ' smallがBigに含まれている
                            For J As Integer = 0 To Small.Count - 1
                                If Small(J) <> 0 Then
                                    If (Small(J) And nBig) = Small(J) Then
                                        ' smallの組み合わせがBigに含まれている
                                        Small(J) = 0
                                    End If
                                End If
                            Next
                            ret.Add(nBig)

                            ' 既出のBigをゼロクリアする
                            Big(iBig) = 0
                        End If
                    End If
                Next
            End If
        Next I

        Return ret
    End Function
    Public Shared Function FixListSimple( _
            ByRef Big() As Integer, _
            ByRef Small() As Integer) As Collections.Generic.List(Of Integer)

        Dim iBig As Integer
        Dim nSmall, nBig As Integer
        Dim ret As New Collections.Generic.List(Of Integer)
        Dim startindex As Integer = 0
        Dim BigIndex As Integer = startindex

        ' Differs from the list overloads in two ways. Once a Big matches, every later Big that
        ' also contains the same pattern is zeroed without being returned, so each pattern yields
        ' at most one Big. And BigIndex moves past a leading run of zero entries, so later scans
        ' start after it.
        For I As Integer = 0 To Small.Count - 1
            nSmall = Small(I)
            If (nSmall <> 0) Then
                ' Entries before BigIndex are all 0, and entries only ever change to 0, so
                ' starting the scan there skips nothing that could match.
                iBig = BigIndex
                While iBig < Big.Count
                    nBig = Big(iBig)
                    If (nBig <> 0) Then
                        ' Bigに含まれている
                        If ((nBig And nSmall) = nSmall) Then
                            ' smallがBigに含まれている
                            ' 検索済みのビットを格納する

                            ' Smallの組み合わせがBigに含まれていること
                            ' そのものである
                            ' つまり同じ形である
                            ' じゃなきゃ組み合わせが違う
                            Big(iBig) = 0
                            Small(I) = 0
                            ' Later Bigs that also contain nSmall are set to 0 and never reach
                            ' ret, so the first matching Big in index order wins for this pattern.
                            For J As Integer = iBig + 1 To Big.Count - 1
                                If Big(J) <> 0 Then
                                    If (nSmall And Big(J)) = nSmall Then
                                        Big(J) = 0
                                    End If
                                End If
                            Next
                            ' smallの組み合わせがBigに含まれている
                            For J As Integer = I To Small.Count - 1
                                If Small(J) <> 0 Then
                                    If (Small(J) And nBig) = Small(J) Then
                                        Small(J) = 0
                                    End If
                                End If
                            Next
                            ret.Add(nBig)
                        End If
                        iBig += 1
                    Else
                        ' BigIndexが０に戻ったと思われるので
                        ' その場所を特定する
                        If (BigIndex = iBig) Then
                            ' BigIndex advances only when a zero entry sits exactly at BigIndex,
                            ' so it marks the end of the contiguous run of zeros at the front.
                            ' Example: Big = {0, 0, 7, 0, 5} moves BigIndex to 1, then 2, stops at
                            ' 7, and the zero at index 3 does not move it; later scans start at
                            ' index 2.
                            BigIndex = iBig + 1
                        End If
                        iBig += 1
                    End If
                End While
            End If
        Next I

        Return ret
    End Function

    Public Shared Function FixListByRemove( _
            ByRef Big As Collections.Generic.List(Of Long), _
            ByRef Small As Collections.Generic.List(Of Long), _
            ByVal OccerCount As Integer, _
            ByVal MatchCount As Integer) As Collections.Generic.List(Of Long)

        Dim BigIndex As Integer
        Dim BigData As Long
        Dim ret As New Collections.Generic.List(Of Long)

        ' Smallに対して最大限ヒットするBigを調査する
        ' 再帰的に繰り返す
        BigIndex = 0
        ' hit data is null
        BigData = Big(BigIndex)
        ' Removal variant of FixList: the first pick is Big(0), taken and removed without any
        ' coverage check, and covered Smalls are removed rather than zeroed, so both lists shrink
        ' as the loop runs.
        ret.Add(BigData)
        Big.RemoveAt(BigIndex)

        ' Now Big.Count --
        ' hit data is null
        RemoveContains(Small, BigData, OccerCount, MatchCount)

        ' The outer loop exits only when Small is empty, so every Small entry has to be covered by
        ' some Big for the loop to finish. Each inner step calls ContainMaxIndex on the whole
        ' list; the first non-negative result is taken, removed from Big, and its covered Smalls
        ' are removed, then the inner loop starts over.
        While Small.Count <> 0
            BigIndex = 0
            ' BigIndex only bounds how many times ContainMaxIndex is called here; it is not passed
            ' to it, and each call scans the full list.
            While BigIndex < Big.Count
                Dim I As Integer
                I = ContainMaxIndex(Big, Small, OccerCount, MatchCount)
                If I > -1 Then
                    BigData = Big(I)
                    ret.Add(BigData)
                    Big.RemoveAt(I)
                    RemoveContains(Small, BigData, OccerCount, MatchCount)
                    Exit While
                End If
                BigIndex += 1
            End While
        End While

        Return ret
    End Function
    Public Shared Function FixListSimpleByRemove( _
            ByRef Big As Collections.Generic.List(Of Long), _
            ByRef Small As Collections.Generic.List(Of Long)) As Collections.Generic.List(Of Long)

        Dim I, iBig As Integer
        Dim nSmall As Long
        Dim nBig As Long
        Dim ret As New Collections.Generic.List(Of Long)

        ' First-fit with removal: for the current Small, the first Big containing all its bits is
        ' taken; every Small lying inside that Big is removed, the Big is removed, and the scan
        ' restarts at the first Small. The loop ends when a full pass finds no Small contained in
        ' any Big. Zero patterns are not skipped here, and 0 is contained in every mask.
        I = 0
        While I < Small.Count
            nSmall = Small(I)
            For iBig = 0 To Big.Count - 1
                nBig = Big(iBig)
                ' Bigに含まれている
                If ((nBig And nSmall) = nSmall) Then
                    ' smallがBigに含まれている
                    ' 検索済みのビットを格納する

                    ' Smallの組み合わせがBigに含まれていること
                    ' そのものである
                    ' つまり同じ形である
                    ' じゃなきゃ組み合わせが違う
                    Dim J As Integer = 0
                    ' After each RemoveAt the scan restarts at J = 0 because later entries shift
                    ' down; the current Small is itself inside nBig, so it is always among those
                    ' removed.
                    While J < Small.Count
                        If (Small(J) And nBig) = Small(J) Then
                            Small.RemoveAt(J)
                            J = 0
                        Else
                            J += 1
                        End If
                    End While
                    ' ret gets each taken Big in order; removing it from Big keeps it from being
                    ' matched again.
                    ret.Add(nBig)
                    Big.RemoveAt(iBig)

                    I = -1
                    Exit For
                End If
            Next
            I += 1
        End While

        Return ret
    End Function
    Public Shared Function FixList_Test1( _
            ByRef Big As Collections.Generic.List(Of Long), _
            ByRef Small As Collections.Generic.List(Of Long), _
            ByVal CombiAllCount As Integer, _
            ByVal CombiCount As Integer) As Collections.Generic.List(Of Long)

        Dim I, iBig As Integer
        Dim nSmall As Long
        Dim nBig As Long
        Dim ret As New Collections.Generic.List(Of Long)
        Dim ComCount As Integer
        Dim tmpCount As Integer

        ' Like FixListSimpleByRemove, but a Big is kept only if it contains at least ComCount
        ' Small entries, where ComCount = Combination(CombiAllCount, CombiCount); for example 6
        ' and 3 give 20. Whether or not it reaches ComCount, the first Big containing the current
        ' Small is removed from Big and the scan restarts at the first Small, so a Big containing
        ' fewer patterns is dropped without being returned.
        I = 0
        While I < Small.Count
            nSmall = Small(I)
            ' BitSumの中でSmallの組が何通りあるのかを計算して
            ' Comに代入する
            ComCount = Combination(CombiAllCount, CombiCount)
            For iBig = 0 To Big.Count - 1
                nBig = Big(iBig)
                ' Bigに含まれている
                If ((nBig And nSmall) = nSmall) Then
                    ' smallがBigに含まれている
                    ' 検索済みのビットを格納する
                    ' ComCountと一致するときはすべての組み合わせを使い切っているとき
                    tmpCount = 0
                    For J As Integer = 0 To Small.Count - 1
                        ' ビット配列が検索された順につまりビットが
                        ' たっていない配列であったら
                        If (Small(J) And nBig) = Small(J) Then
                            ' J番目の配列がcurrentに含まれている
                            tmpCount += 1
                            ' On reaching ComCount every Small inside nBig is removed, restarting
                            ' at K = 0 after each removal, and nBig is recorded; Exit For then
                            ' leaves the J loop, whose bound was fixed before Small shrank.
                            If tmpCount = ComCount Then
                                ' ComCountに達しているので
                                Dim K As Integer = 0
                                While K < Small.Count
                                    If (Small(K) And nBig) = Small(K) Then
                                        Small.RemoveAt(K)
                                        K = -1
                                    End If
                                    K += 1
                                End While
                                ret.Add(nBig)
                                Exit For
                            End If
                        End If
                    Next
                    ' Removing inside the For over Big is followed at once by Exit For, so the
                    ' loop never reads past the shortened list.
                    Big.RemoveAt(iBig)

                    ' I = -1 restarts the Small scan at 0 after Big, and possibly Small, have
                    ' changed.
                    I = -1
                    Exit For
                End If
            Next
            I += 1
        End While

        Return ret
    End Function
    Public Shared Function FixList_Test2( _
            ByRef Big As Collections.Generic.List(Of Long), _
            ByRef Small As Collections.Generic.List(Of Long), _
            ByVal CombiAllCount As Integer, _
            ByVal CombiCount As Integer) As Collections.Generic.List(Of Long)

        Dim I As Integer
        Dim ret As New Collections.Generic.List(Of Long)
        Dim ComCount As Integer
        Dim tmpCount, retCount, retMaxCount As Integer

        ' Greedy by a falling threshold. ComCount starts at Combination(CombiAllCount,
        ' CombiCount); each pass scans Big, and any Big containing ComCount Smalls is taken,
        ' ComCount of its Smalls are removed, the Big is removed and the scan restarts at index 0.
        ' At the end of a pass ComCount becomes the largest number of Smalls any scanned Big
        ' contained, so the next pass accepts smaller groups. The loop stops when that number is
        ' 0, which also happens when Big or Small is empty.
        ComCount = Combination(CombiAllCount, CombiCount)
        Do Until ComCount = 0
            retMaxCount = 0
            I = 0
            While I < Big.Count
                Dim J As Integer = 0
                tmpCount = 0
                While J < Small.Count
                    ' ビット配列が検索された順につまりビットが
                    ' たっていない配列であったら
                    If (Small(J) And Big(I)) = Small(J) Then
                        ' J番目の配列がcurrentに含まれている
                        tmpCount += 1
                        ' tmpCount counts Smalls contained in Big(I); as soon as it reaches
                        ' ComCount the Big is taken without counting the rest.
                        If ComCount = tmpCount Then
                            ' ComCountに達しているので
                            Dim K As Integer = 0
                            retCount = 0
                            ' retCount caps removals at ComCount, so a Big containing more than
                            ' ComCount Smalls leaves the extras in Small for later picks. Example:
                            ' with ComCount 3 and a Big containing 5 Smalls, the first 3 found
                            ' from index 0 are removed and 2 remain.
                            While K < Small.Count AndAlso retCount <> ComCount
                                If (Small(K) And Big(I)) = Small(K) Then
                                    Small.RemoveAt(K)
                                    retCount += 1
                                    K = -1
                                End If
                                K += 1
                            End While
                            ret.Add(Big(I))
                            Big.RemoveAt(I)
                            ' I = -1 becomes 0 after the I += 1 below. Because this take lifts
                            ' retMaxCount to ComCount, a pass that took anything keeps the same
                            ' threshold for one more pass before it can fall.
                            I = -1
                            Exit While
                        End If
                    End If
                    J += 1
                End While
                If retMaxCount < tmpCount Then
                    retMaxCount = tmpCount
                End If
                I += 1
            End While
            ' Example: threshold 6; a pass where no Big reaches 6 but the best contains 4 Smalls
            ' sets ComCount to 4 for the next pass; when no Big contains any Small, retMaxCount
            ' stays 0 and the Do loop ends.
            ComCount = retMaxCount
        Loop

        Return ret
    End Function

    ''' <summary>
    ''' SearchNums()で作られた配列に対して最高に含まれる
    '''  配列のIndexを返す
    ''' </summary>
    Public Shared Function ContainMaxIndexOfArray( _
            ByRef Big() As Long, _
            ByRef Small() As Long, _
            ByVal OccerCount As Integer, _
            ByVal MatchCount As Integer _
        ) As Integer

        Dim iBig, iSmall, tmpCount, maxCount, maxIndex As Integer

        ' Returns the index of the nonzero Big covering the most nonzero Smalls, or -1 when every
        ' count is 0, which includes an empty Big. Ties keep the lowest index because only a
        ' strictly larger count replaces maxIndex. Coverage is a full subset test when MatchCount
        ' equals OccerCount; otherwise ContainsOfArray decides whether at least MatchCount of the
        ' Small's first OccerCount set bits are in the Big.
        iBig = 0
        tmpCount = 0
        maxCount = 0
        maxIndex = -1
        While iBig < Big.Count
            tmpCount = 0
            If Big(iBig) <> 0 Then
                ' 総数配列のデータが空でなければ
                ' 最大限ヒットするmaxCountとmaxIndexを見る
                For iSmall = 0 To Small.Count - 1
                    If Small(iSmall) <> 0 Then
                        ' The subset shortcut gives the same answer as ContainsOfArray when each
                        ' Small has exactly OccerCount bits, because the only MatchCount-subset is
                        ' then the whole pattern, and it avoids building a combination array for
                        ' every pair.
                        If MatchCount = OccerCount Then
                            If (Big(iBig) And Small(iSmall)) = Small(iSmall) Then
                                tmpCount += 1
                            End If
                        Else
                            If Matrix.ContainsOfArray(Big(iBig), Small(iSmall), _
                                                        OccerCount, MatchCount) Then
                                tmpCount += 1
                            End If
                        End If
                    End If
                Next
                If maxCount < tmpCount Then
                    maxCount = tmpCount
                    maxIndex = iBig
                End If
            End If
            iBig += 1
        End While

        Return maxIndex
    End Function
    ''' <summary>
    ''' SearchNums()で作られた配列に対して最高に含まれる
    '''  配列のIndexを返す
    ''' </summary>
    Public Shared Function ContainMaxIndexOfArray32( _
            ByRef Big() As Integer, _
            ByRef Small() As Integer, _
            ByVal AllCount As Integer, _
            ByVal OccerCount As Integer, _
            ByVal MatchCount As Integer _
        ) As Integer

        Dim iBig, iSmall, tmpCount, maxCount, maxIndex As Integer

        ' Same search for Integer masks; the partial test is ContainsOfArray32, which counts
        ' shared bits among the low AllCount bits instead of enumerating subsets.
        iBig = 0
        tmpCount = 0
        maxCount = 0
        maxIndex = -1
        While iBig < Big.Count
            tmpCount = 0
            If Big(iBig) <> 0 Then
                ' 総数配列のデータが空でなければ
                ' 最大限ヒットするmaxCountとmaxIndexを見る
                For iSmall = 0 To Small.Count - 1
                    If Small(iSmall) <> 0 Then
                        If MatchCount = OccerCount Then
                            If (Big(iBig) And Small(iSmall)) = Small(iSmall) Then
                                tmpCount += 1
                            End If
                        Else
                            If Matrix.ContainsOfArray32(Big(iBig), Small(iSmall), AllCount, MatchCount) Then
                                tmpCount += 1
                            End If
                        End If
                    End If
                Next
                If maxCount < tmpCount Then
                    maxCount = tmpCount
                    maxIndex = iBig
                End If
            End If
            iBig += 1
        End While

        Return maxIndex
    End Function
    ''' <summary>
    ''' SearchNums()で作られた配列に対して最高に含まれる
    '''  配列のIndexを返す
    ''' </summary>
    Public Shared Function ContainMaxIndex( _
            ByRef Big As Collections.Generic.List(Of Long), _
            ByRef Small As Collections.Generic.List(Of Long), _
            ByVal OccerCount As Integer, _
            ByVal MatchCount As Integer _
        ) As Integer

        Dim iBig, iSmall, tmpCount, maxCount, maxIndex As Integer

        ' List(Of Long) form, using Contains for the partial test. FixList relies on zeroed Bigs
        ' being skipped, and FixListByRemove relies on -1 when nothing is covered.
        iBig = 0
        tmpCount = 0
        maxCount = 0
        maxIndex = -1
        While iBig < Big.Count
            tmpCount = 0
            If Big(iBig) <> 0 Then
                ' 総数配列のデータが空でなければ
                ' 最大限ヒットするmaxCountとmaxIndexを見る
                For iSmall = 0 To Small.Count - 1
                    If Small(iSmall) <> 0 Then
                        If MatchCount = OccerCount Then
                            If (Big(iBig) And Small(iSmall)) = Small(iSmall) Then
                                tmpCount += 1
                            End If
                        Else
                            If Matrix.Contains(Big(iBig), Small(iSmall), _
                                                        OccerCount, MatchCount) Then
                                tmpCount += 1
                            End If
                        End If
                    End If
                Next
                If maxCount < tmpCount Then
                    maxCount = tmpCount
                    maxIndex = iBig
                End If
            End If
            iBig += 1
        End While

        Return maxIndex
    End Function
    Public Shared Function Combination( _
            ByVal AllNumberCount As Integer, _
            Optional ByVal SelectCount As Integer = -1) As Integer
        ' Pascal's rule: C(n, k) = C(n − 1, k) + C(n − 1, k − 1), ending at k = 0 or k = n. The
        ' call tree has C(n, k) leaves that each return 1, so there are 2·C(n, k) − 1 calls in
        ' all. Example: C(4, 2) = C(3, 2) + C(3, 1) = 3 + 3 = 6.
        Dim result As Integer

        ' The k > n check runs before the default is applied, so an omitted SelectCount (-1) never
        ' trips it; AllNumberCount below 1 raises an error even when SelectCount is 0.
        If SelectCount > AllNumberCount Then
            Err.Raise(&H80040004)
        End If
        If AllNumberCount < 1 Then
            Err.Raise(&H80040005)
        End If
        ' A negative SelectCount means all numbers, which the next test answers with 1.
        If SelectCount < 0 Then
            SelectCount = AllNumberCount
        End If

        If SelectCount = 0 Or SelectCount = AllNumberCount Then
            Combination = 1
            Exit Function
        End If

        ' Here 0 < k < n, so both calls keep 0 ≤ k ≤ n − 1 and n ≥ 1, and every path reaches k = 0
        ' or k = n.
        result = Combination(AllNumberCount - 1, SelectCount) + _
                    Combination(AllNumberCount - 1, SelectCount - 1)
        Combination = result
    End Function

    ''' <summary>
    ''' Multiplicative form: step i multiplies by (n + 1 - i), then divides by i, so every partial
    ''' result is the whole number C(n, i), for example C(6, 2) = 6 · 5 / 2 = 15. SelectCount 0
    ''' is taken as "all" and returns 1, the same value as C(n, 0). It raises the same errors as
    ''' the Integer overload. Integer arguments resolve to the recursive overload; Decimal
    ''' arguments resolve to this one.
    ''' </summary>
    Public Shared Function Combination( _
            ByVal AllNumberCount As Decimal, _
            Optional ByVal SelectCount As Decimal = 0) As Decimal
        Dim I As Integer
        Dim result As Decimal = 1

        If SelectCount > AllNumberCount Then
            Err.Raise(&H80040004)
        End If
        If AllNumberCount < 1 Then
            Err.Raise(&H80040005)
        End If

        If SelectCount = 0 Then
            SelectCount = AllNumberCount
        End If

        If SelectCount = AllNumberCount Then
            Return 1
        End If

        For I = 1 To CInt(SelectCount)
            result = result * (AllNumberCount + 1 - I) / I
        Next I
        Combination = result
    End Function

    ''' <summary>
    ''' Select状態の数字群から組み合わせ数字郡の
    ''' 値を再帰的に算出する
    ''' １ビットのみ立っている
    ''' </summary>
    ''' <param name="Numbers">
    '''     含まれているパターンから組み合わせ候補を
    '''     ビットパターンで返す。一旦すべて０が入
    '''     っていることを仮定
    ''' </param>
    ''' <param name="MinNumber">
    ''' 基本的に１が入る。全体選択数字の（ソート順の）最小数となる
    ''' </param>
    ''' <param name="MaxNumber">
    ''' 基本的に全体選択数字数が入る
    ''' </param>
    ''' <param name="ChoiceCount">
    ''' 組み合わせ選択数字が入る
    ''' </param>
    ''' <param name="StartPoint">
    ''' Numbersの開始配列値が入る
    ''' </param>
    Public Shared Sub MakeElements( _
            ByVal Numbers()() As Integer, _
            ByVal MinNumber As Integer, _
            ByVal MaxNumber As Integer, _
            ByVal ChoiceCount As Integer, _
            Optional ByVal StartPoint As Integer = 0 _
            )

        ' Fills Numbers with every ChoiceCount-element combination of MinNumber..MaxNumber in
        ' ascending lexicographic order, one combination per row, right-aligned: the element
        ' chosen while ChoiceCount elements remain goes to column nNums − ChoiceCount + 1. Rows
        ' must already exist and be at least ChoiceCount long, and C(MaxNumber − MinNumber + 1,
        ' ChoiceCount) rows are written from StartPoint. Row length is read from Numbers(0), so
        ' all rows are taken to be the same length.
        Dim nNums As Integer = UBound(Numbers(0))
        Dim iP As Integer
        Dim iChoice As Integer
        Dim iSelect As Integer

        If ChoiceCount > 1 Then
            ' ChoiceCountが残り最後の要素数でない場合
            ' ２でない場合また２であれば、直ちにｉPで組込む
            iP = StartPoint + Combination(MaxNumber - MinNumber, ChoiceCount - 1)
            ' Combination(MaxNumber − MinNumber, ChoiceCount − 1) is the number of combinations
            ' whose smallest element is MinNumber, the rest coming from the MaxNumber − MinNumber
            ' larger numbers, so rows StartPoint to iP − 1 get MinNumber in this column.
            For iChoice = StartPoint To iP - 1
                Numbers(iChoice)(nNums - ChoiceCount + 1) = MinNumber
            Next
        Else
            ' ChoiceCountが残り最後の要素数の場合
            For iSelect = 0 To MaxNumber - MinNumber
                ' With one element left, each number from MinNumber to MaxNumber fills the last
                ' column of consecutive rows starting at StartPoint.
                Numbers(StartPoint + iSelect)(nNums) = MinNumber + iSelect
            Next
        End If

        ' ２の場合１２３４５６をそれぞれ先頭とする
        ' ３の場合123 124 125 126 134 135 136

        ' ChoiceCountが２の場合は１桁で打ち止め
        ' ChoiceCountが３の場合は２桁で打ち止め
        ' ChoiceCountが４の場合は３桁で打ち止め

        ' ２の場合一番下位にMinNumberを立ち上げる
        ' ３の場合一番下位にMinNumber、その上にMinNumber+2を立てる上げる
        ' iPが０でない場合、ChoiceCountは３以上でiPの上位桁に
        ' 値があるので、Span分MinNumberを+1にする
        ' 最初から繰り返し
        ' ３の場合124-126,134-135,156
        ' 124:MinNumber=2, ChoiceCount=2 そして最後の要素は４が入る
        ' 125:MinNumber=2, ChoiceCount=2 そして最後の要素は５が入る

        If ChoiceCount > 1 Then
            ' The first call completes the rows that start with MinNumber by choosing ChoiceCount
            ' − 1 more from MinNumber + 1 upward; the second fills rows from iP on with
            ' combinations that skip MinNumber. Example: range 1..4, ChoiceCount 2 and rows of
            ' length 2 give 12, 13, 14 from the first call, then 23, 24 and 34 from the nested
            ' second calls.
            Call MakeElements( _
                Numbers, _
                MinNumber + 1, _
                MaxNumber, _
                ChoiceCount - 1, _
                StartPoint _
                )
            ' MaxNumber − MinNumber + 1 is the size of the range; skipping MinNumber needs more
            ' than ChoiceCount numbers, because with exactly ChoiceCount the only combination is
            ' the one that starts at MinNumber.
            If MaxNumber - MinNumber + 1 > ChoiceCount Then
                Call MakeElements( _
                    Numbers, _
                    MinNumber + 1, _
                    MaxNumber, _
                    ChoiceCount, _
                    iP _
                    )
            End If
        End If
    End Sub
    Public Shared Sub MakeBitArray( _
            ByVal Numbers() As Long, _
            ByVal MinNumber As Integer, _
            ByVal MaxNumber As Integer, _
            ByVal ChoiceCount As Integer, _
            Optional ByVal StartPoint As Integer = 0, _
            Optional ByVal ShiftTemplate As Long = 0 _
            )

        ' Same enumeration as MakeElements, but each row is a single Long mask. Rows must start at
        ' 0 and exist for StartPoint + C(MaxNumber − MinNumber + 1, ChoiceCount) entries. Bits are
        ' added with +=, which acts as setting them because no row receives the same number twice.
        ' Example: range 1..4 with ChoiceCount 2 and no template gives 3, 5, 9, 6, 10, 12, that is
        ' 12, 13, 14, 23, 24, 34.
        Dim iP As Integer = StartPoint
        Dim ipb As Integer
        Dim iChoice As Integer
        Dim iClear As Integer
        Dim iC As Long
        Dim iSta, iSel As Integer
        If ChoiceCount > 1 Then
            ' iSel is the smallest element of a block and stops at MaxNumber − ChoiceCount + 1 so
            ' that ChoiceCount − 1 larger numbers are still left.
            For iSel = MinNumber To MaxNumber - ChoiceCount + 1
                ipb = iP
                iP = iP + Combination(MaxNumber - iSel, ChoiceCount - 1)
                ' With no template, number k uses bit k − 1. With a template it uses the position
                ' of the k-th set bit of ShiftTemplate, found by scanning bits upward and counting
                ' the 1s, capped at bit 63. Example: template 0b101100 (bits 2, 3 and 5) maps 1 to
                ' bit 2, 2 to bit 3 and 3 to bit 5.
                If ShiftTemplate = 0 Then
                    iClear = iSel - 1
                Else
                    iChoice = 0
                    iClear = -1
                    iC = ShiftTemplate
                    While Not (iChoice = iSel Or iClear = 63)
                        iClear += 1
                        If (iC Mod 2) <> 0 Then
                            iChoice += 1
                        End If
                        iC = iC >> 1
                    End While
                End If
                ' Rows ipb to iP − 1 form the block of combinations whose smallest element is
                ' iSel; each gets iSel's bit here.
                For iSta = ipb To iP - 1
                    Numbers(iSta) += 2 ^ iClear
                Next
                ' The recursion fills the remaining ChoiceCount − 1 elements of that block,
                ' starting at ipb and choosing from iSel + 1 upward, with the same template.
                Call MakeBitArray( _
                    Numbers, _
                    iSel + 1, _
                    MaxNumber, _
                    ChoiceCount - 1, _
                    ipb, _
                    ShiftTemplate _
                    )
            Next
        Else
            ' Last element: number MinNumber + iSel goes into row StartPoint + iSel, one row for
            ' each remaining number, mapped through the template in the same way as above.
            For iSel = 0 To MaxNumber - MinNumber
                If ShiftTemplate = 0 Then
                    Numbers(StartPoint + iSel) += 2 ^ (MinNumber + iSel - 1)
                Else
                    iChoice = 0
                    iClear = -1
                    iC = ShiftTemplate
                    While Not (iChoice = (MinNumber + iSel) Or iClear = 63)
                        iClear += 1
                        If (iC Mod 2) <> 0 Then
                            iChoice += 1
                        End If
                        iC = iC >> 1
                    End While
                    Numbers(StartPoint + iSel) += 2 ^ iClear
                End If
            Next
        End If
    End Sub
    Public Shared Sub MakeBitArray32( _
            ByVal Numbers() As Integer, _
            ByVal MinNumber As Integer, _
            ByVal MaxNumber As Integer, _
            ByVal ChoiceCount As Integer, _
            Optional ByVal StartPoint As Integer = 0, _
            Optional ByVal ShiftTemplate As Integer = 0 _
            )

        ' Integer-mask copy of MakeBitArray with the same block layout and template mapping; the
        ' template scan is capped at bit 31 instead of 63.
        Dim iP As Integer = StartPoint
        Dim ipb As Integer
        Dim iChoice As Integer
        Dim iClear As Integer
        Dim iC As Integer
        Dim iSta, iSel As Integer
        If ChoiceCount > 1 Then
            For iSel = MinNumber To MaxNumber - ChoiceCount + 1
                ipb = iP
                iP = iP + Combination(MaxNumber - iSel, ChoiceCount - 1)
                If ShiftTemplate = 0 Then
                    iClear = iSel - 1
                Else
                    iChoice = 0
                    iClear = -1
                    iC = ShiftTemplate
                    While Not (iChoice = iSel Or iClear = 31)
                        iClear += 1
                        If (iC Mod 2) <> 0 Then
                            iChoice += 1
                        End If
                        iC = iC >> 1
                    End While
                End If
                For iSta = ipb To iP - 1
                    Numbers(iSta) += 2 ^ iClear
                Next
                Call MakeBitArray32( _
                    Numbers, _
                    iSel + 1, _
                    MaxNumber, _
                    ChoiceCount - 1, _
                    ipb, _
                    ShiftTemplate _
                    )
            Next
        Else
            For iSel = 0 To MaxNumber - MinNumber
                If ShiftTemplate = 0 Then
                    Numbers(StartPoint + iSel) += 2 ^ (MinNumber + iSel - 1)
                Else
                    iChoice = 0
                    iClear = -1
                    iC = ShiftTemplate
                    While Not (iChoice = (MinNumber + iSel) Or iClear = 31)
                        iClear += 1
                        If (iC Mod 2) <> 0 Then
                            iChoice += 1
                        End If
                        iC = iC >> 1
                    End While
                    Numbers(StartPoint + iSel) += 2 ^ iClear
                End If
            Next
        End If
    End Sub
    Public Shared Sub MakeBitList( _
            ByVal Numbers As Collections.Generic.List(Of Long), _
            ByVal MinNumber As Integer, _
            ByVal MaxNumber As Integer, _
            ByVal ChoiceCount As Integer, _
            Optional ByVal StartPoint As Integer = 0, _
            Optional ByVal ShiftTemplate As Long = 0 _
            )

        ' List(Of Long) copy of MakeBitArray; the list must already hold enough zero elements,
        ' because the indexer only reaches existing entries, which is why Contains adds them
        ' before calling.
        Dim iP As Integer = StartPoint
        Dim ipb As Integer
        Dim iChoice As Integer
        Dim iClear As Integer
        Dim iC As Long
        Dim iSta, iSel As Integer
        If ChoiceCount > 1 Then
            For iSel = MinNumber To MaxNumber - ChoiceCount + 1
                ipb = iP
                iP = iP + Combination(MaxNumber - iSel, ChoiceCount - 1)
                If ShiftTemplate = 0 Then
                    iClear = iSel - 1
                Else
                    iChoice = 0
                    iClear = -1
                    iC = ShiftTemplate
                    While Not (iChoice = iSel Or iClear = 63)
                        iClear += 1
                        If (iC Mod 2) <> 0 Then
                            iChoice += 1
                        End If
                        iC = iC >> 1
                    End While
                End If
                For iSta = ipb To iP - 1
                    Numbers(iSta) += 2 ^ iClear
                Next
                Call MakeBitList( _
                    Numbers, _
                    iSel + 1, _
                    MaxNumber, _
                    ChoiceCount - 1, _
                    ipb, _
                    ShiftTemplate _
                    )
            Next
        Else
            For iSel = 0 To MaxNumber - MinNumber
                If ShiftTemplate = 0 Then
                    Numbers(StartPoint + iSel) += 2 ^ (MinNumber + iSel - 1)
                Else
                    iChoice = 0
                    iClear = -1
                    iC = ShiftTemplate
                    While Not (iChoice = (MinNumber + iSel) Or iClear = 63)
                        iClear += 1
                        If (iC Mod 2) <> 0 Then
                            iChoice += 1
                        End If
                        iC = iC >> 1
                    End While
                    Numbers(StartPoint + iSel) += 2 ^ iClear
                End If
            Next
        End If
    End Sub
    Public Shared Function ContainsOfArray( _
        ByRef Big As Long, _
        ByVal Small As Long, _
        ByVal OccerCount As Integer, _
        ByVal MatchCount As Integer) As Boolean
        Dim Numbers() As Long
        Dim ret As Boolean = False
        Dim I As Long

        ' ReDim yields zeroed elements, which MakeBitArray needs since it adds bits onto the
        ' existing values; the array has C(OccerCount, MatchCount) entries, one for each subset.
        ReDim Numbers(Combination(OccerCount, MatchCount) - 1)

        MakeBitArray(Numbers, 1, OccerCount, MatchCount, 0, Small)

        For Each I In Numbers
            ' Generates every MatchCount-subset of Small's first OccerCount set bits, using Small
            ' as the template, and stops at the first one lying wholly inside Big, which amounts
            ' to Big sharing at least MatchCount of those bits. Example: Small bits {0, 2, 3, 5},
            ' OccerCount 4, MatchCount 3 build four masks, and a Big with bits 0, 2 and 5 matches
            ' the mask {0, 2, 5}.
            If (Big And I) = I Then
                ret = True
                Exit For
            End If
        Next

        Return ret
    End Function
    Public Shared Function ContainsOfArray32Shift( _
        ByRef Big As Integer, _
        ByVal Small As Integer, _
        ByVal AllCount As Integer, _
        ByVal MatchCount As Integer) As Boolean
        Dim ret As Boolean = False
        ' Shift方式
        Dim nCount As Integer = 0
        ' Counts set bits of Big And Small from bit 0 up to bit AllCount − 1 and returns True once
        ' the count equals MatchCount; since the count grows by at most 1 per step, equality is
        ' reached whenever at least MatchCount bits are shared. No common bits returns False at
        ' once.
        Dim tmp As Integer = Big And Small
        Dim i As Int16
        If tmp = 0 Then
            Return False
        End If
        For i = 1 To AllCount
            nCount += tmp And 1
            If nCount = MatchCount Then
                ret = True
                Exit For
            End If
            tmp = tmp >> 1
        Next

        Return ret
    End Function
    Public Shared Function ContainsOfArray32( _
        ByRef Big As Integer, _
        ByVal Small As Integer, _
        ByVal AllCount As Integer, _
        ByVal MatchCount As Integer) As Boolean
        Dim ret As Boolean = False
        Dim i As Integer

        ' Same test as ContainsOfArray32Shift by another route: bits 0 to AllCount − 1 of the
        ' intersection are summed in one expression per AllCount value, and MatchCount ≤ that sum
        ' is returned. An AllCount outside 1 to 32 matches no case and returns False. Example: Big
        ' 0b1110, Small 0b0111, AllCount 4 give i = 0b0110 and a sum of 2, so MatchCount 2 returns
        ' True and 3 returns False.
        i = (Big And Small)
        If i = 0 Then
            Return False
        End If

        Select Case AllCount
            Case 1 : Return MatchCount <= (i And 1)
            ' In Visual Basic >> binds tighter than And, so i >> 1 And 1 is bit 1 of i.
            Case 2 : Return MatchCount <= (i And 1) + (i >> 1 And 1)
            Case 3 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1)
            Case 4 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1)
            Case 5 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1)
            Case 6 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1)
            Case 7 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1)
            Case 8 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1)
            Case 9 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1)
            Case 10 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1)
            Case 11 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1)
            Case 12 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1)
            Case 13 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1) + (i >> 12 And 1)
            Case 14 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1) + (i >> 12 And 1) + (i >> 13 And 1)
            Case 15 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1) + (i >> 12 And 1) + (i >> 13 And 1) + (i >> 14 And 1)
            Case 16 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1) + (i >> 12 And 1) + (i >> 13 And 1) + (i >> 14 And 1) + _
                                    (i >> 15 And 1)
            Case 17 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1) + (i >> 12 And 1) + (i >> 13 And 1) + (i >> 14 And 1) + _
                                    (i >> 15 And 1) + (i >> 16 And 1)
            Case 18 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1) + (i >> 12 And 1) + (i >> 13 And 1) + (i >> 14 And 1) + _
                                    (i >> 15 And 1) + (i >> 16 And 1) + (i >> 17 And 1)
            Case 19 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1) + (i >> 12 And 1) + (i >> 13 And 1) + (i >> 14 And 1) + _
                                    (i >> 15 And 1) + (i >> 16 And 1) + (i >> 17 And 1) + (i >> 18 And 1)
            Case 20 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1) + (i >> 12 And 1) + (i >> 13 And 1) + (i >> 14 And 1) + _
                                    (i >> 15 And 1) + (i >> 16 And 1) + (i >> 17 And 1) + (i >> 18 And 1) + (i >> 19 And 1)
            Case 21 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1) + (i >> 12 And 1) + (i >> 13 And 1) + (i >> 14 And 1) + _
                                    (i >> 15 And 1) + (i >> 16 And 1) + (i >> 17 And 1) + (i >> 18 And 1) + (i >> 19 And 1) + _
                                    (i >> 20 And 1)
            Case 22 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1) + (i >> 12 And 1) + (i >> 13 And 1) + (i >> 14 And 1) + _
                                    (i >> 15 And 1) + (i >> 16 And 1) + (i >> 17 And 1) + (i >> 18 And 1) + (i >> 19 And 1) + _
                                    (i >> 20 And 1) + (i >> 21 And 1)
            Case 23 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1) + (i >> 12 And 1) + (i >> 13 And 1) + (i >> 14 And 1) + _
                                    (i >> 15 And 1) + (i >> 16 And 1) + (i >> 17 And 1) + (i >> 18 And 1) + (i >> 19 And 1) + _
                                    (i >> 20 And 1) + (i >> 21 And 1) + (i >> 22 And 1)
            Case 24 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1) + (i >> 12 And 1) + (i >> 13 And 1) + (i >> 14 And 1) + _
                                    (i >> 15 And 1) + (i >> 16 And 1) + (i >> 17 And 1) + (i >> 18 And 1) + (i >> 19 And 1) + _
                                    (i >> 20 And 1) + (i >> 21 And 1) + (i >> 22 And 1) + (i >> 23 And 1)
            Case 25 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1) + (i >> 12 And 1) + (i >> 13 And 1) + (i >> 14 And 1) + _
                                    (i >> 15 And 1) + (i >> 16 And 1) + (i >> 17 And 1) + (i >> 18 And 1) + (i >> 19 And 1) + _
                                    (i >> 20 And 1) + (i >> 21 And 1) + (i >> 22 And 1) + (i >> 23 And 1) + (i >> 24 And 1)
            Case 26 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1) + (i >> 12 And 1) + (i >> 13 And 1) + (i >> 14 And 1) + _
                                    (i >> 15 And 1) + (i >> 16 And 1) + (i >> 17 And 1) + (i >> 18 And 1) + (i >> 19 And 1) + _
                                    (i >> 20 And 1) + (i >> 21 And 1) + (i >> 22 And 1) + (i >> 23 And 1) + (i >> 24 And 1) + _
                                    (i >> 25 And 1)
            Case 27 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1) + (i >> 12 And 1) + (i >> 13 And 1) + (i >> 14 And 1) + _
                                    (i >> 15 And 1) + (i >> 16 And 1) + (i >> 17 And 1) + (i >> 18 And 1) + (i >> 19 And 1) + _
                                    (i >> 20 And 1) + (i >> 21 And 1) + (i >> 22 And 1) + (i >> 23 And 1) + (i >> 24 And 1) + _
                                    (i >> 25 And 1) + (i >> 26 And 1)
            Case 28 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1) + (i >> 12 And 1) + (i >> 13 And 1) + (i >> 14 And 1) + _
                                    (i >> 15 And 1) + (i >> 16 And 1) + (i >> 17 And 1) + (i >> 18 And 1) + (i >> 19 And 1) + _
                                    (i >> 20 And 1) + (i >> 21 And 1) + (i >> 22 And 1) + (i >> 23 And 1) + (i >> 24 And 1) + _
                                    (i >> 25 And 1) + (i >> 26 And 1) + (i >> 27 And 1)
            Case 29 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1) + (i >> 12 And 1) + (i >> 13 And 1) + (i >> 14 And 1) + _
                                    (i >> 15 And 1) + (i >> 16 And 1) + (i >> 17 And 1) + (i >> 18 And 1) + (i >> 19 And 1) + _
                                    (i >> 20 And 1) + (i >> 21 And 1) + (i >> 22 And 1) + (i >> 23 And 1) + (i >> 24 And 1) + _
                                    (i >> 25 And 1) + (i >> 26 And 1) + (i >> 27 And 1) + (i >> 28 And 1)
            Case 30 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1) + (i >> 12 And 1) + (i >> 13 And 1) + (i >> 14 And 1) + _
                                    (i >> 15 And 1) + (i >> 16 And 1) + (i >> 17 And 1) + (i >> 18 And 1) + (i >> 19 And 1) + _
                                    (i >> 20 And 1) + (i >> 21 And 1) + (i >> 22 And 1) + (i >> 23 And 1) + (i >> 24 And 1) + _
                                    (i >> 25 And 1) + (i >> 26 And 1) + (i >> 27 And 1) + (i >> 28 And 1) + (i >> 29 And 1)
            Case 31 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1) + (i >> 12 And 1) + (i >> 13 And 1) + (i >> 14 And 1) + _
                                    (i >> 15 And 1) + (i >> 16 And 1) + (i >> 17 And 1) + (i >> 18 And 1) + (i >> 19 And 1) + _
                                    (i >> 20 And 1) + (i >> 21 And 1) + (i >> 22 And 1) + (i >> 23 And 1) + (i >> 24 And 1) + _
                                    (i >> 25 And 1) + (i >> 26 And 1) + (i >> 27 And 1) + (i >> 28 And 1) + (i >> 29 And 1) + _
                                    (i >> 30 And 1)
            Case 32 : Return MatchCount <= (i And 1) + (i >> 1 And 1) + (i >> 2 And 1) + (i >> 3 And 1) + (i >> 4 And 1) + _
                                    (i >> 5 And 1) + (i >> 6 And 1) + (i >> 7 And 1) + (i >> 8 And 1) + (i >> 9 And 1) + _
                                    (i >> 10 And 1) + (i >> 11 And 1) + (i >> 12 And 1) + (i >> 13 And 1) + (i >> 14 And 1) + _
                                    (i >> 15 And 1) + (i >> 16 And 1) + (i >> 17 And 1) + (i >> 18 And 1) + (i >> 19 And 1) + _
                                    (i >> 20 And 1) + (i >> 21 And 1) + (i >> 22 And 1) + (i >> 23 And 1) + (i >> 24 And 1) + _
                                    (i >> 25 And 1) + (i >> 26 And 1) + (i >> 27 And 1) + (i >> 28 And 1) + (i >> 29 And 1) + _
                                    (i >> 30 And 1) + (i >> 31 And 1)
        End Select
        Return ret
    End Function
    Public Shared Function Contains( _
        ByRef Big As Long, _
        ByVal Small As Long, _
        ByVal OccerCount As Integer, _
        ByVal MatchCount As Integer) As Boolean
        Dim Numbers As Collections.Generic.List(Of Long)
        Dim ret As Boolean = False

        ' List-based counterpart of ContainsOfArray: builds the MatchCount-subsets of Small's
        ' first OccerCount set bits with MakeBitList and returns True at the first one lying
        ' wholly inside Big.
        Numbers = New Collections.Generic.List(Of Long)
        Numbers.Capacity = Combination(OccerCount, MatchCount)

        ' Capacity only reserves space; the zero elements have to be added so MakeBitList's
        ' indexer can reach each slot and add bits onto 0.
        For I As Integer = 1 To Numbers.Capacity
            Numbers.Add(0)
        Next

        MakeBitList(Numbers, 1, OccerCount, MatchCount, 0, Small)

        For Each I As Long In Numbers
            If (Big And I) = I Then
                ret = True
                Exit For
            End If
        Next

        Return ret
    End Function

    Public Shared Sub ClearContainsOfArray( _
        ByRef Small() As Long, _
        ByVal Big As Long, _
        ByVal OccerCount As Integer, _
        ByVal MatchCount As Integer)
        Dim I As Integer = 0
        ' Zeroes in place every Small entry covered by Big; zeroing instead of removing keeps the
        ' array length and the other entries' indexes unchanged for the max search that follows.
        ' The test is a full subset check when MatchCount equals OccerCount, otherwise the
        ' list-based Contains. A zero entry passes the subset test and is simply written 0 again.
        If MatchCount = OccerCount Then
            While I < Small.Count
                If (Big And Small(I)) = Small(I) Then
                    Small(I) = 0
                End If
                I += 1
            End While
        Else
            While I < Small.Count
                If Contains(Big, Small(I), _
                                OccerCount, _
                                MatchCount) Then
                    Small(I) = 0
                End If
                I += 1
            End While
        End If
    End Sub
    Public Shared Sub ClearContains( _
        ByRef Small As Collections.Generic.List(Of Long), _
        ByVal Big As Long, _
        ByVal OccerCount As Integer, _
        ByVal MatchCount As Integer)
        ' Same as ClearContainsOfArray for a List(Of Long), used by FixList so ContainMaxIndex
        ' sees cleared entries as 0.
        Dim I As Integer = 0
        If MatchCount = OccerCount Then
            While I < Small.Count
                If (Big And Small(I)) = Small(I) Then
                    Small(I) = 0
                End If
                I += 1
            End While
        Else
            While I < Small.Count
                If Contains(Big, Small(I), _
                                OccerCount, _
                                MatchCount) Then
                    Small(I) = 0
                End If
                I += 1
            End While
        End If
    End Sub
    Public Shared Sub RemoveContains( _
        ByRef Small As Collections.Generic.List(Of Long), _
        ByVal Big As Long, _
        ByVal OccerCount As Integer, _
        ByVal MatchCount As Integer)
        ' Removes, rather than zeroes, every Small entry covered by Big. After each RemoveAt the
        ' index resets to 0 (I = -1, then +1) because later entries shift down; rescanning the
        ' earlier entries finds nothing new, since they already failed against the same Big.
        Dim I As Integer = 0
        While I < Small.Count
            ' The MatchCount = OccerCount check is made for each entry and selects the subset test
            ' or Contains, as in ClearContains.
            If MatchCount = OccerCount Then
                If (Big And Small(I)) = Small(I) Then
                    Small.RemoveAt(I)
                    I = -1
                End If
            Else
                If Contains(Big, Small(I), _
                            OccerCount, _
                            MatchCount) Then
                    Small.RemoveAt(I)
                    I = -1
                End If
            End If
            I += 1
        End While
    End Sub
End Class
