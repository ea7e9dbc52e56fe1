Imports BaseTools

Public Class WeaponLibrary

  ''' <summary>
  ''' Header that currently carries a two-character sort arrow suffix (" ▼" for ascending, " ▲" for
  ''' descending), or Nothing before the first column click.
  ''' </summary>
  Private m_SortingColumn As ColumnHeader

  Private Sub WeaponLibrary_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Me.Cursor = Cursors.WaitCursor
    MainFrm.applyLanguage(Me)
    Icon = MainFrm.IconOf(CType(Item_Maker.WeaponsLibraryToolStripMenuItem.Image, Bitmap))
    Text = Item_Maker.WeaponsLibraryToolStripMenuItem.Text
    ' The wait cursor set above stays on for the whole file load and is only restored after
    ' loadFile returns.
    loadFile()
    Me.Cursor = Cursors.Arrow
  End Sub

  Private Sub lstTaming_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstWeapons.ColumnClick
    Me.Cursor = Cursors.WaitCursor

    Dim new_sorting_column As ColumnHeader
    Dim lvw As ListView = CType(sender, ListView)
    new_sorting_column = lvw.Columns(e.Column)

    Dim sort_order As SortOrder
    ' The first click on any column sorts ascending. Clicking the same column again flips the
    ' order, and switching to another column starts ascending again.
    If m_SortingColumn Is Nothing Then
      sort_order = SortOrder.Ascending
    Else
      If new_sorting_column.Equals(m_SortingColumn) Then
        If m_SortingColumn.Text.EndsWith(" ▼") Then
          sort_order = SortOrder.Descending
        Else
          sort_order = SortOrder.Ascending
        End If
      Else
        sort_order = SortOrder.Ascending
      End If
      ' Strips the old header's two-character arrow before the new one is added. For example,
      ' "Name ▼" clicked again becomes "Name", then "Name ▲", and sorts descending.
      m_SortingColumn.Text = m_SortingColumn.Text.Substring(0, Len(m_SortingColumn.Text) - 2)
    End If
    m_SortingColumn = new_sorting_column
    If sort_order = SortOrder.Ascending Then
      m_SortingColumn.Text &= " ▼"
    Else
      m_SortingColumn.Text &= " ▲"
    End If
    lvw.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
    lvw.Sort()
    ' The header is resized to fit its arrow only when it is not the first column.
    If lvw.Columns.IndexOf(m_SortingColumn) > 0 Then lvw.AutoResizeColumn(lvw.Columns.IndexOf(m_SortingColumn), ColumnHeaderAutoResizeStyle.HeaderSize)
    Me.Cursor = Cursors.Arrow
  End Sub

  Public Sub loadFile()

    Dim srItem As ListViewItem
    Dim item2 As String
    Dim items() As String
    Dim temp As String

    lstWeapons.Items.Clear()
    Dim table As String = IO.Path.Combine(Application.StartupPath, "BaseWeapons.xml")
    Dim r As New Xml.XmlTextReader(table)
    ' With no resolver, external resources referenced by the file are not fetched.
    r.XmlResolver = Nothing
    Do While r.Read()
      temp = r.ReadString
      item2 = r.LocalName
      ' Only nodes with both a non-blank name and non-blank text become rows, so wrapper and
      ' whitespace nodes are skipped.
      If item2.Trim = "" Or temp.Trim = "" Then Continue Do
      ' "__" must be replaced before "_", so "A__b_c" becomes "A'b c" rather than "A  b c".
      srItem = lstWeapons.Items.Add(item2.Replace("__", "'").Replace("_", " "))
      ' Without this, the per-subitem fonts below would be ignored.
      srItem.UseItemStyleForSubItems = False
      ' The text needs at least seven "|" fields, and field 5 must convert with CBool. Otherwise
      ' the row throws.
      items = temp.Split(CChar("|"))
      srItem.SubItems.Add(items(6)).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
      srItem.SubItems.Add(items(1)).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
      srItem.SubItems.Add(items(0)).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
      srItem.SubItems.Add(IIf(CBool(items(5)), MainFrm.yes, MainFrm.no)).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
      srItem.SubItems.Add(items(3).Replace("_", " ")).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
      srItem.SubItems.Add(items(4).Replace("_", " ")).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
    Loop
    r.Close()
    ' Only columns 0, 1, 5 and 6 are sized to their content.
    lstWeapons.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
    lstWeapons.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
    lstWeapons.Columns(5).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
    lstWeapons.Columns(6).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
  End Sub
End Class
