''' <summary>
''' Orders ListViewItems by the text of one column.
''' </summary>
Public Class ListViewItemComparer
    Implements System.Collections.IComparer

    Private col As Integer

    Public Sub New(column As Integer)
        col = column
    End Sub

    Public Function Compare(x As Object, y As Object) As Integer Implements System.Collections.IComparer.Compare
        Return String.Compare(CType(x, ListViewItem).SubItems(col).Text, CType(y, ListViewItem).SubItems(col).Text)
    End Function

End Class
