' Prepares the main form at start-up and turns pasted item text into an item entry. PreLoad reads
' the version and language, finds an install folder in the registry, runs the loaders, renames
' older .xml data files to their current extensions, and fills combos and a tools menu from
' folders beside the executable. CreateUOAItem splits item text delimited by "|" or "$", picks an
' equipment layer by keyword and lists each segment that starts with a known mod name. stableCalc
' turns three skill values from SkillListView into a slot count and shows that many slot controls.
' The form events check for unsaved work on close and enable import from the log file when it
' exists.
Imports System.IO
Imports System.Math
Imports Microsoft.VisualBasic.FileIO
Imports Zennodex.IO

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Created empty in PreLoad, before the loaders run.
    ''' </summary>
    Private PetFilesBuffer As List(Of String)
    ''' <summary>
    ''' Read once in PreLoad to set whether SaveCaps is visible.
    ''' </summary>
    Private CapsEditing As Boolean
    ''' <summary>
    ''' Holds the executable's FileVersion; it goes in the title bar unless hideversion is set.
    ''' </summary>
    Public version As String
    ''' <summary>
    ''' Holds the two-letter ISO code of the installed UI culture, forced to "en" by the
    ''' manualWriter argument.
    ''' </summary>
    Public systemLanguage As String
    Public DebugMode As Boolean
    ''' <summary>
    ''' When set, every activation of this form brings it back to the front.
    ''' </summary>
    Public loadfile As Form
    Private hideversion As Boolean
    ''' <summary>
    ''' Set on the first activation and never cleared in this file.
    ''' </summary>
    Private dimenDone As Boolean
    ''' <summary>
    ''' True only while PreLoad runs.
    ''' </summary>
    Private isloading As Boolean
    Public langLayers As List(Of String)
    ''' <summary>
    ''' SLOTtext is the name prefix of the controls Slot1 to Slot16 that stableCalc finds;
    ''' animaltaming and animallore must equal SkillListView row text exactly to be counted.
    ''' </summary>
    Public None As String, SLOTtext As String = "Slot", animaltaming, animallore As String
    Private veterinary As String
    ''' <summary>
    ''' TwoHanded replaces "two-handed" in pasted text before keyword matching.
    ''' </summary>
    Public yes, TwoHanded As String
    ''' <summary>
    ''' Prefix put before the slot number in the StableSlots label.
    ''' </summary>
    Private stable As String
    ''' <summary>
    ''' Holds "prompt|caption"; FormClosing splits it on "|".
    ''' </summary>
    Public question4 As String
    ''' <summary>
    ''' "$" counts as "|". Example: "Plate Helm|Physical Resist 5%$Strength Bonus 3" becomes name
    ''' "plate helm", layer Head, and rows for the two properties whose names are in Mods.
    ''' </summary>
    Sub CreateUOAItem(ByVal param As String, Optional ByVal autosave As Boolean = False)
        Dim paramo = param.Replace("$", "|")
        Dim params As String()

        Dim i, c, d, e As Integer
        Dim it, itx As ListViewItem
        ' With autosave a new Item_Maker is used, so the editor the user has open is left alone.
        Dim p As Item_Maker = If(autosave, New Item_Maker, Item_Maker)
        If Not autosave Then
            If p.Visible Then
                ' checkSaved returns False when the open editor holds changes the user won't drop,
                ' and then nothing is replaced.
                If Not p.checkSaved() Then Exit Sub
            Else
                p.Show()
            End If
            If ItemBox.Visible Then ItemBox.Hide()
        ElseIf p.LangLayersList.Items.Count <= 0 Then
            p.LangLayersList.Items.Clear()
            For i = 0 To langLayers.Count - 1
                p.LangLayersList.Items.Add(langLayers(i).ToString())
            Next
        End If
        ' Lowercasing lets the keywords match any case; the item name is taken after this step and
        ' so is stored in lowercase.
        paramo = paramo.ToLower()
        ' Drops the unit from weights such as "weight 5 stones", leaving "weight 5".
        paramo = paramo.Replace(" stones", "")
        paramo = paramo.Replace("two-handed", TwoHanded)
        params = paramo.Split("|"c)
        p.ItemName.Text = params(0)
        ' The whole text, property segments included, is tested, and the first branch that matches
        ' wins. "hooded" is kept out of Head so "hooded robe" reaches Robe, and "hat|" needs "hat"
        ' to end a segment.
        If paramo.Contains("helm") Or paramo.Contains("hat|") Or paramo.Contains("skullcap") Or paramo.Contains("mask") _
            Or paramo.Contains(" cap") Or paramo.Contains("jingasa") Or paramo.Contains("glasses") Or paramo.Contains("kasa") Or (paramo.Contains("hood") And Not paramo.Contains("hooded")) Then
            p.Layers.SelectedIndex = p.Layers.Items.IndexOf("Head")
        ElseIf paramo.Contains("gorget") Or paramo.Contains("collar") Or paramo.Contains("necklace") Or paramo.Contains("pendant") Then
            p.Layers.SelectedIndex = p.Layers.Items.IndexOf("Neck")
        ElseIf paramo.Contains("gloves") Or paramo.Contains("gauntlets") Or paramo.Contains("mitts") Then
            p.Layers.SelectedIndex = p.Layers.Items.IndexOf("Gloves")
        ElseIf paramo.Contains("tunic") Or paramo.Contains("chest") Or paramo.Contains("jacket") Or paramo.Contains(" do|") Or paramo.Contains("bustier") _
            Or paramo.Contains("leather armor") Or paramo.Contains("studded armor") Then
            p.Layers.SelectedIndex = p.Layers.Items.IndexOf("Armor")
        ElseIf paramo.Contains("arms") Or paramo.Contains("pauldron") Or paramo.Contains("sleeves") Or paramo.Contains("hiro sode") Then
            p.Layers.SelectedIndex = p.Layers.Items.IndexOf("Arms")
        ElseIf paramo.Contains("leggings") Or paramo.Contains("haidate") Or paramo.Contains("suneate") Or paramo.Contains("legs") Or paramo.Contains("tonlet") _
            Or paramo.Contains("pants") Or paramo.Contains("shorts") Then
            p.Layers.SelectedIndex = p.Layers.Items.IndexOf("Pants")
        ElseIf paramo.Contains("skirt") Or paramo.Contains("kilt") Then
            p.Layers.SelectedIndex = p.Layers.Items.IndexOf("Skirt")
        ElseIf paramo.Contains("weapon") Or paramo.Contains("spellbook") Then
            p.Layers.SelectedIndex = p.Layers.Items.IndexOf("Weapon")
        ElseIf paramo.Contains("shield") Then
            p.Layers.SelectedIndex = p.Layers.Items.IndexOf("Shield")
        ElseIf paramo.Contains("talisman") Then
            p.Layers.SelectedIndex = p.Layers.Items.IndexOf("Talisman")
        ElseIf paramo.Contains("cincture") Or paramo.Contains("apron") Then
            p.Layers.SelectedIndex = p.Layers.Items.IndexOf("Belt")
        ElseIf paramo.Contains("sash") Then
            p.Layers.SelectedIndex = p.Layers.Items.IndexOf("Sash")
        ElseIf paramo.Contains("robe") Or paramo.Contains("hooded") Then
            p.Layers.SelectedIndex = p.Layers.Items.IndexOf("Robe")
        ElseIf paramo.Contains("quiver") Or paramo.Contains("cloak") Then
            p.Layers.SelectedIndex = p.Layers.Items.IndexOf("Cloak")
        ElseIf paramo.Contains("ring") Then
            p.Layers.SelectedIndex = p.Layers.Items.IndexOf("Ring")
        ElseIf paramo.Contains("bracelet") Then
            p.Layers.SelectedIndex = p.Layers.Items.IndexOf("Bracelet")
        ElseIf paramo.Contains("earrings") Then
            p.Layers.SelectedIndex = p.Layers.Items.IndexOf("Ears")
        ElseIf paramo.Contains("boot") Or paramo.Contains("shoes") Or paramo.Contains("tabi") Or paramo.Contains("pads") Then
            p.Layers.SelectedIndex = p.Layers.Items.IndexOf("Shoes")
        Else
            ' No keyword matched, so the first layer is used.
            p.Layers.SelectedIndex = 0
        End If

        p.PropertyList.Items.Clear()
        ' Segment 0 is the name, so properties start at 1. Each segment takes the first Mods entry
        ' that prefixes it, so the order of Mods decides between names where one is a prefix of
        ' another.
        For c = 1 To params.Length - 1
            d = -1
            For e = 0 To Mods.Count - 1
                params(c) = Trim(params(c))
                ' Empty Mods entries are skipped, since every string starts with "".
                If Trim(params(c)).StartsWith(Mods(e).ToLower()) And Mods(e) <> "" Then
                    d = e
                    Exit For
                End If
            Next
            ' Segments that start with no mod name add no row.
            If d <> -1 Then
                If d < 0 Then
                    params(c) = ""
                Else
                    ' Props named in the no-value list get a row with empty value columns. Spaces
                    ' in the mod name become underscores for that lookup.
                    If Not CheckIsNoValueProps(Mods(d).Replace(" ", "_")) Then
                        it = p.PropertyList.Items.Add(Mods(d))
                        ' Strips "%", ":" and the mod name, so "physical resist 5%" with mod
                        ' "Physical Resist" leaves "5".
                        params(c) = params(c).Replace("%", "")
                        params(c) = params(c).Replace(":", "")
                        params(c) = params(c).Replace(Mods(d).ToLower(), "")
                        params(c) = params(c).Trim()
                        ' The value goes in the second column and the third column stays empty.
                        it.SubItems.Add(params(c))
                        it.SubItems.Add("")
                        it.ForeColor = ColorizeItem(params(c))
                        it.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
                    Else
                        itx = p.PropertyList.Items.Add(Mods(d))
                        itx.SubItems.Add("")
                        itx.SubItems.Add("")
                        itx.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
                    End If
                End If
            End If
        Next

        ' Weight is recomputed from the rebuilt list. Only an autosave call saves at once.
        p.calcWeight()
        If autosave Then p.Save(True)
    End Sub

    ''' <summary>
    ''' Column 4 of each matching SkillListView row gives the skill value, rounded to an integer. A
    ''' base from the sum of the three skills, one slot per 100/110/120 threshold reached in each
    ''' skill, and 2 more give the count. Example: taming 120, lore 110, vet 90 sum to 320, so base
    ''' 5; taming adds 3 and lore adds 2, giving 10, plus 2 is 12. The range runs from 4 to 16.
    ''' </summary>
    Private Sub stableCalc()
        Dim x, fc, al, vt, sum, sl As Integer
        For x = 0 To SkillListView.Items.Count - 1
            If SkillListView.Items(x).Text = animaltaming Then fc = CInt(CDbl(SkillListView.Items(x).SubItems(4).Text))
            If SkillListView.Items(x).Text = animallore Then al = CInt(CDbl(SkillListView.Items(x).SubItems(4).Text))
            If SkillListView.Items(x).Text = veterinary Then vt = CInt(CDbl(SkillListView.Items(x).SubItems(4).Text))
        Next
        sum = vt + fc + al
        ' Bases: under 160 is 2, under 200 is 3, under 240 is 4, else 5.
        If sum < 160 Then
            sl = 2
        ElseIf sum < 200 Then
            sl = 3
        ElseIf sum < 240 Then
            sl = 4
        ElseIf sum >= 240 Then
            sl = 5
        End If
        If fc >= 100 Then sl += 1
        If fc >= 110 Then sl += 1
        If fc >= 120 Then sl += 1
        If al >= 100 Then sl += 1
        If al >= 110 Then sl += 1
        If al >= 120 Then sl += 1
        If vt >= 100 Then sl += 1
        If vt >= 110 Then sl += 1
        If vt >= 120 Then sl += 1
        sl += 2
        StableSlots.Text = stable & sl
        ' Tag keeps the count as a number, while Text adds the label prefix.
        StableSlots.Tag = sl
        ' Slot1 to Slot16 must all exist, since Find(...)(0) fails on an empty result. The first
        ' sl are shown and the rest hidden.
        For x = 1 To 16
            If x > sl Then
                Controls.Find(SLOTtext & x, True)(0).Visible = False
            Else
                Controls.Find(SLOTtext & x, True)(0).Visible = True
            End If
        Next
    End Sub

    ''' <summary>
    ''' The Enhanced Client's Logs\Data.log under the install folder the registry gives.
    ''' </summary>
    Private Function WoWindow() As String
        WoWindow = ""
        Dim ToInstallDir As String = ""
        ' Pointer size times 8 gives 32 or 64 for the running process. A 64-bit process reads the
        ' Wow6432Node view, where 32-bit installers write their keys.
        Dim regVersion As Integer = Runtime.InteropServices.Marshal.SizeOf(GetType(IntPtr)) * 8
        Try

            If regVersion = 32 Then
                Dim UOpath As Microsoft.Win32.RegistryKey
                UOpath = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Electronic Arts\EA Games\Ultima Online Stygian Abyss")
                ' Falls back to a second key when the first is missing.
                If UOpath Is Nothing Then UOpath = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Electronic Arts\EA Games\Ultima Online Enhanced")
                Try
                    ' Any exception from a missing key or value reaches the outer Catch, leaving
                    ' the result "", so File.Exists on it is False.
                    ToInstallDir = UOpath.GetValue("InstallDir").ToString()
                Finally
                    ' The key is closed whether or not reading the value failed.
                    If UOpath IsNot Nothing Then UOpath.Close()
                End Try
                WoWindow = IO.Path.Combine(ToInstallDir, "Logs") & "\Data.log"
            ElseIf regVersion = 64 Then
                Dim keyPath As Microsoft.Win32.RegistryKey
                keyPath = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Electronic Arts\EA Games\Ultima Online Stygian Abyss")
                If keyPath Is Nothing Then keyPath = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Electronic Arts\EA Games\Ultima Online Enhanced")
                Try
                    ToInstallDir = keyPath.GetValue("InstallDir").ToString()
                Finally
                    If keyPath IsNot Nothing Then keyPath.Close()
                End Try
                WoWindow = IO.Path.Combine(ToInstallDir, "Logs") & "\Data.log"
            End If
        Catch ex As Exception

        End Try
    End Function

    Private Sub MainFrm_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Each activation checks the log file again. ECImport is only updated while UOAImport is
        ' enabled.
        If UOAImport.Enabled Then ECImport.Enabled = File.Exists(WoWindow)
        If Not IsNothing(loadfile) Then loadfile.Activate() : loadfile.BringToFront()
        If Not dimenDone Then dimenDone = True
    End Sub
    Private Sub MainFrm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Yes saves and cancels the close if Save fails. Cancel stops the close, and No closes
        ' without saving.
        If changed Then
            Dim Q As MsgBoxResult = MsgBox(question4.Split("|"c)(0), MsgBoxStyle.YesNoCancel, question4.Split("|"c)(1))
            If Q = MsgBoxResult.Yes Then
                If Not Save() Then e.Cancel = True
            ElseIf Q = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
        ' Every editor is asked even after one has cancelled, so each can raise its own prompt.
        ' Any False keeps the form open.
        If Not Item_Maker.checkSaved() Then e.Cancel = True
        If Not Item_Set_Maker.checkSaved() Then e.Cancel = True
        If Not Pet_Maker.checkSaved() Then e.Cancel = True
        If Not Skill_Training.checkSaved() Then e.Cancel = True
        If Not Bestiary.checkSaved() Then e.Cancel = True
        If Not Champions.checkSaved() Then e.Cancel = True
        If Not PeerlessKey.checkSaved() Then e.Cancel = True
        clearPetBuffer()
    End Sub

    Private Sub MainFrm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Opens Manual.pdf from the executable's folder.
        BaseTools.FileOP.ShellDocument(Application.StartupPath & "\Manual.pdf")
    End Sub

    ' Mono raises no HelpRequested for F1: the form takes the key before its controls do.
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' F1 calls the help handler directly. Returning True keeps the key from going further.
        If keyData = Keys.F1 Then MainFrm_HelpRequested(Me, Nothing) : Return True
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    ''' <summary>
    ''' Fills FileList with every .uteBeast and then every .utePet file, each with its full path in
    ''' Tag. CreatureList gets only files whose Bardable element is "yes". wait(False) and
    ''' wait(True) bracket the work.
    ''' </summary>
    Private Sub loadCreatureList()
        wait(False)
        FileList.Items.Clear()
        CreatureList.Items.Clear()
        Dim Folder As String = IO.Path.Combine(Application.StartupPath, "Bestiary")
        Dim CreatureFiles As String() = Directory.GetFiles(Folder, "*.uteBeast")
        Dim x As Integer
        For x = 0 To CreatureFiles.Length - 1
            Dim Bardable As String = BaseTools.XMLOP.ReadElement(CreatureFiles(x), "Bardable")
            Dim Path As String = CreatureFiles(x)
            CreatureFiles(x) = IO.Path.GetFileName(CreatureFiles(x))
            ' Keeps the text before the first dot, so "Frost Troll.uteBeast" is listed as "Frost
            ' Troll".
            CreatureFiles(x) = CreatureFiles(x).Split("."c)(0)
            FileList.Items.Add(BaseTools.Testo.ProperCase(CreatureFiles(x), True)).Tag = Path
            If Bardable = "yes" Then CreatureList.Items.Add(BaseTools.Testo.ProperCase(CreatureFiles(x), True))
        Next
        Folder = IO.Path.Combine(Application.StartupPath, "Pets")
        CreatureFiles = Directory.GetFiles(Folder, "*.utePet")
        For x = 0 To CreatureFiles.Length - 1
            Dim Bardable As String = BaseTools.XMLOP.ReadElement(CreatureFiles(x), "Bardable")
            Dim Path As String = CreatureFiles(x)
            CreatureFiles(x) = IO.Path.GetFileName(CreatureFiles(x))
            CreatureFiles(x) = CreatureFiles(x).Split("."c)(0)
            FileList.Items.Add(BaseTools.Testo.ProperCase(CreatureFiles(x), True)).Tag = Path
            If Bardable = "yes" Then CreatureList.Items.Add(BaseTools.Testo.ProperCase(CreatureFiles(x), True))
        Next
        ' Only CreatureList is sorted; FileList keeps folder order, bestiary files first.
        CreatureList.Sorted = True
        FileList.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
        wait(True)
    End Sub
    Sub PreLoad()
        ' Lets pending window messages run before loading starts.
        Application.DoEvents()
        isloading = True
        Dim Vers As System.Diagnostics.FileVersionInfo = System.Diagnostics.FileVersionInfo.GetVersionInfo(Application.ExecutablePath)
        version = Vers.FileVersion
        languageVersion = Vers.FileMajorPart & "." & Vers.FileMinorPart
        systemLanguage = My.Computer.Info.InstalledUICulture.TwoLetterISOLanguageName
        If My.Application.CommandLineArgs.Count > 0 Then
            ' A first argument like "lang=xx" hands all arguments to ForceLanguage.
            If My.Application.CommandLineArgs(0).ToLower.StartsWith("lang") And My.Application.CommandLineArgs(0).ToLower.Split("="c).Length > 1 Then ForceLanguage(My.Application.CommandLineArgs)
            If My.Application.CommandLineArgs(0) = "manualWriter" Then
                systemLanguage = "en"
                hideversion = True
            End If
        End If
        If hideversion Then
            Me.Text = "UO Template Editor"
        Else
            Me.Text = "UO Template Editor (" & version & ")"
        End If

        wait(False)
        Dim ECVersion As String
        ' Same registry lookup as WoWindow, but without closing the key. ECVersion holds the
        ' install folder.
        Dim regVersion As Integer = Runtime.InteropServices.Marshal.SizeOf(GetType(IntPtr)) * 8
        ECVersion = ""
        Try

            If regVersion = 32 Then
                Dim UOpath As Microsoft.Win32.RegistryKey
                UOpath = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Electronic Arts\EA Games\Ultima Online Stygian Abyss")
                If UOpath Is Nothing Then UOpath = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Electronic Arts\EA Games\Ultima Online Enhanced")
                ECVersion = UOpath.GetValue("InstallDir").ToString()
            ElseIf regVersion = 64 Then
                Dim keyPath As Microsoft.Win32.RegistryKey
                keyPath = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Electronic Arts\EA Games\Ultima Online Stygian Abyss")
                If keyPath Is Nothing Then keyPath = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Electronic Arts\EA Games\Ultima Online Enhanced")
                ECVersion = keyPath.GetValue("InstallDir").ToString()

            End If
        Catch ex As Exception

        End Try
        ' ECInstalled is only set when the folder exists; a failed lookup leaves ECVersion "".
        If IO.Directory.Exists(ECVersion) Then ECInstalled = True

        ' The loaders run before applyLanguage, and loadCreatureList and clear follow.
        LockImport = False
        PetFilesBuffer = New List(Of String)
        LoadSkills()
        LoadShards()
        LoadPetAttributes()
        LoadSopSkills()
        LoadMods()
        LoadNoSumProps()
        LoadNoValueProps()
        applyLanguage(Nothing)
        loadCreatureList()
        clear()
        AlreadyApplied.Visible = False
        SelectOne.Visible = True
        SaveCaps.Visible = CapsEditing
        Dim loadp As New IO.DirectoryInfo(Application.StartupPath & "\Characters\")
        Dim myfiles As FileInfo()
        Dim x, xx, xxx, xxxx, xxxxx As Integer
        Dim pathC, pathC2 As String
        If loadp.Exists Then
            ' Renames older files to the current form, e.g. "Char_Mage.xml" becomes
            ' "Mage.uteChar". If the new file already exists, the old one is deleted instead.
            myfiles = loadp.GetFiles("Char_*.xml") ' gets all the uotemplate files
            If myfiles.Length > 0 Then
                For x = 0 To myfiles.Length - 1
                    pathC = myfiles(x).FullName.Replace(".xml", ".uteChar").Replace("Char_", "")
                    If File.Exists(pathC) Then
                        File.Delete(myfiles(x).FullName)
                    Else
                        File.Move(myfiles(x).FullName, myfiles(x).FullName.Replace(".xml", ".uteChar").Replace("Char_", ""))
                    End If
                Next
            End If
        End If
        loadp = New IO.DirectoryInfo(Application.StartupPath & "\Items\")
        If loadp.Exists Then
            ' Any .xml here becomes .uteItem under the same name, or is deleted if that name is
            ' taken.
            myfiles = loadp.GetFiles("*.xml") ' gets all the uotemplate files
            If myfiles.Length > 0 Then
                For xx = 0 To myfiles.Length - 1
                    pathC = myfiles(xx).FullName.Replace(".xml", ".uteItem")
                    If File.Exists(pathC) Then
                        File.Delete(myfiles(xx).FullName)
                    Else
                        File.Move(myfiles(xx).FullName, myfiles(xx).FullName.Replace(".xml", ".uteItem"))
                    End If
                Next
            End If
        End If
        loadp = New IO.DirectoryInfo(Application.StartupPath & "\Sets\")
        If loadp.Exists Then
            ' "Set_Name.xml" becomes "Name.uteSet" by the same rule.
            myfiles = loadp.GetFiles("Set_*.xml") ' gets all the uotemplate files
            If myfiles.Length > 0 Then
                For xxx = 0 To myfiles.Length - 1
                    pathC = myfiles(xxx).FullName.Replace(".xml", ".uteSet").Replace("Set_", "")
                    If File.Exists(pathC) Then
                        File.Delete(myfiles(xxx).FullName)
                    Else
                        File.Move(myfiles(xxx).FullName, myfiles(xxx).FullName.Replace(".xml", ".uteSet").Replace("Set_", ""))
                    End If
                Next
            End If
        End If
        loadp = New IO.DirectoryInfo(Application.StartupPath & "\Pets\")
        If loadp.Exists Then
            ' "Pet_Name.xml" becomes "Name.utePet" by the same rule.
            myfiles = loadp.GetFiles("Pet_*.xml") ' gets all the uotemplate files
            If myfiles.Length > 0 Then
                For xxxx = 0 To myfiles.Length - 1
                    pathC = myfiles(xxxx).FullName.Replace(".xml", ".utePet").Replace("Pet_", "")
                    If File.Exists(pathC) Then
                        File.Delete(myfiles(xxxx).FullName)
                    Else
                        File.Move(myfiles(xxxx).FullName, myfiles(xxxx).FullName.Replace(".xml", ".utePet").Replace("Pet_", ""))
                    End If
                Next
            End If
        End If
        loadp = New IO.DirectoryInfo(Application.StartupPath & "\Magic\")
        If loadp.Exists Then
            myfiles = loadp.GetFiles("*.xml")
            If myfiles.Length > 0 Then
                For xxxxx = 0 To myfiles.Length - 1 'inserts the files into the combo
                    pathC2 = myfiles(xxxxx).FullName.Replace(".xml", "")
                    ' Files whose path contains "Desc." are skipped. The others are listed by name
                    ' without ".xml".
                    If pathC2.Contains("Desc.") Then Continue For
                    cmbskill.Items.Add(Path.GetFileName(pathC2))
                Next
            End If
        End If
        loadp = New IO.DirectoryInfo(Application.StartupPath & "\Crafting\")
        If loadp.Exists Then
            ' Each subfolder name of Crafting becomes one craft skill entry.
            Dim craftingfolders() As IO.DirectoryInfo = loadp.GetDirectories()
            If craftingfolders.Length > 0 Then
                Dim craftingpath As String
                For x = 0 To craftingfolders.Length - 1 'inserts the files into the combo
                    craftingpath = craftingfolders(x).FullName
                    cmbCraftSkills.Items.Add(Path.GetFileName(craftingpath))
                Next
                cmbCraftSkills.Sorted = True
            End If
        End If
        ' With no craft skills found, CraftingInfo is disabled.
        If cmbCraftSkills.Items.Count <= 0 Then CraftingInfo.Enabled = False
        loadp = New IO.DirectoryInfo(Application.StartupPath & "\ExternalTools\")
        If loadp.Exists Then
            ' Each XML gives a tool's Name, Credits, ICONPath and EXEPath; the last two are
            ' relative to the startup folder. The menu is cleared only when at least one file
            ' exists. Tag keeps the executable path for SUBMenuItem_Click.
            Dim paths() As FileInfo = loadp.GetFiles("*.xml")
            If paths.Length > 0 Then
                ThirdPartyToolsToolStripMenuItem.DropDownItems.Clear()
                Dim petPath As String
                For r = 0 To paths.Length - 1
                    petPath = paths(r).FullName
                    Dim mytoolmenu As ToolStripMenuItem
                    mytoolmenu = CType(ThirdPartyToolsToolStripMenuItem.DropDownItems.Add(BaseTools.XMLOP.ReadElement(petPath, "Name") & " (By " & BaseTools.XMLOP.ReadElement(petPath, "Credits") & ")"), ToolStripMenuItem)
                    mytoolmenu.ImageScaling = ToolStripItemImageScaling.None
                    mytoolmenu.Image = LoadImage(Application.StartupPath & "\" & BaseTools.XMLOP.ReadElement(petPath, "ICONPath"))
                    mytoolmenu.Tag = Application.StartupPath & "\" & BaseTools.XMLOP.ReadElement(petPath, "EXEPath")
                    AddHandler mytoolmenu.Click, AddressOf SUBMenuItem_Click
                Next
            End If
        End If
        ' Debug tools show only when DebugMode is set.
        DEBUGTOOLSToolStripMenuItem.Visible = DebugMode
        updateRecentChar()
        AddFonts()
        Notepad.Text = " " : Notepad.SelectAll() : Notepad.Text = ""
        ' Reset after loading, so start-up filling doesn't count as an unsaved change when
        ' FormClosing checks it.
        changed = False
        wait(True)
        isloading = False
        ' The splash may show only once loading is done.
        Splash.allowShow = True
    End Sub
End Class
