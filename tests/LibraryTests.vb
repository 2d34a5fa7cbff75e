Imports System.IO
Imports Bravilix.Matrixer

''' <summary>
''' The library's jobs on a small wheel: 9 numbers, tickets of 6, every 4 of them met by 3.
''' </summary>
Public Class LibraryTests
    ''' <summary>
    ''' Every mask of n bits with exactly k set, in ascending numeric order. For example, n = 4 and
    ''' k = 2 gives 3, 5, 6, 9, 10, 12. That order differs from the library's 3, 5, 9, 6, 10, 12
    ''' below. The range runs from 1 to 2^n − 1 in Integer, so n must stay below 31. Masks(9, 4)
    ''' yields 126 masks and Masks(9, 6) yields 84.
    ''' </summary>
    Private Shared Function Masks(n As Integer, k As Integer) As List(Of Long)
        Return Enumerable.Range(1, (1 << n) - 1).Where(Function(m) Ones(m) = k).Select(Function(m) CLng(m)).ToList()
    End Function

    ''' <summary>
    ''' Counts set bits by testing the lowest bit and shifting right until no bits remain. For
    ''' example, 13 (1101) gives 3.
    ''' </summary>
    Private Shared Function Ones(m As Long) As Integer
        Dim c = 0
        While m <> 0
            c += CInt(m And 1)
            m >>= 1
        End While
        Return c
    End Function

    ''' <summary>
    ''' True when every Small shares at least match numbers with one of the tickets.
    ''' </summary>
    Private Shared Function Covers(tickets As IEnumerable(Of Long), smalls As IEnumerable(Of Long), match As Integer) As Boolean
        ' Brute force over every pair. It is independent of the library, so it can judge each
        ' cover the library builds.
        Return smalls.All(Function(s) tickets.Any(Function(t) Ones(t And s) >= match))
    End Function

    <Fact>
    Sub CombinationsAreCountedAndListedInAscendingOrder()
        ' The same counts are checked through the Long, Decimal and Matrix32 Integer overloads:
        ' C(6,2) = 15 and C(7,3) = 35.
        Assert.Equal(15, Matrix.Combination(6, 2))
        Assert.Equal(35D, Matrix.Combination(7D, 3D))
        Assert.Equal(35, Matrix32.Combination(7, 3))

        ' The pairs of 1..4 in lexicographic order, with number n on bit n − 1. {1,2} = 3, {1,3} =
        ' 5, {1,4} = 9, {2,3} = 6, {2,4} = 10 and {3,4} = 12.
        Dim expected = {3L, 5L, 9L, 6L, 10L, 12L}
        Dim longs(5) As Long
        Matrix.MakeBitArray(longs, 1, 4, 2)
        Assert.Equal(expected, longs)
        Dim ints(5) As Integer
        Matrix.MakeBitArray32(ints, 1, 4, 2)
        Assert.Equal(expected, ints.Select(Function(i) CLng(i)))
        ' The list starts with six zero elements, the same length as the arrays, and exactly six
        ' values are expected afterwards.
        Dim list As New List(Of Long)(New Long(5) {})
        Matrix.MakeBitList(list, 1, 4, 2)
        Assert.Equal(expected, list)
        Dim uints(5) As UInt32
        Matrix32.MakeBitArray(uints, 1, 4, 2)
        Assert.Equal(expected, uints.Select(Function(i) CLng(i)))

        ' Six preallocated rows of two elements each, one per pair. MakeElements is expected to
        ' write the numbers themselves rather than bit masks.
        Dim rows = Enumerable.Range(0, 6).Select(Function(i) New Integer(1) {}).ToArray()
        Matrix.MakeElements(rows, 1, 4, 2)
        Assert.Equal({New Integer() {1, 2}, New Integer() {1, 3}, New Integer() {1, 4}, New Integer() {2, 3}, New Integer() {2, 4}, New Integer() {3, 4}}, rows)
    End Sub

    <Fact>
    Sub ShiftTemplatePutsTheNumbersOnItsSetBits()
        ' Template 44 is bits 2, 3 and 5, so 1..3 choose 2 gives 12, 36, 40.
        Dim expected = {12L, 36L, 40L}
        ' Each target is sized C(3,2) = 3 before it is filled.
        Dim longs(2) As Long
        Matrix.MakeBitArray(longs, 1, 3, 2, 0, 44)
        Assert.Equal(expected, longs)
        Dim ints(2) As Integer
        Matrix.MakeBitArray32(ints, 1, 3, 2, 0, 44)
        Assert.Equal(expected, ints.Select(Function(i) CLng(i)))
        Dim list As New List(Of Long)(New Long(2) {})
        Matrix.MakeBitList(list, 1, 3, 2, 0, 44)
        Assert.Equal(expected, list)
        Dim uints(2) As UInt32
        Matrix32.MakeBitArray(uints, 1, 3, 2, 0, 44UI)
        Assert.Equal(expected, uints.Select(Function(i) CLng(i)))
    End Sub

    <Fact>
    Sub CombinationRaisesForMoreChosenThanThereAreAndForNoNumbers()
        ' Every overload is expected to throw both when more numbers are chosen than exist (4 of
        ' 3) and when there are no numbers at all.
        Assert.ThrowsAny(Of Exception)(Function() Matrix.Combination(3, 4))
        Assert.ThrowsAny(Of Exception)(Function() Matrix.Combination(0, 0))
        Assert.ThrowsAny(Of Exception)(Function() Matrix.Combination(3D, 4D))
        Assert.ThrowsAny(Of Exception)(Function() Matrix.Combination(0D, 0D))
        Assert.ThrowsAny(Of Exception)(Function() Matrix32.Combination(3, 4))
        Assert.ThrowsAny(Of Exception)(Function() Matrix32.Combination(0, 0))
    End Sub

    <Fact>
    Sub ContainsCountsOnlyTheFirstOccerCountNumbersOfSmall()
        ' Small 15 is 1, 2, 3, 4; with OccerCount 3 only 1, 2, 3 count, so 3 and 4 (12) is one match.
        For Each contains In {New Func(Of Long, Long, Integer, Integer, Boolean)(Function(b, s, o, m) Matrix.Contains(b, s, o, m)),
                              New Func(Of Long, Long, Integer, Integer, Boolean)(Function(b, s, o, m) Matrix.ContainsOfArray(b, s, o, m))}
            ' Small 15 is 1, 2, 3 and 4, and Big 3 is 1 and 2. Both shared numbers fall among
            ' Small's first three, so the two matches are reached.
            Assert.True(contains(3, 15, 3, 2))
            Assert.False(contains(12, 15, 3, 2))
            ' Small 37 is bits 0, 2 and 5 (numbers 1, 3 and 6), and Big 69 is numbers 1, 3 and 7.
            ' They share 1 and 3, both within Small's first three, so the result is true. The
            ' extra bit 64 in Big changes nothing.
            Assert.True(contains(5 + 64, 37, 3, 2))
            ' Big 65 is numbers 1 and 7, so it shares only 1 with Small and falls short of two
            ' matches.
            Assert.False(contains(1 + 64, 37, 3, 2))
        Next
    End Sub

    <Fact>
    Sub SharedBitsAreCountedWithinAllCount()
        ' Big 7 and Small 13 share bits 0 and 2.
        Assert.True(Matrix.ContainsOfArray32(7, 13, 3, 2))
        Assert.False(Matrix.ContainsOfArray32(7, 13, 3, 3))
        ' The lowest two set bits of 13 (0 and 2) both lie in 7, yet the result is expected to be
        ' false. So the third argument here is not taken as Contains' first-numbers-of-Small
        ' count.
        Assert.False(Matrix.ContainsOfArray32(7, 13, 2, 2))
        ' 8 is bit 3 alone and shares nothing with 7.
        Assert.False(Matrix.ContainsOfArray32(7, 8, 3, 1))
        ' The Shift variant is expected to give exactly the same four answers.
        Assert.True(Matrix.ContainsOfArray32Shift(7, 13, 3, 2))
        Assert.False(Matrix.ContainsOfArray32Shift(7, 13, 3, 3))
        Assert.False(Matrix.ContainsOfArray32Shift(7, 13, 2, 2))
        Assert.False(Matrix.ContainsOfArray32Shift(7, 8, 3, 1))
    End Sub

    <Fact>
    Sub CoveredSmallsAreClearedOrRemoved()
        ' Big 7 (1, 2, 3) covers 3 and 6 fully and 12 (3, 4) in one of its two numbers.
        Dim arr = {3L, 12L, 6L}
        ' Covered entries become 0 in place, so the array keeps its length and indexes. 12
        ' survives a match of 2 because it shares only 3 with Big.
        Matrix.ClearContainsOfArray(arr, 7, 2, 2)
        Assert.Equal({0L, 12L, 0L}, arr)
        Dim list As New List(Of Long) From {3, 12, 6}
        Matrix.ClearContains(list, 7, 2, 2)
        Assert.Equal({0L, 12L, 0L}, list)
        list = New List(Of Long) From {3, 12, 6}
        ' With a match of 1, the single shared number 3 is enough to clear 12 as well.
        Matrix.ClearContains(list, 7, 2, 1)
        Assert.Equal({0L, 0L, 0L}, list)
        list = New List(Of Long) From {3, 12, 6}
        ' RemoveContains drops covered entries instead of zeroing them, so the list shrinks.
        Matrix.RemoveContains(list, 7, 2, 2)
        Assert.Equal({12L}, list)
        list = New List(Of Long) From {3, 12, 6}
        Matrix.RemoveContains(list, 7, 2, 1)
        Assert.Empty(list)
    End Sub

    <Fact>
    Sub ContainMaxIndexTakesTheLowestOfTheBestAndMinusOneForNone()
        ' 7 and 14 each hold two of the pairs 3, 6, 12; 48 holds none.
        Dim smalls = {3L, 6L, 12L}
        ' 1 holds none of the pairs, while 7 (1,2,3) holds 3 and 6 and 14 (2,3,4) holds 6 and 12.
        ' The tie of two is expected to resolve to the lower index, 1.
        Assert.Equal(1, Matrix.ContainMaxIndex(New List(Of Long) From {1, 7, 14}, smalls.ToList(), 2, 2))
        ' 48 is numbers 5 and 6 and 0 is empty, so neither holds any pair and −1 is expected.
        Assert.Equal(-1, Matrix.ContainMaxIndex(New List(Of Long) From {48, 0}, smalls.ToList(), 2, 2))
        ' Even with a single match needed, 48 shares no bit with 3, 6 or 12, so index 1 (7) is
        ' expected to win.
        Assert.Equal(1, Matrix.ContainMaxIndex(New List(Of Long) From {48, 7}, smalls.ToList(), 2, 1))
        Assert.Equal(1, Matrix.ContainMaxIndexOfArray({1L, 7L, 14L}, smalls, 2, 2))
        Assert.Equal(-1, Matrix.ContainMaxIndexOfArray({48L, 0L}, smalls, 2, 2))
        ' The Array32 form takes an extra leading count before the two used elsewhere, but its
        ' expected results follow the same pattern.
        Assert.Equal(1, Matrix.ContainMaxIndexOfArray32({1, 7, 14}, {3, 6, 12}, 4, 2, 2))
        Assert.Equal(-1, Matrix.ContainMaxIndexOfArray32({48, 0}, {3, 6, 12}, 6, 2, 1))
    End Sub

    <Fact>
    Sub GreedyCoversMeetEverySmall()
        ' All 126 four-number subsets of 9. Each greedy variant's tickets are checked by Covers
        ' rather than against a fixed list, so any valid cover passes.
        Dim smalls = Masks(9, 4)
        Assert.True(Covers(Matrix.FixArray(Masks(9, 6).ToArray(), smalls.ToArray(), 4, 3), smalls, 3))
        ' Masks below 512 fit in Integer, so the conversion loses nothing.
        Dim ints = Function(l As List(Of Long)) l.Select(Function(m) CInt(m)).ToArray()
        Assert.True(Covers(Matrix.FixArray32(ints(Masks(9, 6)), ints(smalls), 9, 4, 3), smalls, 3))
        Assert.True(Covers(Matrix.FixArray32Full(ints(Masks(9, 6)), ints(smalls), 9, 4, 3), smalls, 3))
        Assert.True(Covers(Matrix.FixList(Masks(9, 6), Masks(9, 4), 4, 3), smalls, 3))
        Assert.True(Covers(Matrix.FixListByRemove(Masks(9, 6), Masks(9, 4), 4, 3), smalls, 3))
        ' FixList_Test2 is given 6 and 4 and is checked with a match of 4. This means every
        ' four-number subset must lie wholly inside some ticket.
        Assert.True(Covers(Matrix.FixList_Test2(Masks(9, 6), Masks(9, 4), 6, 4), smalls, 4))
        Dim uints = Function(l As List(Of Long)) l.Select(Function(m) CUInt(m)).ToArray()
        Assert.True(Covers(Matrix32.FixListFast(uints(Masks(9, 6)), uints(smalls), 9, 4, 3).Select(Function(t) CLng(t)), smalls, 3))
        Assert.True(Covers(Matrix32.FixList(uints(Masks(9, 6)), uints(smalls), 9, 4, 3).Select(Function(t) CLng(t)), smalls, 3))
    End Sub

    <Fact>
    Sub FixListTest1KeepsOnlyTicketsWithEverySubCombinationOpen()
        ' Any two kept tickets must share fewer than 4 numbers, so no four-number subset lies in
        ' two tickets. NotEmpty keeps the loop from passing vacuously.
        Dim tickets = Matrix.FixList_Test1(Masks(9, 6), Masks(9, 4), 6, 4)
        Assert.NotEmpty(tickets)
        For i = 0 To tickets.Count - 1
            For j = i + 1 To tickets.Count - 1
                Assert.True(Ones(tickets(i) And tickets(j)) < 4)
            Next
        Next
    End Sub

    <Fact>
    Sub SimpleCoversContainEverySmall()
        Dim smalls = Masks(9, 4)
        ' The simple covers are checked with a match of 4, so every subset must be wholly
        ' contained in a ticket.
        Assert.True(Covers(Matrix.FixListSimple(Masks(9, 6), Masks(9, 4)), smalls, 4))
        Dim ints = Function(l As List(Of Long)) l.Select(Function(m) CInt(m)).ToList()
        Assert.True(Covers(Matrix.FixListSimple(ints(Masks(9, 6)), ints(smalls)).Select(Function(t) CLng(t)), smalls, 4))
        Assert.True(Covers(Matrix.FixListSimple(ints(Masks(9, 6)).ToArray(), ints(smalls).ToArray()).Select(Function(t) CLng(t)), smalls, 4))
        Assert.True(Covers(Matrix.FixListSimpleByRemove(Masks(9, 6), Masks(9, 4)), smalls, 4))
        Dim uints = Masks(9, 6).Select(Function(m) CUInt(m)).ToArray()
        Assert.True(Covers(Matrix32.FixListSimple(uints, smalls.Select(Function(m) CUInt(m)).ToArray()).Select(Function(t) CLng(t)), smalls, 4))
    End Sub

    <Fact>
    Sub FilterFileRoundTripsAndItsTicketsMeetEverySubset()
        ' A fresh name keeps runs from reading one another's files.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".MatrixFilter")
        Dim m As New Matrix32(9, 6, 4, 3)
        Dim filter = m.CreateMatrixBitArray()
        m.SaveToBinaryFile(filter, path)
        ' LoadFromBinaryFile returns Object, so the test casts it back to the BitArray array it
        ' saved.
        Dim loaded = CType(m.LoadFromBinaryFile(path), BitArray())
        Assert.Equal(filter.Length, loaded.Length)
        For i = 0 To filter.Length - 1
            ' BitArray has no value equality, so each row is compared as a sequence of Booleans.
            Assert.Equal(filter(i).Cast(Of Boolean)(), loaded(i).Cast(Of Boolean)())
        Next

        Dim tickets As New List(Of Long)
        ' FixListFastWithFile reports tickets only through Progress, so the handler collects
        ' e.Number for the cover check.
        AddHandler m.Progress, Sub(sender, e) tickets.Add(e.Number)
        m.FixListFastWithFile(path)
        Assert.True(Covers(tickets, Masks(9, 4), 3))

        ' A file holding any other type is refused rather than read.
        m.SaveToBinaryFile(New ArrayList From {1}, path)
        ' Loading a file of another type is expected to throw SerializationException instead of
        ' returning the object.
        Assert.Throws(Of Runtime.Serialization.SerializationException)(Function() m.LoadFromBinaryFile(path))
        File.Delete(path)
    End Sub

    <Fact>
    Sub FixListFastWithFileTellsOfAMissingFile()
        Dim m As New Matrix32(9, 6, 4, 3)
        Dim messages As New List(Of String)
        Dim progress = 0
        AddHandler m.Message, Sub(sender, e) messages.Add(e.Message)
        AddHandler m.Progress, Sub(sender, e) progress += 1
        ' The file does not exist. A Message event is expected instead of an exception, and no
        ' Progress event should fire.
        m.FixListFastWithFile(IO.Path.Combine(IO.Path.GetTempPath(), "missing.MatrixFilter"))
        Assert.Contains("該当するMatrixFilterがありません。MatrixFilterを入手してから再度実行してください。", messages)
        Assert.Equal(0, progress)
    End Sub
End Class
