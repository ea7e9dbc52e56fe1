Public Class SortByMod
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

        Dim item_x As ListViewItem = CType(x, ListViewItem)
        Dim item_y As ListViewItem = CType(y, ListViewItem)

        ' Get the sub-item values.
        Dim string_x As String = item_x.SubItems(m_ColumnNumber).Text
        Dim string_y As String = item_y.SubItems(m_ColumnNumber).Text

        ' Rows follow their property's position in MainFrm.ModList, the order of Mods.ute. Names
        ' not found get 9999, so they sort after listed names and tie with each other.
        Dim string_x_indice As Integer = MainFrm.ModList.Items.IndexOf(string_x)
        If string_x_indice < 0 Then string_x_indice = 9999

        Dim string_y_indice As Integer = MainFrm.ModList.Items.IndexOf(string_y)
        If string_y_indice < 0 Then string_y_indice = 9999

        ' Compare them.
        If m_SortOrder = SortOrder.Ascending Then
            Return string_x_indice - string_y_indice
        Else
            Return string_y_indice - string_x_indice
        End If
    End Function

End Class
