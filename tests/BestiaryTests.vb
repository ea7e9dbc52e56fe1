Imports System.Reflection
Imports BaseTools
Imports UO_Template_Editor

''' <summary>
''' Tests in one xUnit collection run one after another, never in parallel. BestiaryFormsTests
''' shares this collection, so no two of these tests use the default forms or the creature folders
''' at the same time.
''' </summary>
<Collection("UOTemplateEditor")>
Public Class BestiaryTests
    ''' <summary>
    ''' My.MyProject is Friend in its assembly, so its type is found by name. Its Forms property
    ''' holds the default form instances, each made on first read and made again after it is
    ''' disposed.
    ''' </summary>
    Private Shared Function Forms() As Object
        Return Member(GetType(MainFrm).Assembly.GetType("UO_Template_Editor.My.MyProject"), "Forms")
    End Function

    ''' <summary>
    ''' Reads column 2 of the DataView row whose key is row; the tests find each value shown for the
    ''' creature there.
    ''' </summary>
    Private Shared Function Cell(ByVal beasts As Bestiary, ByVal row As String) As String
        Return CType(Member(beasts, "DataView"), ListView).Items(row).SubItems(2).Text
    End Function

    ''' <summary>
    ''' Returns the first-column texts in display order, so order and content are checked together.
    ''' </summary>
    Private Shared Function Texts(ByVal list As ListView) As List(Of String)
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToList()
    End Function

    ' A creature file as the Bestiary writes it (Pets\ when tamable).
    Private Shared Function Creature(ByVal name As String, ByVal tamable As String, ByVal slayer As String) As String
        ' Tamable creatures go to Pets with .utePet and the others to Bestiary with .uteBeast.
        ' Both folders must already exist, as WriteAllText creates none.
        Dim file As String = Path.Combine(Application.StartupPath, If(tamable = "yes", "Pets", "Bestiary"), name & If(tamable = "yes", ".utePet", ".uteBeast"))
        ' Ranges are stored as "min|max"; the taming chances checked later are worked from
        ' Taming_Required 70|90.
        Dim xml As String = "<?xml version=""1.0""?><CreatureData><ImagePath></ImagePath><Super-Slayer>none</Super-Slayer><Slayer1>" & slayer & "</Slayer1><Slayer2>none</Slayer2>" &
            "<Special_Attacks>none</Special_Attacks><Necromancy>no</Necromancy><Auto-Dispel>no</Auto-Dispel><Has_Breath>yes</Has_Breath><Location>Destard</Location><First_Seen></First_Seen>" &
            "<Bardable>yes</Bardable><Barding_Difficulty>80</Barding_Difficulty><Tamable>" & tamable & "</Tamable><Taming_Required>70|90</Taming_Required><Pet_Control_Slots>3</Pet_Control_Slots>" &
            "<HalfStat>no</HalfStat><FreeControl>no</FreeControl><Pack_Instinct>none</Pack_Instinct><Food>Meat</Food><Damage_Type>50|50|0|0|0</Damage_Type><Base_Damage>11-17</Base_Damage>"
        For Each range In {"Hit_Points", "Stamina", "Mana", "Strength", "Dexterity", "Intelligence", "Wrestling", "Tactics", "Resisting_Spells", "Anatomy", "Poisoning", "Healing", "Magery",
                           "Evaluating_Intelligence", "Meditation", "Physical_Resistance", "Fire_Resistance", "Cold_Resistance", "Poison_Resistance", "Energy_Resistance"}
            xml &= "<" & range & ">10|20</" & range & ">"
        Next
        IO.File.WriteAllText(file, xml & "</CreatureData>")
        Return file
    End Function

    ' The program's start with two creatures in its folders and a character with Animal Taming 80
    ' and Animal Lore 60.
    Private Shared Function Started() As MainFrm
        ' Both names begin with "H14 ", the pattern Cleanup deletes by.
        Creature("H14 Drake", "yes", "Dragon Slayer")
        Creature("H14 Ettin", "no", "Repond Slayer")
        ' Cleanup never disposes this default instance, so later calls may find it already shown.
        Dim main As MainFrm = CType(Member(Forms(), "MainFrm"), MainFrm)
        ' As My.MyApplication starts it: the splash, which PreLoad lets close, then shows the main window.
        CType(Member(Forms(), "Splash"), Splash).main = main
        main.PreLoad()
        If Not main.Visible Then
            Dim app As Object = Member(GetType(MainFrm).Assembly.GetType("UO_Template_Editor.My.MyProject"), "Application")
            ' Show runs with the application's command line set to an empty list, so the main
            ' window's start sees no arguments.
            app.GetType().GetProperty("InternalCommandLine", Flags).SetValue(app, New ObjectModel.ReadOnlyCollection(Of String)(New String() {}))
            main.Show()
        End If
        Dim skills As ListView = CType(Member(main, "SkillListView"), ListView)
        ' The skills the start loaded are replaced by just the two rows the chances below are
        ' worked from.
        skills.Items.Clear()
        skills.Items.Add(New ListViewItem({"Animal Taming", "80", "0", "100", "80"}))
        skills.Items.Add(New ListViewItem({"Animal Lore", "60", "0", "100", "60"}))
        Return main
    End Function

    ''' <summary>
    ''' Nothing is skipped because a test may fail before a form is assigned. Then every file
    ''' starting "H14 " under the program folder is deleted, including the pictures and guides the
    ''' tests wrote.
    ''' </summary>
    Private Shared Sub Cleanup(ByVal ParamArray forms As Form())
        For Each f In forms
            If f IsNot Nothing Then f.Dispose()
        Next
        For Each f In IO.Directory.GetFiles(Application.StartupPath, "H14 *", IO.SearchOption.AllDirectories)
            IO.File.Delete(f)
        Next
    End Sub

    ''' <summary>
    ''' If Cleanup disposed it, reading the property again gives a new Bestiary.
    ''' </summary>
    Private Shared Function Bestiary_() As Bestiary
        Return CType(Member(Forms(), "Bestiary"), Bestiary)
    End Function

    <Fact>
    Public Sub BestiaryShowsEditsRenamesAndSavesACreature()
        Dim main As MainFrm = Started()
        ' The menu item opens the default Bestiary, which the next line reads back.
        Click(main, "BestiaryToolStripMenuItem")
        Dim beasts As Bestiary = Bestiary_()
        Try
            Dim list As ListView = CType(Member(beasts, "FileList"), ListView)
            Assert.Contains("H14 Drake", Texts(list))
            ' The list comes sorted; a click on its header reverses it.
            Dim names As String() = Texts(list).ToArray()
            ' Raised for column 0, as a header click would raise it.
            Raise(beasts, "FileList_ColumnClick", list, New ColumnClickEventArgs(0))
            Assert.Equal(names.Reverse(), Texts(list))
            CType(Member(beasts, "QuickSearch"), TextBox).Text = "h14 dr"
            Assert.Equal({"H14 Drake"}, Texts(list))
            ' Selecting the row loads the creature into the DataView grid.
            list.SelectedIndices.Add(0)
            Assert.Equal("H14 Drake", Cell(beasts, "Name"))
            ' Slayer1 in the file is Dragon Slayer, and this cell shows the four names worked out
            ' from it.
            Assert.Equal("Arachnid Slayer, Scorpion Slayer, Spider Slayer, Terathan Slayer", Cell(beasts, "OppositeSlayer"))
            ' Taming 80 in 70 - 90; control (10 * 6 - 10 * 14) / 2 + 70.
            Assert.Equal("50%", Cell(beasts, "TamingSuccess"))
            ' 80 sits halfway between 70 and 90, which gives the 50% above.
            Assert.Equal("30%", Cell(beasts, "ControlChance"))
            Dim grid As ListViewEx.ListViewEx = CType(Member(beasts, "DataView"), ListViewEx.ListViewEx)
            Assert.Equal("Bard Immune", grid.Items("Bardable").SubItems(1).Text)
            ' Tamable set to No, then back to Yes: the chances follow the choice being made.
            Click(beasts, "EnabeBeastsEditingToolStripMenuItem")
            Dim yesno As ComboBox = CType(Member(beasts, "yesnocombo"), ComboBox)
            For Each c In {(1, "0%"), (0, "50%")}
                ' Invoked as a grid click on the Tamable value cell would call it, which puts
                ' yesnocombo over that cell.
                beasts.GetType().GetMethod("DataView_SubItemClicked", Flags).Invoke(beasts, {grid, New ListViewEx.SubItemEventArgs(grid.Items("Tamable"), 2)})
                yesno.SelectedIndex = c.Item1
                ' EndEditing(True) raises SubItemEndEditing with the combo's text before writing
                ' it into the cell. The handler therefore sees the new choice, not the cell's old
                ' text.
                grid.EndEditing(True)
                Assert.Equal(c.Item2, Cell(beasts, "TamingSuccess"))
            Next
            ' The name cell renamed in place, a picture given, then saved: the old file goes, the new one comes.
            beasts.GetType().GetMethod("DataView_SubItemClicked", Flags).Invoke(beasts, {grid, New ListViewEx.SubItemEventArgs(grid.Items("Name"), 2)})
            ' StartEditing gave the editor box the cell's own text.
            Assert.Equal(Cell(beasts, "Name"), CType(Member(beasts, "PlainTXT"), TextBox).Text)
            CType(Member(beasts, "PlainTXT"), TextBox).Text = "H14 Wyrm"
            ' Ending the edit writes the new name into the cell and marks the creature changed.
            grid.EndEditing(True)
            Assert.True(beasts.changed)
            ' The creature to provoke with is no change of its own and leaves the rename unsaved.
            Raise(beasts, "DataView_SubItemEndEditing", grid, New ListViewEx.SubItemEndEditingEventArgs(grid.Items("ProvokeWith"), 2, "", False))
            Assert.True(beasts.changed)
            ' With a picture set and noImage cleared, the save writes the picture as Images\H14
            ' Wyrm.jpg.
            CType(Member(beasts, "creatureImage"), PictureBox).Image = New Bitmap(4, 4)
            CType(Member(beasts, "noImage"), CheckBox).Checked = False
            Click(beasts, "SaveCurrentBeastToolStripMenuItem")
            Assert.True(IO.File.Exists(Path.Combine(Application.StartupPath, "Bestiary", "Images", "H14 Wyrm.jpg")))
            Assert.False(beasts.changed)
            Assert.False(IO.File.Exists(Path.Combine(Application.StartupPath, "Pets", "H14 Drake.utePet")))
            Dim saved As String = Path.Combine(Application.StartupPath, "Pets", "H14 Wyrm.utePet")
            ' The saved file keeps the values the creature was loaded with.
            Assert.Equal("70|90", XMLOP.ReadElement(saved, "Taming_Required"))
            Assert.Equal("Dragon Slayer", XMLOP.ReadElement(saved, "Slayer1"))
            ' After the save, the first list row's Tag is the path of a file that exists.
            Assert.True(IO.File.Exists(CStr(list.Items(0).Tag)))
            ' Saved again under its own name: no overwrite question, the file stays.
            Assert.True(beasts.save())
            Assert.True(IO.File.Exists(saved))
        Finally
            Cleanup(beasts)
        End Try
    End Sub

    <Fact>
    Public Sub CreatureFileOpensInTheBestiaryAsFromTheCommandLine()
        Started()
        ' The Ettin file gets a picture name in ImagePath, and a 4 × 4 PNG is saved under that
        ' name in Bestiary\Images.
        Dim file As String = Path.Combine(Application.StartupPath, "Bestiary", "H14 Ettin.uteBeast")
        IO.File.WriteAllText(file, IO.File.ReadAllText(file).Replace("<ImagePath></ImagePath>", "<ImagePath>H14 Ettin.png</ImagePath>"))
        Using picture As New Bitmap(4, 4)
            picture.Save(Path.Combine(Application.StartupPath, "Bestiary", "Images", "H14 Ettin.png"), Imaging.ImageFormat.Png)
        End Using
        ' As Form1_Load does for a .uteBeast argument.
        Dim beasts As New Bestiary
        Dim view As ImageView = Nothing
        Try
            beasts.Show()
            ' FileCall loads the file and selects its row in the list.
            beasts.FileCall(file)
            Assert.Equal("H14 Ettin", Cell(beasts, "Name"))
            Assert.Equal("Undead Slayer", Cell(beasts, "OppositeSlayer"))
            Assert.Equal("H14 Ettin", CType(Member(beasts, "FileList"), ListView).SelectedItems(0).Text)
            ' A left click on the picture shows it in a window of its own.
            Dim picture As PictureBox = CType(Member(beasts, "creatureImage"), PictureBox)
            ' A width of 4 shows that the PNG named by ImagePath was loaded.
            Assert.Equal(4, picture.Image.Width)
            beasts.GetType().GetMethod("creatureImage_MouseUp", Flags).Invoke(beasts, {picture, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0)})
            ' The first ImageView among the open forms is the one the click made.
            view = Application.OpenForms.OfType(Of ImageView).First()
            ' The window shows the same Image object, not a copy.
            Assert.Same(picture.Image, CType(Member(view, "BeastPic"), PictureBox).Image)
        Finally
            ' view is still Nothing if the test stopped before it was found, and Cleanup skips it.
            Cleanup(view, beasts)
        End Try
    End Sub

    <Fact>
    Public Sub TamingTableListsPetsAndDoubleClickOpensTheCreature()
        Started()
        Click(Bestiary_(), "TamingTableToolStripMenuItem")
        Dim table As TamingTable = CType(Member(Forms(), "TamingTable"), TamingTable)
        Dim opened As Bestiary = Nothing
        Try
            ' The Activated handler is called directly and fills lstTaming, as it would when the
            ' table gains focus.
            table.GetType().GetMethod("TamingTable_Activated", Flags).Invoke(table, {table, EventArgs.Empty})
            Dim lst As ListView = CType(Member(table, "lstTaming"), ListView)
            Dim row As ListViewItem = lst.FindItemWithText("H14 Drake")
            ' Name, then the two ends of the file's taming range, then the same 50% and 30% the
            ' Bestiary showed for these skills.
            Assert.Equal({"H14 Drake", "70", "90", "50%", "30%"}, row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray())
            ' A point 2 pixels inside the row, so the double click lands on it.
            Dim at As Point = New Point(row.Bounds.X + 2, row.Bounds.Y + 2)
            table.GetType().GetMethod("lstTaming_MouseDoubleClick", Flags).Invoke(table, {lst, New MouseEventArgs(MouseButtons.Left, 2, at.X, at.Y, 0)})
            ' The Bestiary the double click opened is looked up among the open forms.
            opened = Application.OpenForms.OfType(Of Bestiary).First()
            Assert.Equal("H14 Drake", Cell(opened, "Name"))
        Finally
            Cleanup(table, opened, Bestiary_())
        End Try
    End Sub

    <Fact>
    Public Sub ChampionSpawnIsMadeSavedAndLoadedBack()
        Started()
        Click(Bestiary_(), "ChampionSpawnTableToolStripMenuItem")
        Dim champs As Champions = CType(Member(Forms(), "Champions"), Champions)
        Try
            ' Editing is turned on before the levels can take creatures.
            Click(champs, "EnabeBeastsEditingToolStripMenuItem")
            CType(Member(champs, "txtname"), TextBox).Text = "H14 Spawn"
            ' A creature added to the first level by a click on the empty row below the list.
            Dim first As ListViewEx.ListViewEx = CType(Member(champs, "lst1st"), ListViewEx.ListViewEx)
            ' A row added and removed at once gives the bounds the first row will have, so the
            ' click below lands where an empty list's first row would be.
            Dim slot As Rectangle = first.Items.Add("").Bounds
            first.Items.Clear()
            ' OnMouseUp is Protected, so it is called by reflection. It calls MyBase.OnMouseUp,
            ' which raises MouseUp for the form's handlers, before it looks for the clicked row.
            first.GetType().GetMethod("OnMouseUp", Flags).Invoke(first, {New MouseEventArgs(MouseButtons.Left, 1, slot.X + 2, slot.Y + 2, 0)})
            ' The creature is chosen in the editor combo, and EndEditing writes it into the new
            ' row.
            CType(Member(champs, "creaturelist"), ComboBox).Text = "H14 Drake"
            first.EndEditing(True)
            Assert.True(champs.save())
            Dim spawns As ListView = CType(Member(champs, "lstChamps"), ListView)
            ' Selecting the saved spawn loads it back: the first level holds only the Drake, and
            ' loading leaves nothing unsaved.
            spawns.FindItemWithText("H14 Spawn").Selected = True
            Assert.Equal({"H14 Drake"}, Texts(first))
            Assert.False(champs.changed)
        Finally
            Cleanup(champs)
        End Try
    End Sub

    <Fact>
    Public Sub SlayersTableShowsOppositesAndTheCreaturesASlayerHits()
        Started()
        Click(Bestiary_(), "SlayersTableToolStripMenuItem")
        Dim table As Slayers = CType(Member(Forms(), "Slayers"), Slayers)
        Try
            CType(Member(table, "SlayersList"), ListView).FindItemWithText("Dragon Slayer").Selected = True
            Assert.Equal("Arachnid Slayer, Scorpion Slayer, Spider Slayer, Terathan Slayer", CType(Member(table, "txtOpposite"), TextBox).Text)
            ' Only the Drake carries Dragon Slayer; the Ettin carries Repond Slayer and is left
            ' out.
            Assert.Equal({"H14 Drake"}, Texts(CType(Member(table, "MonsterList"), ListView)))
        Finally
            Cleanup(table)
        End Try
    End Sub

    <Fact>
    Public Sub PeerlessGuideListsTheCreaturesItNames()
        Started()
        ' Guide files hold rich text in the Peerless folder; the first names both test creatures,
        ' and the second names none.
        IO.File.WriteAllText(Path.Combine(Application.StartupPath, "Peerless", "H14 Lair.utePrls"), "{\rtf1\ansi Kill the H14 Drake, then the H14 Ettin.\par}")
        IO.File.WriteAllText(Path.Combine(Application.StartupPath, "Peerless", "H14 Other.utePrls"), "{\rtf1\ansi Another.\par}")
        Click(Bestiary_(), "PeerlessKeyGuideToolStripMenuItem")
        Dim guide As PeerlessKey = CType(Member(Forms(), "PeerlessKey"), PeerlessKey)
        Try
            CType(Member(guide, "PeerlessList"), ListView).FindItemWithText("H14 Lair").Selected = True
            Dim rtf As RichTextBox = CType(Member(guide, "rtfGuide"), RichTextBox)
            ' The box shows the guide's plain text, without the RTF markup.
            Assert.StartsWith("Kill the H14 Drake, then the H14 Ettin.", rtf.Text)
            Dim creatures As ListView = CType(Member(guide, "lstmostri"), ListView)
            Assert.Equal({"H14 Drake", "H14 Ettin"}, Texts(creatures))
            Assert.False(guide.changed)
            ' Edited: the creatures named in the text are listed again.
            Click(guide, "EnabeBeastsEditingToolStripMenuItem")
            rtf.Text &= " Beware the H14 Ettin's club."
            ' The Ettin is now named twice in the text but is listed once.
            Assert.Equal({"H14 Drake", "H14 Ettin"}, Texts(creatures))
            Assert.True(guide.changed)
            ' Another guide chosen with the edit unsaved asks first; Cancel keeps the edit.
            Dim modal As New ModalAnswers
            ' Clearing the selection first makes the next line a real change of guide.
            CType(Member(guide, "PeerlessList"), ListView).SelectedItems.Clear()
            modal.Answer("Cancel")
            CType(Member(guide, "PeerlessList"), ListView).FindItemWithText("H14 Other").Selected = True
            Assert.Equal(1, modal.Seen.Count)
            Assert.EndsWith("club.", rtf.Text.TrimEnd())
            ' Saved under the name typed into the question: the file holds rich text.
            Dim typer As New Timer With {.Interval = 100}
            AddHandler typer.Tick, Sub()
                                       Dim box As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                                       If box Is Nothing Then Return
                                       typer.Stop()
                                       ' The first TextBox takes the file name, and then
                                       ' AcceptButton confirms it.
                                       box.Controls.OfType(Of TextBox)().First().Text = "H14 Saved"
                                       box.AcceptButton.PerformClick()
                                   End Sub
            typer.Start()
            Assert.True(guide.save())
            ' The file is written as RTF, which begins with {\rtf.
            Assert.StartsWith("{\rtf", IO.File.ReadAllText(Path.Combine(Application.StartupPath, "Peerless", "H14 Saved.utePrls")))
            ' The guide's context menu (link a monster) opens only while editing.
            Assert.Same(Member(guide, "rtfMenu"), rtf.ContextMenuStrip)
        Finally
            ' Cleanup also deletes H14 Lair, H14 Other and H14 Saved, since all of them start with
            ' "H14 ".
            Cleanup(guide)
        End Try
    End Sub
End Class
