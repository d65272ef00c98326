''' <summary>
''' Orders lstFiles' items: column 0 by the file name, ignoring case, column 1 by the "modified"
''' sub-item as a date. Descending reverses the order.
''' </summary>
Public Class ListViewSubItemSorter
    Implements IComparer

    Public SortColumn As Integer = 0
    Public Order As SortOrder = SortOrder.None

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim itemX As ListViewItem = x
        Dim itemY As ListViewItem = y
        Dim result As Integer
        If SortColumn = 1 Then
            result = Date.Compare(CDate(itemX.SubItems("modified").Text), CDate(itemY.SubItems("modified").Text))
        Else
            result = String.Compare(itemX.Text, itemY.Text, True)
        End If
        If Order = SortOrder.Descending Then result = -result
        Return result
    End Function
End Class
