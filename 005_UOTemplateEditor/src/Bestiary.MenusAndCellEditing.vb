' Handles the interactive events of the bestiary editor form: cell clicks and edits in its three
' editable lists, the creature picture's menu, the file list's search and sort, and menu commands.
' Cell clicks do nothing unless m_beastEdit is True. A click either starts inline editing or opens
' an editMinMax popup at the cursor and disables the form. End-editing handlers clean up the new
' text, set changed to True and recompute dependent cells such as barding, taming and opposite
' slayers. QuickSearch refills FileList from MainFrm.FileList and re-sorts it through
' FileList_ColumnClick, which records the sorted column in m_SortingColumn by adding a " ▼"
' suffix.
Imports BaseTools
Imports ListViewEx
Imports System.IO

Partial Public Class Bestiary
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only column 2 of a row with at least two subitems opens the min/max popup here. No variation
    ''' is set, unlike the damage list, and the popup's title is the row's label in column 1 with
    ''' colons removed.
    ''' </summary>
    Private Sub ListViewEx2_SubItemClicked(ByVal sender As Object, _
    ByVal e As ListViewEx.SubItemEventArgs) Handles StatSkillList.SubItemClicked
        e.Item.EnsureVisible()


        If m_beastEdit = True Then
            If e.Item.SubItems.Count < 2 Then Return

            If e.SubItem = 2 Then
                Dim min As New editMinMax
                min.main = Me
                min.current = e.Item
                min.subItem = 2
                min.Text = e.Item.SubItems(1).Text.Replace(":", "")
                min.Show()
                ' The location is set after Show, so the popup appears at the mouse pointer rather
                ' than at its default place.
                min.Location = Cursor.Position

                ' The form is disabled once the popup is open, so input goes to the popup only.
                Me.Enabled = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Shared by all three editable lists; sender is cast to ListViewEx, so only those controls may
    ''' be wired here. Losing focus ends any cell edit in progress.
    ''' </summary>
    Private Sub DamageData_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DamageData.LostFocus, StatSkillList.LostFocus, DataView.LostFocus
        Dim lsv As ListViewEx.ListViewEx = CType(sender, ListViewEx.ListViewEx)
        lsv.EndEditing(True)
    End Sub

    Private Sub ListViewEx1_SubItemClicked(ByVal sender As Object, _
    ByVal e As ListViewEx.SubItemEventArgs) Handles DamageData.SubItemClicked
        e.Item.EnsureVisible()


        If m_beastEdit = True Then
            If e.Item.SubItems.Count < 2 Then Return
            ' Row 2 accepts a click only in column 2; its later columns cannot be edited.
            If e.Item.Index = 2 And e.SubItem > 2 Then Return

            If e.SubItem >= 2 Then

                ' Row 1 holds the damage split and is edited inline in the PlainTXT box. Other
                ' rows get the popup with variation 10.
                If e.Item.Index = 1 Then
                    DamageData.StartEditing(CType(PlainTXT, Control), e.Item, e.SubItem)
                Else
                    Dim min As New editMinMax
                    min.main = Me
                    min.current = e.Item
                    min.subItem = e.SubItem
                    min.variation = 10
                    min.Text = e.Item.SubItems(1).Text.Replace(":", "")
                    min.Show()
                    min.Location = Cursor.Position

                    Me.Enabled = False
                End If
            End If

        End If
    End Sub


#Region "Menu and shortcut"
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ImageMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ImageMenu.Opening
        ' Save As needs an image to save, so it is off while noImage is checked. Changing the
        ' image is allowed only in beast-edit mode.
        SaveAsToolStripMenuItem.Enabled = Not noImage.Checked
        ChangeImageToolStripMenuItem.Enabled = Me.BeastEdit
    End Sub


    Private Sub creatureImage_AfterImageChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles creatureImage.AfterImageChanged

    End Sub

    Private Sub creatureImage_MouseUp(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) Handles creatureImage.MouseUp
        ' A right click opens the image menu at the click point. Any other button opens a viewer
        ' that shares the same Image object, but only when an image is shown.
        If e.Button = MouseButtons.Right Then
            ImageMenu.Show(creatureImage, e.Location)
        Else
            If noImage.Checked = False Then
                Dim iv As New ImageView
                iv.BeastPic.Image = creatureImage.Image
                iv.Show()
            End If
        End If
    End Sub

#Region "Import/Delete"
    ''' <summary>
    ''' The getter returns m_Saved, which holds True while there are unsaved changes. The setter
    ''' keeps the status label in step: False shows MainFrm.SavedName and True shows
    ''' MainFrm.NotSavedName.
    ''' </summary>
    Public Property changed() As Boolean
        Get
            Return m_Saved
        End Get
        Set(ByVal value As Boolean)
            If value = False Then
                SavedLbl.Text = MainFrm.SavedName
            Else
                SavedLbl.Text = MainFrm.NotSavedName
            End If
            m_Saved = value
        End Set
    End Property
