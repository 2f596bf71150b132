Namespace Global.TSSFL.UIControl
    ''' <summary>The list view the program's screens use.</summary>
    Public Class TListView
        Inherits ListView
    End Class

    ''' <summary>
    ''' Orders list items by one column, reversed when descending: two numbers or two dates by value,
    ''' other cells by their text.
    ''' </summary>
    Public Class ListViewItemComparer
        Implements IComparer

        Private ReadOnly _column As Integer
        Private ReadOnly _order As SortOrder

        Public Sub New(column As Integer, order As SortOrder)
            _column = column
            _order = order
        End Sub

        Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
            Dim a As String = ColumnText(x), b As String = ColumnText(y), r As Integer
            If IsNumeric(a) AndAlso IsNumeric(b) Then
                r = CDbl(a).CompareTo(CDbl(b))
            ElseIf IsDate(a) AndAlso IsDate(b) Then
                r = CDate(a).CompareTo(CDate(b))
            Else
                r = String.Compare(a, b)
            End If
            If _order = SortOrder.Descending Then Return -r Else Return r
        End Function

        Private Function ColumnText(item As Object) As String
            Dim lvi As ListViewItem = CType(item, ListViewItem)
            If _column < lvi.SubItems.Count Then Return lvi.SubItems(_column).Text Else Return ""
        End Function
    End Class
End Namespace
