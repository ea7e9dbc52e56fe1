' Loads saved characters into the main form and lists recent ones in a menu. At startup, the first
' command-line argument is routed by file extension: character files go to FileCall, other file
' types open the matching editor form, and anything else goes to command handlers. FileCall reads
' one element at a time from the character file into the controls while isloading is True. It then
' clears changed and runs the dependent recalculations. Recent-menu items keep a FileInfo in their
' Tag, and fileCaller hands that Tag to FileCall by passing an empty path.
Option Explicit On
Imports BaseTools

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Form size taken on load and then clamped to the screen's working area, so the window never
    ''' opens larger than the usable desktop.
    ''' </summary>
    Private wt, hg As Integer
    Public error10 As String
    ''' <summary>
    ''' Cleared after each successful character load.
    ''' </summary>
    Private petmod As Boolean

    ''' <summary>
    ''' Only the first command-line argument is inspected. When it names an existing file, the
    ''' extension match is case-sensitive, and a file with any other extension is ignored.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If My.Application.CommandLineArgs.Count > 0 Then
            If System.IO.File.Exists(My.Application.CommandLineArgs.Item(0)) Then
                If My.Application.CommandLineArgs.Item(0).EndsWith(".uteChar") Then
                    ' Character files load into this form itself, so the user is prompted about
                    ' unsaved edits exactly as for a menu load.
                    FileCall(Me, New EventArgs, My.Application.CommandLineArgs.Item(0))
                ElseIf My.Application.CommandLineArgs.Item(0).EndsWith(".utePack") Then
                    importChar(My.Application.CommandLineArgs.Item(0))
                ElseIf My.Application.CommandLineArgs.Item(0).EndsWith(".uteItem") Then
                    ' Each editor form opened here is kept in loadfile.
                    Dim UO_Template_Editor As New Item_Maker
                    UO_Template_Editor.Show()
                    UO_Template_Editor.FileCall(My.Application.CommandLineArgs.Item(0))
                    loadfile = UO_Template_Editor
                ElseIf My.Application.CommandLineArgs.Item(0).EndsWith(".uteSet") Then
                    Dim UO_Template_Editor As New Item_Set_Maker
                    UO_Template_Editor.Show()
                    UO_Template_Editor.FileCall(My.Application.CommandLineArgs.Item(0))
                    loadfile = UO_Template_Editor
                ElseIf My.Application.CommandLineArgs.Item(0).EndsWith(".utePet") Or My.Application.CommandLineArgs.Item(0).EndsWith(".uteBeast") Then
                    Dim UO_Template_Editor As New Bestiary
                    UO_Template_Editor.Show()
                    UO_Template_Editor.FileCall(My.Application.CommandLineArgs.Item(0))
                    loadfile = UO_Template_Editor
                End If
            ElseIf My.Application.CommandLineArgs.Item(0).ToLower = "equip" Then
                EquipItemCMD(My.Application.CommandLineArgs)
            Else
                ' A "lang..." argument that contains "=" and the "manualWriter" argument are both
                ' accepted here without any action in this method.
                If My.Application.CommandLineArgs.Item(0).ToLower.StartsWith("lang") And My.Application.CommandLineArgs.Item(0).ToLower.Split("=").Length > 1 Then
                    '---LANG SET---
                ElseIf My.Application.CommandLineArgs.Item(0) = "manualWriter" Then
                Else
                    CreateEUOItem(My.Application.CommandLineArgs)
                    ' This assigns the default form instance rather than a newly created one.
                    loadfile = Item_Maker
                End If
            End If
        End If
        ' Runs after any command-line load, so the form starts with no pending changes whether or
        ' not a file was opened.
        isloading = False
        changed = False
        wt = Me.Width : hg = Me.Height
        If hg > My.Computer.Screen.WorkingArea.Height Then hg = My.Computer.Screen.WorkingArea.Height
        If wt > My.Computer.Screen.WorkingArea.Width Then wt = My.Computer.Screen.WorkingArea.Width
        Me.Size = New Size(wt, hg)
    End Sub
    ''' <summary>
    ''' Click handler for the recent-character menu items. The empty path makes FileCall take the
    ''' file from sender.Tag.
    ''' </summary>
    Private Sub fileCaller(ByVal sender As Object, ByVal e As System.EventArgs)
        FileCall(sender, e, "") 'devo passare i due parametri obbligatori
    End Sub
    ''' <summary>
    ''' When flz is empty, sender must carry a FileInfo in its Tag, as set in updateRecentChar. Only
    ''' that file's Name is used, so the file is expected to be in the Characters folder under the
    ''' startup path.
    ''' </summary>
    Public Sub FileCall(ByVal sender As Object, ByVal e As System.EventArgs, Optional ByVal flz As String = "")
        ' Yes saves first and aborts the load if Save fails, Cancel aborts, and No discards the
        ' edits. question4 holds "message|title".
        If changed Then
            Dim ris As MsgBoxResult
            ris = MsgBox(question4.Split("|")(0), MsgBoxStyle.YesNoCancel, question4.Split("|")(1))
            If ris = MsgBoxResult.Yes Then
                If Not Save() Then Exit Sub
            ElseIf ris = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        Dim Finfo As System.IO.FileInfo = Nothing
        If flz = "" Then
            Finfo = sender.tag
            ' OFD.FileName holds the path being loaded for the rest of this method and is cleared
            ' at the end.
            OFD.FileName = Application.StartupPath & "\Characters\" & Finfo.Name
        Else
            OFD.FileName = flz
        End If
        wait(False)
        isloading = True
        ' Controls are reset before any field is read, so elements missing from the file leave the
        ' cleared values in place.
        clear()
        Dim filo As String = OFD.FileName
        If filo.Contains(".uteChar") Then
            Dim inf As New System.IO.FileInfo(filo)
            inf.LastAccessTime = Date.Now
            SHAddToRecentDocs(SHARD_PATH(), filo)
            ' This keeps the last path segment (either separator) up to ".uteChar".
            ' "...\Characters\Bob_Shard.uteChar" gives "Bob_Shard", so the name is "Bob" and the
            ' shard is "Shard".
            filo = filo.Split("\"c, "/"c)(filo.Split("\"c, "/"c).Length - 1)
            filo = filo.Substring(0, filo.IndexOf(".uteChar"))
            ' With an ".xml" path, the name is the second underscore segment and the shard the
            ' optional third. Otherwise, the first segment is the name and the second the shard.
            ' For "Bob_Big_Shard", only "Big" becomes the shard.
            If OFD.FileName.EndsWith(".xml") Then
                CharName.Text = filo.Split("_")(1)
                If filo.Split("_").Length > 2 Then ShardList.Text = filo.Split("_")(2)
            Else
                If filo.Contains("_") Then
                    CharName.Text = filo.Split("_")(0)
                    If filo.Split("_").Length > 0 Then ShardList.Text = filo.Split("_")(1)
                Else
                    CharName.Text = filo
                End If
            End If
            Dim RaceC As String = ""
            Dim tmp As String = 0
            Dim radio As New RadioButton
            ' The stored race may be either a radio button's caption or its control name. A
            ' caption is mapped to the name, and the control with that name is then checked.
            Dim raz As String = XMLOP.ReadElement(OFD.FileName, "Race")
            If raz.Trim <> "" Then
                If human.Text = raz Then
                    raz = human.Name
                ElseIf elf.Text = raz Then
                    raz = elf.Name
                ElseIf gargoyle.Text = raz Then
                    raz = gargoyle.Name
                End If
                radio = New RadioButton
                If Me.Controls.Find(raz, True).Length >= 1 Then
                    radio = Me.Controls.Find(raz, True)(0)
                    radio.Checked = True
                End If
            End If
            ' The avatar path is stored relative to the Characters folder. A missing image file is
            ' skipped silently.
            Dim iI As String = Application.StartupPath & "\Characters\" & XMLOP.ReadElement(OFD.FileName, "Avatar")
            If System.IO.File.Exists(iI) Then
                Me.avatar.Image = LoadImage(iI)
                Me.imageFile.Text = iI
            End If
            str.Tag = XMLOP.ReadElement(OFD.FileName, "Strength")
            dex.Tag = XMLOP.ReadElement(OFD.FileName, "Dexterity")
            int.Tag = XMLOP.ReadElement(OFD.FileName, "Intelligence")
            ' Stats are kept in the Tags, and any value below 10 or empty becomes 10. For example,
            ' "" gives 10, "7.5" gives 10, and "45" gives 45.
            If str.Tag.trim = "" Then str.Tag = 10 Else str.Tag = CDbl(str.Tag)
            If dex.Tag.trim = "" Then dex.Tag = 10 Else dex.Tag = CDbl(dex.Tag)
            If int.Tag.trim = "" Then int.Tag = 10 Else int.Tag = CDbl(int.Tag)
            If str.Tag < 10 Then str.Tag = 10
            If dex.Tag < 10 Then dex.Tag = 10
            If int.Tag < 10 Then int.Tag = 10
            ' The caps are chosen by matching item text. An unknown value makes IndexOf return -1,
            ' which clears the selection.
            StatCap.SelectedIndex = StatCap.Items.IndexOf(XMLOP.ReadElement(OFD.FileName, "StatCap"))
            Skillcap.SelectedIndex = Skillcap.Items.IndexOf(XMLOP.ReadElement(OFD.FileName, "SkillCap"))
            sommaStat()
            ' The skill names must be loaded first, because they drive both loops below.
            LoadSkillList()
            For i As Integer = 0 To SkillList.Items.Count - 1
                Try
                    ' Element names are skill names with spaces turned into underscores, such as
                    ' "Animal Taming" becoming "Animal_Taming". The value has the form
                    ' "value|locked".
                    tmp = XMLOP.ReadElement(OFD.FileName, SkillList.Items.Item(i).ToString.Replace(" ", "_"))
                    If tmp = "" Then Continue For
                    If tmp.Split("|").Length > 0 Then
                        Dim val As Double, locked As Integer
                        ' For "85.5|1", the row gets the subitems 85.5, "0", 1 and "0". A value
                        ' without "|", or one that is not numeric, throws and is swallowed, so
                        ' that skill is skipped.
                        val = tmp.Split("|")(0)
                        locked = tmp.Split("|")(1)
                        Dim newItemE As New ListViewItem(SkillList.Items.Item(i).ToString)
                        newItemE.SubItems.Add(val)
                        newItemE.SubItems.Add("0")
                        newItemE.SubItems.Add(locked)
                        newItemE.SubItems.Add("0")
                        newItemE.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
                        SkillListView.Items.Add(newItemE)
                    End If
                Catch ex As Exception
                End Try
            Next
            For i As Integer = 0 To SkillList.Items.Count - 1
                Try
                    ' Soulstone entries use the same "value|locked" format under a "ST_" prefix,
                    ' and they are shown as "Name (value)".
                    tmp = XMLOP.ReadElement(OFD.FileName, "ST_" & SkillList.Items.Item(i).ToString.Replace(" ", "_"))
                    If tmp = "" Then Continue For
                    If tmp.Split("|").Length > 0 Then
                        Dim val As Double, locked As Integer
                        val = tmp.Split("|")(0)
                        locked = tmp.Split("|")(1)
                        Dim newItemE As New ListViewItem(SkillList.Items.Item(i).ToString & " (" & val & ")")
                        newItemE.SubItems.Add(SkillList.Items.Item(i).ToString)
                        newItemE.SubItems.Add(val)
                        newItemE.SubItems.Add("0")
                        newItemE.SubItems.Add(locked)
                        Dim tmplis As Integer = 0
                        If SoulstoneView.Items.Count > 0 Then
                            ' Image indexes cycle 0, 1, 2 based on the last row. For example, a
                            ' last index of 2 gives 3, which wraps to 0. A last index below -1
                            ' also falls back to 0.
                            tmplis = SoulstoneView.Items(SoulstoneView.Items.Count - 1).ImageIndex + 1
                        End If
                        If tmplis > 2 Then
                            tmplis = 0
                        ElseIf tmplis < 0 Then
                            tmplis = 0
                        End If
                        newItemE.ImageIndex = tmplis
                        newItemE.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
                        SoulstoneView.Items.Add(newItemE)
                    End If
                Catch ex As Exception
                End Try
            Next
            LoadItem(HeadItem, XMLOP.ReadElement(OFD.FileName, "Head"), False)
            LoadItem(EarsItem, XMLOP.ReadElement(OFD.FileName, "Ears"), False)
            LoadItem(NeckItem, XMLOP.ReadElement(OFD.FileName, "Neck"), False)
            LoadItem(TalismanItem, XMLOP.ReadElement(OFD.FileName, "Talisman"), False)
            LoadItem(ShirtItem, XMLOP.ReadElement(OFD.FileName, "Shirt"), False)
            LoadItem(SashItem, XMLOP.ReadElement(OFD.FileName, "Sash"), False)
            LoadItem(ArmorItem, XMLOP.ReadElement(OFD.FileName, "Armor"), False)
            LoadItem(RobeItem, XMLOP.ReadElement(OFD.FileName, "Robe"), False)
            LoadItem(CloakItem, XMLOP.ReadElement(OFD.FileName, "Cloak"), False)
            LoadItem(BeltItem, XMLOP.ReadElement(OFD.FileName, "Belt"), False)
            LoadItem(ArmsItem, XMLOP.ReadElement(OFD.FileName, "Arms"), False)
            LoadItem(GlovesItem, XMLOP.ReadElement(OFD.FileName, "Gloves"), False)
            LoadItem(RingItem, XMLOP.ReadElement(OFD.FileName, "Ring"), False)
            LoadItem(BraceletItem, XMLOP.ReadElement(OFD.FileName, "Bracelet"), False)
            LoadItem(PantsItem, XMLOP.ReadElement(OFD.FileName, "Pants"), False)
            LoadItem(SkirtItem, XMLOP.ReadElement(OFD.FileName, "Skirt"), False)
            LoadItem(ShoesItem, XMLOP.ReadElement(OFD.FileName, "Shoes"), False)
            LoadItem(WeaponItem, XMLOP.ReadElement(OFD.FileName, "Weapon"), False)
            LoadItem(ShieldItem, XMLOP.ReadElement(OFD.FileName, "Shield"), False)

            ' An empty element means unchecked. Any other value must convert to Boolean, such as
            ' "True" or "False". IIf evaluates both branches, so each element is read twice.
            Protection.Checked = IIf(XMLOP.ReadElement(OFD.FileName, "Protection").Trim = "", False, XMLOP.ReadElement(OFD.FileName, "Protection"))
            ReactiveArmor.Checked = IIf(XMLOP.ReadElement(OFD.FileName, "ReactiveArmor").Trim = "", False, XMLOP.ReadElement(OFD.FileName, "ReactiveArmor"))
            MagicReflection.Checked = IIf(XMLOP.ReadElement(OFD.FileName, "MagicReflection").Trim = "", False, XMLOP.ReadElement(OFD.FileName, "MagicReflection"))
            WraithForm.Checked = IIf(XMLOP.ReadElement(OFD.FileName, "WraithForm").Trim = "", False, XMLOP.ReadElement(OFD.FileName, "WraithForm"))
            LichForm.Checked = IIf(XMLOP.ReadElement(OFD.FileName, "LichForm").Trim = "", False, XMLOP.ReadElement(OFD.FileName, "LichForm"))
            VampiricEmbrace.Checked = IIf(XMLOP.ReadElement(OFD.FileName, "VampiricEmbrace").Trim = "", False, XMLOP.ReadElement(OFD.FileName, "VampiricEmbrace"))
            HorrificBeast.Checked = IIf(XMLOP.ReadElement(OFD.FileName, "HorrificBeast").Trim = "", False, XMLOP.ReadElement(OFD.FileName, "HorrificBeast"))

            DivineFury.Checked = IIf(XMLOP.ReadElement(OFD.FileName, "DivineFury").Trim = "", False, XMLOP.ReadElement(OFD.FileName, "DivineFury"))
            StoneForm.Checked = IIf(XMLOP.ReadElement(OFD.FileName, "StoneForm").Trim = "", False, XMLOP.ReadElement(OFD.FileName, "StoneForm"))

            Dim bottone As Button
            Dim tmpf As String
            Dim pathz As String
            For i As Integer = 1 To 16
                ' Exactly 16 slot buttons named SLOTtext plus a number must exist, because
                ' Find(...)(0) is used without checking the result.
                bottone = Me.Controls.Find(SLOTtext & i, True)(0)
                tmpf = XMLOP.ReadElement(OFD.FileName, "Slot" & i)
                pathz = Application.StartupPath & "\PlayerPets\"
                ' Only the file name part of the stored path is kept, and it is looked up again in
                ' the PlayerPets folder.
                If tmpf.Contains("\") Then tmpf = tmpf.Split("\")(tmpf.Split("\").Length - 1)
                ' An empty element turns pathz into the folder path itself. File.Exists returns
                ' False for that, so the slot gets the placeholder text.
                If Not System.IO.File.Exists(pathz & tmpf) Then
                    bottone.Text = "<" & SLOTtext & i & ">"
                ElseIf tmpf.Contains("PlayerPet") Then
                    bottone.Tag = tmpf
                    ' For a file such as "PlayerPet_Wolf.xml", the button shows "Wolf", and the
                    ' Tag keeps the full file name.
                    bottone.Text = tmpf.Replace("PlayerPet_", "").Replace(".xml", "")
                    bottone.Text = bottone.Text.Split("\")(bottone.Text.Split("\").Length - 1)
                Else
                    bottone.Text = "<" & SLOTtext & i & ">"
                End If
            Next
            Notepad.Rtf = XMLOP.ReadElement(OFD.FileName, "Notes")
            Call sommatutto(-1, -1, "0", False, -1)
            petmod = False
            ' Resetting this here means that whatever flags the control updates above raised, a
            ' freshly loaded character does not trigger the save prompt on the next load.
            changed = False
            isloading = False
            wait(True)
            Me.Enabled = True
        Else
            ' error10 holds "message|title". This exit
            ' skips the recalculations below.
            MsgBox(error10.Split("|")(0), MsgBoxStyle.Exclamation, error10.Split("|")(1))
            isloading = False
            wait(True)
            Me.Enabled = True
            Exit Sub
        End If
        isloading = False
        ' Clearing the path keeps the next FileCall from reusing it.
        OFD.FileName = ""
        ' These recalculations run only after a successful character load. They depend on the
        ' items, skills and checkboxes set above.
        UpdateVisibleMods()
        checkSet()
        CalcTotalDI()
        CalcFireHorn()
        CalcTotalSDI()
        calcMR()
        calcHitChance()
        CalcParry()
        calcHealVet()
        calcSpeed()
        LockImport = True
    End Sub
    ''' <summary>
    ''' Rebuilds the recent-characters submenu from the .uteChar files in the Characters folder. The
    ''' submenu is disabled when that folder is missing or empty.
    ''' </summary>
    Public Sub updateRecentChar()
        LoadRecentCharacterToolStripMenuItem.DropDownItems.Clear()
        Dim myDir As New System.IO.DirectoryInfo(Application.StartupPath & "\Characters\")
        If Not myDir.Exists Then LoadRecentCharacterToolStripMenuItem.Enabled = False : Exit Sub
        Dim infos As System.IO.FileInfo() = myDir.GetFiles("*.uteChar")
        If infos.Length > 0 Then
            LoadRecentCharacterToolStripMenuItem.Enabled = True
        Else
            LoadRecentCharacterToolStripMenuItem.Enabled = False
            Exit Sub
        End If
        ' The order of the files comes from clsCompareFileInfo, and only the first ten are listed.
        Array.Sort(infos, New clsCompareFileInfo)
        For i As Integer = 0 To infos.Length - 1
            If i > 9 Then Exit For
            Dim item As ToolStripItem
            Dim itemName As String
            If infos(i).Name.EndsWith(".xml") Then
                itemName = infos(i).Name.Replace(".uteChar", "")
                item = LoadRecentCharacterToolStripMenuItem.DropDownItems.Add(Trim(itemName.Split("_")(1)))
                If itemName.Split("_").Length > 2 Then item.Text &= " (" & Trim(itemName.Split("_")(2)) & ")"
            Else
                ' Labels follow the same underscore rule as FileCall. For example,
                ' "Bob_Shard.uteChar" becomes "Bob (Shard)", and "Bob.uteChar" becomes "Bob".
                itemName = infos(i).Name.Replace(".uteChar", "")
                If itemName.Split("_").Length > 1 Then
                    item = LoadRecentCharacterToolStripMenuItem.DropDownItems.Add(Trim(itemName.Split("_")(0)))
                    item.Text &= " (" & Trim(itemName.Split("_")(1)) & ")"
                Else
                    item = LoadRecentCharacterToolStripMenuItem.DropDownItems.Add(Trim(itemName))
                End If
            End If
            ' The FileInfo in the Tag is what FileCall reads when this item is clicked through
            ' fileCaller.
            item.Tag = infos(i)
            item.Name = "File" & i
            AddHandler item.Click, AddressOf fileCaller
        Next
    End Sub
End Class
