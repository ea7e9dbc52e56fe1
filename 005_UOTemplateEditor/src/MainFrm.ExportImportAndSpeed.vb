Imports System.IO
Imports BaseTools.XMLOP
Imports Zennodex.IO.Compression.Zip

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

#Region "Export"
    ''' <summary>
    ''' Refuses to export while there are unsaved changes or the name is blank. Otherwise it builds
    ''' a "|"-separated list of every file the character needs: its .uteChar, the avatar, each item
    ''' file, each item image and each pet. It copies them into a temp folder laid out like the
    ''' application folder and compresses that folder into the file chosen in SFD.
    ''' </summary>
    Private Sub ExportCharacterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportCharacterToolStripMenuItem.Click
        'Begin Export Character
        If changed = True Or Trim(CharName.Text) = "" Then
            MsgBox(error22.Split("|")(0), MsgBoxStyle.Exclamation, error22.Split("|")(1))
            Exit Sub
        End If
        ' The suggested archive name is the bare character name. The archive itself is written
        ' wherever the user points SFD, not under the application folder.
        SFD.FileName = CharName.Text
        SFD.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        If SFD.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The form stays disabled for the whole export, and the Finally block below undoes
            ' both calls even when a step throws.
            wait(False)
            Me.Enabled = False
            ' Whatever fails below (a file gone or locked, the archive not written) is reported, and
            ' the temp folder goes and the form comes back in any case.
            Dim FP As String = ""
            Try
            Dim itmImagePath As String
            Dim FN As String
            ' Path points at Characters here and is reassigned to Items further down, so every
            ' item path below depends on that later assignment.
            Dim Path As String = Application.StartupPath() & "\Characters\"
            Dim FullFilename As String = ""
            Dim CharFilename As String = ""
            ' Example: character "Bob" on shard "Alpha" gives Characters\Bob_Alpha.uteChar, and
            ' with no shard Characters\Bob.uteChar. FullFilename then grows by "|"-separated
            ' paths, while CharFilename keeps only the character file for the pet lookup below.
            If ShardList.Text = "" Then
                FullFilename = Path & CharName.Text & ".uteChar"
                CharFilename = Path & CharName.Text & ".uteChar"
            Else
                FullFilename = Path & CharName.Text & "_" & ShardList.Text & ".uteChar"
                CharFilename = Path & CharName.Text & "_" & ShardList.Text & ".uteChar"
            End If
            ' Removing "uteChar" leaves the trailing dot, so Characters\Bob_Alpha. plus "png"
            ' becomes Characters\Bob_Alpha.png.
            Dim avaName = CharFilename.Replace("uteChar", "")
            If avatar.Image IsNot Nothing Then
                ' A format other than JPEG, GIF or PNG keeps the "jpg" default. The avatar path is
                ' added without a File.Exists check, so if that file is missing, File.Copy throws
                ' later and the Catch shows error6.
                Dim imageType = "jpg"
                If avatar.Image.RawFormat.Equals(System.Drawing.Imaging.ImageFormat.Jpeg) Then
                    imageType = "jpg"
                ElseIf avatar.Image.RawFormat.Equals(System.Drawing.Imaging.ImageFormat.Gif) Then
                    imageType = "gif"
                ElseIf avatar.Image.RawFormat.Equals(System.Drawing.Imaging.ImageFormat.Png) Then
                    imageType = "png"
                End If
                FullFilename &= "|" & avaName & imageType
            End If
            ' Item files are named Layer_ItemText.uteItem. Only existing ones are added, so a slot
            ' whose text matches no file, such as an empty one, adds nothing.
            Path = Application.StartupPath & "\Items\"
            FN = Path & "Head_" & HeadItem.Text & ".uteItem"
            If File.Exists(FN) Then
                FullFilename &= "|" & FN
            End If
            FN = Path & "Ears_" & EarsItem.Text & ".uteItem"
            If File.Exists(FN) Then
                FullFilename &= "|" & FN
            End If
            FN = Path & "Neck_" & NeckItem.Text & ".uteItem"
            If File.Exists(FN) Then
                FullFilename &= "|" & FN
            End If
            FN = Path & "Talisman_" & TalismanItem.Text & ".uteItem"
            If File.Exists(FN) Then
                FullFilename &= "|" & FN
            End If
            FN = Path & "Shirt_" & ShirtItem.Text & ".uteItem"
            If File.Exists(FN) Then
                FullFilename &= "|" & FN
            End If
            FN = Path & "Sash_" & SashItem.Text & ".uteItem"
            If File.Exists(FN) Then
                FullFilename &= "|" & FN
            End If
            FN = Path & "Armor_" & ArmorItem.Text & ".uteItem"
            If File.Exists(FN) Then
                FullFilename &= "|" & FN
            End If
            FN = Path & "Robe_" & RobeItem.Text & ".uteItem"
            If File.Exists(FN) Then
                FullFilename &= "|" & FN
            End If
            FN = Path & "Cloak_" & CloakItem.Text & ".uteItem"
            If File.Exists(FN) Then
                FullFilename &= "|" & FN
            End If
            FN = Path & "Belt_" & BeltItem.Text & ".uteItem"
            If File.Exists(FN) Then
                FullFilename &= "|" & FN
            End If
            FN = Path & "Arms_" & ArmsItem.Text & ".uteItem"
            If File.Exists(FN) Then
                FullFilename &= "|" & FN
            End If
            FN = Path & "Arms_" & ArmsItem.Text & ".uteItem"
            If File.Exists(FN) Then
                FullFilename &= "|" & FN
            End If
            FN = Path & "Gloves_" & GlovesItem.Text & ".uteItem"
            If File.Exists(FN) Then
                FullFilename &= "|" & FN
            End If
            FN = Path & "Ring_" & RingItem.Text & ".uteItem"
            If File.Exists(FN) Then
                FullFilename &= "|" & FN
            End If
            FN = Path & "Bracelet_" & BraceletItem.Text & ".uteItem"
            If File.Exists(FN) Then
                FullFilename &= "|" & FN
            End If
            FN = Path & "Skirt_" & SkirtItem.Text & ".uteItem"
            If File.Exists(FN) Then
                FullFilename &= "|" & FN
            End If
            FN = Path & "Pants_" & PantsItem.Text & ".uteItem"
            If File.Exists(FN) Then
                FullFilename &= "|" & FN
            End If
            FN = Path & "Shoes_" & ShoesItem.Text & ".uteItem"
            If File.Exists(FN) Then
                FullFilename &= "|" & FN
            End If
            FN = Path & "Weapon_" & WeaponItem.Text & ".uteItem"
            If File.Exists(FN) Then
                FullFilename &= "|" & FN
            End If
            FN = Path & "Shield_" & ShieldItem.Text & ".uteItem"
            If File.Exists(FN) Then
                FullFilename &= "|" & FN
            End If
            ' A second pass over the same slots reads each item's Image element. It adds
            ' Items\Images\ plus that value only when the image file exists. Example:
            ' Armor_X.uteItem with Image "x.png" adds Items\Images\x.png.
            FN = Path & "Head_" & HeadItem.Text & ".uteItem"
            If File.Exists(FN) Then
                itmImagePath = Application.StartupPath & "\Items\Images\" & ReadElement(FN, "Image")
                If File.Exists(itmImagePath) Then
                    FullFilename &= "|" & itmImagePath
                End If
            End If
            FN = Path & "Ears_" & EarsItem.Text & ".uteItem"
            If File.Exists(FN) Then
                itmImagePath = Application.StartupPath & "\Items\Images\" & ReadElement(FN, "Image")
                If File.Exists(itmImagePath) Then
                    FullFilename &= "|" & itmImagePath
                End If
            End If
            FN = Path & "Neck_" & NeckItem.Text & ".uteItem"
            If File.Exists(FN) Then
                itmImagePath = Application.StartupPath & "\Items\Images\" & ReadElement(FN, "Image")
                If File.Exists(itmImagePath) Then
                    FullFilename &= "|" & itmImagePath
                End If
            End If
            FN = Path & "Talisman_" & TalismanItem.Text & ".uteItem"
            If File.Exists(FN) Then
                itmImagePath = Application.StartupPath & "\Items\Images\" & ReadElement(FN, "Image")
                If File.Exists(itmImagePath) Then
                    FullFilename &= "|" & itmImagePath
                End If
            End If
            FN = Path & "Shirt_" & ShirtItem.Text & ".uteItem"
            If File.Exists(FN) Then
                itmImagePath = Application.StartupPath & "\Items\Images\" & ReadElement(FN, "Image")
                If File.Exists(itmImagePath) Then
                    FullFilename &= "|" & itmImagePath
                End If
            End If
            FN = Path & "Sash_" & SashItem.Text & ".uteItem"
            If File.Exists(FN) Then
                itmImagePath = Application.StartupPath & "\Items\Images\" & ReadElement(FN, "Image")
                If File.Exists(itmImagePath) Then
                    FullFilename &= "|" & itmImagePath
                End If
            End If
            FN = Path & "Armor_" & ArmorItem.Text & ".uteItem"
            If File.Exists(FN) Then
                itmImagePath = Application.StartupPath & "\Items\Images\" & ReadElement(FN, "Image")
                If File.Exists(itmImagePath) Then
                    FullFilename &= "|" & itmImagePath
                End If
            End If
            FN = Path & "Robe_" & RobeItem.Text & ".uteItem"
            If File.Exists(FN) Then
                itmImagePath = Application.StartupPath & "\Items\Images\" & ReadElement(FN, "Image")
                If File.Exists(itmImagePath) Then
                    FullFilename &= "|" & itmImagePath
                End If
            End If
            FN = Path & "Cloak_" & CloakItem.Text & ".uteItem"
            If File.Exists(FN) Then
                itmImagePath = Application.StartupPath & "\Items\Images\" & ReadElement(FN, "Image")
                If File.Exists(itmImagePath) Then
                    FullFilename &= "|" & itmImagePath
                End If
            End If
            FN = Path & "Belt_" & BeltItem.Text & ".uteItem"
            If File.Exists(FN) Then
                itmImagePath = Application.StartupPath & "\Items\Images\" & ReadElement(FN, "Image")
                If File.Exists(itmImagePath) Then
                    FullFilename &= "|" & itmImagePath
                End If
            End If
            FN = Path & "Arms_" & ArmsItem.Text & ".uteItem"
            If File.Exists(FN) Then
                itmImagePath = Application.StartupPath & "\Items\Images\" & ReadElement(FN, "Image")
                If File.Exists(itmImagePath) Then
                    FullFilename &= "|" & itmImagePath
                End If
            End If
            FN = Path & "Arms_" & ArmsItem.Text & ".uteItem"
            If File.Exists(FN) Then
                itmImagePath = Application.StartupPath & "\Items\Images\" & ReadElement(FN, "Image")
                If File.Exists(itmImagePath) Then
                    FullFilename &= "|" & itmImagePath
                End If
            End If
            FN = Path & "Gloves_" & GlovesItem.Text & ".uteItem"
            If File.Exists(FN) Then
                itmImagePath = Application.StartupPath & "\Items\Images\" & ReadElement(FN, "Image")
                If File.Exists(itmImagePath) Then
                    FullFilename &= "|" & itmImagePath
                End If
            End If
            FN = Path & "Ring_" & RingItem.Text & ".uteItem"
            If File.Exists(FN) Then
                itmImagePath = Application.StartupPath & "\Items\Images\" & ReadElement(FN, "Image")
                If File.Exists(itmImagePath) Then
                    FullFilename &= "|" & itmImagePath
                End If
            End If
            FN = Path & "Bracelet_" & BraceletItem.Text & ".uteItem"
            If File.Exists(FN) Then
                itmImagePath = Application.StartupPath & "\Items\Images\" & ReadElement(FN, "Image")
                If File.Exists(itmImagePath) Then
                    FullFilename &= "|" & itmImagePath
                End If
            End If
            FN = Path & "Skirt_" & SkirtItem.Text & ".uteItem"
            If File.Exists(FN) Then
                itmImagePath = Application.StartupPath & "\Items\Images\" & ReadElement(FN, "Image")
                If File.Exists(itmImagePath) Then
                    FullFilename &= "|" & itmImagePath
                End If
            End If
            FN = Path & "Pants_" & PantsItem.Text & ".uteItem"
            If File.Exists(FN) Then
                itmImagePath = Application.StartupPath & "\Items\Images\" & ReadElement(FN, "Image")
                If File.Exists(itmImagePath) Then
                    FullFilename &= "|" & itmImagePath
                End If
            End If
            FN = Path & "Shoes_" & ShoesItem.Text & ".uteItem"
            If File.Exists(FN) Then
                itmImagePath = Application.StartupPath & "\Items\Images\" & ReadElement(FN, "Image")
                If File.Exists(itmImagePath) Then
                    FullFilename &= "|" & itmImagePath
                End If
            End If
            FN = Path & "Weapon_" & WeaponItem.Text & ".uteItem"
            If File.Exists(FN) Then
                itmImagePath = Application.StartupPath & "\Items\Images\" & ReadElement(FN, "Image")
                If File.Exists(itmImagePath) Then
                    FullFilename &= "|" & itmImagePath
                End If
            End If
            FN = Path & "Shield_" & ShieldItem.Text & ".uteItem"
            If File.Exists(FN) Then
                itmImagePath = Application.StartupPath & "\Items\Images\" & ReadElement(FN, "Image")
                If File.Exists(itmImagePath) Then
                    FullFilename &= "|" & itmImagePath
                End If
            End If
            'Adding Pets to Export
            Dim i As Integer
            ' Slots 1 to 16 are read from the saved character file, not from the buttons. A slot
            ' is exported only if its value contains "PlayerPet" and names an existing file in
            ' PlayerPets. Find(...)(0) throws inside the Try if no button named SLOTtext & i
            ' exists.
            For i = 1 To 16
                Dim OutPlayerPetBox As Button = Controls.Find(SLOTtext & i, True)(0)
                Dim PlayerPet As String = ReadElement(CharFilename, "Slot" & i)
                Dim PetPath = Application.StartupPath & "\PlayerPets\"
                If File.Exists(PetPath & PlayerPet) AndAlso PlayerPet.Contains("PlayerPet") Then
                    FullFilename &= "|" & PetPath & PlayerPet
                End If
            Next i
            ' Index 0 is always the character file. The avatar, items, images and pets follow in
            ' the order they were appended.
            Dim _Files() As String = FullFilename.Split("|")
            Randomize()
            ' Randomize seeds Rnd from the system timer, so each export gets a differently
            ' suffixed UOTEMP folder under the user's temp directory.
            FP = My.Computer.FileSystem.SpecialDirectories.Temp & "\UOTEMP" & Rnd(100)
            'Begin Export Temp
            If Directory.Exists(FP) Then
                ' A leftover folder with the same name is wiped so that only this export's files
                ' end up in the archive.
                My.Computer.FileSystem.DeleteDirectory(FP, FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
            ' The subfolders mirror the application's own layout. Because the archive stores
            ' relative paths, importChar can extract it straight into Application.StartupPath.
            Directory.CreateDirectory(FP)
            Directory.CreateDirectory(FP & "\Characters")
            Directory.CreateDirectory(FP & "\Items")
            Directory.CreateDirectory(FP & "\Items\Images")
            Directory.CreateDirectory(FP & "\PlayerPets")
            ' The tests run in this order, so a path is routed by the first marker it contains.
            ' The avatar image matches none of them and falls through to Characters, next to its
            ' .uteChar.
            For i = 0 To _Files.Length - 1
                If _Files(i).Contains("uteChar") Then
                    ' The target name is the last segment after "\". Deleting an existing target
                    ' first keeps File.Copy from throwing when the same path occurs twice in the
                    ' list.
                    If File.Exists(FP & "\Characters\" & _Files(i).Split("\")(_Files(i).Split("\").Length - 1)) Then
                        File.Delete(FP & "\Characters\" & _Files(i).Split("\")(_Files(i).Split("\").Length - 1))
                    End If
                    File.Copy(_Files(i), FP & "\Characters\" & _Files(i).Split("\")(_Files(i).Split("\").Length - 1))
                ElseIf _Files(i).Contains("uteItem") Then
                    If File.Exists(FP & "\Items\" & _Files(i).Split("\")(_Files(i).Split("\").Length - 1)) Then
                        File.Delete(FP & "\Items\" & _Files(i).Split("\")(_Files(i).Split("\").Length - 1))
                    End If
                    File.Copy(_Files(i), FP & "\Items\" & _Files(i).Split("\")(_Files(i).Split("\").Length - 1))
                ElseIf _Files(i).Contains("\Images\") Then
                    If File.Exists(FP & "\Items\Images\" & _Files(i).Split("\")(_Files(i).Split("\").Length - 1)) Then
                        File.Delete(FP & "\Items\Images\" & _Files(i).Split("\")(_Files(i).Split("\").Length - 1))
                    End If
                    File.Copy(_Files(i), FP & "\Items\Images\" & _Files(i).Split("\")(_Files(i).Split("\").Length - 1))
                ElseIf _Files(i).Contains("PlayerPet_") Then
                    If File.Exists(FP & "\PlayerPets\" & _Files(i).Split("\")(_Files(i).Split("\").Length - 1)) Then
                        File.Delete(FP & "\PlayerPets\" & _Files(i).Split("\")(_Files(i).Split("\").Length - 1))
                    End If
                    File.Copy(_Files(i), FP & "\PlayerPets\" & _Files(i).Split("\")(_Files(i).Split("\").Length - 1))
                Else
                    If File.Exists(FP & "\Characters\" & _Files(i).Split("\")(_Files(i).Split("\").Length - 1)) Then
                        File.Delete(FP & "\Characters\" & _Files(i).Split("\")(_Files(i).Split("\").Length - 1))
                    End If
                    File.Copy(_Files(i), FP & "\Characters\" & _Files(i).Split("\")(_Files(i).Split("\").Length - 1))
                End If
            Next
            ' CompressFolder packs FP into the SFD file with relative paths and medium
            ' compression. A True result is reported with question6 as success, and False with
            ' error6.
            Dim CompressError = CompressFolder(FP, SFD.FileName, True, True, CompressionLevel.Medium, PathType.Relative, True, True)
            If CompressError Then
                MsgBox(question6.Split("|")(0), MsgBoxStyle.Information, question6.Split("|")(1))
            Else
                MsgBox(error6.Split("|")(0), MsgBoxStyle.Exclamation, error6.Split("|")(1))
            End If
            Catch ex As Exception
                MsgBox(error6.Split("|")(0), MsgBoxStyle.Exclamation, error6.Split("|")(1))
            Finally
                ' FP is still "" if the failure came before it was set. Directory.Exists("") is
                ' False, so nothing is deleted in that case.
                If Directory.Exists(FP) Then My.Computer.FileSystem.DeleteDirectory(FP, FileIO.DeleteDirectoryOption.DeleteAllContents)
                wait(True)
                Me.Enabled = True
            End Try
        End If
    End Sub
#End Region

#Region "Import"
    ''' <summary>
    ''' Opens the file dialog in the user's Documents folder and passes the chosen file to
    ''' importChar. Cancelling does nothing.
    ''' </summary>
    Private Sub ImportCharacterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportCharacterToolStripMenuItem.Click
        OFD2.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        If OFD2.ShowDialog = Windows.Forms.DialogResult.OK Then
            importChar(OFD2.FileName)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Asks for confirmation, naming the file. Only names containing ".utePack" are extracted, by a
    ''' substring test rather than an extension check. The relative paths stored in the archive put
    ''' the Characters, Items, Items\Images and PlayerPets files back under Application.StartupPath,
    ''' and updateRecentChar then refreshes the recent-character list.
    ''' </summary>
    Public Sub importChar(ByVal fn As String)
        If MsgBox(question20.Split("|")(0) & " " & IO.Path.GetFileName(fn) & "?", MsgBoxStyle.YesNo, question20.Split("|")(1)) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Unlike the export, there is no Try here, so the re-enabling at the end runs only if
        ' extraction and updateRecentChar return normally.
        wait(False)
        Me.Enabled = False
        If fn.Contains(".utePack") Then
            ExtractAllEntries(fn, Application.StartupPath, PathType.Relative, False, False)
            updateRecentChar()
            MsgBox(question18.Split("|")(0), MsgBoxStyle.Information, question18.Split("|")(1))
        Else
            MsgBox(error10.Split("|")(0), MsgBoxStyle.Exclamation, error10.Split("|")(1))
        End If
        wait(True)
        Me.Enabled = True
    End Sub

#Region "Base Stats Calc"
    ''' <summary>
    ''' Every edit of the strength box recomputes the damage total at once.
    ''' </summary>
    Private Sub str_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles str.TextChanged
        CalcTotalDI()
    End Sub
#End Region

#Region "Calculations"
    ''' <summary>
    ''' Computes the swing delay from weapon speed, test stamina and the SSI total. It counts in
    ''' quarter-second ticks: speed*4 minus one tick per 30 stamina, scaled by 100/(100+SSI),
    ''' floored, divided by 4 and floored at 1.25 s.
    ''' </summary>
    Sub calcSpeed()
        ' An empty speed box is filled with 1.25 and damage "1-4" before parsing, so the
        ' calculation never parses empty text.
        If txtweaponSpeed.Text = "" Then
            txtweaponSpeed.Text = 1.25
            txtweapondamage.Text = "1-4"
        End If
        Dim weaponsp As Single
        Dim swingsp As Single
        Dim di As Single
        Dim Stamina As Single
        weaponsp = BaseTools.Testo.LocalFix(txtweaponSpeed.Text)
        ' Stam.Text must convert with CDbl, or this line throws. IIf evaluates both branches
        ' before choosing.
        Stamina = IIf(StaminaTestbar.Value <> CDbl(Stam.Text), StaminaTestbar.Value, Stam.Text)
        di = 0
        ' The first row captioned SSI supplies the bonus. With no such row, di stays 0 and the
        ' scale factor is 1.
        For Each iItem As ListViewItem In PropertyTotal.Items
            If iItem.Text = SSI Then
                di = CSng(iItem.SubItems(1).Text)
                Exit For
            End If
        Next
        ' Example: speed 3.5 and stamina 60 give 14 - 2 = 12 ticks. With SSI 0 that is 12 / 4 = 3
        ' s.
        swingsp = (weaponsp * 4) - Math.Floor(Stamina / 30)
        Dim speedbonus As Single = 100.0 / (100 + di)
        ' Example: speed 2.5, stamina 120 and SSI 30 give 10 - 4 = 6 ticks, and 6 * 100/130 = 4.6,
        ' floored to 4. That is 1.0 s, which the check below raises to 1.25.
        SwingDelay.Text = (Math.Floor(swingsp * speedbonus) / 4)
        ' The label text is converted to a number for this comparison, so it must still be numeric
        ' here, before " s" is appended.
        If SwingDelay.Text < 1.25 Then
            SwingDelay.Text = 1.25
        End If
        SwingDelay.Text = SwingDelay.Text & " s"
    End Sub
#End Region
End Class
