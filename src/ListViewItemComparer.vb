''' <summary>
''' Sorts the rows of a ListView by the text of one column, as strings; Descending reverses the order.
''' </summary>
Public Class ListViewItemComparer
    Implements IComparer

    Dim col As Integer
    Dim order As SortOrder

    Public Sub New(ByVal column As Integer, ByVal order As SortOrder)
        col = column
        Me.order = order
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim returnVal As Integer
        ' SubItems(0) is the item's own text, so column 0 sorts by the log line.
        returnVal = String.Compare(CType(x, ListViewItem).SubItems(col).Text, CType(y, ListViewItem).SubItems(col).Text)
        If order = SortOrder.Descending Then
            returnVal = -returnVal
        End If
        Return returnVal
    End Function
End Class
