' Lists each pet file in the Pets folder with its taming range, the chance to tame it and the
' chance to control it. Both chances come from the Animal Taming and Animal Lore values in the
' main form's skill list. loadFileList runs on every activation but rebuilds only when those two
' values differ from the cached tamingPG and lorePG. Column clicks sort by that column and mark
' its header with an arrow. A double-click opens or reuses the Bestiary form and selects the
' matching entry there.
Imports ListViewEx
Imports System.IO
Imports BaseTools

Public Class TamingTable
    Private m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' These hold the taming and lore values the list was last built from; the -100 start makes the
    ''' first comparison fail for ordinary skill values.
    ''' </summary>
    Private tamingPG As Single = -100
    Private lorePG As Single = -100
    Private Sub lstTaming_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstTaming.ColumnClick
        Me.Cursor = Cursors.WaitCursor
        Dim lvw As ListView = CType(sender, ListView)
        Dim new_sorting_column As ColumnHeader = lvw.Columns(e.Column)
        Dim sort_order As System.Windows.Forms.SortOrder
        ' The first click on any column sorts ascending. Clicking the same column again flips the
        ' direction, since a header ending in " ▼" marks ascending. Clicking a different column
        ' resets to ascending.
        If m_SortingColumn Is Nothing Then
            sort_order = Windows.Forms.SortOrder.Ascending
        Else
            If new_sorting_column.Equals(m_SortingColumn) Then
                If m_SortingColumn.Text.EndsWith(" ▼") Then
                    sort_order = Windows.Forms.SortOrder.Descending
                Else
                    sort_order = Windows.Forms.SortOrder.Ascending
                End If
            Else
                sort_order = Windows.Forms.SortOrder.Ascending
            End If
            ' This strips the two-character arrow suffix from the previously sorted header before
            ' a new one is appended; it relies on that header carrying exactly such a suffix.
            m_SortingColumn.Text =
               m_SortingColumn.Text.Substring(0,
                  Len(m_SortingColumn.Text) - 2)
        End If
        m_SortingColumn = new_sorting_column
        If sort_order = Windows.Forms.SortOrder.Ascending Then
            m_SortingColumn.Text &= " ▼"
        Else
            m_SortingColumn.Text &= " ▲"
        End If
        lvw.ListViewItemSorter = New BaseTools.ListViewComparer(e.Column, sort_order)
        lvw.Sort()
        ' Only columns after the first are resized to fit the header with its arrow.
        If lvw.Columns.IndexOf(m_SortingColumn) > 0 Then
            lvw.AutoResizeColumn(lvw.Columns.IndexOf(m_SortingColumn), ColumnHeaderAutoResizeStyle.HeaderSize)
        End If
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub lstTaming_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstTaming.MouseDoubleClick
        Dim lst As ListViewItem = lstTaming.GetItemAt(e.X, e.Y)
        If Not lst Is Nothing Then
            Dim found As Boolean = False
            Dim formOpened As Bestiary = Nothing
            ' An already open Bestiary instance is reused rather than opening a second one.
            For Each frm As Form In My.Application.OpenForms
                If TypeOf frm Is Bestiary Then
                    formOpened = frm
                    Exit For
                End If
            Next
            If formOpened Is Nothing Then
                formOpened = New Bestiary
                formOpened.Show()
            End If
            For i As Integer = 0 To formOpened.FileList.Items.Count - 1
                If formOpened.FileList.Items(i).Text = lst.Text Then
                    formOpened.FileList.SelectedIndices.Clear()
                    formOpened.FileList.SelectedIndices.Add(i)
                    formOpened.FileList.Items(i).EnsureVisible()
                    found = True
                    Exit For
                End If
            Next
            ' When no entry matches, the form is closed, even if it was an already open one that
            ' was reused.
            If found Then
                formOpened.Show()
                formOpened.Focus()
            Else
                formOpened.Close()
            End If
        End If
    End Sub

    Private Sub lstTaming_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstTaming.SelectedIndexChanged

    End Sub


    Private Sub TamingTable_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        loadFileList()
    End Sub
    Private Sub TamingTable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor
        MainFrm.applyLanguage(Me)
        ' The icon and title are taken from the Bestiary menu item that opens this table.
        Dim icoImage As Drawing.Bitmap = DirectCast(Bestiary.TamingTableToolStripMenuItem.Image, Drawing.Bitmap)
        Me.Icon = MainFrm.IconOf(icoImage)
        Me.Text = Bestiary.TamingTableToolStripMenuItem.Text
        Me.Cursor = Cursors.Arrow
    End Sub
    Private Sub loadFileList()
        Me.Cursor = Cursors.WaitCursor
        Dim taming As Single = 0
        Dim lore As Single = 0
        ' This scans the skill rows for the two skill names and reads column 4 as the value. With
        ' human checked, each skill is raised to at least 20.
        For i As Integer = 0 To MainFrm.SkillListView.Items.Count - 1
            If MainFrm.SkillListView.Items(i).Text = MainFrm.animaltaming Then
                taming = CSng(MainFrm.SkillListView.Items(i).SubItems(4).Text)
                If MainFrm.human.Checked And taming < 20 Then
                    taming = 20
                End If
            End If
            If MainFrm.SkillListView.Items(i).Text = MainFrm.animallore Then
                lore = CSng(MainFrm.SkillListView.Items(i).SubItems(4).Text)
                If MainFrm.human.Checked And lore < 20 Then
                    lore = 20
                End If
            End If
        Next
        ' The list is rebuilt only when either value changed since the last build.
        If tamingPG = taming And lorePG = lore Then
            Me.Cursor = Cursors.Arrow
            Exit Sub
        Else
            tamingPG = taming
            lorePG = lore
        End If

        lstTaming.Items.Clear()
        Dim pgval As String = Path.Combine(Application.StartupPath, "Pets")
        Dim files As String() = Directory.GetFiles(pgval, "*.utePet")
        Dim successChanceSingle As Single
        Dim controlChanceSingle As Single
        Dim successChance As String
        Dim file As String
        Dim item As ListViewItem
        Dim tamingChance As Double
        Dim tamingMinStart As Single
        Dim tamingMaxStart As Single
        Dim actualmin, actualmax As Integer
        Dim StartValueMinMax, FromMinToLore As Double
        Dim tamingreq As String
        For i As Integer = 0 To files.Length - 1
            ' Taming_Required is read as "min|max", for example "50|80".
            tamingreq = XMLOP.ReadElement(files(i), "Taming_Required")
            file = files(i)
            files(i) = Path.GetFileName(files(i))
            ' The display name is the file name up to its first dot.
            files(i) = files(i).Split(".")(0)
            item = lstTaming.Items.Add(Testo.ProperCase(files(i), True))
            item.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
            item.Tag = file
            item.UseItemStyleForSubItems = False
            item.SubItems.Add(tamingreq.Split("|")(0)).Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)  'tming min
            item.SubItems.Add(tamingreq.Split("|")(1)).Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)  'tming max
            tamingMinStart = tamingreq.Split("|")(0)
            tamingMaxStart = tamingreq.Split("|")(1)
            ' For taming 65 with range 50|80, this gives 15 / (30/100) = 50%. Math.Abs makes
            ' values below the minimum positive, so the next line forces them to 0. Values at or
            ' above the maximum are forced to 100.
            successChanceSingle = Math.Abs(taming - tamingMinStart) / (Math.Abs(tamingMaxStart - tamingMinStart) / 100)
            If taming < tamingMinStart Or successChanceSingle <= 0 Then successChanceSingle = 0
            If taming >= tamingMaxStart Or successChanceSingle >= 100 Then successChanceSingle = 100
            item.SubItems.Add(Math.Round(successChanceSingle, 1) & "%").Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
            ' FromMinToLore holds taming minus the minimum and StartValueMinMax holds lore minus
            ' the minimum, each rounded to one decimal.
            FromMinToLore = Math.Round((taming - tamingMinStart), 1)
            StartValueMinMax = Math.Round((lore - tamingMinStart), 1)

            ' Each difference is weighted 6 when it is zero or more. A negative taming difference
            ' is weighted 28 and a negative lore difference 14. The average of the two weighted
            ' values is added to 70.
            If FromMinToLore >= 0 Then actualmin = 6
            If FromMinToLore < 0 Then actualmin = 28
            If StartValueMinMax >= 0 Then actualmax = 6
            If StartValueMinMax < 0 Then actualmax = 14
            FromMinToLore = actualmin * FromMinToLore
            StartValueMinMax = actualmax * StartValueMinMax
            tamingChance = (FromMinToLore + StartValueMinMax) / 2

            ' For taming 60, lore 40 and minimum 50, this gives (10*6 + -10*14)/2 = -40, so
            ' control is 30%. The result is clamped to 0..99, and FreeControl "yes" forces 99.
            controlChanceSingle = CSng(70 + tamingChance)
            If controlChanceSingle < 0 Then controlChanceSingle = 0
            If controlChanceSingle > 99 Or XMLOP.ReadElement(file, "FreeControl") = "yes" Then controlChanceSingle = 99
            successChance = Math.Round(controlChanceSingle, 1) & "%"
            item.SubItems.Add(successChance).Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
        Next
        ' Sort uses the comparer left by the last column click, if there has been one.
        lstTaming.Sort()
        lstTaming.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
        Me.Cursor = Cursors.Arrow
    End Sub
End Class
