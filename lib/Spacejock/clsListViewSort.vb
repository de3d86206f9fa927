''' <summary>
''' Sorts a list view's rows on one column, as numbers or dates when the cells read as such, else
''' as text.
''' </summary>
Public Class clsListViewSort
    Implements IComparer

    Public SortColumn As Integer = 0
    Public Order As SortOrder = SortOrder.None

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        If Order = SortOrder.None Then Return 0
        Dim TextX As String = CellText(CType(x, ListViewItem)), TextY As String = CellText(CType(y, ListViewItem))
        Dim Result As Integer
        If IsNumeric(TextX) AndAlso IsNumeric(TextY) Then
            Result = CDbl(TextX).CompareTo(CDbl(TextY))
        ElseIf IsDate(TextX) AndAlso IsDate(TextY) Then
            Result = CDate(TextX).CompareTo(CDate(TextY))
        Else
            Result = String.Compare(TextX, TextY, True)
        End If
        Return If(Order = SortOrder.Descending, -Result, Result)
    End Function

    Private Function CellText(ByVal Item As ListViewItem) As String
        If SortColumn < Item.SubItems.Count Then Return Item.SubItems(SortColumn).Text
        Return ""
    End Function
End Class