#End Region


    Private Sub ChangeImageToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChangeImageToolStripMenuItem.Click
        If ofdimg.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' wait(False) and wait(True) bracket the image load.
            wait(False)

            ' The old image is disposed before it is replaced, so its resources are freed at once.
            If Not creatureImage.Image Is Nothing Then
                creatureImage.Image.Dispose()
                creatureImage.Image = Nothing
            End If

            Dim tmpImg As Image
            ' The chosen file is an XML document. Its ImagePath element names a file under
            ' Bestiary\Images in the startup folder, and that file is the one opened here.
            Dim newpath As New FileStream( _
            Application.StartupPath & "\Bestiary\Images\" & XMLOP.ReadElement _
            (ofdimg.FileName, "ImagePath"), FileMode.Open, FileAccess.Read)
            Dim reader As New BinaryReader(newpath)
            ' The bytes are copied into a MemoryStream, so the file can be closed right away while
            ' the Image keeps a stream it can still read from.
            Dim mstream As New System.IO.MemoryStream( _
                reader.ReadBytes(newpath.Length))
            newpath.Close()
            tmpImg = System.Drawing.Image.FromStream(mstream)
            creatureImage.Image = tmpImg
            changed = True
            noImage.Checked = False
            wait(True)

        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click

        ' The extension follows the image's own format; any format other than JPEG, GIF or PNG
        ' falls back to jpg.
        Dim ext As String = "jpg"

        If creatureImage.Image.RawFormat.Equals(Imaging.ImageFormat.Jpeg) Then
            ext = "jpg"
        ElseIf creatureImage.Image.RawFormat.Equals(Imaging.ImageFormat.Gif) Then
            ext = "gif"
        ElseIf creatureImage.Image.RawFormat.Equals(Imaging.ImageFormat.Png) Then
            ext = "png"
        End If

        sfd2.Filter = ext & "|*." & ext
        ' The suggested name is the text in column 2 of DataView's first row plus " - Avatar".
        sfd2.FileName = DataView.Items(0).SubItems(2).Text & " - Avatar"
        If sfd2.ShowDialog = Windows.Forms.DialogResult.OK Then
            If File.Exists(sfd2.FileName) Then
                File.Delete(sfd2.FileName)
            End If
            creatureImage.Image.Save(sfd2.FileName)
        End If
    End Sub

    Private Sub NewBeastToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewBeastToolStripMenuItem.Click
        ' checkSaved gates the reset. When it returns True, the file selection is dropped and
        ' selected becomes -1, so no list entry stays linked to the blank creature.
        If checkSaved() Then

            FileList.SelectedIndices.Clear()
            FileList.FocusedItem = Nothing
            selected = -1

            clear()
        End If
    End Sub

#End Region

#Region "Extension Effects"

