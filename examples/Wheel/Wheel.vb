Imports Bravilix.Matrixer

''' <summary>
''' A wheel of 9 numbers: tickets of 6 chosen so that every 4 of the 9 are met by 3 on a ticket.
''' </summary>
Module Wheel
    Sub Main()
        Dim tickets(Matrix.Combination(9, 6) - 1) As Long
        Dim fours(Matrix.Combination(9, 4) - 1) As Long
        Matrix.MakeBitArray(tickets, 1, 9, 6)
        Matrix.MakeBitArray(fours, 1, 9, 4)
        For Each ticket In Matrix.FixArray(tickets, fours, 4, 3)
            Console.WriteLine(String.Join(" ", Enumerable.Range(1, 9).Where(Function(n) (ticket >> (n - 1) And 1) = 1)))
        Next
    End Sub
End Module
