Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A new character empties the form; unsaved changes are asked for first, as when loading.
    ''' </summary>
    Private Sub NewCharMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewCharMenu.Click
        If changed Then
            Dim ris As MsgBoxResult = MsgBox(question4.Split("|")(0), MsgBoxStyle.YesNoCancel, question4.Split("|")(1))
            If ris = MsgBoxResult.Yes Then
                If Not Save() Then Exit Sub
            ElseIf ris = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        clear()
    End Sub

    ''' <summary>
    ''' Opening the recent characters lists them again, most recently used first.
    ''' </summary>
    Private Sub LoadRecentCharacterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadRecentCharacterToolStripMenuItem.Click
        updateRecentChar()
    End Sub

    ''' <summary>
    ''' The chosen picture is only read: imageFile keeps the character's own picture file, which
    ''' Save replaces.
    ''' </summary>
    Private Sub ChangeAvatarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeAvatarToolStripMenuItem.Click
        If ofdimg.ShowDialog = Windows.Forms.DialogResult.OK Then
            avatar.Image = LoadImage(ofdimg.FileName)
            changed = True
        End If
    End Sub

    ''' <summary>
    ''' As the Bestiary saves its picture: the file keeps the picture's own format.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Dim ext As String = "jpg"
        If avatar.Image.RawFormat.Equals(Imaging.ImageFormat.Gif) Then
            ext = "gif"
        ElseIf avatar.Image.RawFormat.Equals(Imaging.ImageFormat.Png) Then
            ext = "png"
        End If
        sfd2.Filter = ext & "|*." & ext
        sfd2.FileName = CharName.Text & " - Avatar"
        If sfd2.ShowDialog = Windows.Forms.DialogResult.OK Then
            If IO.File.Exists(sfd2.FileName) Then IO.File.Delete(sfd2.FileName)
            avatar.Image.Save(sfd2.FileName)
        End If
    End Sub

    Private Sub RemoveToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveToolStripMenuItem1.Click
        avatar.Image = Nothing
        changed = True
    End Sub

    ''' <summary>
    ''' Save as and Remove need a picture.
    ''' </summary>
    Private Sub avatarmenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles avatarmenu.Opening
        SaveAsToolStripMenuItem.Enabled = avatar.Image IsNot Nothing
        RemoveToolStripMenuItem1.Enabled = avatar.Image IsNot Nothing
    End Sub

    ''' <summary>
    ''' While caps editing is on, the cap of every skill can be edited and Save caps is shown.
    ''' </summary>
    Private Sub EnableCapsEditingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnableCapsEditingToolStripMenuItem.Click
        CapsEditing = Not CapsEditing
        SaveCaps.Visible = CapsEditing
        EnableCapsEditingToolStripMenuItem.Text = IIf(CapsEditing, DisableCaps, EnableCaps)
    End Sub

    ''' <summary>
    ''' Skills given a cap above 100 join the power scroll skills of SopSkills.ute (spaces as "_"),
    ''' so their values may pass 100 from now on.
    ''' </summary>
    Private Sub SaveCaps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCaps.Click
        For Each row As ListViewItem In SkillListView.Items
            If CDbl(row.SubItems(3).Text) > 100 And Not checkSop(row.Text) Then SopSkills.Add(row.Text.Replace(" ", "_"))
        Next
        IO.File.WriteAllLines(IO.Path.Combine(Application.StartupPath, "SopSkills.ute"), SopSkills.ToArray)
    End Sub

    Private Sub SkillListView_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles SkillListView.LostFocus
        SkillListView.EndEditing(True)
    End Sub

    ''' <summary>
    ''' A click below the skills adds one, as Add skill does. A built-in label edit still open
    ''' (see BeforeLabelEdit) ends first, so the cell editor this click opens keeps the focus.
    ''' </summary>
    Private Sub SkillListView_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SkillListView.MouseUp
        If SkillListView.Contains(ActiveControl) Then SkillListView.Focus()
        If e.Button = MouseButtons.Left AndAlso SkillListView.GetItemAt(e.X, e.Y) Is Nothing Then Button1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The forms are transformations, one at a time (Stone Form drops the others in its own
    ''' handler). Every spell counts in the totals, e.g. Protection's resist penalty.
    ''' </summary>
    Private Sub Spell_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DivineFury.CheckedChanged, HorrificBeast.CheckedChanged, LichForm.CheckedChanged, MagicReflection.CheckedChanged, Protection.CheckedChanged, ReactiveArmor.CheckedChanged, VampiricEmbrace.CheckedChanged, WraithForm.CheckedChanged
        Dim spell As CheckBox = CType(sender, CheckBox)
        If spell.Checked AndAlso (spell Is LichForm Or spell Is WraithForm Or spell Is VampiricEmbrace Or spell Is HorrificBeast) Then
            For Each form As CheckBox In New CheckBox() {LichForm, WraithForm, VampiricEmbrace, HorrificBeast, StoneForm, chkReaperform}
                If form IsNot spell Then form.Checked = False
            Next
        End If
        ' sommatutto sets isloading while it runs, and loading recalculates at its end.
        If isloading Then Exit Sub
        changed = True
        sommatutto(-1, -1, "0", ShowReal.Checked, -1)
    End Sub

End Class
