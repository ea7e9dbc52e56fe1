' Saves the character being edited to an XML .uteChar file in a Characters folder beside the
' executable, and runs the pet stable panel, whose 16 slot buttons each hold a pet file name in
' their Tag. Save checks the name, picks or de-duplicates the file name and writes the avatar
' image next to it. It then appends race, stats, skills, soulstones, item references, toggles,
' slot tags and notes through XMLOP. Clicking a slot lists the templates in Pets, then resets
' Mypet for an empty slot or loads the saved pet from PlayerPets. PetType_SelectedIndexChanged
' applies a template's ranges to Mypet. The changed and petmod flags track unsaved edits, and
' PetBox.Tag holds the slot button that is open.
Imports System
Imports System.IO
Imports System.Drawing.Bitmap
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports ADODB

Imports BaseTools

Imports LaMarvin.Windows.Forms
Imports LaMarvin.Windows

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False when the name is empty or the user cancels the overwrite prompt, and True once
    ''' the file is written; the form stays disabled from the check on until one of those exits.
    ''' </summary>
    Function Save() As Boolean
        CharName.Text = Trim(CharName.Text)
        If CharName.Text = "" Then
            ' Each message string holds "text|title", split on the pipe into the MsgBox prompt and
            ' caption.
            MsgBox(error11.Split("|")(0), MsgBoxStyle.Exclamation, error11.Split("|")(1))
            Return False
        End If
        Me.Enabled = False

        Dim pathdir As String = Application.StartupPath & "\Characters\"
        If Not Directory.Exists(pathdir) Then
            Directory.CreateDirectory(pathdir)
        End If
        Dim f As String

        ' The shard, when chosen, goes into the file name, e.g. name "Bob" with shard "S1" gives
        ' Bob_S1.uteChar, and with no shard Bob.uteChar.
        If ShardList.Text = "" Then
            f = pathdir & CharName.Text & ".uteChar"
        Else
            f = pathdir & CharName.Text & "_" & ShardList.Text & ".uteChar"
        End If


        'cerca se esiste gia il file e chiede conferma per sovrascriverlo
        Dim count As Integer = 0
        ' Yes overwrites the same file, No looks for the first free numbered name, and Cancel
        ' aborts. Example: if Bob.uteChar and Bob (1).uteChar exist, count stops at 2, the file is
        ' Bob (2).uteChar and the name field becomes "Bob (2)" to match the file.
        If File.Exists(f) Then
            Dim q As MsgBoxResult = MsgBox(question5.Split("|")(0), MsgBoxStyle.YesNoCancel, question5.Split("|")(1))
            If q = MsgBoxResult.No Then
                Do Until Not (File.Exists(f))
                    count += 1
                    If ShardList.Text = "" Then
                        f = pathdir & CharName.Text & " (" & count & ").uteChar"
                    Else
                        f = pathdir & CharName.Text & " (" & count & ")_" & ShardList.Text & ".uteChar"
                    End If
                Loop
                CharName.Text &= " (" & count & ")"
            ElseIf q = MsgBoxResult.Cancel Then
                Me.Enabled = True
                Return False
            End If
        End If
        wait(False)
        'PERSONAGGIO
        Dim pp As String = f.Replace("uteChar", "")
        ' pp is the file path with "uteChar" removed but the dot kept, so adding an extension
        ' gives an image path beside the character file, e.g. Characters\Bob.jpg.
        Try
            ' Only this file's own old avatar goes; another character's, or one saved under the
            ' old name, stays.
            If imageFile.Text.StartsWith(pp) Then
                File.Delete(imageFile.Text)
            End If
        Catch ex As Exception
        End Try
        If avatar.Image IsNot Nothing Then
            ' Formats other than JPEG, GIF or PNG keep the "jpg" extension.
            Dim ext As String = "jpg"
            If avatar.Image.RawFormat.Equals(ImageFormat.Jpeg) Then
                ext = "jpg"
            ElseIf avatar.Image.RawFormat.Equals(ImageFormat.Gif) Then
                ext = "gif"
            ElseIf avatar.Image.RawFormat.Equals(ImageFormat.Png) Then
                ext = "png"
            End If
            pp &= ext
            Try
                If File.Exists(pp) Then
                    File.Delete(pp)
                End If
            Catch ex As Exception
            End Try
            ' If the delete above failed, the existing image file is kept and not overwritten.
            ' GDI+ takes the path as it is, so the separators are made this system's.
            If Not File.Exists(pp) Then

                avatar.Image.Save(pp.Replace("\", Path.DirectorySeparatorChar))
            End If
            ' imageFile keeps the full path for the old-avatar check on the next save, while pp is
            ' cut to the bare file name, which is what the Avatar element stores.
            imageFile.Text = pp
            pp = pp.Split("\")(pp.Split("\").Length - 1)
        Else
            pp = ""
        End If
        ' The document is created with a Character root, and every later call appends to the same
        ' path f.
        XMLOP.CreaXML(f, "Character")
        ' If more than one race box is checked, the last one tested here wins, and with none
        ' checked Race is empty.
        Dim razza As String = ""
        If human.Checked Then
            razza = human.Name
        End If
        If elf.Checked Then
            razza = elf.Name
        End If
        If gargoyle.Checked Then
            razza = gargoyle.Name
        End If
        XMLOP.AppendElement(f, "Race", razza)
        XMLOP.AppendElement(f, "Avatar", pp)
        Dim s, d, i As Integer
        ' Stat values come from the controls' Tag, not their displayed text.
        s = CInt(str.Tag)
        d = CInt(dex.Tag)
        i = CInt([int].Tag)
        XMLOP.AppendElement(f, "Strength", s)
        XMLOP.AppendElement(f, "Dexterity", d)
        XMLOP.AppendElement(f, "Intelligence", i)
        XMLOP.AppendElement(f, "StatCap", StatCap.Text)
        XMLOP.AppendElement(f, "SkillCap", Skillcap.Text)
        ' Each skill becomes an element named by its list text, valued as column 1 and column 3
        ' joined by a pipe.
        For j As Integer = 0 To SkillListView.Items.Count - 1
            XMLOP.AppendElement(f, SkillListView.Items(j).Text, SkillListView.Items(j).SubItems(1).Text & "|" & SkillListView.Items(j).SubItems(3).Text)
        Next
        ' Soulstone elements carry an ST_ prefix on the skill in column 1, valued as columns 2 and
        ' 4 joined by a pipe.
        For j As Integer = 0 To SoulstoneView.Items.Count - 1
            XMLOP.AppendElement(f, "ST_" & SoulstoneView.Items(j).SubItems(1).Text, SoulstoneView.Items(j).SubItems(2).Text & "|" & SoulstoneView.Items(j).SubItems(4).Text)
        Next

        ' Only a reference to each slot's .uteItem file is written, not the item's data;
        ' saveItem's result is not checked.
        saveItem(HeadItem, f)
        saveItem(EarsItem, f)
        saveItem(NeckItem, f)
        saveItem(TalismanItem, f)
        saveItem(ShirtItem, f)
        saveItem(SashItem, f)
        saveItem(ArmorItem, f)
        saveItem(RobeItem, f)
        saveItem(CloakItem, f)
        saveItem(BeltItem, f)
        saveItem(ArmsItem, f)
        saveItem(GlovesItem, f)
        saveItem(RingItem, f)
        saveItem(BraceletItem, f)
        saveItem(SkirtItem, f)
        saveItem(PantsItem, f)
        saveItem(ShoesItem, f)
        saveItem(WeaponItem, f)
        saveItem(ShieldItem, f)

        XMLOP.AppendElement(f, "Protection", Protection.Checked)
        XMLOP.AppendElement(f, "ReactiveArmor", ReactiveArmor.Checked)
        XMLOP.AppendElement(f, "MagicReflection", MagicReflection.Checked)
        XMLOP.AppendElement(f, "WraithForm", WraithForm.Checked)
        XMLOP.AppendElement(f, "LichForm", LichForm.Checked)
        XMLOP.AppendElement(f, "VampiricEmbrace", VampiricEmbrace.Checked)
        XMLOP.AppendElement(f, "HorrificBeast", HorrificBeast.Checked)
        XMLOP.AppendElement(f, "DivineFury", DivineFury.Checked)
        XMLOP.AppendElement(f, "StoneForm", StoneForm.Checked)

        ' Each pet slot's Tag, the pet file name in PlayerPets, is saved as Slot1 to Slot16; Find
        ' needs a control named SLOTtext plus the number, or indexing (0) throws.
        For ii As Integer = 1 To 16
            XMLOP.AppendElement(f, "Slot" & ii, Me.Controls.Find(SLOTtext & ii, True)(0).Tag)
        Next

        ' Notes are stored as RTF, so their formatting is kept.
        XMLOP.AppendElement(f, "Notes", Notepad.Rtf)

        'Aggiorna ultima modifica
        Dim fi As New IO.FileInfo(f)
        ' The write time is set after all appends, and the file is then added to the shell's
        ' recent documents list.
        fi.LastWriteTime = Date.Now
        SHAddToRecentDocs(SHARD_PATH(), f)
        wait(True)

        Me.Enabled = True
        ' Clearing changed marks the character as saved; the recent-character list is then
        ' refreshed.
        changed = False
        PetFilesBuffer.Clear()
        updateRecentChar()
        Return True

        'QUI FINISCE IO SALVO
    End Function


    'Restituisce true se l'elemento viene salvato correttamente
    Function saveItem(ByVal it As System.Windows.Forms.Button, ByVal filename As String) As Boolean
        ' The element is named by the button name without "Item", e.g. HeadItem showing "Helm"
        ' gives element Head with value Head_Helm.uteItem; False is returned only when the append
        ' throws.
        Dim f As String = it.Name.Replace("Item", "") & "_" & it.Text & ".uteItem"
        Try
            XMLOP.AppendElement(filename, it.Name.Replace("Item", ""), f)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CharName.TextChanged
        ' The name becomes a file name, so characters in notAllowedChar are stripped. Setting Text
        ' raises this event again, but by then nothing is left to strip, and the caret is put at
        ' the end.
        changed = True

        For i As Integer = 0 To notAllowedChar.Length - 1
            If CharName.Text.Contains(notAllowedChar(i)) Then
                CharName.Text = CharName.Text.Replace(notAllowedChar(i), "")
                CharName.SelectionStart = CharName.Text.Length
            End If
        Next
    End Sub


    Private Sub StatCap_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatCap.SelectedIndexChanged
        ' A new stat cap re-runs the stat total, and a new skill cap re-runs the full sum below.
        changed = True
        sommaStat()
    End Sub

    Private Sub Skillcap_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Skillcap.SelectedIndexChanged
        changed = True
        sommatutto(-1, -1, "0", False, -1)
    End Sub

    Private Sub PetMakerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PetMakerToolStripMenuItem.Click
        Pet_Maker.Show()
    End Sub

    '''''''''''''
    'PETS EDITOR
    '''''''''''''

    Private Sub Slot1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        Slot1.Click, Slot2.Click, Slot3.Click, Slot4.Click, Slot5.Click, Slot6.Click, Slot7.Click, Slot8.Click, Slot9.Click, Slot10.Click, Slot11.Click, Slot12.Click, Slot13.Click, Slot14.Click, Slot15.Click, Slot16.Click
        ' All 16 slot buttons share this handler. With unsaved pet edits (petmod) the user is
        ' asked first, and No leaves the open pet as it is.
        If petmod Then
            Dim q As MsgBoxResult = MsgBox(question7.Split("|")(0), MsgBoxStyle.YesNo, question7.Split("|")(1))
            If q = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Dim b As System.Windows.Forms.Button = sender
        Dim b1 As System.Windows.Forms.Button
        ' The slot that was open before goes back to regular font; the chosen one is made bold at
        ' the end.
        If PetBox.Tag IsNot Nothing Then
            b1 = CType(PetBox.Tag, System.Windows.Forms.Button)
            b1.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
        End If
        b = sender
        ' The pet types are listed for filled slots too, which look their type up in the list.
        Dim pathdir As String = Application.StartupPath & "\Pets\"
        If Not Directory.Exists(pathdir) Then
            Directory.CreateDirectory(pathdir)
        End If
        ' Template names are the file names without the last extension, e.g. Horse.utePet becomes
        ' Horse.
        Dim stable() As String = Directory.GetFiles(pathdir, "*.utePet")
        For i As Integer = 0 To stable.Length - 1
            stable(i) = Path.GetFileName(stable(i))
            stable(i) = stable(i).Replace("." & stable(i).Split(".")(stable(i).Split(".").Length - 1), "")
        Next
        'Riempi la lista
        PetType.Items.Clear()
        PetType.Items.AddRange(stable)
        ' An empty slot shows "<" plus its name, the text PetRemove writes, so this test needs
        ' slot button names that begin with SLOTtext.
        If b.Text.StartsWith("<" & SLOTtext) Then
            PetName.Text = ""
            'asseagna il valore 0 a tutti gli attributi
            For i As Integer = 0 To StablePetAttributes.Count - 1
                ' Real attribute rows get 0 for min, current and max. Blank and summary rows get
                ' their own placeholders instead.
                If Trim(StablePetAttributes(i)) <> "" And StablePetAttributes(i) <> "Resistances Difference" And StablePetAttributes(i) <> "Pet Valuation:" Then
                    Mypet.Items(i).SubItems(1).Text = 0
                    Mypet.Items(i).SubItems(2).Text = 0
                    Mypet.Items(i).SubItems(3).Text = 0
                Else
                    If Mypet.Items(i).Text = resDiff Then ' non far vedere la diff nei nuovi
                        Mypet.Items(i).SubItems(1).Text = 0
                    ElseIf Mypet.Items(i).Text = petDamage Then
                        Mypet.Items(i).SubItems(1).Text = "0 - 0"
                        Mypet.Items(i).SubItems(2).Text = ""
                    ElseIf Mypet.Items(i).Text = breathDamage Then
                        Mypet.Items(i).SubItems(1).Text = "0"
                        Mypet.Items(i).SubItems(2).Text = ""
                    ElseIf Mypet.Items(i).Text = petVal Then
                        Mypet.Items(i).SubItems(1).Text = "0/100"
                        Mypet.Items(i).SubItems(2).Text = "CRAP"
                    End If
                End If
            Next
            ' With no templates the panel is not opened and PetBox.Tag keeps the previous slot.
            If PetType.Items.Count <= 0 Then
                MsgBox(error12.Split("|")(0), MsgBoxStyle.Exclamation, error12.Split("|")(1))
                Exit Sub
            End If
            halfStat.Checked = False
            FreeControl.Checked = False
            ' When the index changes, this raises PetType_SelectedIndexChanged, which loads the
            ' first template's ranges into Mypet.
            PetType.SelectedIndex = 0
            PetBox.Visible = True
            PetBox.Tag = b
        Else
            Dim pathDirPet As String = Application.StartupPath & "\PlayerPets\"
            ' The Tag of a filled slot is the pet's file name in PlayerPets; if the file is gone,
            ' the click does nothing more.
            If Not File.Exists(pathDirPet & b.Tag) Then Exit Sub
            PetType.SelectedIndex = PetType.Items.IndexOf(XMLOP.ReadElement(pathDirPet & b.Tag, "Pet_Type"))
            ' Called directly so the template ranges reload even when the selected index did not
            ' change.
            PetType_SelectedIndexChanged(sender, e)
            PetName.Text = XMLOP.ReadElement(pathDirPet & b.Tag, "Pet_Name")
            For i As Integer = 0 To StablePetAttributes.Count - 1
                If Trim(StablePetAttributes(i)) <> "" And Trim(StablePetAttributes(i)) <> "Resistances Difference" And Trim(StablePetAttributes(i)) <> "Pet Valuation:" Then
                    Try
                        ' The element name is the trimmed label with spaces as underscores, e.g.
                        ' "Hit Points" gives Hit_Points. Only column 2, the current value, is
                        ' replaced, so the template's min and max stay, and empty or failing reads
                        ' keep the template value.
                        Dim r As String = XMLOP.ReadElement(pathDirPet & b.Tag, Trim(StablePetAttributes(i)).Replace(" ", "_"))
                        If r.Trim = "" Then Continue For
                        Mypet.Items(i).SubItems(2).Text = r
                    Catch ex As Exception
                    End Try
                End If
            Next
            ' Differences and the pet's rating are recomputed from the loaded values.
            calcdiff("", -1)
            JudgePet(Nothing)

            PetBox.Visible = True
            PetBox.Tag = b
        End If
        b.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point)
        ' A freshly opened pet has no unsaved edits.
        petmod = False


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PetRemove.Click
        ' The panel's Tag is the slot being edited. Its file is deleted, and a failed delete is
        ' ignored. The button is reset to the "<name>" text that the slot click treats as empty,
        ' and changed is set because the slot tags are part of the saved character.
        Dim b As System.Windows.Forms.Button = CType(PetBox.Tag, System.Windows.Forms.Button)
        Dim q As MsgBoxResult = MsgBox(question8.Split("|")(0), MsgBoxStyle.YesNo, question8.Split("|")(1))
        If q = MsgBoxResult.Yes Then
            Try
                File.Delete(Application.StartupPath & "\PlayerPets\" & b.Tag)
            Catch ex As Exception
            End Try
            PetBox.Visible = False
            b.Text = "<" & b.Name & ">"
            b.Tag = ""
            b.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
            petmod = False
            changed = True
        End If
    End Sub


    Private Sub PetType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles PetType.SelectedIndexChanged
        'Legge la configurazione del pet e la applica sul listview che contiene
        'gli attributi del pet
        Dim pathDir As String = Application.StartupPath & "\Pets\"
        ' Every value comes from Pets\<type>.utePet, with the path rebuilt on each read.
        taming.Text = XMLOP.ReadElement(pathDir & PetType.SelectedItem.ToString & ".utePet", "Taming_Required")
        Dim danni As String = XMLOP.ReadElement(pathDir & PetType.SelectedItem.ToString & ".utePet", "Base_Damage")
        ' Base damage is only applied when it holds a dash, e.g. "10-15"; otherwise petdamg keeps
        ' its previous text.
        If danni.Split("-").Length > 1 Then
            petdamg.Text = danni
        End If
        Dim hb As String = XMLOP.ReadElement(pathDir & PetType.SelectedItem.ToString & ".utePet", "Has_Breath")
        ' Empty or "no" means False and "yes" means True; any other text goes to CBool unchanged.
        If hb = "" Then hb = "False"
        If hb = "no" Then hb = "False"
        If hb = "yes" Then hb = "True"
        chkbreath.Checked = CBool(hb)

        ' Any value other than exactly "no", empty included, checks these boxes.
        halfStat.Checked = CBool(IIf(XMLOP.ReadElement(pathDir & PetType.SelectedItem.ToString & ".utePet", "HalfStat") = "no", False, True))
        FreeControl.Checked = CBool(IIf(XMLOP.ReadElement(pathDir & PetType.SelectedItem.ToString & ".utePet", "FreeControl") = "no", False, True))

        Dim t As String
        ' A template value is either "min|max" or a single number. A single number becomes the
        ' max, with min and current set to 0.
        For i As Integer = 0 To StablePetAttributes.Count - 1
            If StablePetAttributes(i) <> "" Then
                Try
                    t = Trim(XMLOP.ReadElement(pathDir & PetType.SelectedItem.ToString & ".utePet", StablePetAttributes(i).Replace(" ", "_")))

                    If t.Trim = "" Then Continue For
                    If t.Split("|").Length > 1 Then
                        ' For rows 14 to 22 min and current are always 0, and max is 90% of the
                        ' template max, raised to 100 when it falls between 0 and 100, and for
                        ' rows 17 and 22 also at 0 or below. Example: "20|80" gives max 72, then
                        ' 100, and "20|200" gives 180.
                        If (i >= 14) And (i <= 22) Then
                            Dim min, max As Single
                            min = Testo.LocalFix(t.Split("|")(0))
                            If min <> 0 Then
                                min = 0
                            End If
                            Mypet.Items(i).SubItems(1).Text = min
                            Mypet.Items(i).SubItems(2).Text = min
                            max = Testo.LocalFix(t.Split("|")(1)) * 0.9
                            If (max < 100) And ((max > 0) Or (i = 22) Or (i = 17)) Then
                                max = 100
                            End If
                            Mypet.Items(i).SubItems(3).Text = Testo.LocalFix(max)
                        Else
                            ' For rows 0 to 5 max is at least 125. With halfStat, only rows 0 and
                            ' 3 are halved and rounded up, e.g. "301|400" gives 151 before
                            ' RoundHigher. Rows 1, 2, 4 and 5 then keep their shown min and
                            ' current, and their max becomes 125.
                            If (i >= 0) And (i <= 5) Then
                                Dim max As Single
                                max = 0
                                If halfStat.Checked = True Then
                                    If (i = 0) Or (i = 3) Then
                                        Mypet.Items(i).SubItems(1).Text = Numeri.RoundHigher(Math.Ceiling(Testo.LocalFix(t.Split("|")(0)) / 2))
                                        Mypet.Items(i).SubItems(2).Text = Numeri.RoundHigher(Math.Ceiling(Testo.LocalFix(t.Split("|")(0)) / 2))
                                        max = Numeri.RoundHigher(Math.Ceiling(Testo.LocalFix(t.Split("|")(1)) / 2))
                                    End If
                                Else
                                    Mypet.Items(i).SubItems(1).Text = Testo.LocalFix(t.Split("|")(0))
                                    Mypet.Items(i).SubItems(2).Text = Testo.LocalFix(t.Split("|")(0))
                                    max = Testo.LocalFix(t.Split("|")(1))
                                End If
                                If (max < 125) Then
                                    max = 125
                                End If
                                Mypet.Items(i).SubItems(3).Text = max
                            Else
                                Mypet.Items(i).SubItems(1).Text = Testo.LocalFix(t.Split("|")(0))
                                Mypet.Items(i).SubItems(2).Text = Testo.LocalFix(t.Split("|")(0))
                                Mypet.Items(i).SubItems(3).Text = Testo.LocalFix(t.Split("|")(1))
                            End If
                        End If
                    Else
                        Mypet.Items(i).SubItems(1).Text = 0
                        Mypet.Items(i).SubItems(2).Text = 0
                        Mypet.Items(i).SubItems(3).Text = t
                    End If
                Catch ex As Exception
                End Try
            End If
        Next
        ' Runs once every row is filled, so the totals use the whole template.
        calcdiff("", -1)
        JudgePet(Nothing)
        calcControl()
    End Sub
End Class
