''' <summary>
''' Sorts ListView1 by the text of one column. Numeric texts compare as numbers, others as text.
''' </summary>
Public Class ListViewItemComparer
    Implements IComparer

    Private col As Integer
    Private order As SortOrder

    Public Sub New(ByVal column As Integer, ByVal order As SortOrder)
        col = column
        Me.order = order
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim xText As String = CType(x, ListViewItem).SubItems(col).Text
        Dim yText As String = CType(y, ListViewItem).SubItems(col).Text
        Dim result As Integer
        If IsNumeric(xText) And IsNumeric(yText) Then
            result = CDbl(xText).CompareTo(CDbl(yText))
        Else
            result = String.Compare(xText, yText)
        End If
        If order = SortOrder.Descending Then result = -result
        Return result
    End Function
End Class
