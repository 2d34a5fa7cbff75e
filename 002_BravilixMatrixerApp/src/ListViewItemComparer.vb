''' <summary>
''' Sorts ListView rows by the text of one subitem column, comparing as decimals when both cells are
''' numeric and as strings otherwise; the column and direction are fixed at construction.
''' </summary>
Public Class ListViewItemComparer
    Implements IComparer

    Private _column As Integer
    Private _asend As Boolean

    Public Sub New(ByVal col As Integer, Optional asend As Boolean = True)
        _column = col
        _asend = asend
    End Sub

    Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
        Dim compareResult As Integer
        '結果を返す
        Try
            '整列の際に指定された列の値を比較する
            Dim itemX As ListViewItem = DirectCast(x, ListViewItem)
            Dim itemY As ListViewItem = DirectCast(y, ListViewItem)
            ' Both cells must be numeric, so "10" and "9" compare as 10 > 9; if either cell is not
            ' numeric, both fall back to string order.
            If IsNumeric(itemX.SubItems(_column).Text) And IsNumeric(itemY.SubItems(_column).Text) Then
                If _asend Then
                    compareResult = Decimal.Compare(CDec(itemX.SubItems(_column).Text), _
                        CDec(itemY.SubItems(_column).Text))
                Else
                    ' Descending order swaps the operands instead of negating the result.
                    compareResult = Decimal.Compare(CDec(itemY.SubItems(_column).Text), _
                        CDec(itemX.SubItems(_column).Text))
                End If
            Else
                If _asend Then
                    compareResult = String.Compare(itemX.SubItems(_column).Text, itemY.SubItems(_column).Text)
                Else
                    compareResult = String.Compare(itemY.SubItems(_column).Text, itemX.SubItems(_column).Text)
                End If
            End If
        Catch ex As Exception
            ' A failed cast, or a column past the row's SubItems, counts the pair as equal.
            compareResult = 0
        End Try
        Return compareResult
    End Function
End Class
