' Edits champion spawn tables, each stored as an XML file in the Champions folder under the
' startup path, holding creature lists for four levels, a champions list and a list of titles. On
' load the form fills a creature picker from the Bestiary and Pets folders and lists the saved
' tables. Selecting a table reads its elements into the six list views, and save writes them back
' and then reloads the table list. Every edit handler checks BeastEdit first. The changed flag
' drives the saved label and the save prompt shown before switching tables, starting a new one or
' closing.
Imports System.IO
Imports System.Xml
Imports BaseTools
Imports System.Windows.Forms.ListView

Public Class Champions
    Public enableEdit As String = "Enable Editing"
    Public disableEdit As String = "Disable Editing"
    ''' <summary>
    ''' Starts false, so the form opens read-only until editing is switched on from the menu.
    ''' </summary>
    Private m_beastEdit As Boolean = False
    Public Property BeastEdit() As Boolean
        Get
            Return m_beastEdit
        End Get
        Set(ByVal value As Boolean)
            m_beastEdit = value
            ' Reapplying control states on every assignment keeps the menu items and name box in
            ' step with the flag, whichever code sets it.
            editEnable()
        End Set
    End Property
    ''' <summary>
    ''' The new and save menu items are enabled, and the name box is writable, only while BeastEdit
    ''' is true.
    ''' </summary>
    Public Sub editEnable()
        NewChampionToolStripMenuItem.Enabled = BeastEdit
        SaveCurrentChampionToolStripMenuItem.Enabled = BeastEdit
        txtname.ReadOnly = Not BeastEdit
        txtname.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Yes saves and keeps the form open if save returns False, for example when the name is empty.
    ''' Cancel keeps it open, and No lets it close without saving.
    ''' </summary>
    Private Sub Champions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If changed Then
            ' question4 holds the message text and the caption, separated by "|": part 0 is the
            ' text and part 1 the title.
            Select Case MsgBox(MainFrm.question4.Split("|"c)(0), MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|"c)(1))
                Case MsgBoxResult.Yes
                    If Not save() Then
                        e.Cancel = True
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The parameter works inverted: False shows the wait cursor and disables the form, True
    ''' restores both, so callers pair wait(False) before long work with wait(True) after it.
    ''' </summary>
    Public Sub wait(ByVal enable As Boolean)
        If Not enable Then
            Me.Cursor = Cursors.WaitCursor
            Me.Enabled = False
        Else
            Me.Cursor = Cursors.Arrow
            Me.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The menu text is set after applyLanguage, and changed is reset last, so the form always
    ''' starts marked as saved whatever the earlier steps set.
    ''' </summary>
    Private Sub Champions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainFrm.applyLanguage(Me)
        EnabeBeastsEditingToolStripMenuItem.Text = enableEdit
        StatusStrip1.Visible = BeastEdit
        editEnable()
        Dim m As Bitmap = CType(Bestiary.ChampionSpawnTableToolStripMenuItem.Image, Bitmap)
        Me.Icon = MainFrm.IconOf(m)
        loadCreatures()
        loadList()
        changed = False
    End Sub
    ''' <summary>
    ''' Clearing txtname fires TextChanged, which sets changed to True, so the final reset is what
    ''' leaves the form marked as saved.
    ''' </summary>
    Public Sub clear()
        txtname.Text = ""
        lst1st.Items.Clear()
        lst2nd.Items.Clear()
        lst3rd.Items.Clear()
        lst4th.Items.Clear()
        lstchampions.Items.Clear()
        lstTitles.Items.Clear()
        changed = False
    End Sub
    ''' <summary>
    ''' Adds one row per .xml file, keeping only the part of the name before its first dot and
    ''' passing it through Testo.ProperCase. The list is then sorted by the first column through the
    ''' column-click handler.
    ''' </summary>
    Public Sub loadList()
        wait(False)
        lstChamps.Items.Clear()
        Dim folder As String
        folder = Path.Combine(Application.StartupPath, "Champions")
        Dim fn() As String = Directory.GetFiles(folder, "*.xml")
        Dim filename As String
        For i As Integer = 0 To fn.Length - 1
            filename = fn(i)
            fn(i) = Path.GetFileName(fn(i))
            fn(i) = fn(i).Split("."c)(0)
            lstChamps.Items.Add(Testo.ProperCase(fn(i), True))
        Next
        ' Sorting is skipped when the folder holds no tables.
        If lstChamps.Items.Count > 0 Then
            lstChamps_ColumnClick(lstChamps, New ColumnClickEventArgs(0))
        End If
        wait(True)
    End Sub
    ''' <summary>
    ''' Builds the picker used to edit creature rows from both .uteBeast and .utePet file names, cut
    ''' at the first dot. A name present in both folders appears twice, and Sorted orders the
    ''' combined list.
    ''' </summary>
    Public Sub loadCreatures()
        wait(False)
        creaturelist.Items.Clear()
        Dim folder As String
        folder = Path.Combine(Application.StartupPath, "Bestiary")
        Dim fn() As String = Directory.GetFiles(folder, "*.uteBeast")
        Dim filename As String
        For i As Integer = 0 To fn.Length - 1
            filename = fn(i)
            fn(i) = Path.GetFileName(fn(i))
            fn(i) = fn(i).Split("."c)(0)
            creaturelist.Items.Add(Testo.ProperCase(fn(i), True))
        Next
        folder = Path.Combine(Application.StartupPath, "Pets")
        fn = Directory.GetFiles(folder, "*.utePet")

        For i As Integer = 0 To fn.Length - 1
            filename = fn(i)
            fn(i) = Path.GetFileName(fn(i))
            fn(i) = fn(i).Split("."c)(0)
            creaturelist.Items.Add(Testo.ProperCase(fn(i), True))
        Next
        creaturelist.Sorted = True
        wait(True)
    End Sub

    Private Sub lstChamps_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstChamps.ColumnClick
        wait(False)
        ' Get the new sorting column.
        Dim lstView As ListView = CType(sender, ListView)
        Dim new_sorting_column As ColumnHeader = lstView.Columns(e.Column)
        ' Figure out the new sorting order.
        Dim sort_order As System.Windows.Forms.SortOrder
        ' The first click on any column, or a click on a different column, sorts ascending. A
        ' repeat click on the same column sorts descending only if its header text ends with " ▼".
        If m_SortingColumn Is Nothing Then
            ' New column. Sort ascending.
            sort_order = SortOrder.Ascending
        Else
            ' See if this is the same column.
            If new_sorting_column.Equals(m_SortingColumn) Then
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
        ' Save the new sorting column.
        m_SortingColumn = new_sorting_column
        ' Sort.
        lstView.ListViewItemSorter = New BaseTools.ListViewComparer(e.Column, sort_order)
        lstView.Sort()
        ' Only columns after the first are auto-sized to their header.
        If lstView.Columns.IndexOf(m_SortingColumn) > 0 Then lstView.AutoResizeColumn(lstView.Columns.IndexOf(m_SortingColumn), ColumnHeaderAutoResizeStyle.HeaderSize)
        wait(True)
    End Sub
    ''' <summary>
    ''' Remembered between clicks so a repeat click on the same header can be recognised. It stays
    ''' Nothing until the first sort.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' Finds an open Bestiary window, or opens a new one, and selects the row whose text equals the
    ''' double-clicked item, scrolling it into view.
    ''' </summary>
    Private Sub lst1st_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstChamps.MouseDoubleClick, lst1st.MouseDoubleClick, lst2nd.MouseDoubleClick, lst3rd.MouseDoubleClick, lst4th.MouseDoubleClick, lstchampions.MouseDoubleClick
        Dim lst As ListView = CType(sender, ListView)
        Dim lstItem As ListViewItem = lst.GetItemAt(e.Location.X, e.Location.Y)
        If lstItem Is Nothing Then
            Exit Sub
        End If
        Dim found As Boolean = False
        Dim created As Boolean = False
        Dim bes As Bestiary = Nothing
        For Each frm As Form In My.Application.OpenForms
            If TypeOf (frm) Is Bestiary Then
                bes = CType(frm, Bestiary)
                Exit For
            End If
        Next
        ' created records that this handler opened the window, so it can be closed again if no
        ' match is found.
        If bes Is Nothing Then
            bes = New Bestiary
            created = True
            bes.Show()
        End If
        For i As Integer = 0 To bes.FileList.Items.Count - 1
            If bes.FileList.Items.Item(i).Text = lstItem.Text Then
                bes.FileList.SelectedIndices.Clear()
                bes.FileList.SelectedIndices.Add(i)
                bes.FileList.Items.Item(i).EnsureVisible()
                found = True
                Exit For
            End If
        Next
        ' If nothing matched, a window opened here is closed, while a Bestiary that was already
        ' open is left as it was.
        If found Then
            bes.Show()
            bes.Focus()
        ElseIf created Then
            bes.Close()
        End If
    End Sub
    ''' <summary>
    ''' A click on empty space adds a row only when it falls on the slot just below the last item,
    ''' not anywhere in the blank area.
    ''' </summary>
    Private Sub lst1st_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstChamps.MouseUp, lst1st.MouseUp, lst2nd.MouseUp, lst3rd.MouseUp, lst4th.MouseUp, lstchampions.MouseUp, lstTitles.MouseUp
        If Not BeastEdit Then Exit Sub
        ' The list of tables takes no rows.
        If sender Is lstChamps Then Exit Sub
        Dim lst As ListView = CType(sender, ListView)
        Dim lstItem As ListViewItem = lst.GetItemAt(e.Location.X, e.Location.Y)
        If lstItem Is Nothing Then
            ' A temporary empty item is added and hit-tested at the same point. If the pointer
            ' lands on it, the click was on the next row slot; the probe is removed before any row
            ' is really added.
            Dim p As ListViewItem = lst.Items.Add("")
            Dim b As Boolean = lst.GetItemAt(e.Location.X, e.Location.Y) Is p
            p.Remove()
            If b Then
                add_Click(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds an empty row in the standard font, then opens the editor on its first column by calling
    ''' the sub-item click handler directly with arguments built for the new item.
    ''' </summary>
    Private Sub add_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles add.Click
        Dim lstV As ListViewEx.ListViewEx = CType(sender, ListViewEx.ListViewEx)
        Dim item As ListViewItem = New ListViewItem("")
        item.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        lstV.Items.Add(item)
        item.EnsureVisible()
        ListView_SubItemClicked(sender, New ListViewEx.SubItemEndEditingEventArgs(item, 0, "", False))
    End Sub
    Private Sub ListView_SubItemClicked(ByVal sender As Object, ByVal e As ListViewEx.SubItemEventArgs) Handles lst1st.SubItemClicked, lst2nd.SubItemClicked, lst3rd.SubItemClicked, lst4th.SubItemClicked, lstchampions.SubItemClicked, lstTitles.SubItemClicked
        If Not BeastEdit Then Exit Sub
        ' Only the first column is editable. Titles use the free-text box txt, while the other
        ' lists use creaturelist, so their rows can only hold names from the picker.
        If e.SubItem = 0 Then
            Dim lst As ListViewEx.ListViewEx = CType(sender, ListViewEx.ListViewEx)
            If lst Is lstTitles Then
                lst.StartEditing(txt, e.Item, e.SubItem)
            Else
                lst.StartEditing(creaturelist, e.Item, e.SubItem)
            End If
        End If
    End Sub

    Private Sub lst1st_SubItemEndEditing(ByVal sender As Object, ByVal e As ListViewEx.SubItemEndEditingEventArgs) Handles lst1st.SubItemEndEditing, lst2nd.SubItemEndEditing, lst3rd.SubItemEndEditing, lst4th.SubItemEndEditing, lstchampions.SubItemEndEditing, lstTitles.SubItemEndEditing
        ' A row whose edit ends empty is removed, so adding a row and leaving it blank leaves the
        ' list unchanged. Any other result marks the table as unsaved.
        If e.DisplayText = "" Then
            e.Item.Remove()
        Else
            changed = True
        End If
    End Sub
    ''' <summary>
    ''' Flips editing, shows the status strip only while editing, and swaps the menu caption between
    ''' the two texts.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnabeBeastsEditingToolStripMenuItem.Click
        BeastEdit = Not BeastEdit
        StatusStrip1.Visible = BeastEdit
        If BeastEdit Then
            EnabeBeastsEditingToolStripMenuItem.Text = disableEdit
        Else
            EnabeBeastsEditingToolStripMenuItem.Text = enableEdit
        End If
    End Sub

    Private Sub SaveCurrentBeastToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCurrentChampionToolStripMenuItem.Click
        save()
    End Sub
    ''' <summary>
    ''' Backing field for changed: True means there are unsaved edits.
    ''' </summary>
    Private m_Saved As Boolean = False
    Public Property changed() As Boolean
        Get
            Return m_Saved
        End Get
        Set(ByVal value As Boolean)
            ' The label shows SavedName when changed is False and NotSavedName when it is True.
            If Not value Then
                SavedLbl.Text = MainFrm.SavedName
            Else
                SavedLbl.Text = MainFrm.NotSavedName
            End If
            m_Saved = value
        End Set
    End Property
    ''' <summary>
    ''' Returns True only after every element is written, which lets the closing and switching
    ''' prompts cancel when saving fails.
    ''' </summary>
    Public Function save() As Boolean
        Try
            ' Rejected before any file is touched, because the name is used as the file name.
            If txtname.Text = "" Then
                MsgBox(MainFrm.error11.Split("|"c)(0), MsgBoxStyle.Exclamation, MainFrm.error11.Split("|"c)(1))
                Return False
            End If
            wait(False)
            Dim filePath As String = Application.StartupPath & "\Champions\" & txtname.Text & ".xml"
            ' The file is created before the six AppendElement calls, which add First, Second,
            ' Third, Fourth, Champions and Titles in that order.
            XMLOP.CreaXML(filePath, "ChampionData")

            Dim tmp As String = ""

            ' Each row is stored as a full path: the Pets .utePet file if it exists, otherwise the
            ' Bestiary .uteBeast path, whether or not that file exists. Rows "Wolf" and "Drake",
            ' with only Pets\Wolf.utePet present, give
            ' "|…\Pets\Wolf.utePet|…\Bestiary\Drake.uteBeast", always with a leading "|".
            For i As Integer = 0 To lst1st.Items.Count - 1
                Dim p As String = Application.StartupPath & "\Pets\" & lst1st.Items.Item(i).Text & ".utePet"
                If File.Exists(p) Then
                    tmp &= "|" & p
                Else
                    p = Application.StartupPath & "\Bestiary\" & lst1st.Items.Item(i).Text & ".uteBeast"
                    tmp &= "|" & p
                End If
            Next
            XMLOP.AppendElement(filePath, "First", tmp)
            tmp = ""
            For i As Integer = 0 To lst2nd.Items.Count - 1
                Dim p As String = Application.StartupPath & "\Pets\" & lst2nd.Items.Item(i).Text & ".utePet"
                If File.Exists(p) Then
                    tmp &= "|" & p
                Else
                    p = Application.StartupPath & "\Bestiary\" & lst2nd.Items.Item(i).Text & ".uteBeast"
                    tmp &= "|" & p
                End If
            Next
            XMLOP.AppendElement(filePath, "Second", tmp)

            tmp = ""
            For i As Integer = 0 To lst3rd.Items.Count - 1
                Dim p As String = Application.StartupPath & "\Pets\" & lst3rd.Items.Item(i).Text & ".utePet"
                If File.Exists(p) Then
                    tmp &= "|" & p
                Else
                    p = Application.StartupPath & "\Bestiary\" & lst3rd.Items.Item(i).Text & ".uteBeast"
                    tmp &= "|" & p
                End If
            Next
            XMLOP.AppendElement(filePath, "Third", tmp)

            tmp = ""
            For i As Integer = 0 To lst4th.Items.Count - 1
                Dim p As String = Application.StartupPath & "\Pets\" & lst4th.Items.Item(i).Text & ".utePet"
                If File.Exists(p) Then
                    tmp &= "|" & p
                Else
                    p = Application.StartupPath & "\Bestiary\" & lst4th.Items.Item(i).Text & ".uteBeast"
                    tmp &= "|" & p
                End If
            Next
            XMLOP.AppendElement(filePath, "Fourth", tmp)
            tmp = ""
            For i As Integer = 0 To lstchampions.Items.Count - 1
                Dim p As String = Application.StartupPath & "\Pets\" & lstchampions.Items.Item(i).Text & ".utePet"
                If File.Exists(p) Then
                    tmp &= "|" & p
                Else
                    p = Application.StartupPath & "\Bestiary\" & lstchampions.Items.Item(i).Text & ".uteBeast"
                    tmp &= "|" & p
                End If
            Next
            XMLOP.AppendElement(filePath, "Champions", tmp)
            tmp = ""
            ' Titles are stored as their raw text, not as paths.
            For i As Integer = 0 To lstTitles.Items.Count - 1
                tmp &= "|" & lstTitles.Items.Item(i).Text
            Next

            XMLOP.AppendElement(filePath, "Titles", tmp)
            changed = False
            wait(True)
            ' Reloading the table list makes a newly named table appear.
            loadList()
            Return True
        Catch ex As Exception
            wait(True)
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the caller may go on: nothing is unsaved, the user chose No, or the save
    ''' succeeded. Cancel or a failed save returns False.
    ''' </summary>
    Public Function checkSaved() As Boolean
        If changed Then
            Select Case MsgBox(MainFrm.question4.Split("|"c)(0), MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|"c)(1))
                Case MsgBoxResult.Yes
                    If Not save() Then
                        Return False
                    End If
                Case MsgBoxResult.Cancel
                    Return False
                Case Else
            End Select
        End If
        Return True
    End Function

    ''' <summary>
    ''' Each character from MainFrm.notAllowedChar is removed from the name. Assigning Text fires
    ''' this handler again, and the caret is moved to the end so typing continues after the removal.
    ''' </summary>
    Private Sub txtname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtname.TextChanged
        changed = True
        For i As Integer = 0 To MainFrm.notAllowedChar.Length - 1
            If txtname.Text.Contains(CStr(MainFrm.notAllowedChar(i))) Then
                txtname.Text = txtname.Text.Replace(CStr(MainFrm.notAllowedChar(i)), "")
                txtname.SelectionStart = txtname.Text.Length
            End If
        Next
    End Sub
    ''' <summary>
    ''' Lists stay unchanged if the user cancels the save prompt.
    ''' </summary>
    Private Sub lstChamps_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstChamps.SelectedIndexChanged
        If lstChamps.SelectedItems.Count <= 0 Then Exit Sub
        If Not checkSaved() Then Exit Sub
        clear()
        Dim filePath As String = Application.StartupPath & "\Champions\" & lstChamps.SelectedItems.Item(0).Text & ".xml"
        txtname.Text = lstChamps.SelectedItems.Item(0).Text
        Dim tmp As String = XMLOP.ReadElement(filePath, "First")

        ' Each "|" part is cut to its last "\" segment and then to the text before the first dot.
        ' "|C:\x\Pets\Wolf.utePet" yields "" and then "Wolf", and the blank first part is skipped.
        For i As Integer = 0 To tmp.Split("|"c).Length - 1
            Dim p As String = tmp.Split("|"c)(i)
            p = p.Split("\"c)(p.Split("\"c).Length - 1)
            p = p.Split("."c)(0)
            If p.Trim <> "" Then
                lst1st.Items.Add(p)
            End If
        Next
        tmp = XMLOP.ReadElement(filePath, "Second")
        For i As Integer = 0 To tmp.Split("|"c).Length - 1
            Dim p As String = tmp.Split("|"c)(i)
            p = p.Split("\"c)(p.Split("\"c).Length - 1)
            p = p.Split("."c)(0)
            If p.Trim <> "" Then
                lst2nd.Items.Add(p)
            End If
        Next
        tmp = XMLOP.ReadElement(filePath, "Third")
        For i As Integer = 0 To tmp.Split("|"c).Length - 1
            Dim p As String = tmp.Split("|"c)(i)
            p = p.Split("\"c)(p.Split("\"c).Length - 1)
            p = p.Split("."c)(0)
            If p.Trim <> "" Then
                lst3rd.Items.Add(p)
            End If
        Next
        tmp = XMLOP.ReadElement(filePath, "Fourth")
        For i As Integer = 0 To tmp.Split("|"c).Length - 1
            Dim p As String = tmp.Split("|"c)(i)
            p = p.Split("\"c)(p.Split("\"c).Length - 1)
            p = p.Split("."c)(0)
            If p.Trim <> "" Then
                lst4th.Items.Add(p)
            End If
        Next
        tmp = XMLOP.ReadElement(filePath, "Champions")
        For i As Integer = 0 To tmp.Split("|"c).Length - 1
            Dim p As String = tmp.Split("|"c)(i)
            p = p.Split("\"c)(p.Split("\"c).Length - 1)
            p = p.Split("."c)(0)
            If p.Trim <> "" Then
                lstchampions.Items.Add(p)
            End If
        Next
        ' Titles are kept whole, without path or extension stripping.
        tmp = XMLOP.ReadElement(filePath, "Titles")
        For i As Integer = 0 To tmp.Split("|"c).Length - 1
            Dim p As String = tmp.Split("|"c)(i)
            If p.Trim <> "" Then
                lstTitles.Items.Add(p)
            End If
        Next
        ' Setting txtname and calling clear both mark the form as changed, so it is reset once the
        ' table is fully loaded.
        changed = False
    End Sub

    Private Sub lst1st_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lst1st.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Clears the editor for a new table only after the unsaved-changes prompt allows it.
    ''' Deselecting the table list means the next save takes its name from txtname.
    ''' </summary>
    Private Sub NewBeastToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewChampionToolStripMenuItem.Click
        If checkSaved() Then
            clear()
            lstChamps.SelectedIndices.Clear()
            lstChamps.FocusedItem = Nothing
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' Closing goes through FormClosing, so the unsaved-changes prompt still applies.
        Me.Close()
    End Sub
End Class
