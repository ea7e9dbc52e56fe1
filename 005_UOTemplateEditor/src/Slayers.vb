' Lists every mod from the main form's mod list whose text contains "slayer", and shows which
' creatures carry the selected slayer. Selecting a slayer reads its opposite slayers from
' OppositeSlayers.xml next to the executable. It then scans every bestiary and pet file for a
' Super-Slayer, Slayer1 or Slayer2 element that matches, and fills MonsterList with those
' creatures. Both lists sort through one column-click handler, which keeps its state in
' m_SortingColumn. Double-clicking a creature finds or opens a Bestiary form and selects the file
' entry with the same name there.
Imports System.IO
Imports BaseTools

Public Class Slayers
    ''' <summary>
    ''' Last column sorted in either list, or Nothing before the first sort; the next click is
    ''' compared with it to pick the sort direction.
    ''' </summary>
    Dim m_SortingColumn As ColumnHeader

    Private Sub Slayers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        MainFrm.applyLanguage(Me)

        Dim Ico As Bitmap = Bestiary.SlayersTableToolStripMenuItem.Image
        Icon = MainFrm.IconOf(Ico)

        Me.Text = Bestiary.SlayersTableToolStripMenuItem.Text

        ' The slayer filter ignores case, but colour depends on the item's index in ModList: below
        ' 78 is red, 97 to 105 is blue, anything else keeps the default colour. For example, index
        ' 100 is blue and index 80 is default.
        For I = 0 To MainFrm.ModList.Items.Count - 1
            If MainFrm.ModList.Items(I).ToString.ToLower.Contains("slayer") Then
                If I < 78 Then
                    Dim item As ListViewItem
                    item = SlayersList.Items.Add(MainFrm.ModList.Items(I))
                    item.ForeColor = Color.Red
                ElseIf I > 96 And I < 106 Then
                    Dim item As ListViewItem
                    item = SlayersList.Items.Add(MainFrm.ModList.Items(I))
                    item.ForeColor = Color.Blue
                Else
                    SlayersList.Items.Add(MainFrm.ModList.Items(I))
                End If
            End If
        Next

        ' Column 0 is sized to its content once, because the sort handler only resizes columns
        ' after the first.
        SlayersList.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)

        ' Calling the handler directly gives an initial ascending sort on the first column; it is
        ' skipped when no slayer was found.
        If SlayersList.Items.Count > 0 Then
            SlayersList_ColumnClick(SlayersList, New ColumnClickEventArgs(0))
        End If

    End Sub

    Private Sub SlayersList_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) _
        Handles SlayersList.ColumnClick, MonsterList.ColumnClick
        ' Show the wait cursor.
        Cursor = Cursors.WaitCursor

        ' Get the ListView, which is the sender.
        Dim lvw As ListView = CType(sender, ListView)

        ' Get the clicked column.
        Dim clicked_column As ColumnHeader = lvw.Columns(e.Column)

        ' Figure out the new sorting order.
        Dim sort_order As SortOrder
        ' On a repeat click of the same column, the direction comes only from the header text: a
        ' trailing " ▼" gives descending, anything else ascending. A different column, or the
        ' first sort, is always ascending.
        If m_SortingColumn Is Nothing Then
            ' New column. Sort ascending.
            sort_order = SortOrder.Ascending
        Else
            ' See if this is the same column.
            If clicked_column.Equals(m_SortingColumn) Then
                ' Same column. Switch the sort order.
                If m_SortingColumn.Text.EndsWith(" ▼") Then
                    sort_order = SortOrder.Descending
                Else
                    sort_order = SortOrder.Ascending
                End If
            Else
                ' New column. Sort ascending.
                sort_order = SortOrder.Ascending
            End If
        End If

        ' Stored before sorting, so it is shared across both lists; a click in MonsterList after
        ' SlayersList counts as a new column.
        m_SortingColumn = clicked_column

        ' Create a comparer.
        lvw.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)

        ' Sort.
        lvw.Sort()

        ' Only columns after the first are resized to fit their header.
        If lvw.Columns.IndexOf(m_SortingColumn) > 0 Then
            lvw.AutoResizeColumn(lvw.Columns.IndexOf(m_SortingColumn), ColumnHeaderAutoResizeStyle.HeaderSize)
        End If

        ' Restore the standard cursor.
        Cursor = Cursors.Arrow
    End Sub

    Private Sub MonsterList_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) _
        Handles MonsterList.MouseDoubleClick

        ' GetItemAt returns Nothing when the double-click misses every item, and then nothing
        ' happens.
        Dim ItemDuble As ListViewItem = MonsterList.GetItemAt(e.X, e.Y)

        If ItemDuble IsNot Nothing Then
            Dim inList As Boolean = False

            Dim f As Bestiary = Nothing
            ' An already open Bestiary is reused. Otherwise a new one is created and shown before
            ' its FileList is searched.
            For Each form As Form In My.Application.OpenForms
                If TypeOf form Is Bestiary Then
                    f = form
                    Exit For
                End If
            Next
            ' Loading the Bestiary 
            If f Is Nothing Then
                f = New Bestiary
                f.Show()
            End If

            For j = 0 To f.FileList.Items.Count - 1
                ' The match is an exact, case-sensitive text comparison with the proper-cased
                ' creature name.
                If f.FileList.Items(j).Text = ItemDuble.Text Then
                    f.FileList.SelectedIndices.Clear()
                    f.FileList.SelectedIndices.Add(j)
                    f.FileList.Items(j).EnsureVisible()
                    inList = True
                    Exit For
                End If
            Next
            If inList = True Then
                f.Show()
                f.Focus()
            Else
                ' With no matching entry, the Bestiary is closed, even one that was already open
                ' before the double-click.
                f.Close()
            End If
        End If
    End Sub

    Private Sub SlayersList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles SlayersList.SelectedIndexChanged

        ' Only the first selected item is used; when the selection becomes empty, both the
        ' opposites box and MonsterList keep their previous content.
        If SlayersList.SelectedItems.Count > 0 Then
            Cursor = Cursors.WaitCursor

            MonsterList.Items.Clear()

            ' Reads and show the opposites slayers
            Dim Path As String = IO.Path.Combine(Application.StartupPath, "OppositeSlayers.xml")
            Dim Slayer As String = SlayersList.SelectedItems(0).Text
            ' The XML element name is the slayer text with spaces turned into underscores, e.g.
            ' "Some Slayer" becomes "Some_Slayer". A stored value "A|B" is shown as "A, B".
            txtOpposite.Text = XMLOP.ReadElement(Path, Slayer.Replace(" ", "_")).Replace("|", ", ").Trim

            ' Lower-cased after the XML lookup so it matches the lower-cased, trimmed values read
            ' from each creature file.
            Slayer = Slayer.ToLower

            Dim PathBeasts As String = IO.Path.Combine(Application.StartupPath, "Bestiary")
            Dim FileBeasts() As String = IO.Directory.GetFiles(PathBeasts, "*.uteBeast")

            For i = 0 To FileBeasts.Length - 1
                Dim nameCurMonster As String = FileBeasts(i)

                ' The elements are tried in order Super-Slayer, Slayer1, Slayer2. The first match
                ' adds the creature, so a creature matching several elements is listed once.
                Dim isSlayer As String = XMLOP.ReadElement(nameCurMonster, "Super-Slayer").ToLower.Trim
                If isSlayer = Slayer Then
                    FileBeasts(i) = IO.Path.GetFileName(FileBeasts(i))
                    ' The name is the file name up to its first dot, so "Ogre Lord.uteBeast"
                    ' becomes "Ogre Lord" before proper-casing.
                    FileBeasts(i) = FileBeasts(i).Split(".")(0)
                    MonsterList.Items.Add(Testo.ProperCase(FileBeasts(i), True))
                Else
                    isSlayer = XMLOP.ReadElement(nameCurMonster, "Slayer1").ToLower.Trim
                    If isSlayer = Slayer Then
                        FileBeasts(i) = IO.Path.GetFileName(FileBeasts(i))
                        FileBeasts(i) = FileBeasts(i).Split(".")(0)
                        MonsterList.Items.Add(Testo.ProperCase(FileBeasts(i), True))
                    Else
                        isSlayer = XMLOP.ReadElement(nameCurMonster, "Slayer2").ToLower.Trim
                        If isSlayer = Slayer Then
                            FileBeasts(i) = IO.Path.GetFileName(FileBeasts(i))
                            FileBeasts(i) = FileBeasts(i).Split(".")(0)
                            MonsterList.Items.Add(Testo.ProperCase(FileBeasts(i), True))
                        End If
                    End If
                End If
            Next

            ' The same three-element test runs over the pet files. A pet and a beast with the same
            ' name both appear.
            PathBeasts = IO.Path.Combine(Application.StartupPath, "Pets")
            FileBeasts = IO.Directory.GetFiles(PathBeasts, "*.utePet")

            For i = 0 To FileBeasts.Length - 1
                Dim nameCurMonster As String = FileBeasts(i)

                Dim isSlayer As String = XMLOP.ReadElement(nameCurMonster, "Super-Slayer").ToLower.Trim
                If isSlayer = Slayer Then
                    FileBeasts(i) = IO.Path.GetFileName(FileBeasts(i))
                    FileBeasts(i) = FileBeasts(i).Split(".")(0)
                    MonsterList.Items.Add(Testo.ProperCase(FileBeasts(i), True))
                Else
                    isSlayer = XMLOP.ReadElement(nameCurMonster, "Slayer1").ToLower.Trim
                    If isSlayer = Slayer Then
                        FileBeasts(i) = IO.Path.GetFileName(FileBeasts(i))
                        FileBeasts(i) = FileBeasts(i).Split(".")(0)
                        MonsterList.Items.Add(Testo.ProperCase(FileBeasts(i), True))
                    Else
                        isSlayer = XMLOP.ReadElement(nameCurMonster, "Slayer2").ToLower.Trim
                        If isSlayer = Slayer Then
                            FileBeasts(i) = IO.Path.GetFileName(FileBeasts(i))
                            FileBeasts(i) = FileBeasts(i).Split(".")(0)
                            MonsterList.Items.Add(Testo.ProperCase(FileBeasts(i), True))
                        End If
                    End If
                End If

            Next

            Cursor = Cursors.Arrow

            ' The width is set before sorting, because the sort handler never resizes column 0.
            MonsterList.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)

            If MonsterList.Items.Count > 0 Then
                ' Sorting MonsterList through the shared handler makes its first column the new
                ' m_SortingColumn.
                SlayersList_ColumnClick(MonsterList, New ColumnClickEventArgs(0))
            End If

        End If
    End Sub

    Private Sub MonsterList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonsterList.SelectedIndexChanged

    End Sub
End Class
