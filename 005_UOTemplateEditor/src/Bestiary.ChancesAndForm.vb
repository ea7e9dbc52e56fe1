' Computes the taming success, control chance and bard success percentages shown in the DataView,
' and handles loading, closing, edit mode and cell editing for the form. Both calculators read
' skill values from column 4 of MainFrm.SkillListView, read creature values from column 2 of
' DataView rows found by name, and write their results back into column 2 of other named rows.
' Both return at once while isloading is set, and Activated reruns them whenever the form gets
' focus with a selection. Load calls wait(False) first and wait(True) last, and clears changed
' just before that. The changed flag decides whether closing asks to save.
Imports BaseTools

Partial Public Class Bestiary
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' actualTM, when given, is a "min-max" text that replaces the Taming cell. For cell "50 - 80",
    ''' taming skill 65 and lore 40: success is 15 / (30 / 100) = 50%. Control is 70 + (6 * 15 + 14
    ''' * -10) / 2 = 45%.
    ''' </summary>
    Public Sub calcSuccessTM(Optional ByVal actualTM As String = "", Optional ByVal tamableChange As String = "")
        ' While loading, both result cells keep their current text.
        If isloading Then Return
        ' Zeroes both chances when Tamable does not show the first yes/no entry. A pending
        ' tamableChange is checked in place of the cell, which is updated only after this.
        If IIf(IIf(tamableChange = "", DataView.Items("Tamable").SubItems.Item(2).Text, tamableChange) = yesnocombo.Items(0), "yes", "no") = "no" Then
            DataView.Items("TamingSuccess").SubItems.Item(2).Text = "0%"
            DataView.Items("ControlChance").SubItems.Item(2).Text = "0%"
            Exit Sub
        End If
        ' Without an override, the Taming cell must hold a range with " - " between its values, or
        ' both chances are zeroed.
        If Not DataView.Items("Taming").SubItems.Item(2).Text.Contains(" - ") And actualTM = "" Then
            DataView.Items("TamingSuccess").SubItems.Item(2).Text = "0%"
            DataView.Items("ControlChance").SubItems.Item(2).Text = "0%"
            Exit Sub
        End If
        'Taming Success Calculation
        Dim tmp1 As Single
        Dim tmp2 As Single
        Dim tmp3 As Single
        Dim tmp7 As Double
        Dim lore As Single
        Dim TameMax As Single
        Dim controlChance As Single
        Dim forcon As Integer
        Dim forlore As Integer
        tmp1 = 0
        lore = 0
        ' A skill with no matching row stays 0. When human is checked, a found value below 20 is
        ' raised to 20.
        For beast As Integer = 0 To MainFrm.SkillListView.Items.Count - 1
            If MainFrm.SkillListView.Items.Item(beast).Text = MainFrm.animaltaming Then
                tmp1 = CSng(MainFrm.SkillListView.Items(beast).SubItems(4).Text)
                If MainFrm.human.Checked = True And tmp1 < 20 Then
                    tmp1 = 20
                End If
            End If
            If MainFrm.SkillListView.Items.Item(beast).Text = MainFrm.animallore Then
                lore = CSng(MainFrm.SkillListView.Items(beast).SubItems(4).Text)
                If MainFrm.human.Checked = True And lore < 20 Then
                    lore = 20
                End If
            End If
        Next
        ' The override is split on a bare "-", so it expects no spaces around the dash.
        If actualTM <> "" Then
            tmp2 = CSng(actualTM.Split("-")(0))
            TameMax = CSng(actualTM.Split("-")(1))
        Else
            ' A two-part cell gives min and max directly; a three-part cell such as "50 - 80"
            ' skips the middle dash.
            If DataView.Items("Taming").SubItems.Item(2).Text.Split(" ").Length = 2 Then
                tmp2 = CSng(DataView.Items("Taming").SubItems.Item(2).Text.Split(" ")(0))
                TameMax = CSng(DataView.Items("Taming").SubItems.Item(2).Text.Split(" ")(1))
            ElseIf DataView.Items("Taming").SubItems.Item(2).Text.Split(" ").Length = 3 Then
                tmp2 = CSng(DataView.Items("Taming").SubItems.Item(2).Text.Split(" ")(0))
                TameMax = CSng(DataView.Items("Taming").SubItems.Item(2).Text.Split(" ")(2))
            End If
        End If
        ' Gives where the taming skill lies between the creature's min and max, as a percentage of
        ' that range. Abs hides which side of min the skill is on, so the next check is needed.
        tmp3 = Math.Abs((tmp1 - tmp2)) / (Math.Abs((TameMax - tmp2)) / 100)
        ' A skill below the minimum would otherwise get a positive value from the Abs above.
        If tmp1 < tmp2 Or tmp3 <= 0 Then
            tmp3 = 0
        End If
        ' A skill at or above the maximum always gives 100%, whatever the division produced.
        If tmp1 >= TameMax Or tmp3 >= 100 Then
            tmp3 = 100
        End If
        DataView.Items("TamingSuccess").SubItems.Item(2).Text = Math.Round(tmp3, 1) & "%"

        'Control Chance
        Dim aggroA As Double
        Dim aggroB As Double
        ' Being below the creature's minimum weighs more than being above it: ×28 for taming and
        ' ×14 for lore, against ×6 when at or above. The two weighted gaps are averaged, added to
        ' a base of 70 and held to 0–99.
        aggroA = Math.Round(tmp1 - tmp2, 1)
        aggroB = Math.Round(lore - tmp2, 1)
        If aggroA >= 0 Then forcon = 6
        If aggroA < 0 Then forcon = 28
        If aggroB >= 0 Then forlore = 6
        If aggroB < 0 Then forlore = 14
        aggroA = forcon * aggroA
        aggroB = forlore * aggroB
        tmp7 = (aggroA + aggroB) / 2
        controlChance = 70 + tmp7
        If controlChance < 0 Then controlChance = 0
        If controlChance > 99 Then controlChance = 99
        DataView.Items("ControlChance").SubItems.Item(2).Text = Math.Round(controlChance, 1) & "%"
    End Sub

    ''' <summary>
    ''' actualBD = -1 means no override, so the difficulty is read from the BardingDifficulty cell.
    ''' immuneChange is a pending Bardable value that is checked as well as the cell. Results are
    ''' written to four rows, each as three percentages.
    ''' </summary>
    Public Sub calcSuccessBD(Optional ByVal actualBD As Single = -1, Optional ByVal immuneChange As String = "")
        If isloading Then Return
        ' Here the first yes/no entry in Bardable, or in the pending value, zeroes every result,
        ' which is the reverse of the Tamable test.
        If IIf(DataView.Items("Bardable").SubItems.Item(2).Text = yesnocombo.Items(0), "yes", "no") = "yes" Or (Not immuneChange = "" And IIf(immuneChange = yesnocombo.Items(0), "yes", "no") = "yes") Then
            DataView.Items("Plain").SubItems.Item(2).Text = "0% / 0% / 0%"
            DataView.Items("Exceptional").SubItems.Item(2).Text = "0% / 0% / 0%"
            DataView.Items("Slayer").SubItems.Item(2).Text = "0% / 0% / 0%"
            DataView.Items("OppositeSlayerInstr").SubItems.Item(2).Text = "0% / 0% / 0%"
            Exit Sub
        End If
        ' With no difficulty in the cell and no override, there is nothing to compute from.
        If DataView.Items("BardingDifficulty").SubItems.Item(2).Text = "" And actualBD = -1 Then
            DataView.Items("Plain").SubItems.Item(2).Text = "0% / 0% / 0%"
            DataView.Items("Exceptional").SubItems.Item(2).Text = "0% / 0% / 0%"
            DataView.Items("Slayer").SubItems.Item(2).Text = "0% / 0% / 0%"
            DataView.Items("OppositeSlayerInstr").SubItems.Item(2).Text = "0% / 0% / 0%"
            Exit Sub
        End If
        Dim tmp1 As Single
        'Single variable that contains Points of Instrumental.
        Dim pointInst As Single
        Dim skillPerc As Single
        'Single variable that contains Points of Discord.
        Dim pointDiscord As Single
        'Single variable that contains Points of Peace.
        Dim pointPeace As Single
        'Single variable that contains Points of Provocation.
        Dim pointProvoc As Single
        'Base Bard Difficulties
        Dim bdDiff As Single
        Dim bdDiff2 As Single
        'Bard Variables (summed).
        Dim result1 As Single
        Dim result2 As Single
        Dim result3 As Single
        tmp1 = 0
        pointDiscord = 0
        pointPeace = 0
        pointProvoc = 0
        ' Same lookup as for taming: a missing skill stays 0, and the human option raises found
        ' values to at least 20.
        For beast As Integer = 0 To MainFrm.SkillListView.Items.Count - 1
            If MainFrm.SkillListView.Items.Item(beast).Text = MainFrm.musicianship Then
                tmp1 = CSng(MainFrm.SkillListView.Items(beast).SubItems(4).Text)
                If MainFrm.human.Checked = True And tmp1 < 20 Then
                    tmp1 = 20
                End If
            End If
            If MainFrm.SkillListView.Items.Item(beast).Text = MainFrm.discordance Then
                pointDiscord = CSng(MainFrm.SkillListView.Items(beast).SubItems(4).Text)
                If MainFrm.human.Checked = True And pointDiscord < 20 Then
                    pointDiscord = 20
                End If
            End If
            If MainFrm.SkillListView.Items.Item(beast).Text = MainFrm.peacemaking Then
                pointPeace = CSng(MainFrm.SkillListView.Items(beast).SubItems(4).Text)
                If MainFrm.human.Checked = True And pointPeace < 20 Then
                    pointPeace = 20
                End If
            End If
            If MainFrm.SkillListView.Items.Item(beast).Text = MainFrm.provocation Then
                pointProvoc = CSng(MainFrm.SkillListView.Items(beast).SubItems(4).Text)
                If MainFrm.human.Checked = True And pointProvoc < 20 Then
                    pointProvoc = 20
                End If
            End If
        Next
        ' Only musicianship above 100 counts, at half value. For example, 120 gives 10 and 90
        ' gives 0.
        pointInst = (tmp1 - 100) / 2
        If pointInst < 0 Then
            pointInst = 0
        End If
        skillPerc = 10
        Dim redLite As Single
        Dim redDark As Single
        Dim redLow As Single
        redLite = -10
        redLow = -5
        redDark = 0
        ' IIf evaluates both arguments, so the cell text is passed to LocalFix even when an
        ' override is given.
        bdDiff = IIf(actualBD <> -1, actualBD, Testo.LocalFix(DataView.Items("BardingDifficulty").SubItems.Item(2).Text))
        ' An empty SecondBD gives -1, which forces every provocation result to 0 below.
        bdDiff2 = IIf(SecondBD.Text <> "", Testo.LocalFix(SecondBD.Text), -1)
        'Calc for Plain.
        result1 = 50 + 2 * (pointDiscord - (bdDiff + redDark - pointInst - 10))
        result2 = 50 + 2 * (pointPeace - (bdDiff + redDark - pointInst - 10))
        result3 = 50 + 2 * (pointProvoc - ((bdDiff + redDark + (bdDiff2 + redDark)) / 2 - pointInst - 5))
        If bdDiff2 < 0 Then result3 = 0
        If result1 < 0 Then result1 = 0
        If result1 > 100 Then result1 = 100
        If result2 < 0 Then result2 = 0
        If result2 > 100 Then result2 = 100
        If result3 < 0 Then result3 = 0
        If result3 > 100 Then result3 = 100
        ' Text order is peacemaking / discordance / provocation, so result2 comes first.
        DataView.Items("Plain").SubItems.Item(2).Text = Math.Round(result2, 1) & "% / " & Math.Round(result1, 1) & "% / " & Math.Round(result3, 1) & "%"
        'Calc for Exceptional.
        result1 = 50 + 2 * (pointDiscord - (bdDiff + redLow - pointInst - 10))
        result2 = 50 + 2 * (pointPeace - (bdDiff + redLow - pointInst - 10))
        result3 = 50 + 2 * (pointProvoc - ((bdDiff + redLow + (bdDiff2 + redLow)) / 2 - pointInst - 5))
        If bdDiff2 < 0 Then result3 = 0
        If result1 < 0 Then result1 = 0
        If result1 > 100 Then result1 = 100
        If result2 < 0 Then result2 = 0
        If result2 > 100 Then result2 = 100
        If result3 < 0 Then result3 = 0
        If result3 > 100 Then result3 = 100
        DataView.Items("Exceptional").SubItems.Item(2).Text = Math.Round(result2, 1) & "% / " & Math.Round(result1, 1) & "% / " & Math.Round(result3, 1) & "%"
        'Calc for Slayer.
        result1 = 50 + 2 * (pointDiscord - (bdDiff + redLite - pointInst - 10))
        result2 = 50 + 2 * (pointPeace - (bdDiff + redLite - pointInst - 10))
        result3 = 50 + 2 * (pointProvoc - ((bdDiff + redLite + (bdDiff2 + redLite)) / 2 - pointInst - 5))
        If bdDiff2 < 0 Then result3 = 0
        If result1 < 0 Then result1 = 0
        If result1 > 100 Then result1 = 100
        If result2 < 0 Then result2 = 0
        If result2 > 100 Then result2 = 100
        If result3 < 0 Then result3 = 0
        If result3 > 100 Then result3 = 100
        DataView.Items("Slayer").SubItems.Item(2).Text = Math.Round(result2, 1) & "% / " & Math.Round(result1, 1) & "% / " & Math.Round(result3, 1) & "%"
        'Calc for OppositeSlayerInstr.
        result1 = 50 + 2 * (pointDiscord - (bdDiff + skillPerc - pointInst - 10))
        result2 = 50 + 2 * (pointPeace - (bdDiff + skillPerc - pointInst - 10))
        result3 = 50 + 2 * (pointProvoc - ((bdDiff + skillPerc + (bdDiff2 + skillPerc)) / 2 - pointInst - 5))
        If bdDiff2 < 0 Then result3 = 0
        If result1 < 0 Then result1 = 0
        If result1 > 100 Then result1 = 100
        If result2 < 0 Then result2 = 0
        If result2 > 100 Then result2 = 100
        If result3 < 0 Then result3 = 0
        If result3 > 100 Then result3 = 100
        DataView.Items("OppositeSlayerInstr").SubItems.Item(2).Text = Math.Round(result2, 1) & "% / " & Math.Round(result1, 1) & "% / " & Math.Round(result3, 1) & "%"
    End Sub

    ''' <summary>
    ''' Rebuilds the local lists from MainFrm, adding clones of its items. CreatureList gets an
    ''' empty first entry before the copied names, and setting Sorted orders the whole list.
    ''' </summary>
    Private Sub loadFileList(Optional ByVal sort As Boolean = True, Optional ByVal LoadcreatureList As Boolean = True)
        FileList.Items.Clear()
        For Each Item As ListViewItem In MainFrm.FileList.Items
            FileList.Items.Add(Item.Clone)
        Next
        If LoadcreatureList Then
            CreatureList.Items.Clear()
            CreatureList.Items.Add("")
            For Each Item As String In MainFrm.CreatureList.Items
                CreatureList.Items.Add(Item.Clone)
            Next
            CreatureList.Sorted = True
        End If
        If sort = True Then
            ' Removes the " ▼" marker from the previously sorted header before sorting again on
            ' column 0.
            If m_SortingColumn IsNot Nothing Then m_SortingColumn.Text = m_SortingColumn.Text.Replace(" ▼", "")
            ' Calls the column click handler directly, as if column 0 had been clicked.
            FileList_ColumnClick(FileList, New ColumnClickEventArgs(0))
            FileList.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
        End If
    End Sub

    ''' <summary>
    ''' Recomputes both chances from the current MainFrm skill values each time the form is
    ''' activated, but only when a file item is selected.
    ''' </summary>
    Private Sub Bestiary_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If FileList.Items.Count <= 0 Or FileList.SelectedItems.Count <= 0 Then Exit Sub
        calcSuccessBD()
        calcSuccessTM()
    End Sub

    Private Sub Bestiary_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If changed Then
            ' question4 holds the message and the title joined by "|".
            Dim ans As MsgBoxResult = MsgBox(MainFrm.question4.Split("|")(0), MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|")(1))
            Select Case ans
                Case MsgBoxResult.Yes
                    ' A failed save keeps the form open; answering No closes without saving.
                    If Not save() Then
                        e.Cancel = True
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The argument is inverted: False shows the wait cursor and disables the form, True restores
    ''' them. While isloading is set only the cursor changes.
    ''' </summary>
    Public Sub wait(ByVal enable As Boolean)
        If Not enable Then
            Cursor = Cursors.WaitCursor
            If Not isloading Then Me.Enabled = False
        Else
            Cursor = Cursors.Arrow
            If Not isloading Then Me.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The clamp to the screen's working area keeps the form from starting larger than the usable
    ''' screen.
    ''' </summary>
    Private Sub Bestiary_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        wait(False)
        clear()
        MainFrm.applyLanguage(Me)
        Dim img As Bitmap
        img = MainFrm.BestiaryToolStripMenuItem.Image
        Me.Icon = MainFrm.IconOf(img)
        Me.Text = MainFrm.BestiaryToolStripMenuItem.Text
        If Me.Height > My.Computer.Screen.WorkingArea.Height Then Me.Height = My.Computer.Screen.WorkingArea.Height
        If Me.Width > My.Computer.Screen.WorkingArea.Width Then Me.Width = My.Computer.Screen.WorkingArea.Width
        ' The menu text is set from enableEdit without checking BeastEdit, while the status strip
        ' follows BeastEdit.
        EnabeBeastsEditingToolStripMenuItem.Text = enableEdit
        StatusStrip1.Visible = BeastEdit
        editEnable()
        'Fill Slayer Combobox
        slayerCombo.Items.Clear()
        slayerCombo.Items.Add(MainFrm.None)
        For m As Integer = 0 To MainFrm.ModList.Items.Count - 1
            If MainFrm.ModList.Items.Item(m).ToString.ToLower.Contains("slayer") Then
                slayerCombo.Items.Add(MainFrm.ModList.Items.Item(m))
            End If
        Next
        loadFileList()
        ' Selecting the first file item here runs before changed is cleared, so the loading steps
        ' do not count as an edit for the close prompt.
        If FileList.Items.Count > 0 Then
            FileList.FocusedItem = FileList.Items(0)
            FileList.SelectedIndices.Add(0)
        End If
        changed = False
        wait(True)
    End Sub

    ''' <summary>
    ''' Toggles edit mode and its menu text and status strip. It does not call editEnable, so the
    ''' New and Save menu items keep their state.
    ''' </summary>
    Private Sub EnabeBeastsEditingToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnabeBeastsEditingToolStripMenuItem.Click
        BeastEdit = Not BeastEdit
        StatusStrip1.Visible = BeastEdit
        If BeastEdit Then
            EnabeBeastsEditingToolStripMenuItem.Text = disableEdit
        Else
            EnabeBeastsEditingToolStripMenuItem.Text = enableEdit
        End If
    End Sub

    ''' <summary>
    ''' Applies BeastEdit to the menu items and to the read-only state of txtSpecial, whose
    ''' background is set to white in both states.
    ''' </summary>
    Public Sub editEnable()
        NewBeastToolStripMenuItem.Enabled = BeastEdit
        SaveCurrentBeastToolStripMenuItem.Enabled = BeastEdit
        txtSpecial.ReadOnly = Not BeastEdit
        txtSpecial.BackColor = Color.White
    End Sub

    Private Sub DataView_SubItemClicked(ByVal sender As Object, ByVal e As ListViewEx.SubItemEventArgs) Handles DataView.SubItemClicked
        e.Item.EnsureVisible()
        Const subitem As Integer = 2
        ' ProvokeWith can be picked from the creature list even outside edit mode, but only when
        ' Bardable does not show the first yes/no entry.
        If e.Item.Name = "ProvokeWith" And IIf(DataView.Items.Item("Bardable").SubItems.Item(2).Text = yesnocombo.Items(0), "yes", "no") = "no" And e.SubItem = subitem Then
            DataView.StartEditing(CreatureList, e.Item, e.SubItem)
            Exit Sub
        End If
        If m_beastEdit Then
            If e.Item.SubItems.Count < 2 Then Exit Sub
            ' Rows filled by the two calculators, plus BardSuccess and OppositeSlayer, are never
            ' edited by hand.
            If e.Item.Name = "BardSuccess" Or e.Item.Name = "Plain" Or e.Item.Name = "Exceptional" _
            Or e.Item.Name = "Slayer" Or e.Item.Name = "OppositeSlayerInstr" _
            Or e.Item.Name = "TamingSuccess" Or e.Item.Name = "ControlChance" _
            Or e.Item.Name = "OppositeSlayer" Then Exit Sub
            If e.SubItem = 2 Then
                ' Rows with exactly two sub-items get an empty value cell so that index 2 exists
                ' for the editors below.
                If e.Item.SubItems.Count < subitem + 1 Then
                    e.Item.SubItems.Add("")
                End If
                If e.Item.Name = "Taming" Then
                    ' Taming values are edited in a separate min/max form that receives this form,
                    ' the row and the column. This form is disabled right after that editor is
                    ' shown.
                    Dim edit_form As New editMinMax
                    edit_form.main = Me
                    edit_form.current = e.Item
                    edit_form.subItem = subitem
                    edit_form.variation = 18
                    edit_form.Text = e.Item.SubItems(1).Text.Replace(":", "")
                    edit_form.Show()
                    edit_form.Location = System.Windows.Forms.Cursor.Position
                    Me.Enabled = False
                ElseIf e.Item.Name = "SuperSlayer" Or e.Item.Name = "Slayer1" Or e.Item.Name = "Slayer2" Then
                    DataView.StartEditing(slayerCombo, e.Item, e.SubItem)
                    If e.Item.SubItems(2).Text = "" Then
                        slayerCombo.SelectedIndex = 0
                    Else
                        ' IndexOf returns -1 for a value that is not in the list, which leaves the
                        ' combo with no selection.
                        slayerCombo.SelectedIndex = slayerCombo.Items.IndexOf(e.Item.SubItems(2).Text)
                    End If
                    slayerCombo.SelectAll()
                ElseIf e.Item.Name = "Necromancer" Or e.Item.Name = "Autodispel" Or e.Item.Name = "Breath" Or e.Item.Name = "Bardable" Or e.Item.Name = "Tamable" Or e.Item.Name = "HalfStat" Or e.Item.Name = "FreeControl" Then
                    DataView.StartEditing(yesnocombo, e.Item, e.SubItem)
                    If e.Item.SubItems(2).Text = "" Then
                        yesnocombo.SelectedIndex = 0
                    Else
                        yesnocombo.SelectedIndex = yesnocombo.Items.IndexOf(e.Item.SubItems(2).Text)
                    End If
                    yesnocombo.SelectAll()
                Else
                    DataView.StartEditing(PlainTXT, e.Item, e.SubItem)
                    ' An empty value is shown as the None text in the editor.
                    If e.Item.SubItems(2).Text = "" Then PlainTXT.Text = MainFrm.None
                    PlainTXT.SelectAll()
                End If
            End If
        End If
    End Sub
End Class
