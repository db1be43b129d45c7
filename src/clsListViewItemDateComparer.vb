''' <summary>
''' Sorts ListView rows by a column read as dates.
''' </summary>
Class clsListViewItemDateComparer
    Implements IComparer
    Private col As Integer
    Private order As SortOrder

    Friend Sub New()
        ' If no column and ordering are given, the default constructor
        ' will set the column to the first element and the sort
        ' order as ascending.
        col = 0
        order = SortOrder.Ascending
    End Sub
    Friend Sub New(ByVal column As Integer, ByVal order As SortOrder)
        ' Initialize the column and ordering values.
        col = column
        Me.order = order
    End Sub

    Friend Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim dtX As Date
        Dim dtY As Date
        Dim iReturnVal As Integer
        Try
            ' Text that is not a date counts as Date.MinValue. A blank cell therefore sorts before
            ' every date in ascending order and after them in descending order.
            If IsDate(CType(x, ListViewItem).SubItems(col).Text) Then
                dtX = DateTime.Parse(CType(x, ListViewItem).SubItems(col).Text)
            Else
                dtX = Date.MinValue
            End If
            If IsDate(CType(y, ListViewItem).SubItems(col).Text) Then
                dtY = DateTime.Parse(CType(y, ListViewItem).SubItems(col).Text)
            Else
                dtY = Date.MinValue
            End If
            iReturnVal = DateTime.Compare(dtX, dtY)
        Catch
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
