' Windows form for editing a pet template and saving it as a .utePet XML file in the Pets folder
' beside the executable. A pet has a name, a taming range, a base-damage range picked from two
' combo boxes, a breath flag and a minimum/maximum pair for each attribute row in PropertyList.
' The form-level saved flag is cleared by edits to the name or to attribute cells, and set back to
' True after New, Save, Load and filecall. The New, Load, Exit and closing paths check that flag
' and offer to save first, stopping when the user cancels or Save fails. Save and the two loaders
' use one XML layout through XMLOP, matching PropertyList rows to MainFrm.PetAttributes by index,
' and wait disables the form around the file work.
Imports BaseTools

Public Class Pet_Maker
    ''' <summary>
    ''' True while the form matches the last new, saved or loaded state; PetName_TextChanged and
    ''' PropertyList_SubItemEndEditing set it to False.
    ''' </summary>
    Dim saved As Boolean = True

    Private Sub NewItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewPetToolStripMenuItem.Click
        If saved = False Then
            Dim change As Boolean = False
            ' Only a non-empty name or a row whose minimum column is not 0 counts as work worth
            ' saving; a value only in the maximum column does not, and rows with empty text are
            ' skipped here and in the reset below.
            For a = 0 To PropertyList.Items.Count - 1
                If PropertyList.Items(a).Text <> "" Then
                    If PropertyList.Items(a).SubItems(1).Text <> 0 Then
                        change = True
                    End If
                End If
            Next
            If PetName.Text <> "" Or change Then
                ' question4 holds the message and the title separated by a pipe. Yes saves first
                ' and stops if Save returns False, No discards the edits, and Cancel keeps the
                ' current pet.
                Dim save As MsgBoxResult = MsgBox(MainFrm.question4.Split("|")(0), MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|")(1))
                If save = MsgBoxResult.Yes Then
                    If Not Me.Save() Then Exit Sub
                ElseIf save = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        PetName.Text = ""
        minTaming.Text = 0
        maxTaming.Text = 0
        cmbMin.SelectedIndex = 0
        cmbMax.SelectedIndex = 0
        For a = 0 To PropertyList.Items.Count - 1
            If PropertyList.Items(a).Text <> "" Then
                PropertyList.Items(a).SubItems(1).Text = 0
                PropertyList.Items(a).SubItems(2).Text = 0
            End If
        Next
        ' Set last because clearing PetName above raises TextChanged, which sets saved back to
        ' False.
        saved = True
    End Sub

    Private Sub SaveCurrentItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCurrentPetToolStripMenuItem.Click
        Me.Save()
    End Sub

    ''' <summary>
    ''' Returns True once the file is written and False when the name is empty or the user cancels
    ''' the overwrite prompt; the menu and closing handlers use False to abort their own action.
    ''' </summary>
    Function Save() As Boolean
        PetName.Text = Trim(PetName.Text)
        If PetName.Text = "" Then
            MsgBox(MainFrm.error15.Split("|")(0), MsgBoxStyle.Exclamation, MainFrm.error15.Split("|")(1))
            PetName.Focus()
            Return False
        End If
        If Not IsNumeric(minTaming.Text) Then minTaming.Text = 0
        If Not IsNumeric(maxTaming.Text) Then maxTaming.Text = 0
        ' Non-numeric fields were reset to 0 just above, so both convert. Example: min 60 and max
        ' 40 turns max into 109.9 (60 + 49.9).
        If CDbl(maxTaming.Text) < CDbl(minTaming.Text) Then
            maxTaming.Text = minTaming.Text + 49.9
        End If

        Dim directoryPath As String = Application.StartupPath & "\Pets\"
        If Not IO.Directory.Exists(directoryPath) Then
            IO.Directory.CreateDirectory(directoryPath)
        End If
        ' The pet name becomes the file name, so saving under a new name creates a new file
        ' instead of renaming the old one.
        Dim filepath As String = directoryPath & PetName.Text & ".utePet"

        Dim count As Integer = 0
        Dim response As MsgBoxResult
        If IO.File.Exists(filepath) Then
            response = MsgBox(MainFrm.question5.Split("|")(0), MsgBoxStyle.YesNoCancel, MainFrm.question5.Split("|")(1))
            ' Yes falls through and overwrites. No keeps the old file and takes the first free
            ' numbered name: with Wolf.utePet and Wolf (1).utePet present, the loop stops at count
            ' 2, writes Wolf (2).utePet and renames the pet to match.
            If response = MsgBoxResult.No Then
                Do While IO.File.Exists(filepath)
                    count += 1
                    filepath = directoryPath & PetName.Text & " (" & count & ")" & ".utePet"
                Loop
                PetName.Text = PetName.Text & " (" & count & ")"
            ElseIf response = MsgBoxResult.Cancel Then
                Return False
            End If
        End If

        Me.wait(False)
        ' CreaXML starts a document with a Pet root and each AppendElement adds one child. Taming
        ' is stored as min|max, damage as min-max, and the breath flag as yes or no.
        XMLOP.CreaXML(filepath, "Pet")
        XMLOP.AppendElement(filepath, "Taming_Required", minTaming.Text & "|" & maxTaming.Text)
        XMLOP.AppendElement(filepath, "Base_Damage", cmbMin.Text & "-" & cmbMax.Text)
        XMLOP.AppendElement(filepath, "Has_Breath", IIf(chkbreath.Checked, "yes", "no"))


        ' Rows are matched to attributes by index, so PropertyList must hold one row per entry of
        ' MainFrm.PetAttributes, in the same order. Blank attribute names are skipped, as in
        ' loading, and each value is written as min|max.
        For a = 0 To MainFrm.PetAttributes.Count - 1
            If Trim(MainFrm.PetAttributes(a)) <> "" Then
                XMLOP.AppendElement(filepath, MainFrm.PetAttributes(a), PropertyList.Items(a).SubItems(1).Text & "|" & PropertyList.Items(a).SubItems(2).Text)
            End If
        Next

        Dim newtime As IO.FileInfo = New IO.FileInfo(filepath)
        newtime.LastWriteTime = DateTime.Now
        Me.wait(True)
        ' Set after the name changes above, because those raise TextChanged, which clears the
        ' flag.
        saved = True
        Return True

    End Function

    Private Sub LoadItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadPetToolStripMenuItem.Click
        If saved = False Then
            Dim change As Boolean = False
            For a = 0 To PropertyList.Items.Count - 1
                If PropertyList.Items(a).Text <> "" Then
                    If PropertyList.Items(a).SubItems(1).Text <> 0 Then
                        change = True
                    End If
                End If
            Next

            If PetName.Text <> "" Or change Then
                Dim save As MsgBoxResult = MsgBox(MainFrm.question4.Split("|")(0), MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|")(1))
                If save = MsgBoxResult.Yes Then
                    If Not Me.Save() Then Exit Sub
                ElseIf save = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If

        ' Only names containing .utePet or ending in .xml are read. Anything else re-enables the
        ' form, shows error10 and leaves the current pet untouched.
        OFD.InitialDirectory = Application.StartupPath & "\Pets\"
        If Not OFD.ShowDialog() = DialogResult.Cancel Then
            Me.wait(False)
            Dim pathfile As String = OFD.FileName
            If pathfile.Contains(".utePet") Or OFD.FileName.EndsWith(".xml") Then
                Dim newtime As IO.FileInfo = New IO.FileInfo(pathfile)
                newtime.LastAccessTime = DateTime.Now
                ' SHAddToRecentDocs with SHARD_PATH adds the file to the Windows recent documents
                ' list.
                MainFrm.SHAddToRecentDocs(MainFrm.SHARD_PATH, pathfile)
                pathfile = IO.Path.GetFileName(pathfile)
                ' The pet name is the file name up to its first dot. For .xml files the part after
                ' the first underscore is used, so pet_Dragon.xml gives Dragon and Dragon.xml also
                ' gives Dragon.
                pathfile = pathfile.Split(".")(0)
                If OFD.FileName.EndsWith(".xml") Then
                    PetName.Text = If(pathfile.Contains("_"), pathfile.Split("_")(1), pathfile)
                Else
                    PetName.Text = pathfile
                End If
                minTaming.Text = 0
                maxTaming.Text = 0
                ' Missing or malformed values keep the defaults set just before. Taming stays 0
                ' unless the stored text holds a pipe, and damage keeps the first combo entry
                ' unless it holds a hyphen.
                Dim reqTaming As String = XMLOP.ReadElement(OFD.FileName, "Taming_Required")
                If reqTaming.Split("|").Length > 1 Then
                    minTaming.Text = reqTaming.Split("|")(0)
                    maxTaming.Text = reqTaming.Split("|")(1)
                End If
                cmbMin.SelectedIndex = 0
                cmbMax.SelectedIndex = 0
                Dim basedamage As String = XMLOP.ReadElement(OFD.FileName, "Base_Damage")
                If basedamage.Split("-").Length > 1 Then
                    cmbMin.Text = basedamage.Split("-")(0)
                    cmbMax.Text = basedamage.Split("-")(1)
                End If
                Dim breath As String = XMLOP.ReadElement(OFD.FileName, "Has_Breath")
                If breath = "" Then
                    breath = "False"
                End If
                ' Both yes and True count as checked; an empty element becomes False and so leaves
                ' the box unchecked.
                chkbreath.Checked = (breath = "yes" Or breath = "True")

                'fill attributes_list
                For b = 0 To MainFrm.PetAttributes.Count - 1
                    Dim a As String = MainFrm.PetAttributes(b)
                    Dim result As String = 0

                    If a = "" Then
                        Continue For
                    End If
                    ' Each row is zeroed before reading so values from the previously shown pet
                    ' never carry over.
                    PropertyList.Items(b).SubItems(1).Text = 0
                    PropertyList.Items(b).SubItems(2).Text = 0

                    If a <> "" Then
                        ' Each attribute is read on its own, so a failure or a missing element
                        ' leaves only that row at 0.
                        Try
                            ' The element name is the attribute name with spaces replaced by
                            ' underscores.
                            result = XMLOP.ReadElement(OFD.FileName, MainFrm.PetAttributes(b).Replace(" ", "_"))
                            If result <> "" Then


                                ' A value without a pipe is taken as the maximum with a minimum of
                                ' 0: a stored 5 shows as 0 and 5.
                                If result.Split("|").Length > 1 Then
                                    PropertyList.Items(b).SubItems(1).Text = result.Split("|")(0)
                                    PropertyList.Items(b).SubItems(2).Text = result.Split("|")(1)
                                Else
                                    PropertyList.Items(b).SubItems(1).Text = 0
                                    PropertyList.Items(b).SubItems(2).Text = result
                                End If

                            End If
                        Catch ex As Exception
                        End Try
                    End If

                Next


            Else
                ' The form was disabled when reading began, so it is enabled again before the
                ' message box.
                Me.wait(True)

                MsgBox(MainFrm.error10.Split("|")(0), MsgBoxStyle.Exclamation, MainFrm.error10.Split("|")(1))
                Exit Sub
            End If
        Else
            Exit Sub
        End If
        Me.wait(True)
        OFD.FileName = ""
        ' Set after all fields are filled, because setting PetName raised TextChanged and cleared
        ' the flag.
        saved = True
    End Sub

    ''' <summary>
    ''' Loads the given file the same way as the Load menu item, but without the unsaved-changes
    ''' prompt, the file dialog or the wait cursor, so any prompt about unsaved work has to happen
    ''' before the call.
    ''' </summary>
    Sub filecall(ByVal fil As String)
        ' Putting the path into OFD lets the rest of the code read OFD.FileName as the menu path
        ' does; it is cleared again at the end.
        OFD.FileName = fil
        OFD.InitialDirectory = Application.StartupPath & "\Pets\"

        Dim pathfile As String = OFD.FileName
        If pathfile.Contains(".utePet") Or OFD.FileName.EndsWith(".xml") Then
            Dim newtime As IO.FileInfo = New IO.FileInfo(pathfile)
            newtime.LastAccessTime = DateTime.Now
            MainFrm.SHAddToRecentDocs(MainFrm.SHARD_PATH, pathfile)
            pathfile = IO.Path.GetFileName(pathfile)
            pathfile = pathfile.Split(".")(0)
            If OFD.FileName.EndsWith(".xml") Then
                PetName.Text = If(pathfile.Contains("_"), pathfile.Split("_")(1), pathfile)
            Else
                PetName.Text = pathfile
            End If
            minTaming.Text = 0
            maxTaming.Text = 0
            Dim reqTaming As String = XMLOP.ReadElement(OFD.FileName, "Taming_Required")
            If reqTaming.Split("|").Length > 1 Then
                minTaming.Text = reqTaming.Split("|")(0)
                maxTaming.Text = reqTaming.Split("|")(1)
            End If
            Dim basedamage As String = XMLOP.ReadElement(OFD.FileName, "Base_Damage")
            cmbMin.SelectedIndex = 0
            cmbMax.SelectedIndex = 0
            If basedamage.Split("-").Length > 1 Then
                cmbMin.Text = basedamage.Split("-")(0)
                cmbMax.Text = basedamage.Split("-")(1)
            End If
            Dim breath As String = XMLOP.ReadElement(OFD.FileName, "Has_Breath")
            If breath = "" Then
                breath = "False"
            End If
            chkbreath.Checked = (breath = "yes" Or breath = "True")

            'fill attributes_list
            For b = 0 To MainFrm.PetAttributes.Count - 1
                Dim a As String = MainFrm.PetAttributes(b)
                Dim result As String = 0

                If a = "" Then
                    Continue For
                End If
                PropertyList.Items(b).SubItems(1).Text = 0
                PropertyList.Items(b).SubItems(2).Text = 0

                If a <> "" Then
                    Try
                        result = XMLOP.ReadElement(OFD.FileName, MainFrm.PetAttributes(b).Replace(" ", "_"))
                        If result <> "" Then
                            If result.Split("|").Length > 1 Then
                                PropertyList.Items(b).SubItems(1).Text = result.Split("|")(0)
                                PropertyList.Items(b).SubItems(2).Text = result.Split("|")(1)
                            Else
                                PropertyList.Items(b).SubItems(1).Text = 0
                                PropertyList.Items(b).SubItems(2).Text = result
                            End If
                        End If
                    Catch ex As Exception

                    End Try
                End If

            Next
        Else
            MsgBox(MainFrm.error10.Split("|")(0), MsgBoxStyle.Exclamation, MainFrm.error10.Split("|")(1))
            Exit Sub
        End If

        OFD.FileName = ""
        saved = True


    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        If saved = False Then
            Dim change As Boolean = False
            For a = 0 To PropertyList.Items.Count - 1
                If PropertyList.Items(a).Text <> "" Then
                    If PropertyList.Items(a).SubItems(1).Text <> 0 Then
                        change = True
                    End If
                End If
            Next

            If PetName.Text <> "" Or change Then
                Dim save As MsgBoxResult = MsgBox(MainFrm.question4.Split("|")(0), MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|")(1))
                If save = MsgBoxResult.Yes Then
                    If Not Me.Save() Then
                        Exit Sub
                    End If
                ElseIf save = MsgBoxResult.Cancel Then
                    Exit Sub
                End If

            End If
        End If
        ' Set to True so that the FormClosing handler raised by Close does not ask a second time.
        saved = True
        Me.Close()
    End Sub

    Private Sub PropertyList_SubItemClicked(ByVal sender As Object, ByVal e As ListViewEx.SubItemEventArgs) Handles PropertyList.SubItemClicked
        ' Rows with empty text and the first column cannot be edited; other cells are edited in
        ' place with the shared textbox control.
        If e.Item.Text = "" Then
            Exit Sub
        End If
        If e.SubItem >= 1 Then
            PropertyList.StartEditing(textbox, e.Item, e.SubItem)
        End If
    End Sub

    Private Sub PropertyList_SubItemEndEditing(ByVal sender As Object, ByVal e As ListViewEx.SubItemEndEditingEventArgs) Handles PropertyList.SubItemEndEditing
        If e.SubItem >= 1 Then
            If Not IsNumeric(e.DisplayText) Then
                e.DisplayText = 0
            Else
                e.DisplayText = BaseTools.Testo.LocalFix(e.DisplayText)
            End If
            ' Non-numeric input has already become 0. Each bound is then clamped against the other
            ' column: with a maximum of 10, entering 15 as the minimum stores 10, and with a
            ' minimum of 8, entering 3 as the maximum stores 8.
            If e.SubItem = 1 AndAlso CDbl(e.DisplayText) > CDbl(e.Item.SubItems(2).Text) Then
                e.DisplayText = BaseTools.Testo.LocalFix(e.Item.SubItems(2).Text)
            End If
            If e.SubItem = 2 AndAlso CDbl(e.DisplayText) < CDbl(e.Item.SubItems(1).Text) Then
                e.DisplayText = BaseTools.Testo.LocalFix(e.Item.SubItems(1).Text)
            End If
        End If
        saved = False
    End Sub

    ''' <summary>
    ''' Uses the same prompt as the menu handlers but returns True to let the caller go on and False
    ''' to stop. It asks whenever the list has any rows, not only when a minimum is non-zero.
    ''' </summary>
    Function checkSaved() As Boolean
        If saved = False Then
            If PetName.Text <> "" Or PropertyList.Items.Count > 0 Then
                Dim save As MsgBoxResult = MsgBox(MainFrm.question4.Split("|")(0), MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|")(1))
                If save = MsgBoxResult.Yes Then
                    If Not Me.Save() Then
                        Return False
                    End If
                ElseIf save = MsgBoxResult.Cancel Then
                    Return False
                End If
            End If
        End If
        Return True
    End Function

    Private Sub Pet_Maker_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    Private Sub Pet_Maker_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If saved = False Then
            Dim change As Boolean = False
            For a = 0 To PropertyList.Items.Count - 1
                If PropertyList.Items(a).Text <> "" Then
                    If PropertyList.Items(a).SubItems(1).Text <> 0 Then
                        change = True
                    End If
                End If
            Next
            ' Cancelling the prompt or a failed Save sets e.Cancel, which keeps the form open with
            ' its edits.
            If PetName.Text <> "" Or change Then
                Dim save As MsgBoxResult = MsgBox(MainFrm.question4.Split("|")(0), MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|")(1))
                If save = MsgBoxResult.Yes Then
                    If Not Me.Save() Then
                        e.Cancel = True
                    End If
                ElseIf save = MsgBoxResult.Cancel Then
                    e.Cancel = True
                End If

            End If
        End If
    End Sub

    Private Sub PetName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PetName.TextChanged
        saved = False

        ' Every character in MainFrm.notAllowedChar is stripped because the name becomes the file
        ' name. Assigning Text re-enters this handler, which then finds nothing to strip, and the
        ' caret is moved to the end.
        For a = 0 To MainFrm.notAllowedChar.Length - 1
            If PetName.Text.Contains(MainFrm.notAllowedChar(a)) Then
                PetName.Text = PetName.Text.Replace(MainFrm.notAllowedChar(a), "")
                PetName.SelectionStart = PetName.Text.Length
            End If
        Next

    End Sub

    ''' <summary>
    ''' False disables the whole form and shows the wait cursor, and True restores both, so calls
    ''' come in pairs around file work.
    ''' </summary>
    Sub wait(ByVal enable As Boolean)
        If Not enable Then
            Me.Cursor = Cursors.WaitCursor
            Me.Enabled = False
        Else
            Me.Cursor = Cursors.Arrow
            Me.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Applies the interface language and builds the window icon from the image of the main
    ''' window's Pet Maker menu item. Both damage combos start at their first entry.
    ''' </summary>
    Private Sub Pet_Maker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainFrm.applyLanguage(Me)
        Dim bpm As System.Drawing.Bitmap = CType(MainFrm.PetMakerToolStripMenuItem.Image, System.Drawing.Bitmap)
        cmbMin.SelectedIndex = 0
        cmbMax.SelectedIndex = 0
        Dim ico As System.Drawing.Icon = MainFrm.IconOf(bpm)
        Me.Icon = ico
    End Sub

    Private Sub textbox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles textbox.KeyPress, PetName.KeyPress
        ' The Enter key (character 13) is swallowed in both the name box and the cell editor.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    Private Sub PetNamelbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PetNamelbl.Click

    End Sub

    ''' <summary>
    ''' Shared by both taming boxes. Non-numeric text becomes 0 with no range check. Otherwise, if
    ''' max is below min, max becomes min + 18, so min 50 and max 20 gives 68, while Save uses 49.9
    ''' for the same case.
    ''' </summary>
    Private Sub minTaming_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles minTaming.LostFocus, maxTaming.LostFocus
        Dim val As TextBox = sender
        If Not IsNumeric(val.Text) Then
            val.Text = 0
        Else
            val.Text = BaseTools.Testo.LocalFix(val.Text)

            If CDbl(maxTaming.Text) < CDbl(minTaming.Text) Then
                maxTaming.Text = minTaming.Text + 18
            End If
        End If
    End Sub

    Private Sub minTaming_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles minTaming.TextChanged

    End Sub

    Private Sub maxTaming_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles maxTaming.TextChanged

    End Sub
End Class
