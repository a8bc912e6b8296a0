''' <summary>
''' Orders ListView rows by the text of one column: numbers by value, other text as text.
''' Form1 and Form2 set it as ListViewItemSorter when a column header is clicked.
''' </summary>
Public Class ColumnSort
    Implements IComparer

    Private lie As Integer
    Public bAscending As Boolean = True

    Public Sub New(ByVal column As Integer)
        lie = column
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim a As String = CType(x, ListViewItem).SubItems(lie).Text
        Dim b As String = CType(y, ListViewItem).SubItems(lie).Text
        Dim jieguo As Integer
        If IsNumeric(a) And IsNumeric(b) Then
            jieguo = Val(a).CompareTo(Val(b))
        Else
            jieguo = String.Compare(a, b)
        End If
        If bAscending Then Return jieguo Else Return -jieguo
    End Function
End Class
