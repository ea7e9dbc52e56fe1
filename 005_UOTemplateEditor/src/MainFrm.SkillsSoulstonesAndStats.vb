' Keeps the template's skill list, soulstones and the three stats consistent while the user edits
' them. Grid edits in SkillListView are clamped to the row's cap and to the selected skill cap,
' and sommatutto then recomputes the totals. Moving a skill into a soulstone, or absorbing one
' back, copies the row's columns between SkillListView and SoulstoneView. Removing a skill or a
' stone first asks each equipped item slot, and for some skills it turns off the dependent spell
' and form checkboxes. The str, int and dex textboxes share one StatScroll whose Tag holds the
' textbox being edited; scrolling writes the base value back to that textbox's Tag.
Imports System.Math
Imports BaseTools.CompList.ClassList
Imports BaseTools.objCheck
Imports BaseTools.Testo
Imports System.Resources.ResourceManager
Imports System.Resources

Imports BaseTools.LaCitta
Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Default bounds for a skill value, 0 to 100; used instead of a row's own cap whenever the cap
    ''' is 100 or less, or checkSop rejects the skill.
    ''' </summary>
    Public skillBase As New dataType(0, 100)

    ''' <summary>
    ''' Skill names compared against row text to decide which dependent checkboxes or values to
    ''' reset when a skill leaves the list.
    ''' </summary>
    Private inscription As String
    Private necromancy As String
    Private chivalry As String
    Public mysticism As String
    ''' <summary>
    ''' The question and error strings hold "message|title": the part before the pipe is the dialog
    ''' text and the part after is its caption, so each must contain a pipe or Split(...)(1) throws.
    ''' </summary>
    Public question1 As String 'messaggio Di Conferma
    Public question2 As String 'messaggio di Conferma
    Public error1 As String 'messaggio di errore subItem Skill = 0
    Public error2 As String
    Public error3 As String

    ''' <summary>
    ''' Set only while Button1_Click calls SkillListView_SubItemClicked for a new row.
    ''' </summary>
    Private edit As Boolean


    ''' <summary>
    ''' Columns are 0 name, 1 value, 2 a second value, 3 cap and 4 a value carried to soulstones;
    ''' the branch taken depends on which column was edited.
    ''' </summary>
    Private Sub SkillListView_SubItemEndEditing(ByVal sender As Object, ByVal e As ListViewEx.SubItemEndEditingEventArgs) Handles SkillListView.SubItemEndEditing
        ' A non-numeric number column is reset to 0 and nothing is recalculated.
        If Not IsNumeric(e.DisplayText) And e.SubItem <> 0 Then
            e.DisplayText = 0
            Exit Sub
        End If
        ' An empty or unknown name deletes the row only while column 2 is 0; otherwise the old
        ' name is restored.
        If (e.DisplayText = "" Or Not SkillList.Items.Contains(e.DisplayText)) And e.SubItem = 0 Then
            If e.Item.SubItems(2).Text = 0 Then
                e.Item.Remove()
            Else
                e.DisplayText = e.Item.Text
                Exit Sub
            End If
        End If

        changed = True
        ' Clearing the name zeroes both value columns before the totals are recomputed.
        If e.SubItem = 0 And e.DisplayText = "" Then
            e.Item.SubItems(1).Text = 0
            e.Item.SubItems(2).Text = 0
            sommatutto(-1, -1, "0", ShowReal.Checked, -1)
            Exit Sub
        End If

        Dim limitScroll As dataType
        Dim scrollIf As dataType
        Dim scrollIf2 As dataType
        ' Value columns of a named row: clamp to the allowed bounds, then trim to the skill cap.
        If (e.Item.Text = "") = False And Not e.SubItem = 0 And Not e.SubItem = 3 Then
            Dim byFar As Double
            limitScroll = New dataType(0, e.Item.SubItems(3).Text)
            ' A cap above 100 counts only when checkSop accepts the skill, so a cap of 120 on a
            ' rejected skill still limits the value to 100.
            If e.Item.SubItems(3).Text > 100 Then
                scrollIf2 = IIf(checkSop(e.Item.Text), limitScroll, skillBase)
                limitScroll = scrollIf2
            Else
                limitScroll = skillBase
            End If


            e.DisplayText = CheckTextbox(e.DisplayText, limitScroll)
            e.DisplayText = LocalFix(e.DisplayText)
            ' First pass with real values (True) so SkillTotal reflects the true sum before the
            ' cap check.
            sommatutto(e.Item.Index, e.SubItem, e.DisplayText, True, -1)
            ' Only column 1 is trimmed: with a cap of 700 and a total of 720, byFar is 20 and an
            ' entered 100 becomes 80.
            If CDbl(SkillTotal.Text) > CDbl(Skillcap.Items(Skillcap.SelectedIndex)) And e.SubItem = 1 Then
                byFar = SkillTotal.Text - Skillcap.Items(Skillcap.SelectedIndex)
                e.DisplayText -= byFar
            End If

            ' Second pass redraws the totals in the display mode the user chose.
            sommatutto(e.Item.Index, e.SubItem, e.DisplayText, ShowReal.Checked, -1)
        ElseIf Not e.SubItem = 0 And Not e.SubItem = 3 Then
            e.DisplayText = 0
        ElseIf e.SubItem = 3 Then

            ' Lowering the cap below a value over 100 pulls the value down to the new cap, or to
            ' 100 when checkSop rejects the skill.
            If CDbl(e.Item.SubItems(e.SubItem).Text) > CDbl(e.DisplayText) AndAlso e.Item.SubItems(1).Text > 100 Then
                Dim limitSopra As dataType = New dataType(0, e.DisplayText)
                If e.Item.SubItems(3).Text > 100 Then
                    scrollIf = IIf(checkSop(e.Item.Text), limitSopra, skillBase)
                    limitScroll = scrollIf
                Else
                    limitScroll = skillBase
                End If
                e.Item.SubItems(1).Text = CheckTextbox(e.DisplayText, limitScroll)
            End If
            ' The new cap is passed in the last argument; the value argument is "0".
            sommatutto(e.Item.Index, e.SubItem, "0", ShowReal.Checked, CInt(e.DisplayText))

        ElseIf e.SubItem = 0 And Not e.DisplayText = "" Then
            ' A name already used by another row deletes the edited row.
            For i = 0 To SkillListView.Items.Count - 1
                If SkillListView.Items(i).Text = e.DisplayText And i <> e.Item.Index Then
                    e.Item.Remove()
                    Exit For
                End If
            Next
            ' A skill already held in a soulstone also deletes the edited row; SubItems(1) of a
            ' stone row is the skill name.
            For i = 0 To SoulstoneView.Items.Count - 1
                If SoulstoneView.Items(i).SubItems(1).Text = e.DisplayText Then
                    e.Item.Remove()
                End If
            Next
            ' After a rename, the cap and value are re-clamped against the bounds allowed for the
            ' new skill.
            limitScroll = New dataType(0, e.Item.SubItems(3).Text)
            If e.Item.SubItems(3).Text > 100 Then
                scrollIf = IIf(checkSop(e.DisplayText), limitScroll, skillBase)
                scrollIf2 = scrollIf
            Else
                scrollIf2 = skillBase
            End If
            ' A cap above the allowed maximum is cut to it, e.g. 120 becomes 100 when checkSop
            ' rejects the new name.
            If e.Item.SubItems(3).Text > scrollIf2.valueMax Then e.Item.SubItems(3).Text = scrollIf2.valueMax
            e.Item.SubItems(1).Text = CheckTextbox(e.Item.SubItems(1).Text, scrollIf2)
            sommatutto(-1, 0, e.DisplayText, False, -1)


        End If
    End Sub

    ''' <summary>
    ''' Adds a blank row (value 0, cap 100) and opens its name cell for editing at once.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddSkill.Click
        LoadSkillList()
        ' Column defaults must match the layout SkillListView_SubItemEndEditing reads: name,
        ' value, second value, cap, last column.
        Dim row As New ListViewItem("")
        row.SubItems.Add("0")
        row.SubItems.Add("0")
        row.SubItems.Add("100")
        row.SubItems.Add("0")
        row.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        SkillListView.Items.Add(row)
        edit = True
        row.EnsureVisible() ' when adding new row make it visible
        SkillListView_SubItemClicked(sender, New ListViewEx.SubItemEndEditingEventArgs(row, 0, "", False))
        edit = False
    End Sub

    ''' <summary>
    ''' Both checkboxes only redraw the totals; ShowOvercap always redraws with the real-value flag
    ''' off.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowReal.CheckedChanged
        sommatutto(-1, -1, "0", ShowReal.Checked, -1)
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowOvercap.CheckedChanged
        sommatutto(-1, -1, "0", False, -1)
    End Sub


    ''' <summary>
    ''' Deletes the selected skill after the equipped items and the user agree, then clears options
    ''' that needed that skill.
    ''' </summary>
    Private Sub Removeskill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Removeskill.Click
        changed = True
        stableCalc()
        If SkillListView.SelectedItems.Count > 0 Then
            ' Or rather than OrElse: every slot's checkremove runs even after one returns True;
            ' any True cancels the removal.
            If checkremove(WeaponItem) Or checkremove(ShieldItem) _
            Or checkremove(HeadItem) Or checkremove(EarsItem) _
            Or checkremove(NeckItem) Or checkremove(TalismanItem) _
            Or checkremove(ShirtItem) Or checkremove(SashItem) _
            Or checkremove(ArmorItem) Or checkremove(RobeItem) _
            Or checkremove(CloakItem) Or checkremove(BeltItem) _
            Or checkremove(ArmsItem) Or checkremove(GlovesItem) _
            Or checkremove(RingItem) Or checkremove(BraceletItem) _
            Or checkremove(PantsItem) Or checkremove(ShoesItem) _
            Or checkremove(SkirtItem) Then
                Return
            End If
            If MsgBox(question10.Split("|")(0), MsgBoxStyle.YesNo, question10.Split("|")(1)) = MsgBoxResult.Yes Then
                ' Losing Inscription resets ActualInscription to 0, or to 20 when human is
                ' checked.
                If SkillListView.SelectedItems(0).Text = inscription Then
                    If Not human.Checked Then
                        ActualInscription = 0
                    Else
                        ActualInscription = 20
                    End If
                End If

                ' Losing Necromancy turns off the forms; WraithForm stays only for a human with
                ' Mana of at least 17.
                If SkillListView.SelectedItems(0).Text = necromancy And (LichForm.Enabled Or WraithForm.Enabled _
                Or VampiricEmbrace.Enabled Or HorrificBeast.Checked) Then
                    LichForm.Enabled = False
                    LichForm.Checked = False
                    If Not human.Checked Or Mana.Text < 17 Then
                        WraithForm.Enabled = False
                        WraithForm.Checked = False
                    End If
                    VampiricEmbrace.Enabled = False
                    VampiricEmbrace.Checked = False
                    HorrificBeast.Checked = False
                    HorrificBeast.Enabled = False
                End If

                ' Magery's MagicReflection is kept for humans.
                If SkillListView.SelectedItems(0).Text = magery And MagicReflection.Enabled And Not human.Checked Then
                    MagicReflection.Checked = False
                    MagicReflection.Enabled = False
                End If

                If SkillListView.SelectedItems(0).Text = chivalry And DivineFury.Enabled Then
                    DivineFury.Checked = False
                    DivineFury.Enabled = False
                End If

                If SkillListView.SelectedItems(0).Text = mysticism And StoneForm.Enabled Then
                    StoneForm.Checked = False
                    StoneForm.Enabled = False
                End If

                SkillListView.SelectedItems(0).Remove()
                LoadSkillList()
                sommatutto(-1, -1, "0", ShowReal.Checked, -1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected skill into a soulstone row, named as skill plus value, after validation
    ''' and confirmation.
    ''' </summary>
    Private Sub soulstoneSkill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles soulstoneSkill.Click
        changed = True
        If SkillListView.SelectedItems.Count <= 0 Then Return
        ' A skill at 0 or below cannot be stored.
        If SkillListView.SelectedItems(0).SubItems(1).Text <= 0 Then
            MsgBox(error1.Split("|")(0), MsgBoxStyle.Exclamation, error1.Split("|")(1))
            Return
        End If

        ' For example "Magery (90)"; an existing stone with that exact text blocks the move.
        Dim soulstoneName As String = SkillListView.SelectedItems(0).Text & " (" & SkillListView.SelectedItems(0).SubItems(1).Text & ")"
        For i As Integer = 0 To SoulstoneView.Items.Count - 1
            If SoulstoneView.Items(i).Text = soulstoneName Then
                MsgBox(error2.Split("|")(0), MsgBoxStyle.Exclamation, error2.Split("|")(1))
                Return
            End If
        Next
        If MsgBox(question1.Split("|")(0), MsgBoxStyle.YesNo, question1.Split("|")(1)) = MsgBoxResult.Yes Then
            Dim row As New ListViewItem(soulstoneName)
            row.SubItems.Add(SkillListView.SelectedItems(0).Text)
            row.SubItems.Add(SkillListView.SelectedItems(0).SubItems(1).Text)
            ' Stone columns are name, skill, value, column 2, cap; SoulstoneView_DoubleClick reads
            ' them back in that order.
            row.SubItems.Add(SkillListView.SelectedItems(0).SubItems(2).Text)
            row.SubItems.Add(SkillListView.SelectedItems(0).SubItems(3).Text)
            Dim imageI As Integer = 0
            ' Images cycle 0, 1, 2 after the last stone's index; a missing index (-1) or one past
            ' 2 wraps to 0.
            If SoulstoneView.Items.Count > 0 Then imageI = SoulstoneView.Items(SoulstoneView.Items.Count - 1).ImageIndex + 1
            If imageI > 2 Then
                imageI = 0
            ElseIf imageI < 0 Then
                imageI = 0
            End If
            row.ImageIndex = imageI

            ' Same checkbox clearing as Removeskill_Click, but WraithForm here depends only on
            ' human, not on Mana.
            If SkillListView.SelectedItems(0).Text = necromancy And (LichForm.Enabled Or WraithForm.Enabled _
               Or VampiricEmbrace.Enabled Or HorrificBeast.Checked) Then
                LichForm.Enabled = False
                LichForm.Checked = False
                If Not human.Checked Then
                    WraithForm.Enabled = False
                    WraithForm.Checked = False
                End If
                VampiricEmbrace.Enabled = False
                VampiricEmbrace.Checked = False
                HorrificBeast.Checked = False
                HorrificBeast.Enabled = False
            End If

            If SkillListView.SelectedItems(0).Text = magery And MagicReflection.Enabled And Not human.Checked Then
                MagicReflection.Checked = False
                MagicReflection.Enabled = False
            End If

            If SkillListView.SelectedItems(0).Text = chivalry And DivineFury.Enabled Then
                DivineFury.Checked = False
                DivineFury.Enabled = False
            End If

            If SkillListView.SelectedItems(0).Text = mysticism And StoneForm.Enabled Then
                StoneForm.Checked = False
                StoneForm.Enabled = False
            End If

            ' Sort runs before the skill row is removed, and the totals are recomputed last.
            SoulstoneView.Items.Add(row)
            SoulstoneView.Sort()
            SkillListView.SelectedItems(0).Remove()
            sommatutto(-1, -1, "0", ShowReal.Checked, -1)
        End If
    End Sub

    ''' <summary>
    ''' Absorbs the selected stone back into the skill list if it fits under the skill cap.
    ''' </summary>
    Private Sub SoulstoneView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SoulstoneView.DoubleClick

        If SoulstoneView.SelectedItems.Count <= 0 Then Return

        ' Totals are computed with real values to measure the free room, then redrawn in the
        ' user's mode.
        sommatutto(-1, -1, "0", True, -1)
        Dim rimuovi As Integer = CInt(Skillcap.Text - SkillTotal.Text)
        sommatutto(-1, -1, "0", ShowReal.Checked, -1)
        ' With a cap of 720 and a total of 650, the room is 70, so a stone of 80 is refused.
        If SoulstoneView.SelectedItems(0).SubItems(2).Text > rimuovi Then
            MsgBox(error3.Split("|")(0), MsgBoxStyle.Exclamation, error3.Split("|")(1))
            Return
        End If


        If MsgBox(question2.Split("|")(0), MsgBoxStyle.YesNo, question2.Split("|")(1)) = MsgBoxResult.Yes Then
            Dim row As New ListViewItem(SoulstoneView.SelectedItems(0).SubItems(1).Text)
            row.SubItems.Add(SoulstoneView.SelectedItems(0).SubItems(2).Text)
            row.SubItems.Add(SoulstoneView.SelectedItems(0).SubItems(3).Text)
            row.SubItems.Add(SoulstoneView.SelectedItems(0).SubItems(4).Text)
            ' Stone columns 2 to 4 map back to skill columns 1 to 3; the last column restarts at
            ' "0".
            row.SubItems.Add("0")
            row.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
            SkillListView.Items.Add(row)
            SoulstoneView.SelectedItems(0).Remove()
            sommatutto(-1, -1, "0", ShowReal.Checked, -1)
        End If
    End Sub

    ''' <summary>
    ''' Same as double-clicking the selected stone.
    ''' </summary>
    Private Sub Absorb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Absorb.Click
        changed = True
        SoulstoneView_DoubleClick(sender, e)
    End Sub
    ''' <summary>
    ''' Deletes a stone for good after asking each equipped slot and the user; the skill list is
    ''' reloaded afterwards.
    ''' </summary>
    Private Sub Destroy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Destroy.Click
        changed = True
        If Not SoulstoneView.SelectedItems.Count > 0 Then Return
        ' Every slot check runs because Or does not short-circuit; any True cancels.
        If checkremoveSoulstone(WeaponItem) Or checkremoveSoulstone(ShieldItem) _
        Or checkremoveSoulstone(HeadItem) Or checkremoveSoulstone(EarsItem) _
        Or checkremoveSoulstone(NeckItem) Or checkremoveSoulstone(TalismanItem) _
        Or checkremoveSoulstone(ShirtItem) Or checkremoveSoulstone(SashItem) _
        Or checkremoveSoulstone(ArmorItem) Or checkremoveSoulstone(RobeItem) _
        Or checkremoveSoulstone(CloakItem) Or checkremoveSoulstone(BeltItem) _
        Or checkremoveSoulstone(ArmsItem) Or checkremoveSoulstone(GlovesItem) _
        Or checkremoveSoulstone(RingItem) Or checkremoveSoulstone(BraceletItem) _
        Or checkremoveSoulstone(PantsItem) Or checkremoveSoulstone(ShoesItem) _
        Or checkremoveSoulstone(SkirtItem) Then
            Return
        End If

        If MsgBox(question3.Split("|")(0), MsgBoxStyle.YesNo, question3.Split("|")(1)) = MsgBoxResult.Yes Then
            SoulstoneView.SelectedItems(0).Remove()
            LoadSkillList()
        End If

    End Sub

    ''' <summary>
    ''' Delete removes a skill or destroys a stone, depending on which list has focus.
    ''' </summary>
    Private Sub SkillListView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SkillListView.KeyDown
        If e.KeyCode = Keys.Delete Then
            Removeskill_Click(sender, e)
        End If
    End Sub

    Private Sub SoulstoneView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SoulstoneView.KeyDown
        If e.KeyCode = Keys.Delete Then
            Destroy_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Opens the shared StatScroll beside the clicked stat box. Each box's Tag holds its base value
    ''' and the matching "…Bonus" label's Tag holds its bonus.
    ''' </summary>
    Private Sub stat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles str.Click, [int].Click, dex.Click
        Dim act As TextBox = CType(sender, TextBox)
        ' Relies on a label named after the textbox plus "Bonus"; Find(...)(0) throws if none
        ' exists.
        Dim bonusLabel As Label = CType(Me.Controls.Find(act.Name & "Bonus", True)(0), Label)
        Dim rimanente As Integer
        Dim minScroll As Integer
        ' Value is reset first, before Minimum and Maximum are changed.
        StatScroll.Value = StatScroll.Minimum

        Dim somma As Integer = CInt(CDbl(str.Tag) + CDbl(dex.Tag) + CDbl([int].Tag))        ''''''caratteristiche

        ' Points still free under StatCap, floored at 0; the current stat is then added, so
        ' rimanente is the highest base this stat may reach.
        rimanente = CInt(StatCap.Text - somma)      'punti che devo aggiungere

        If rimanente <= 0 Then rimanente = 0

        rimanente += CDbl(act.Tag)

        ' Maximum is 125 plus the bonus, lowered to rimanente plus the bonus. With str 100, bonus
        ' 5, dex 80, int 45 and StatCap 225, rimanente is 100 and the maximum is 105.
        StatScroll.Maximum = CInt(125 + CDbl(bonusLabel.Tag))

        If StatScroll.Maximum > rimanente + CDbl(bonusLabel.Tag) Then
            StatScroll.Maximum = CInt(rimanente + CDbl(bonusLabel.Tag))
        End If
        ' With no bonus, a maximum of 10 or less leaves the scroll hidden, since the minimum would
        ' be 10.
        If CDbl(bonusLabel.Tag) = 0 Then
            If StatScroll.Maximum > 125 Then
                StatScroll.Maximum = CInt(125 + CDbl(bonusLabel.Tag))
            ElseIf StatScroll.Maximum <= 10 Then
                Return
            End If
        End If

        ' Minimum is the bonus plus 10, never above 150; in the example it is 15.
        If CDbl(bonusLabel.Tag) + 10 < 150 Then
            minScroll = CInt(CDbl(bonusLabel.Tag) + 10)
        Else
            minScroll = 150
        End If

        StatScroll.Minimum = minScroll
        ' The scroll shows the stat with its bonus, e.g. 100 plus 5 gives 105.
        StatScroll.Value = CInt(CDbl(act.Tag) + CDbl(bonusLabel.Tag))

        StatScroll.Visible = True
        StatScroll.Location = New Point(act.Location.X + act.Width, act.Location.Y)
        ' The Tag tells StatScroll_Scroll which textbox to update.
        StatScroll.Tag = act
    End Sub

    Private Sub StatScroll_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatScroll.MouseLeave
        StatScroll.Visible = False
    End Sub

    ''' <summary>
    ''' Writes the scrolled value, minus the bonus, back to the stat's Tag, then refreshes stats,
    ''' item wearability and skill totals.
    ''' </summary>
    Private Sub StatScroll_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatScroll.Scroll
        ' Any error jumps to L1, which sets the stat to 10 and resumes at L0, so the refresh still
        ' runs.
        On Error GoTo L1
        changed = True
        Dim act As TextBox = CType(StatScroll.Tag, TextBox)
        Dim bonusLabel As Label = CType(Me.Controls.Find(act.Name & "Bonus", True)(0), Label)
        act.Tag = StatScroll.Value - bonusLabel.Tag
L0:
        ' sommaStat runs before the item checks, so each CheckNotWearAble call comes after the
        ' stat sum is refreshed.
        sommaStat()
        CheckNotWearAble(HeadItem)
        CheckNotWearAble(EarsItem)
        CheckNotWearAble(NeckItem)
        CheckNotWearAble(TalismanItem)
        CheckNotWearAble(ShirtItem)
        CheckNotWearAble(SashItem)
        CheckNotWearAble(ArmorItem)
        CheckNotWearAble(RobeItem)
        CheckNotWearAble(CloakItem)
        CheckNotWearAble(BeltItem)
        CheckNotWearAble(ArmsItem)
        CheckNotWearAble(GlovesItem)
        CheckNotWearAble(RingItem)
        CheckNotWearAble(BraceletItem)
        CheckNotWearAble(WeaponItem)
        CheckNotWearAble(ShieldItem)
        CheckNotWearAble(SkirtItem)
        CheckNotWearAble(PantsItem)
        CheckNotWearAble(ShoesItem)
        ' Totals are redrawn with the real-value flag off, whatever ShowReal says.
        sommatutto(-1, -1, "0", False, -1)
        Exit Sub
L1:
        act.Tag = 10
        GoTo L0

    End Sub
End Class