#Region "Double Click"

    Private Sub DataView_SubItemEndEditing(ByVal sender As Object, ByVal e As ListViewEx.SubItemEndEditingEventArgs) Handles DataView.SubItemEndEditing
        ' The earlier state is kept so that a ProvokeWith edit, which is not stored with the
        ' creature, can restore it.
        Dim wasChanged As Boolean = changed
        changed = True

        If e.Item.Name = "BardingDifficulty" Then
            ' The text is normalized by Testo.LocalFix before it is converted to Single.
            calcSuccessBD(CType(Testo.LocalFix(e.DisplayText), Single), "")
        ElseIf e.Item.Name = "Name" Then
            ' Every character in MainFrm.notAllowedChar is removed from the new name.
            For a As Integer = 0 To MainFrm.notAllowedChar.Length - 1
                If e.DisplayText.Contains(MainFrm.notAllowedChar(a)) Then
                    e.DisplayText = e.DisplayText.Replace(MainFrm.notAllowedChar(a), "")
                End If
            Next
        ElseIf e.Item.Name = "Bardable" Then
            calcSuccessBD(-1, e.DisplayText)
        ElseIf e.Item.Name = "ProvokeWith" Then


            ' The creature to provoke with is not saved, so it leaves the unsaved state as it was.
            changed = wasChanged
            If e.DisplayText = "" Then Exit Sub
            ' The Pets folder is checked first; if no .utePet file matches, the Bestiary .uteBeast
            ' file of that name is read instead. Its Barding_Difficulty goes into SecondBD.
            Dim b As String = Application.StartupPath + "\Pets\" + e.DisplayText + ".utePet"
            If File.Exists(b) = True Then
                SecondBD.Text = XMLOP.ReadElement(b, "Barding_Difficulty")
            Else
                b = Application.StartupPath + "\Bestiary\" + e.DisplayText + ".uteBeast"
                SecondBD.Text = XMLOP.ReadElement(b, "Barding_Difficulty")
            End If

            calcSuccessBD(-1, "")

        ElseIf e.Item.Name = "Tamable" Then
            calcSuccessTM("", e.DisplayText)
        ElseIf e.Item.Name = "Taming" Then
            calcSuccessTM(e.DisplayText, "")
        ElseIf e.Item.Name = "Slayer1" Or e.Item.Name = "Slayer2" Or e.Item.Name = "SuperSlayer" Then

            Dim tmpStr, sr1, sr2, srS As String
            Dim a As Integer
            Dim uoSlay As String = Path.Combine(Application.StartupPath, "OppositeSlayers.xml")
            tmpStr = ""
            ' The cells still hold their old values while the edit ends, so the edited cell's new
            ' text is put in its place below.
            sr1 = Me.DataView.Items("Slayer1").SubItems(2).Text
            sr2 = Me.DataView.Items("Slayer2").SubItems(2).Text
            srS = Me.DataView.Items("SuperSlayer").SubItems(2).Text

            If e.Item.Name = "Slayer1" Then sr1 = e.DisplayText
            If e.Item.Name = "Slayer2" Then sr2 = e.DisplayText
            If e.Item.Name = "SuperSlayer" Then srS = e.DisplayText

            ' Element names in OppositeSlayers.xml use underscores, so spaces in slayer names are
            ' replaced first. The super slayer's entry starts the list.
            tmpStr = XMLOP.ReadElement(uoSlay, srS.Replace(" ", "_"))

            ' A slayer's entry is appended after a "|" only when it differs from the text gathered
            ' so far. If the super slayer and Slayer1 give the same text, it appears once.
            If XMLOP.ReadElement(uoSlay, sr1.Replace(" ", "_")) <> tmpStr Then
                tmpStr = tmpStr + "|" + _
                    XMLOP.ReadElement(uoSlay, sr1.Replace(" ", "_"))
            End If

            If XMLOP.ReadElement(uoSlay, sr2.Replace(" ", "_")) <> tmpStr Then
                tmpStr = tmpStr + "|" + _
                    XMLOP.ReadElement(uoSlay, sr2.Replace(" ", "_"))
            End If

            DataView.Items("OppositeSlayer").SubItems(2).Text = ""
            ' The gathered text is split on "|", blank pieces are skipped and the rest joined with
            ' ", ". The pieces "A", " " and "B" become "A, B".
            For a = 0 To tmpStr.Split(CChar("|")).Length - 1
                If tmpStr.Split(CChar("|"))(a).Trim <> "" Then
                    If DataView.Items("OppositeSlayer").SubItems(2).Text <> "" Then
                        DataView.Items("OppositeSlayer").SubItems(2).Text = _
                            DataView.Items("OppositeSlayer").SubItems(2).Text + ", " + _
                            tmpStr.Split(CChar("|"))(a)
                    Else
                        DataView.Items("OppositeSlayer").SubItems(2).Text = _
                            tmpStr.Split(CChar("|"))(a)
                    End If
                End If
            Next
            ' When no opposite slayer remains, the cell shows MainFrm.None rather than staying
            ' blank.
            If DataView.Items("OppositeSlayer").SubItems(2).Text = "" Then
                DataView.Items("OppositeSlayer").SubItems(2).Text = MainFrm.None
            End If
        End If
    End Sub


    Private Sub DamageData_SubItemEndEditing(ByVal sender As Object, ByVal e As ListViewEx.SubItemEndEditingEventArgs) Handles DamageData.SubItemEndEditing
        changed = True
        ' Only row 1, the damage split, is checked. Other text is cleared, numbers are normalized
        ' by Testo.LocalFix and negatives are raised to 0 before fixDamage applies the cap.
        If e.Item.Index = 1 Then
            If Not IsNumeric(e.DisplayText) Then
                e.DisplayText = ""
            Else
                e.DisplayText = Testo.LocalFix(e.DisplayText)
                If CDbl(e.DisplayText) < 0 Then e.DisplayText = 0

            End If
            e.DisplayText = fixDamage(e.SubItem, e.DisplayText)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the five damage cells of row 1 (subitems 2 to 6) from adding up to more than 100.
    ''' Empty cells count as 0. The edited column takes its new value, and if the total goes over
    ''' 100 the new value is lowered by the excess, but not below 0. With 40 in subitem 2, 30 in
    ''' subitem 5 and subitem 3 set to 50, the total is 120, so 50 becomes 30.
    ''' </summary>
    Private Function fixDamage(ByVal subItem As Integer, ByVal displayText As String) As Integer
        Dim oldTotal As Integer
        Dim damage3, newTotal, damage4, damage6 As Integer
        Dim fire As Integer = CInt(IIf(DamageData.Items(1).SubItems(2).Text = "", 0, DamageData.Items(1).SubItems(2).Text))
        damage3 = CInt(IIf(DamageData.Items(1).SubItems(3).Text = "", 0, DamageData.Items(1).SubItems(3).Text))
        damage4 = CInt(IIf(DamageData.Items(1).SubItems(4).Text = "", 0, DamageData.Items(1).SubItems(4).Text))
        Dim poison As Integer = CInt(IIf(DamageData.Items(1).SubItems(5).Text = "", 0, DamageData.Items(1).SubItems(5).Text))
        damage6 = CInt(IIf(DamageData.Items(1).SubItems(6).Text = "", 0, DamageData.Items(1).SubItems(6).Text))

        oldTotal = fire + damage3 + damage4 + poison + damage6

        Select Case subItem
            Case 2 : fire = CInt(displayText)
            Case 3 : damage3 = CInt(displayText)
            Case 4 : damage4 = CInt(displayText)
            Case 5 : poison = CInt(displayText)
            Case 6 : damage6 = CInt(displayText)
        End Select

        newTotal = fire + damage3 + damage4 + poison + damage6
        If newTotal > 100 Then
            ' VB adds a String and a number numerically here, so "50" + (-20) gives 30.
            displayText = displayText + (100 - newTotal)
            If CDbl(displayText) < 0 Then displayText = 0
        End If

        Return CInt(displayText)
    End Function

    Private Sub StatSkillList_SubItemEndEditing(ByVal sender As Object, ByVal e As ListViewEx.SubItemEndEditingEventArgs) Handles StatSkillList.SubItemEndEditing
        changed = True
    End Sub
