Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    Private Sub ItemSetMakerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemSetMakerToolStripMenuItem.Click
        Item_Set_Maker.Show()
    End Sub

    ''' <summary>
    ''' In the item picker Enter takes the selected item as OK does, and Escape closes the picker.
    ''' </summary>
    Private Sub ItemList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ItemList.KeyDown, QuickSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            OK_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            ItemBox.Visible = False
            ItemBox.Tag.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
        End If
    End Sub

    Private Sub ItemList_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ItemList.MouseDoubleClick
        OK_Click(sender, e)
    End Sub

    Private Sub QuickSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuickSearch.TextChanged
        ' Selects the first item whose name starts with the typed text; Item_Click empties the box
        ' after preselecting the equipped item, which must stay selected.
        If QuickSearch.Text = "" Then Exit Sub
        ItemList.SelectedIndex = ItemList.FindString(QuickSearch.Text)
    End Sub

    Private Sub PropertyTotal_SubItemClicked(ByVal sender As Object, ByVal e As ListViewEx.SubItemEventArgs) Handles PropertyTotal.SubItemClicked
        ' Only the cap column of a property row is edited, and only while caps editing is on.
        If CapsEditing And e.SubItem = 2 And e.Item.Text <> "" Then PropertyTotal.StartEditing(TextBox1, e.Item, e.SubItem)
    End Sub

    Private Sub ProprsPic_AfterImageChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProprsPic.AfterImageChanged
        ' Item_MouseEnter flattens the box for an item without a picture; a picture gets its own
        ' size back.
        If ProprsPic.Image IsNot Nothing Then ProprsPic.SizeMode = PictureBoxSizeMode.AutoSize
    End Sub

End Class
