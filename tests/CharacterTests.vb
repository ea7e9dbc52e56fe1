Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports UO_Template_Editor

' 005's character side (main window): file, stats, skills, soulstones, spells, race, caps, avatar
' and imports, driven from the program's start on characters the tests write (named "h12 ...",
' removed afterwards).
<Collection("UOTemplateEditor")>
Public Class CharacterTests
    Implements IDisposable

    ''' <summary>
    ''' "__Internal" binds to a function exported by the running process itself, here the runtime's
    ''' call that sets the program's command-line arguments.
    ''' </summary>
    <DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(ByVal argc As Integer, ByVal argv As String()) As Integer
    End Function

    ''' <summary>
    ''' Replies queued with Answer go to the program's dialogs in turn. Seen holds the titles and
    ''' Said the texts the dialogs showed, read by the asserts after each action.
    ''' </summary>
    Private ReadOnly modal As New ModalAnswers

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test.
    ''' </summary>
    Public Sub New()
        ' The argument count is 1, holding only the program's assembly path, so the command line
        ' carries nothing after the program itself.
        mono_runtime_set_main_args(1, New String() {GetType(MainFrm).Assembly.Location})
    End Sub

    ''' <summary>
    ''' xUnit calls Dispose after every test, so the files each test writes are gone before the next
    ''' one.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        modal.Stop()
        For Each folder In {"Characters", "Items", "PlayerPets"}
            If Directory.Exists(Dir(folder)) Then
                ' Only names containing h12 are deleted, so the folders' other files stay.
                For Each f In Directory.GetFiles(Dir(folder), "*h12*")
                    File.Delete(f)
                Next
            End If
        Next
        ' Pictures, packs and text files the tests wrote to the temp folder all start with h12.
        For Each f In Directory.GetFiles(Path.GetTempPath(), "h12*")
            File.Delete(f)
        Next
    End Sub

    ''' <summary>
    ''' The program's data folders lie under its startup path.
    ''' </summary>
    Private Shared Function Dir(ByVal folder As String) As String
        Return Path.Combine(Application.StartupPath, folder)
    End Function

    ''' <summary>The main window after the program's start, emptied for a new character.</summary>
    Private Shared Function Started() As MainFrm
        Dim forms As Object = Member(GetType(MainFrm).Assembly.GetType("UO_Template_Editor.My.MyProject"), "Forms")
        Dim main As MainFrm = CType(Member(forms, "MainFrm"), MainFrm)
        ' As My.MyApplication's Startup: the splash's timer shows this main form.
        CType(Member(forms, "Splash"), Splash).main = main
        If Not main.Visible Then main.PreLoad() : main.Show() : Application.DoEvents()
        ' Every test starts on the first tab.
        CType(Member(main, "TabControl1"), TabControl).SelectedIndex = 0
        main.clear()
        Return main
    End Function

    Private Shared Function Skills(ByVal main As MainFrm) As ListViewEx.ListViewEx
        ' The list is the ListViewEx control, whose EndEditing closes an open cell editor.
        Return CType(Member(main, "SkillListView"), ListViewEx.ListViewEx)
    End Function

    Private Shared Function Stones(ByVal main As MainFrm) As ListView
        Return CType(Member(main, "SoulstoneView"), ListView)
    End Function

    Private Shared Function Row(ByVal list As ListView, ByVal text As String) As ListViewItem
        ' Returns Nothing when no row has that text.
        Return list.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(r) r.Text = text)
    End Function

    ' Skill rows as the program makes them: name, value, bonus, cap, total.
    Private Shared Sub AddSkills(ByVal main As MainFrm, ByVal ParamArray rows As String())
        For Each s In rows
            ' The columns are name, value, bonus 0, cap 100, and a total equal to the value.
            Skills(main).Items.Add(New ListViewItem({s.Split("="c)(0), s.Split("="c)(1), "0", "100", s.Split("="c)(1)}))
        Next
        ' Rows added from code raise no edit handlers, so the form recomputes here.
        main.sommatutto(-1, -1, "0", False, -1)
    End Sub

    ' A cell edited as the user does: click, type into the editor the click opened, Enter.
    Private Shared Sub EditCell(ByVal main As MainFrm, ByVal r As ListViewItem, ByVal column As Integer, ByVal text As String)
        Dim list As ListViewEx.ListViewEx = Skills(main)
        ' Raises the form's click handler with the row and column, which opens the editor for that
        ' cell.
        Raise(main, "SkillListView_SubItemClicked", list, New ListViewEx.SubItemEventArgs(r, column))
        ' The editor is picked by column: SkillList for the name, TextBox1 for the value, SopCaps
        ' for the cap. Column 2 has no editor named, so column is 0, 1 or 3.
        CType(Member(main, {"SkillList", "TextBox1", "", "SopCaps"}(column)), Control).Text = text
        ' True keeps the typed text as Enter would; False drops it.
        list.EndEditing(True)
    End Sub

    Private Shared Sub Choose(ByVal list As ListView, ByVal text As String)
        ' Clearing first leaves exactly the one row selected. The row must exist, since Row
        ' returns Nothing otherwise.
        list.SelectedItems.Clear()
        Row(list, text).Selected = True
    End Sub

    ' What a character file keeps, as the form shows it.
    Private Shared Function Character(ByVal main As MainFrm) As String
        ' The snapshot is one "; "-joined string so a whole character compares in one assertion.
        Dim s As New List(Of String)
        ' Slot1 appears twice: its Text here and its Tag below.
        For Each n In {"CharName", "ShardList", "StatCap", "Skillcap", "HeadItem", "Slot1"}
            s.Add(n & "=" & CType(Member(main, n), Control).Text)
        Next
        For Each n In {"human", "elf", "gargoyle", "Protection", "MagicReflection", "LichForm", "DivineFury", "StoneForm"}
            s.Add(n & "=" & CObj(Member(main, n)).Checked)
        Next
        For Each n In {"str", "dex", "int", "Slot1"}
            s.Add(n & "=" & CObj(Member(main, n)).Tag.ToString())
        Next
        ' Each skill keeps its value and cap; each stone keeps its value and its last column.
        For Each r As ListViewItem In Skills(main).Items
            s.Add(r.Text & "=" & r.SubItems(1).Text & "|" & r.SubItems(3).Text)
        Next
        For Each r As ListViewItem In Stones(main).Items
            s.Add(r.Text & "=" & r.SubItems(2).Text & "|" & r.SubItems(4).Text)
        Next
        s.Add(CType(Member(main, "Notepad"), RichTextBox).Text.Trim())
        Return String.Join("; ", s)
    End Function

    Private Shared Function CharFile(ByVal name As String) As String
        ' Character files are the name plus .uteChar in the Characters folder.
        Return Path.Combine(Dir("Characters"), name & ".uteChar")
    End Function

    <Fact>
    Public Sub NewCharacterEmptiesTheForm()
        Dim main As MainFrm = Started()
        CType(Member(main, "CharName"), TextBox).Text = "h12 New"
        CObj(Member(main, "elf")).Checked = True
        AddSkills(main, "Magery=80")
        ' "No" answers the save prompt the unsaved changes raise, so nothing is written.
        modal.Answer("No")
        Click(main, "NewCharMenu")
        Assert.Equal({"Save Changes"}, modal.Seen)
        Assert.Equal("", CType(Member(main, "CharName"), TextBox).Text)
        Assert.False(CObj(Member(main, "elf")).Checked)
        Assert.Empty(Skills(main).Items)
        ' The emptied form counts as unchanged.
        Assert.False(main.changed)
    End Sub

    <Fact>
    Public Sub SavedCharacterLoadsBackFromTheRecentList()
        Dim main As MainFrm = Started()
        ' The item and pet files must exist for the slots to load them, both here and after the
        ' reload.
        Directory.CreateDirectory(Dir("Items")) : Directory.CreateDirectory(Dir("PlayerPets"))
        File.WriteAllText(Path.Combine(Dir("Items"), "Head_h12 Cap.uteItem"), "<?xml version=""1.0""?><Item></Item>")
        File.WriteAllText(Path.Combine(Dir("PlayerPets"), "PlayerPet_h12 Rex.xml"), "<?xml version=""1.0""?><Pet></Pet>")
        ' A dot in the name: the file name, not the path, gives the name back.
        CType(Member(main, "CharName"), TextBox).Text = "h12 Mr. Round"
        CType(Member(main, "ShardList"), ComboBox).Text = "Atlantic"
        CObj(Member(main, "elf")).Checked = True
        CObj(Member(main, "str")).Tag = 100 : CObj(Member(main, "dex")).Tag = 80 : CObj(Member(main, "int")).Tag = 45
        CType(Member(main, "Skillcap"), ComboBox).SelectedIndex = 4
        ' Magery goes in with a 115 cap, above the 100 that AddSkills gives, so a cap other than
        ' the default is saved too.
        Skills(main).Items.Add(New ListViewItem({"Magery", "110.5", "0", "115", "0"}))
        AddSkills(main, "Anatomy=50", "Mysticism=50")
        Stones(main).Items.Add(New ListViewItem({"Tactics (90)", "Tactics", "90", "0", "100"}))
        main.LoadItem(CType(Member(main, "HeadItem"), Button), "Head_h12 Cap.uteItem")
        CObj(Member(main, "Slot1")).Tag = "PlayerPet_h12 Rex.xml"
        CObj(Member(main, "MagicReflection")).Checked = True
        CObj(Member(main, "Protection")).Checked = True
        CObj(Member(main, "StoneForm")).Checked = True
        CType(Member(main, "Notepad"), RichTextBox).Text = "h12 notes"
        Dim before As String = Character(main)
        Click(main, "SaveCurrentCharacterToolStripMenuItem")
        ' The file is named after the character and the shard, joined by "_".
        Assert.True(File.Exists(CharFile("h12 Mr. Round_Atlantic")))
        Click(main, "NewCharMenu")
        ' Opening the menu lists the recent characters as "name (shard)".
        Click(main, "LoadRecentCharacterToolStripMenuItem")
        Dim recent = CType(Member(main, "LoadRecentCharacterToolStripMenuItem"), ToolStripMenuItem).DropDownItems
        recent.Cast(Of ToolStripItem)().First(Function(i) i.Text = "h12 Mr. Round (Atlantic)").PerformClick()
        ' Only Slot1's text may differ: with its Tag set from code it still read <Slot1>, while
        ' the load shows the pet's name taken from the file name.
        Assert.Equal(before.Replace("Slot1=<Slot1>", "Slot1=h12 Rex"), Character(main))
        ' A loaded character counts as unchanged.
        Assert.False(main.changed)
    End Sub

    <Fact>
    Public Sub SavingOverAnExistingCharacterAsksAndNeedsAName()
        Dim main As MainFrm = Started()
        modal.Answer("OK")
        ' With no name, Save shows the Missing Name box and returns False.
        Assert.False(main.Save())
        Assert.Equal({"Missing Name"}, modal.Seen)
        CType(Member(main, "CharName"), TextBox).Text = "h12 Twin"
        main.Save()
        ' No keeps the first file and numbers the new one; the loaded name follows.
        modal.Answer("No")
        main.Save()
        Assert.Equal("h12 Twin (1)", CType(Member(main, "CharName"), TextBox).Text)
        Assert.True(File.Exists(CharFile("h12 Twin")) And File.Exists(CharFile("h12 Twin (1)")))
        ' A path as the answer goes to the open-file dialog the menu shows.
        modal.Answer(CharFile("h12 Twin"))
        Click(main, "LoadCharacterToolStripMenuItem")
        Assert.Equal("h12 Twin", CType(Member(main, "CharName"), TextBox).Text)
        ' A character saved without a picture writes an empty Avatar element.
        Assert.Equal("", BaseTools.XMLOP.ReadElement(CharFile("h12 Twin"), "Avatar"))
        File.WriteAllText(Path.Combine(Path.GetTempPath(), "h12.txt"), "")
        modal.Answer("OK")
        ' A file that is not a character file is rejected with the Invalid File box.
        main.FileCall(main, EventArgs.Empty, Path.Combine(Path.GetTempPath(), "h12.txt"))
        Assert.Equal("Invalid File", modal.Seen.Last())
    End Sub

    <Fact>
    Public Sub StatScrollKeepsTheStatCapAndRecalculates()
        Dim main As MainFrm = Started()
        Dim scroll As TrackBar = CType(Member(main, "StatScroll"), TrackBar)
        ' With str as sender, stat_Click opens StatScroll for str.
        Raise(main, "stat_Click", Member(main, "str"))
        Assert.True(scroll.Visible)
        Assert.Equal(125, scroll.Maximum)
        scroll.Value = 110
        ' Setting Value from code raises no Scroll, so the handler is raised by hand.
        Raise(main, "StatScroll_Scroll", scroll)
        Assert.Equal(110.0, CDbl(CObj(Member(main, "str")).Tag))
        Assert.Equal("105", CType(Member(main, "HP"), Label).Text)
        Assert.Equal("0 / 425", CType(Member(main, "Weight"), Label).Text)
        ' 225 - 110 - 10 - 10 leaves 95 for dex above its 10; a 5 bonus raises both limits.
        CObj(Member(main, "dexBonus")).Tag = 5
        Raise(main, "stat_Click", Member(main, "dex"))
        Assert.Equal(110, scroll.Maximum)
        Assert.Equal(15, scroll.Value)
    End Sub

    <Fact>
    Public Sub StatsOverALowerCapComeOffTheLargest()
        Dim main As MainFrm = Started()
        Dim cap As ComboBox = CType(Member(main, "StatCap"), ComboBox)
        ' The cap is raised first so that 125 + 100 + 10 = 235 fits.
        cap.SelectedIndex = cap.Items.IndexOf("235")
        CObj(Member(main, "str")).Tag = 125 : CObj(Member(main, "dex")).Tag = 100 : CObj(Member(main, "int")).Tag = 10
        ' At 225 the stats are 10 over, and all 10 come off str, the largest, leaving 115.
        cap.SelectedIndex = cap.Items.IndexOf("225")
        Assert.Equal(115.0, CDbl(CObj(Member(main, "str")).Tag))
        ' The shown text follows the Tag.
        Assert.Equal("115", CType(Member(main, "str"), TextBox).Text)
    End Sub

    <Fact>
    Public Sub SkillsAreAddedEditedShownAndRemoved()
        Dim main As MainFrm = Started()
        ' Adding a skill opens the name editor on a new row.
        Click(main, "AddSkill")
        CType(Member(main, "SkillList"), ComboBox).Text = "Magery"
        Skills(main).EndEditing(True)
        Dim magery As ListViewItem = Row(Skills(main), "Magery")
        EditCell(main, magery, 1, "120")
        ' 120 is over the new row's cap of 100, so the value stops at 100.
        Assert.Equal("100", magery.SubItems(1).Text)
        ' Magery takes power scrolls: its cap may go to 120, and the value with it.
        EditCell(main, magery, 3, "120")
        EditCell(main, magery, 1, "120")
        Assert.Equal("120", magery.SubItems(1).Text)
        magery.SubItems(2).Text = "15"
        ' With the 15 bonus set, ShowReal shows the bare value of 120. Unchecked, the total also
        ' reads 120, which is value plus bonus held at the 120 cap. ShowOvercap shows 120 + 15 =
        ' 135.
        CObj(Member(main, "ShowReal")).Checked = True
        Assert.Equal("120", magery.SubItems(4).Text)
        CObj(Member(main, "ShowReal")).Checked = False
        Assert.Equal("120", magery.SubItems(4).Text)
        CObj(Member(main, "ShowOvercap")).Checked = True
        Assert.Equal("135", magery.SubItems(4).Text)
        CObj(Member(main, "ShowOvercap")).Checked = False
        Choose(Skills(main), "Magery")
        ' "Yes" confirms the removal.
        modal.Answer("Yes")
        Click(main, "Removeskill")
        Assert.Empty(Skills(main).Items)
    End Sub

    <Fact>
    Public Sub SkillLimitsHoldAndDuplicatesGo()
        Dim main As MainFrm = Started()
        ' The eight values add up to 650.
        AddSkills(main, "Anatomy=100", "Tactics=100", "Healing=100", "Parrying=100", "Wrestling=100", "Meditation=100", "Focus=50", "Arms Lore=0")
        ' Not a power scroll skill: the cap cell opens no editor.
        Dim armsLore As ListViewItem = Row(Skills(main), "Arms Lore")
        EditCell(main, armsLore, 3, "120")
        Assert.Equal("100", armsLore.SubItems(3).Text)
        ' 650 + 100 would pass the 700 skill cap by 50.
        EditCell(main, armsLore, 1, "100")
        Assert.Equal("50", armsLore.SubItems(1).Text)
        ' A click on the selected row's value keeps the value editor, with the focus; one on its
        ' name opens the name editor once the click is handled. A row renamed to a skill another
        ' row has is dropped.
        Choose(Skills(main), "Focus")
        ' Focus was selected first, so this click lands on the selected row's value.
        ClickCell(Skills(main), Row(Skills(main), "Focus"), 1)
        Assert.True(CType(Member(main, "TextBox1"), TextBox).Focused)
        ' False closes the value editor without keeping its text.
        Skills(main).EndEditing(False)
        ClickCell(Skills(main), Row(Skills(main), "Focus"), 0)
        Assert.True(CType(Member(main, "SkillList"), ComboBox).Visible)
        CType(Member(main, "SkillList"), ComboBox).Text = "Anatomy"
        Skills(main).EndEditing(True)
        ' Eight rows become seven: the renamed Focus row is dropped as a second Anatomy.
        Assert.Equal(7, Skills(main).Items.Count)
    End Sub

    <Fact>
    Public Sub SkillAnItemGivesIsNotRemoved()
        Dim main As MainFrm = Started()
        Directory.CreateDirectory(Dir("Items"))
        ' The item's Magery element gives 10 to Magery, which adds the row with that bonus.
        File.WriteAllText(Path.Combine(Dir("Items"), "Head_h12 Hat.uteItem"), "<?xml version=""1.0""?><Item><Magery>10</Magery></Item>")
        main.LoadItem(CType(Member(main, "HeadItem"), Button), "Head_h12 Hat.uteItem")
        Choose(Skills(main), "Magery")
        modal.Answer("OK")
        ' A skill an item gives is refused removal: the Skill Needed box shows, and the row keeps
        ' its bonus of 10.
        Click(main, "Removeskill")
        Assert.Equal({"Skill Needed"}, modal.Seen)
        Assert.Equal("10", Row(Skills(main), "Magery").SubItems(2).Text)
    End Sub

    <Fact>
    Public Sub SoulstoneTakesASkillGivesItBackAndIsDestroyed()
        Dim main As MainFrm = Started()
        AddSkills(main, "Magery=80")
        Choose(Skills(main), "Magery")
        ' "Yes" confirms moving the skill onto a soulstone.
        modal.Answer("Yes")
        Click(main, "soulstoneSkill")
        Assert.Empty(Skills(main).Items)
        ' The stone's second column holds the skill, and its text is "Magery (80)", the skill and
        ' its value.
        Assert.Equal("Magery", Stones(main).Items(0).SubItems(1).Text)
        Choose(Stones(main), "Magery (80)")
        modal.Answer("Yes")
        ' Absorb gives the stone's skill back at its value and removes the stone.
        Click(main, "Absorb")
        Assert.Empty(Stones(main).Items)
        Assert.Equal("80", Row(Skills(main), "Magery").SubItems(1).Text)
        Choose(Skills(main), "Magery")
        ' Two replies: one for the soulstone question and one for the destroy question.
        modal.Answer("Yes", "Yes")
        Click(main, "soulstoneSkill")
        Choose(Stones(main), "Magery (80)")
        Click(main, "Destroy")
        Assert.Empty(Stones(main).Items)
        ' Each of the four actions asked through a box titled Soulstone.
        Assert.Equal({"Soulstone", "Soulstone", "Soulstone", "Soulstone"}, modal.Seen)
    End Sub

    <Fact>
    Public Sub RacesGiveTheirBonusesAndSlotLimits()
        Dim main As MainFrm = Started()
        Dim total As ListView = CType(Member(main, "PropertyTotal"), ListView)
        ' Each race adds its bonuses to the totals.
        CObj(Member(main, "human")).Checked = True
        Assert.Equal("2", Row(total, "Hit Point Regeneration").SubItems(1).Text)
        Assert.Equal("0 / 135", CType(Member(main, "Weight"), Label).Text)
        ' clear comes between races so each one starts from no race.
        main.clear()
        CObj(Member(main, "elf")).Checked = True
        Assert.Equal("30", CType(Member(main, "Mana"), Label).Text)
        main.clear()
        ' A head item is named on the button before gargoyle is chosen, and the race empties the
        ' head slot.
        CType(Member(main, "HeadItem"), Button).Text = "h12 Helm"
        CObj(Member(main, "gargoyle")).Checked = True
        Assert.Equal("5", Row(total, "Hit Chance Increase").SubItems(1).Text)
        Assert.Equal("2", Row(total, "Mana Regeneration").SubItems(1).Text)
        Assert.Equal(main.NONEtext, CType(Member(main, "HeadItem"), Button).Text)
        ' Another race refused: gargoyle stays, with its bonuses counted once.
        modal.Answer("No")
        CObj(Member(main, "elf")).Checked = True
        Assert.True(CObj(Member(main, "gargoyle")).Checked)
        Assert.Equal("5", Row(total, "Hit Chance Increase").SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub CapsEditingOpensEveryCapAndSavesPowerScrollSkills()
        Dim main As MainFrm = Started()
        Dim sop As String = Path.Combine(Application.StartupPath, "SopSkills.ute")
        ' Kept so that Finally writes the file back and reloads it, whatever the test wrote.
        Dim shipped As String = File.ReadAllText(sop)
        Dim menu As ToolStripMenuItem = CType(Member(main, "EnableCapsEditingToolStripMenuItem"), ToolStripMenuItem)
        Try
            Click(main, "EnableCapsEditingToolStripMenuItem")
            Assert.Equal("Disable Caps Editing", menu.Text)
            AddSkills(main, "Arms Lore=100")
            ' With caps editing on, a skill outside the power scroll list also gets a cap editor.
            EditCell(main, Row(Skills(main), "Arms Lore"), 3, "110")
            Click(main, "SaveCaps")
            ' The file writes the skill with an underscore in place of the space.
            Assert.Contains("Arms_Lore", File.ReadAllLines(sop))
            Assert.True(main.checkSop("Arms Lore"))
            Click(main, "EnableCapsEditingToolStripMenuItem")
            Assert.Equal("Enable Caps Editing", menu.Text)
        Finally
            File.WriteAllText(sop, shipped)
            main.LoadSopSkills()
        End Try
    End Sub

    <Fact>
    Public Sub SpellsFollowSkillsAndManaAndApplyTheirEffects()
        Dim main As MainFrm = Started()
        ' int 30 gives mana for the spells, and sommaStat recomputes it.
        CObj(Member(main, "int")).Tag = 30
        main.sommaStat()
        AddSkills(main, "Necromancy=100", "Resisting Spells=80", "Mysticism=50")
        Dim lich As CheckBox = CType(Member(main, "LichForm"), CheckBox)
        Dim vampire As CheckBox = CType(Member(main, "VampiricEmbrace"), CheckBox)
        ' Necromancy 100 opens both forms.
        Assert.True(lich.Enabled And vampire.Enabled)
        lich.Checked = True
        vampire.Checked = True
        ' Checking Vampiric Embrace unchecks Lich Form, so only one form is on at a time.
        Assert.False(lich.Checked)
        Dim resist As ListViewItem = Row(Skills(main), "Resisting Spells")
        CObj(Member(main, "Protection")).Checked = True
        ' Protection takes 35 off the 80 Resisting Spells total, and it comes back when Protection
        ' ends.
        Assert.Equal("45", resist.SubItems(4).Text)
        CObj(Member(main, "Protection")).Checked = False
        Assert.Equal("80", resist.SubItems(4).Text)
        Assert.True(main.changed)
        ' A new character has no skills: the spells that need one are closed again.
        main.clear()
        Assert.False(lich.Enabled Or vampire.Enabled Or CObj(Member(main, "StoneForm")).Enabled)
    End Sub

    <Fact>
    Public Sub AvatarIsChangedSavedAsSavedWithTheCharacterAndRemoved()
        Dim main As MainFrm = Started()
        Dim picture As String = Path.Combine(Path.GetTempPath(), "h12 face.png")
        ' A 4 × 4 PNG in the temp folder, deleted with the other h12 files.
        Using b As New Bitmap(4, 4)
            b.Save(picture, ImageFormat.Png)
        End Using
        CType(Member(main, "CharName"), TextBox).Text = "h12 Face"
        ' The path answers the file dialog the menu opens.
        modal.Answer(picture)
        Click(main, "ChangeAvatarToolStripMenuItem")
        Dim avatar As PictureBox = CType(Member(main, "avatar"), PictureBox)
        ' The menu's Opening handler enables Save As when there is a picture.
        Raise(main, "avatarmenu_Opening", Nothing, New CancelEventArgs())
        Assert.True(CType(Member(main, "SaveAsToolStripMenuItem"), ToolStripMenuItem).Enabled)
        modal.Answer(Path.Combine(Path.GetTempPath(), "h12 copy.png"))
        Click(main, "SaveAsToolStripMenuItem")
        Assert.True(File.Exists(Path.Combine(Path.GetTempPath(), "h12 copy.png")))
        main.Save()
        ' The character file names the avatar file after the character.
        Assert.Equal("h12 Face.png", BaseTools.XMLOP.ReadElement(CharFile("h12 Face"), "Avatar"))
        main.clear()
        main.FileCall(main, EventArgs.Empty, CharFile("h12 Face"))
        ' The width of 4 shows the saved picture was loaded back.
        Assert.Equal(4, avatar.Image.Width)
        ' Saved again under a numbered name, the copy gets its own avatar and the first keeps its.
        modal.Answer("No")
        main.Save()
        Assert.True(File.Exists(Path.Combine(Dir("Characters"), "h12 Face (1).png")) And File.Exists(Path.Combine(Dir("Characters"), "h12 Face.png")))
        main.FileCall(main, EventArgs.Empty, CharFile("h12 Face"))
        ' Remove empties the avatar; the save then asks, and after "Yes" the character has no
        ' picture and no picture file.
        Click(main, "RemoveToolStripMenuItem1")
        modal.Answer("Yes")
        main.Save()
        Assert.Equal("", BaseTools.XMLOP.ReadElement(CharFile("h12 Face"), "Avatar"))
        Assert.False(File.Exists(Path.Combine(Dir("Characters"), "h12 Face.png")))
    End Sub

    <Fact>
    Public Sub ExportedCharacterIsImportedBack()
        Dim main As MainFrm = Started()
        Directory.CreateDirectory(Dir("Items"))
        Dim item As String = Path.Combine(Dir("Items"), "Head_h12 Crown.uteItem")
        File.WriteAllText(item, "<?xml version=""1.0""?><Item></Item>")
        CType(Member(main, "CharName"), TextBox).Text = "h12 Packed"
        main.LoadItem(CType(Member(main, "HeadItem"), Button), "Head_h12 Crown.uteItem")
        main.Save()
        Dim pack As String = Path.Combine(Path.GetTempPath(), "h12 pack.utePack")
        ' The pack path answers the save dialog, and "OK" answers the Export box.
        modal.Answer(pack, "OK")
        Click(main, "ExportCharacterToolStripMenuItem")
        ' Both files are deleted so only the import can bring them back.
        File.Delete(CharFile("h12 Packed")) : File.Delete(item)
        modal.Answer("Yes", "OK")
        main.importChar(pack)
        Assert.Equal({"Save As", "Export", "Import Character", "Done"}, modal.Seen)
        ' The question is the first part of question20 followed by the pack's file name.
        Assert.Equal(main.question20.Split("|")(0) & " h12 pack.utePack?", modal.Said(2))
        Assert.True(File.Exists(CharFile("h12 Packed")) And File.Exists(item))
        ' The imported character is added to the recent list.
        Assert.Contains("h12 Packed", CType(Member(main, "LoadRecentCharacterToolStripMenuItem"), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text))
        ' A file gone from the folders is reported as a failure and gives the window back.
        CType(Member(main, "avatar"), PictureBox).Image = New Bitmap(4, 4)
        modal.Answer("Yes")
        main.Save()
        ' The deleted picture leaves the next export a file short.
        File.Delete(Path.Combine(Dir("Characters"), "h12 Packed.jpg"))
        modal.Answer(Path.Combine(Path.GetTempPath(), "h12 pack2.utePack"), "OK")
        Click(main, "ExportCharacterToolStripMenuItem")
        ' The last box's title is the second part of error6.
        Assert.Equal(main.error6.Split("|")(1), modal.Seen.Last())
        Assert.True(main.Enabled)
    End Sub

    <Fact>
    Public Sub UOAssistImportReadsTheGameCharacter()
        Dim main As MainFrm = Started()
        ' A skill's number is its line index in Skills.ute, with lines trimmed; IndexOf gives -1
        ' for a name the file lacks.
        Dim ids As List(Of String) = File.ReadAllLines(Path.Combine(Application.StartupPath, "Skills.ute")).Select(Function(l) l.Trim()).ToList()
        Dim standin As String = Path.Combine(Path.GetTempPath(), "h12 uoa.txt")
        ' A shard that Shards.ute does not list.
        File.WriteAllText(standin, "name = h12 Bob" & vbLf & "realm = Test Center" & vbLf & "str = 125" & vbLf & "int = 25" & vbLf & "dex = 110" & vbLf &
                          ids.IndexOf("Magery") & " = 110.5" & vbLf & ids.IndexOf("Anatomy") & " = 100" & vbLf)
        ' The import is pointed at this file through the variable, which Finally clears so that
        ' other tests run without it.
        Environment.SetEnvironmentVariable("UOASSIST_STANDIN", standin)
        Try
            modal.Answer("OK")
            Click(main, "UOAImport")
        Finally
            Environment.SetEnvironmentVariable("UOASSIST_STANDIN", Nothing)
        End Try
        Assert.Equal("h12 Bob", CType(Member(main, "CharName"), TextBox).Text)
        Assert.Equal("Test Center", CType(Member(main, "ShardList"), ComboBox).Text)
        ' 125 + 25 + 110 = 260 is over 255: the 5 come off str, the largest; the stat cap is 255.
        Assert.Equal("120|25|110|255", String.Join("|", CObj(Member(main, "str")).Tag, CObj(Member(main, "int")).Tag, CObj(Member(main, "dex")).Tag, CType(Member(main, "StatCap"), ComboBox).Text))
        ' Magery keeps 110.5 under a 115 cap, Anatomy's 100 gets a 100 cap, and the skill cap
        ' reads 700.
        Assert.Equal("110.5|115", Row(Skills(main), "Magery").SubItems(1).Text & "|" & Row(Skills(main), "Magery").SubItems(3).Text)
        Assert.Equal("100|100", Row(Skills(main), "Anatomy").SubItems(1).Text & "|" & Row(Skills(main), "Anatomy").SubItems(3).Text)
        Assert.Equal("700", CType(Member(main, "Skillcap"), ComboBox).Text)
    End Sub

    <Fact>
    Public Sub EnhancedClientDataLogGivesTheCharacterSkippingUnknownSkills()
        ' The client's install folder in the registry, as the EC item import test has it, with the
        ' character log the README describes; "Juggling" is no skill.
        Dim install As String = Path.Combine(Path.GetTempPath(), "h12ec" & Guid.NewGuid.ToString("N"))
        ' The log lives under Logs in the install folder.
        Dim log As String = Path.Combine(install, "Logs", "Data.log")
        Directory.CreateDirectory(Path.GetDirectoryName(log))
        ' One line holds a bracketed time, then "name (shard)", then "|"-separated "skill value"
        ' pairs.
        File.WriteAllText(log, "[01/02/2011 10:11:12]h12 Eve (Atlantic)|Strength 125|Intelligence 25|Dexterity 110|Magery 110.5|Juggling 90|Anatomy 100" & vbCrLf)
        ' When IntPtr.Size is 8 the process is 64-bit, and the key goes under Wow6432Node.
        Dim keyName As String = "SOFTWARE\" & If(IntPtr.Size = 8, "Wow6432Node\", "") & "Electronic Arts\EA Games\Ultima Online Enhanced"
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey(keyName).SetValue("InstallDir", install)
        Dim main As MainFrm = Started()
        Try
            ' PreLoad runs again because the window was started before the key was written.
            main.PreLoad()
            ' The Activated handler enables ECImport once the client's folder is found.
            Raise(main, "MainFrm_Activated")
            Assert.True(CType(Member(main, "ECImport"), Button).Enabled)
            Click(main, "ECImport")
            ' The import removes the log after reading it.
            Assert.False(File.Exists(log))
        Finally
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(keyName)
            ' ECInstalled is reset so later tests see no client.
            main.ECInstalled = False
            Directory.Delete(install, True)
        End Try
        ' As the UOAssist import of the same figures.
        Assert.Equal({"h12 Eve", "Atlantic"}, {Member(main, "CharName").Text, Member(main, "ShardList").Text})
        Assert.Equal("120|25|110|255", String.Join("|", CObj(Member(main, "str")).Tag, CObj(Member(main, "int")).Tag, CObj(Member(main, "dex")).Tag, CType(Member(main, "StatCap"), ComboBox).Text))
        ' Juggling is skipped, so only the two known skills become rows.
        Assert.Equal({"Anatomy 100 100", "Magery 110.5 115"}, Skills(main).Items.Cast(Of ListViewItem)().Select(Function(r) r.Text & " " & r.SubItems(1).Text & " " & r.SubItems(3).Text))
        Assert.Equal("700", CType(Member(main, "Skillcap"), ComboBox).Text)
    End Sub
End Class