#End Region

#Region "SelectedListItem"

    ''' <summary>
    ''' Shared by the three editable lists. Any selection is cleared straight away, so rows never
    ''' stay highlighted.
    ''' </summary>
    Private Sub DataView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DamageData.SelectedIndexChanged, DataView.SelectedIndexChanged, StatSkillList.SelectedIndexChanged
        Dim lvx2 As ListView = CType(sender, ListView)
        lvx2.SelectedIndices.Clear()
        lvx2.FocusedItem = Nothing
    End Sub
#End Region

#Region "Save/Delete Beast"

    Private Sub SaveCurrentBeastToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveCurrentBeastToolStripMenuItem.Click
        save()
    End Sub
#End Region

#Region "QuickSearch"

    Private Sub QuickSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuickSearch.TextChanged
        wait(False)
        FileList.Items.Clear()
        ' The filter matches case-insensitively anywhere in the item text. Clones are added
        ' because a ListViewItem cannot belong to two lists at once.
        For Each fl As ListViewItem In MainFrm.FileList.Items
            If fl.Text.ToLower.Contains(QuickSearch.Text.ToLower) Then _
                FileList.Items.Add(fl.Clone)
        Next
        ' The mark is removed first, so the column-0 click below finds no mark and sorts
        ' ascending. For example, if column 0 was the sorted column, the click re-applies an
        ' ascending sort and marks it again.
        If m_SortingColumn IsNot Nothing Then m_SortingColumn.Text = m_SortingColumn.Text.Replace(" ▼", "")
        If FileList.Items.Count > 0 Then FileList_ColumnClick(FileList, _
        New ColumnClickEventArgs(0))

        wait(True)

    End Sub

    Private Sub FileList_ColumnClick(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles FileList.ColumnClick
        wait(False)

        Dim myListView As ListView = CType(sender, ListView)
        Dim ClickedCol As ColumnHeader = myListView.Columns(e.Column)
        Dim Order As SortOrder
        ' Clicking the marked column, which is sorted ascending, switches it to descending. Any
        ' other click sorts ascending. Repeated clicks on one column therefore alternate:
        ' ascending with the mark, descending without it, then ascending again.
        If m_SortingColumn Is Nothing Then
            Order = SortOrder.Ascending
        Else
            If ClickedCol.Equals(m_SortingColumn) Then

                If m_SortingColumn.Text.EndsWith(" ▼") Then
                    Order = SortOrder.Descending
                Else
                    Order = SortOrder.Ascending
                End If
            Else

                Order = SortOrder.Ascending
            End If
        End If

        ' The " ▼" mark moves to the clicked column while it is sorted ascending.
        If m_SortingColumn IsNot Nothing Then m_SortingColumn.Text = m_SortingColumn.Text.Replace(" ▼", "")
        m_SortingColumn = ClickedCol
        If Order = SortOrder.Ascending Then m_SortingColumn.Text &= " ▼"


        myListView.ListViewItemSorter = New ListViewComparer(e.Column, Order)


        myListView.Sort()
        ' Only columns after the first are resized to fit their header text.
        If myListView.Columns.IndexOf(m_SortingColumn) > 0 Then
            myListView.AutoResizeColumn(myListView.Columns.IndexOf(m_SortingColumn), ColumnHeaderAutoResizeStyle.HeaderSize)
        End If

        wait(True)

    End Sub

#End Region

    Private Sub FileList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileList.SelectedIndexChanged
        If FileList.SelectedItems.Count > 0 Then
            ' Each item's Tag holds a file path. The file is loaded only if it still exists, and
            ' only then is its index stored in selected.
            If File.Exists(CStr(FileList.SelectedItems(0).Tag)) Then
                FileCall(CStr(FileList.SelectedItems(0).Tag))
                selected = FileList.SelectedIndices(0)
            End If
        End If
    End Sub

    Private Sub TamingTableToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TamingTableToolStripMenuItem.Click
        ' Opens the default instance of the TamingTable form.
        TamingTable.Show()
    End Sub

    Private Sub yesnocombo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles yesnocombo.GotFocus
        ' slayerCombo_GotFocus also handles this event for yesnocombo.
        yesnocombo.SelectedIndex = 1
    End Sub

    Private Sub ChampionSpawnTableToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChampionSpawnTableToolStripMenuItem.Click
        Champions.Show()
    End Sub

    Private Sub SlayersTableToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SlayersTableToolStripMenuItem.Click
        Slayers.Show()

    End Sub

    Private Sub PeerlessKeyGuideToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PeerlessKeyGuideToolStripMenuItem.Click
        PeerlessKey.Show()
    End Sub

    Private Sub slayerCombo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles slayerCombo.GotFocus, yesnocombo.GotFocus, CreatureList.GotFocus
        ' sender is cast to AutoCompleteCombo, so every control wired here must be one. A combo
        ' with nothing selected gets its first entry, which leaves no empty selection.
        Dim slCb As AutoCompleteCombo = CType(sender, AutoCompleteCombo)
        If slCb.SelectedIndex < 0 Then slCb.SelectedIndex = 0
    End Sub

#End Region

    Private Sub creatureImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles creatureImage.Click

    End Sub
End Class
