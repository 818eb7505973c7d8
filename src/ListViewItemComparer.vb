''' <summary>
''' Orders ListViewItem objects by the text of the subitem at the column index given to the
''' constructor, using String.Compare's culture-sensitive, case-sensitive ordering.
''' </summary>
Public Class ListViewItemComparer
    Implements IComparer

    Sub New(ByVal col As Integer)
        _column = col
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim listviewX As ListViewItem = CType(x, ListViewItem)
        Dim listviewY As ListViewItem = CType(y, ListViewItem)

        Return [String].Compare(listviewX.SubItems(_column).Text, listviewY.SubItems(_column).Text)
    End Function

    Private _column As Integer
End Class
