''' <summary>
''' Orders ListView items by the text of one column, using String.Compare and flipping the sign when
''' the order is descending.
''' </summary>
Class clsListViewItemComparer
    Implements IComparer
    Private col As Integer
    Private order As SortOrder

    ''' <summary>
    ''' Leaves order at its default of SortOrder.None, which sorts ascending, since only Descending
    ''' inverts the result.
    ''' </summary>
    Friend Sub New()
        On Error Resume Next
        col = 0
    End Sub
    Friend Sub New(ByVal column As Integer, ByVal order As SortOrder)
        On Error Resume Next
        col = column
        Me.order = order
    End Sub
    Friend Sub New(ByVal column As Integer)
        On Error Resume Next
        col = column
    End Sub

    Friend Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        On Error Resume Next
        Dim iReturnVal As Integer = -1
        iReturnVal = String.Compare(CType(x, ListViewItem).SubItems(col).Text, CType(y, ListViewItem).SubItems(col).Text)
        If order = SortOrder.Descending Then
            iReturnVal *= -1
        End If
        Return iReturnVal
    End Function
End Class
