''' <summary>
''' Orders ListView items numerically by one column, converting both cells with Convert.ToDecimal
''' and inverting the result for descending order.
''' </summary>
Class clsListViewItemNumberComparer
    Implements IComparer
    Private col As Integer
    Private order As SortOrder

    Friend Sub New()
        col = 0
        order = SortOrder.Ascending
    End Sub

    Friend Sub New(ByVal column As Integer, ByVal order As SortOrder)
        col = column
        Me.order = order
    End Sub

    Friend Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim decX As Decimal
        Dim decY As Decimal
        Dim iReturnVal As Integer

        ' If either cell fails to convert, the pair is compared as text instead. For example,
        ' "abc" against "5" falls back to String.Compare of the two strings, and an empty cell
        ' also takes this path.
        Try
            decX = Convert.ToDecimal(CType(x, ListViewItem).SubItems(col).Text)
            decY = Convert.ToDecimal(CType(y, ListViewItem).SubItems(col).Text)

            iReturnVal = Decimal.Compare(decX, decY)
        Catch ex As Exception
            iReturnVal = String.Compare(CType(x, ListViewItem).SubItems(col).Text, CType(y, ListViewItem).SubItems(col).Text)
        End Try


        ' Determine whether the sort order is descending.
        If order = SortOrder.Descending Then
            ' Invert the value returned by the comparison.
            iReturnVal *= -1
        End If

        Return iReturnVal
    End Function
End Class
