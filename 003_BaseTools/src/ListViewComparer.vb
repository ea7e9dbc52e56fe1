Public Class ListViewComparer
    Implements IComparer

    Private m_ColumnNumber As Integer
    Private m_SortOrder As SortOrder

    Public Sub New(ByVal column_number As Integer, ByVal sort_order As SortOrder)
        ' Record the column number and sort order.
        m_ColumnNumber = column_number
        m_SortOrder = sort_order
    End Sub

    ' Compare the items in the appropriate column
    ' for objects x and y.
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Dim string_x As String = CellText(CType(x, ListViewItem))
        Dim string_y As String = CellText(CType(y, ListViewItem))

        ' Numbers, also percentages such as "85%", compare by value; anything else as text.
        Dim num_x As Object = Testo.LocalFix(string_x.TrimEnd("%"c))
        Dim num_y As Object = Testo.LocalFix(string_y.TrimEnd("%"c))
        Dim result As Integer
        If string_x <> "" And string_y <> "" And TypeOf num_x Is Double And TypeOf num_y Is Double Then
            result = CDbl(num_x).CompareTo(CDbl(num_y))
        Else
            result = String.Compare(string_x, string_y, True)
        End If

        If m_SortOrder = SortOrder.Descending Then result = -result
        Return result
    End Function

    ' A row with no cell in the column counts as empty.
    Private Function CellText(ByVal item As ListViewItem) As String
        If m_ColumnNumber < item.SubItems.Count Then Return item.SubItems(m_ColumnNumber).Text
        Return ""
    End Function

End Class
