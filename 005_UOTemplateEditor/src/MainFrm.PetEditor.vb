Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    '''''''''''''
    'PETS EDITOR
    '''''''''''''

    ''' <summary>
    ''' Saves the pet shown in PetBox as PlayerPets\PlayerPet_&lt;name&gt;.xml (Pet_Type, Pet_Name
    ''' and the YourValue column per attribute, the format Slot1_Click reads back) and puts it in
    ''' the slot the box was opened for.
    ''' </summary>
    Private Sub OKpet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKpet.Click
        PetName.Text = Trim(PetName.Text)
        If PetName.Text = "" Then
            MsgBox(error15.Split("|")(0), MsgBoxStyle.Exclamation, error15.Split("|")(1))
            PetName.Focus()
            Exit Sub
        End If
        Dim b As System.Windows.Forms.Button = CType(PetBox.Tag, System.Windows.Forms.Button)
        Dim pathDirPet As String = Application.StartupPath & "\PlayerPets\"
        If Not IO.Directory.Exists(pathDirPet) Then
            IO.Directory.CreateDirectory(pathDirPet)
        End If
        ' A name another slot's pet already has gets the first free number, as Save does with
        ' characters: "Fluffy" becomes "Fluffy (1)".
        Dim f As String = "PlayerPet_" & PetName.Text & ".xml"
        Dim count As Integer = 0
        Do While IO.File.Exists(pathDirPet & f) And f <> b.Tag
            count += 1
            f = "PlayerPet_" & PetName.Text & " (" & count & ").xml"
        Loop
        If count > 0 Then PetName.Text &= " (" & count & ")"
        ' Only files new since the character was saved are deleted if it is closed unsaved.
        If Not IO.File.Exists(pathDirPet & f) Then PetFilesBuffer.Add(f)
        BaseTools.XMLOP.CreaXML(pathDirPet & f, "Pet")
        BaseTools.XMLOP.AppendElement(pathDirPet & f, "Pet_Type", PetType.Text)
        BaseTools.XMLOP.AppendElement(pathDirPet & f, "Pet_Name", PetName.Text)
        For i As Integer = 0 To StablePetAttributes.Count - 1
            If Trim(StablePetAttributes(i)) <> "" And Trim(StablePetAttributes(i)) <> "Resistances Difference" And Trim(StablePetAttributes(i)) <> "Pet Valuation:" Then
                BaseTools.XMLOP.AppendElement(pathDirPet & f, Trim(StablePetAttributes(i)), Mypet.Items(i).SubItems(2).Text)
            End If
        Next
        b.Tag = f
        b.Text = PetName.Text
        b.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
        PetBox.Visible = False
        petmod = False
        changed = True
    End Sub

    ''' <summary>
    ''' Closes PetBox without saving; the slot keeps its pet (or stays empty).
    ''' </summary>
    Private Sub CancelPet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelPet.Click
        Dim b As System.Windows.Forms.Button = CType(PetBox.Tag, System.Windows.Forms.Button)
        b.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
        PetBox.Visible = False
        petmod = False
    End Sub

    Private Sub PetName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PetName.TextChanged
        petmod = True
        ' The name becomes the file name in OKpet_Click, so disallowed characters are removed.
        For i As Integer = 0 To notAllowedChar.Length - 1
            If PetName.Text.Contains(notAllowedChar(i)) Then
                PetName.Text = PetName.Text.Replace(notAllowedChar(i), "")
                PetName.SelectionStart = PetName.Text.Length
            End If
        Next
    End Sub

    Private Sub Mypet_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Mypet.LostFocus
        Mypet.EndEditing(True)
    End Sub

    ''' <summary>
    ''' Rows never stay selected; editing starts from SubItemClicked instead.
    ''' </summary>
    Private Sub Mypet_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Mypet.SelectedIndexChanged
        Mypet.SelectedIndices.Clear()
        Mypet.FocusedItem = Nothing
    End Sub

    Private Sub Mypet_SubItemClicked(ByVal sender As Object, ByVal e As ListViewEx.SubItemEventArgs) Handles Mypet.SubItemClicked
        ' Separator rows and the computed rows cannot be edited; only YourValue can.
        If e.Item.Text = "" Or e.Item.Text = resDiff Or e.Item.Text = petVal Or e.Item.Text = petDamage Or e.Item.Text = breathDamage Then
            Exit Sub
        End If
        If e.SubItem = 2 Then
            Mypet.StartEditing(tb, e.Item, e.SubItem)
        End If
    End Sub

    ''' <summary>
    ''' Keeps YourValue within the row's MinValue and MaxValue (non-numeric text gives the
    ''' minimum), then recomputes the resistances difference and the valuation.
    ''' </summary>
    Private Sub Mypet_SubItemEndEditing(ByVal sender As Object, ByVal e As ListViewEx.SubItemEndEditingEventArgs) Handles Mypet.SubItemEndEditing
        If Not IsNumeric(BaseTools.Testo.LocalFix(e.DisplayText)) Then
            e.DisplayText = e.Item.SubItems(1).Text
        End If
        e.DisplayText = BaseTools.Testo.LocalFix(e.DisplayText)
        If CDbl(e.DisplayText) < CDbl(BaseTools.Testo.LocalFix(e.Item.SubItems(1).Text)) Then
            e.DisplayText = BaseTools.Testo.LocalFix(e.Item.SubItems(1).Text)
        End If
        If CDbl(e.DisplayText) > CDbl(BaseTools.Testo.LocalFix(e.Item.SubItems(3).Text)) Then
            e.DisplayText = BaseTools.Testo.LocalFix(e.Item.SubItems(3).Text)
        End If
        calcdiff(e.DisplayText, e.Item.Index)
        JudgePet(e)
        petmod = True
    End Sub
End Class
