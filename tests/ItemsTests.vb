Imports System.Collections.ObjectModel
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports UO_Template_Editor

' 005's items and sets: Item Maker, Weapon Library, EC import, the equipment slots, Item Set Maker
' and the item imports, driven from the program's start on files the tests write (named "h11 ...",
' removed afterwards).
<Collection("UOTemplateEditor")>
Public Class ItemsTests
    Implements IDisposable

    <DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(ByVal argc As Integer, ByVal argv As String()) As Integer
    End Function

    Private ReadOnly modal As New ModalAnswers

    Public Sub New()
        mono_runtime_set_main_args(1, New String() {GetType(MainFrm).Assembly.Location})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        modal.Stop()
        For Each folder In {"Items", Path.Combine("Items", "Images"), "Sets", "Characters"}
            If Directory.Exists(Dir(folder)) Then
                For Each f In Directory.GetFiles(Dir(folder), "*h11*")
                    File.Delete(f)
                Next
            End If
        Next
    End Sub

    Private Shared Function Dir(ByVal folder As String) As String
        Return Path.Combine(Application.StartupPath, folder)
    End Function

    Private Shared Function DefaultForm(ByVal name As String) As Object
        Return Member(Member(GetType(MainFrm).Assembly.GetType("UO_Template_Editor.My.MyProject"), "Forms"), name)
    End Function

    ''' <summary>
    ''' The main window after the program's start with no arguments (Startup: PreLoad, then the
    ''' main form shown), emptied for a new character.
    ''' </summary>
    Private Shared Function Started() As MainFrm
        Dim app As Object = Member(GetType(MainFrm).Assembly.GetType("UO_Template_Editor.My.MyProject"), "Application")
        app.GetType().GetProperty("InternalCommandLine", Flags).SetValue(app, New ReadOnlyCollection(Of String)(New String() {}))
        Dim main As MainFrm = CType(DefaultForm("MainFrm"), MainFrm)
        If Not main.Visible Then
            app.GetType().GetMethod("MyApplication_Startup", Flags).Invoke(app, New Object() {app, New ApplicationServices.StartupEventArgs(New ReadOnlyCollection(Of String)(New String() {}))})
            main.Show()
            Application.DoEvents()
        End If
        CType(DefaultForm("Splash"), Splash).main = main
        main.clear()
        Return main
    End Function

    Private Shared Sub Xml(ByVal file As String, ByVal root As String, ByVal body As String)
        IO.File.WriteAllText(file, "<?xml version=""1.0"" encoding=""utf-8""?><" & root & ">" & body & "</" & root & ">")
    End Sub

    Private Shared Function Row(ByVal list As ListView, ByVal text As String) As ListViewItem
        Return list.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(r) r.Text = text)
    End Function

    ' Add, then the name picked in the editor, then the value typed in its cell, as the user does.
    Private Shared Function AddProperty(ByVal im As Item_Maker, ByVal name As String, Optional ByVal value As String = Nothing) As ListViewItem
        Dim list As ListViewEx.ListViewEx = Member(im, "PropertyList")
        Click(im, "Add")
        CType(Member(im, "ModList"), ComboBox).Text = name
        list.EndEditing(True)
        Dim r As ListViewItem = Row(list, name)
        If value IsNot Nothing Then
            Raise(im, "PropertyList_SubItemClicked", list, New ListViewEx.SubItemEventArgs(r, 1))
            CType(Member(im, "TextBox"), TextBox).Text = value
            list.EndEditing(True)
        End If
        Return r
    End Function

    Private Shared Sub Pick(ByVal combo As ComboBox, ByVal text As String)
        combo.SelectedIndex = combo.Items.IndexOf(text)
    End Sub

    <Fact>
    Public Sub ItemMakerMakesSavesAndLoadsAnArmourPiece()
        Dim main As MainFrm = Started()
        Click(main, "ItemMakerToolStripMenuItem")
        Dim im As Item_Maker = DefaultForm("Item_Maker")
        Click(im, "NewItemToolStripMenuItem")
        Member(im, "ItemName").Text = "h11 Plate"
        Pick(Member(im, "LangLayersList"), main.langLayers(6))
        Assert.Equal("Armor", Member(im, "Layers").Text)
        Dim armour As ComboBox = Member(im, "cmbArmorType")
        Assert.True(armour.Visible)
        Pick(armour, "Platemail")
        Dim fire As ListViewItem = AddProperty(im, "Fire Resist", "10")
        ' The fire cap is 15 plus Platemail's base 3; 10 of 18 weighs 56 of 450.
        Assert.Equal("18", fire.SubItems(2).Text)
        Assert.Equal("56/450", CType(Member(im, "lblweight"), Label).Text)
        ' A chosen property shows its imbuing materials.
        fire.Selected = True
        Assert.Equal("Magical Residue" & vbCrLf & "Ruby" & vbCrLf & "Boura Pelt", CType(Member(im, "lblMaterials"), Label).Text)
        ' A property without a value keeps its value cell empty; Remove asks first.
        Dim list As ListView = Member(im, "PropertyList")
        AddProperty(im, "Mage Armor").Selected = True
        Assert.Equal("", list.SelectedItems(0).SubItems(1).Text)
        modal.Answer("Yes")
        Click(im, "Remove")
        Assert.Null(Row(list, "Mage Armor"))
        Assert.False(im.saved)
        CType(Member(im, "txtDesc"), TextBox).Text = "A test"
        CType(Member(im, "chkStealable"), CheckBox).Checked = True
        ' A picture chosen through the image menu is saved beside the items, and Save As copies it.
        Dim jpg As String = Path.Combine(Path.GetTempPath(), "h11.jpg")
        Using b As New Bitmap(20, 10)
            b.Save(jpg, Imaging.ImageFormat.Jpeg)
        End Using
        CType(Member(im, "ofdimg"), OpenFileDialog).FileName = jpg
        modal.Answer("Open")
        Click(im, "ChangeImageToolStripMenuItem")
        Dim copies As String = Path.Combine(Path.GetTempPath(), "h11" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(copies)
        CType(Member(im, "sfd2"), SaveFileDialog).InitialDirectory = copies
        modal.Answer("Save")
        Click(im, "SaveAsToolStripMenuItem")
        Assert.True(IO.File.Exists(Path.Combine(copies, "h11 Plate.jpg")))
        Directory.Delete(copies, True)
        Click(im, "SaveCurrentItemToolStripMenuItem")
        Dim file As String = Path.Combine(Dir("Items"), "Armor_h11 Plate.uteItem")
        Assert.Equal("10|False", BaseTools.XMLOP.ReadElement(file, "Fire_Resist"))
        Assert.Equal("Platemail", BaseTools.XMLOP.ReadElement(file, "Armor_Type"))
        Assert.Equal("Armor_h11 Plate.jpg", BaseTools.XMLOP.ReadElement(file, "Image"))
        Assert.True(IO.File.Exists(Path.Combine(Dir("Items"), "Images", "Armor_h11 Plate.jpg")))
        Assert.True(im.saved)

        Dim again As New Item_Maker
        again.Show()
        again.FileCall(file)
        Assert.Equal("h11 Plate", Member(again, "ItemName").Text)
        Assert.Equal(main.langLayers(6), Member(again, "LangLayersList").Text)
        Assert.Equal("10", Row(Member(again, "PropertyList"), "Fire Resist").SubItems(1).Text)
        Assert.Equal("A test", CType(Member(again, "txtDesc"), TextBox).Text)
        Assert.Equal(New Size(20, 10), CType(Member(again, "creatureImage"), PictureBox).Image.Size)
        ' An unsaved change asks before the window goes: Cancel keeps it, No lets it close.
        Member(again, "ItemName").Text = "h11 Plate 2"
        modal.Answer("Cancel", "No")
        Click(again, "ExitToolStripMenuItem")
        Assert.True(again.Visible)
        Click(again, "ExitToolStripMenuItem")
        Assert.False(again.Visible)
        Assert.Equal({"Remove Property", "Open", "Save As", "Save Changes", "Save Changes"}, modal.Seen)
    End Sub

    <Fact>
    Public Sub ItemMakerSaveWantsNameLayerAndProperty()
        Dim main As MainFrm = Started()
        Dim im As New Item_Maker
        im.Show()
        modal.Answer("OK", "OK", "OK")
        Assert.False(im.Save())
        Member(im, "ItemName").Text = "h11 Nothing"
        CType(Member(im, "LangLayersList"), ComboBox).SelectedIndex = -1
        Assert.False(im.Save())
        Pick(Member(im, "LangLayersList"), main.langLayers(12))
        Assert.False(im.Save())
        Assert.Equal({"Missing Name", "Missing Layer", "No Properties"}, modal.Seen)
        Assert.Empty(Directory.GetFiles(Dir("Items"), "*h11*"))
        im.saved = True : im.Close()
    End Sub

    <Fact>
    Public Sub ImbuingCapsFollowTheLayerWeaponSpeedAndRange()
        Dim main As MainFrm = Started()
        Dim im As New Item_Maker
        im.Show()
        ' A ring halves the damage increase cap and allows 500.
        Pick(Member(im, "LangLayersList"), main.langLayers(12))
        Dim di As ListViewItem = AddProperty(im, "Damage Increase", "25")
        Assert.Equal("25", di.SubItems(2).Text)
        Assert.Equal("100/500", CType(Member(im, "lblweight"), Label).Text)
        ' A weapon type brings its speed, damage, skill and strength requirement.
        Pick(Member(im, "LangLayersList"), main.langLayers(14))
        Pick(Member(im, "cmbWeaponsType"), "Katana")
        Assert.Equal({"2.50", "11", "13", "Swordsmanship"}, {"SpeedList", "cmbMin", "cmbMax", "lblSkill"}.Select(Function(n) CStr(Member(im, n).Text)))
        Assert.Equal("25", Row(Member(im, "PropertyList"), main.StrReq).SubItems(1).Text)
        Assert.Equal("50", di.SubItems(2).Text)
        ' Leech caps come from the speed (2.5 s: 62) less swing speed increase, halved when ranged.
        Dim hll As ListViewItem = AddProperty(im, "Hit Life Leech", "10")
        Assert.Equal("62", hll.SubItems(2).Text)
        AddProperty(im, "Swing Speed Increase", "30")
        Dim hci As ListViewItem = AddProperty(im, "Hit Chance Increase", "5")
        Assert.Equal({"47", "15"}, {hll.SubItems(2).Text, hci.SubItems(2).Text})
        CType(Member(im, "ranged"), CheckBox).Checked = True
        Assert.Equal({"23", "25"}, {hll.SubItems(2).Text, hci.SubItems(2).Text})
        ' A two-handed bow adds its row; a checked row weighs nothing.
        Pick(Member(im, "cmbWeaponsType"), "Bow")
        Assert.NotNull(Row(Member(im, "PropertyList"), main.TwoHanded))
        Dim before As String = CType(Member(im, "lblweight"), Label).Text
        di.Checked = True
        im.calcWeight()
        Assert.NotEqual(before, CType(Member(im, "lblweight"), Label).Text)
        im.saved = True : im.Close()
    End Sub

    <Fact>
    Public Sub ArmourTypesAddTheirRaceTagAndResistToTheCap()
        Dim main As MainFrm = Started()
        Dim im As New Item_Maker
        im.Show()
        Pick(Member(im, "LangLayersList"), main.langLayers(6))
        Dim list As ListView = Member(im, "PropertyList")
        Pick(Member(im, "cmbArmorType"), "Woodland")
        Dim phys As ListViewItem = AddProperty(im, "Physical Resist", "5")
        Assert.Equal("20", phys.SubItems(2).Text)
        Assert.NotNull(Row(list, main.ElfOnly))
        Pick(Member(im, "cmbArmorType"), "Gargish Leather")
        Assert.Null(Row(list, main.ElfOnly))
        Row(list, main.GargoyleOnly).Selected = True
        ' A tag the user removes stays removed.
        modal.Answer("Yes")
        Click(im, "Remove")
        Pick(Member(im, "cmbArmorType"), "Gargish Platemail")
        Assert.Null(Row(list, main.GargoyleOnly))
        ' Exceptional raises the maximum from 450 to 500; over it the weight turns red.
        Assert.Equal("22/450", CType(Member(im, "lblweight"), Label).Text)
        AddProperty(im, "Exceptional")
        AddProperty(im, "Luck", "100")
        Assert.Equal("122/500", CType(Member(im, "lblweight"), Label).Text)
        AddProperty(im, "Hit Point Increase", "5")
        AddProperty(im, "Faster Casting", "1")
        AddProperty(im, "Lower Mana Cost", "8")
        Assert.Equal(Color.Black, CType(Member(im, "lblweight"), Label).ForeColor)
        AddProperty(im, "Mana Increase", "8")
        Assert.Equal(Color.DarkRed, CType(Member(im, "lblweight"), Label).ForeColor)
        im.saved = True : im.Close()
    End Sub

    <Fact>
    Public Sub WeaponLibraryListsTheBaseWeaponsSortedByTheClickedColumn()
        Started()
        Dim im As Item_Maker = DefaultForm("Item_Maker")
        im.Show()
        Click(im, "WeaponsLibraryToolStripMenuItem")
        Dim wl As WeaponLibrary = DefaultForm("WeaponLibrary")
        Dim list As ListView = Member(wl, "lstWeapons")
        Dim table As XElement = XElement.Load(Path.Combine(Application.StartupPath, "BaseWeapons.xml"))
        Assert.Equal(table.Elements.Count, list.Items.Count)
        ' Name, skill, speed, damage, two-handed, special moves.
        Assert.Equal({"Katana", "Swordsmanship", "2.50", "11-13", "No", "Double Strike", "Armor Ignore"}, Row(list, "Katana").SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(x) x.Text))
        Assert.NotNull(Row(list, "Executioner's Axe"))
        Assert.Equal(Member(im, "lblWeaponDamage").Text, list.Columns(3).Text)
        For Each order In {"▼", "▲"}
            Raise(wl, "lstTaming_ColumnClick", list, New ColumnClickEventArgs(2))
            Dim speeds = list.Items.Cast(Of ListViewItem)().Select(Function(r) CDbl(r.SubItems(2).Text)).ToList()
            Assert.Equal(If(order = "▼", speeds.OrderBy(Function(x) x), speeds.OrderByDescending(Function(x) x)), speeds)
            Assert.EndsWith(order, list.Columns(2).Text)
        Next
        wl.Close()
    End Sub

    <Fact>
    Public Sub EnhancedClientLogsGiveOneItemOrOneFromTheList()
        ' The client's install folder as its setup leaves it in the registry (Mono keeps the
        ' registry in files under /etc/mono or ~/.mono), with the logs its item export writes.
        Dim install As String = Path.Combine(Path.GetTempPath(), "h11ec" & Guid.NewGuid.ToString("N"))
        Dim logs As String = Path.Combine(install, "Logs")
        Directory.CreateDirectory(logs)
        IO.File.WriteAllText(Path.Combine(logs, "Item.log"), "[01/02/2011 10:11:12]Exceptional Katana|Weapon Speed 2.5s|Weapon Damage 11-13|Hit Chance Increase 15%|Luck 100|Spell Channeling" & vbCrLf)
        IO.File.WriteAllLines(Path.Combine(logs, "ItemList.log"), {"[01/02/2011 10:11:12]Gold Ring|Luck 80", "[01/02/2011 10:11:13]Leather Gloves|Physical Resist 10%|Strength Bonus +5"})
        Dim keyName As String = "SOFTWARE\" & If(IntPtr.Size = 8, "Wow6432Node\", "") & "Electronic Arts\EA Games\Ultima Online Enhanced"
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey(keyName).SetValue("InstallDir", install)
        Dim main As MainFrm = Started()
        Try
            main.PreLoad()
            Assert.True(main.ECInstalled)
            Dim im As New Item_Maker
            im.Show()
            Raise(im, "Item_Maker_Activated")
            Assert.True(CType(Member(im, "ECItemImportToolStripMenuItem"), ToolStripMenuItem).Enabled)
            ' The form held a plate armour piece before.
            Pick(Member(im, "LangLayersList"), main.langLayers(6))
            Pick(Member(im, "cmbArmorType"), "Platemail")
            Click(im, "ECItemImportToolStripMenuItem")
            Assert.Equal({"Exceptional Katana", "Weapon", "Katana", "2.50", "11", "13"}, {"ItemName", "Layers", "cmbWeaponsType", "SpeedList", "cmbMin", "cmbMax"}.Select(Function(n) CStr(Member(im, n).Text)))
            Dim list As ListView = Member(im, "PropertyList")
            Assert.Equal({"15", "100", ""}, {"Hit Chance Increase", "Luck", "Spell Channeling"}.Select(Function(n) Row(list, n).SubItems(1).Text))
            Assert.DoesNotContain(list.Items.Cast(Of ListViewItem)(), Function(r) r.Text = "")
            ' The imported item is weighed and capped as a loaded one.
            Assert.Equal({"313/450", "120"}, {CType(Member(im, "lblweight"), Label).Text, Row(list, "Luck").SubItems(2).Text})
            Assert.False(IO.File.Exists(Path.Combine(logs, "Item.log")))
            ' From the list: the unsaved import asks first (No drops it).
            Click(im, "ImportItemFromAListToolStripMenuItem")
            Dim el As ECItemsList = DefaultForm("ECItemsList")
            Assert.False(im.Enabled)
            CType(Member(el, "ItemsList"), ListBox).SelectedIndex = 1
            modal.Answer("No")
            Click(el, "OK")
            Assert.True(im.Enabled)
            Assert.Equal({"Leather Gloves", "Gloves"}, {"ItemName", "Layers"}.Select(Function(n) CStr(Member(im, n).Text)))
            Assert.Equal({"10", "5"}, {"Physical Resist", "Strength Bonus"}.Select(Function(n) Row(list, n).SubItems(1).Text))
            Assert.Equal({"", "136/450", "15"}, {CType(Member(im, "cmbArmorType"), ComboBox).Text, CType(Member(im, "lblweight"), Label).Text, Row(list, "Physical Resist").SubItems(2).Text})
            Assert.Equal({"Save Changes"}, modal.Seen)
            im.saved = True : im.Close()
        Finally
            Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree(keyName)
            main.ECInstalled = False
            Directory.Delete(install, True)
        End Try
    End Sub

    <Fact>
    Public Sub MaterialBonusReferenceShowsTheShippedTable()
        Started()
        Dim im As New Item_Maker
        im.Show()
        modal.Answer("OK")
        Click(im, "MaterialsBonusReferenceToolStripMenuItem")
        ' One line per material of MaterialBonus.xml, under the menu item's text.
        Assert.Equal({CType(Member(im, "MaterialsBonusReferenceToolStripMenuItem"), ToolStripMenuItem).Text}, modal.Seen)
        Assert.Equal(9, modal.Said(0).Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries).Length)
        Assert.Contains("Dull Copper: Armor: Physical Resist +6" & vbCrLf, modal.Said(0))
        im.Close()
    End Sub

    ' Items as the Item Maker saves them: a cap with a picture, a two-handed axe needing 80
    ' strength, a buckler and an elves' ring.
    Private Shared Sub WriteItems()
        Directory.CreateDirectory(Path.Combine(Dir("Items"), "Images"))
        Using b As New Bitmap(30, 20)
            b.Save(Path.Combine(Dir("Items"), "Images", "Head_h11 Cap.jpg"), Imaging.ImageFormat.Jpeg)
        End Using
        Xml(Path.Combine(Dir("Items"), "Head_h11 Cap.uteItem"), "Item", "<Image>Head_h11 Cap.jpg</Image><Armor_Type>Leather</Armor_Type><Physical_Resist>5|False</Physical_Resist><Luck>40|False</Luck>")
        Xml(Path.Combine(Dir("Items"), "Weapon_h11 Axe.uteItem"), "Item", "<Weapon_Speed>3.50</Weapon_Speed><Weapon_Damage>16-19</Weapon_Damage><Strength_Requirement>80|False</Strength_Requirement><TwoHanded>|False</TwoHanded><Luck>20|False</Luck>")
        Xml(Path.Combine(Dir("Items"), "Shield_h11 Buckler.uteItem"), "Item", "<Physical_Resist>1|False</Physical_Resist>")
        Xml(Path.Combine(Dir("Items"), "Ring_h11 Elf Ring.uteItem"), "Item", "<Elf_Only>|False</Elf_Only><Luck>10|False</Luck>")
    End Sub

    Private Shared Function Total(ByVal main As MainFrm, ByVal prop As String) As String
        Dim r As ListViewItem = Row(Member(main, "VisibleMods"), prop)
        Return If(r Is Nothing, "0", r.SubItems(1).Text)
    End Function

    <Fact>
    Public Sub EquipmentSlotsPickShowAndTotalTheItems()
        WriteItems()
        Dim main As MainFrm = Started()
        Dim box As GroupBox = Member(main, "ItemBox")
        Dim items As ListBox = Member(main, "ItemList")
        Dim head As Button = Member(main, "HeadItem")
        Dim weapon As Button = Member(main, "WeaponItem")
        CType(Member(main, "TabControl1"), TabControl).SelectedTab = Member(main, "Equipment")
        ' A slot lists <NEW>, <NONE> and its layer's items; typing selects, Enter equips.
        Click(main, "HeadItem")
        Assert.True(box.Visible)
        Assert.Equal({main.NEWtext, main.NONEtext}, items.Items.Cast(Of String)().Take(2))
        Member(main, "QuickSearch").Text = "h11 c"
        Assert.Equal("h11 Cap", items.SelectedItem)
        Raise(main, "ItemList_KeyDown", Member(main, "QuickSearch"), New KeyEventArgs(Keys.Enter))
        Assert.Equal("h11 Cap", head.Text)
        Assert.False(box.Visible)
        Assert.Equal({"5", "40"}, {Total(main, main.PhR), Total(main, "Luck")})
        ' Each total is drawn on its own property's row.
        Dim luck As ListViewItem = Row(Member(main, "VisibleMods"), "Luck")
        Assert.True(luck.Bounds.Contains(luck.SubItems(1).Bounds))
        ' A double-click equips; 80 strength needed against 10 turns the slot red.
        Click(main, "WeaponItem")
        items.SelectedItem = "h11 Axe"
        Raise(main, "ItemList_MouseDoubleClick", items, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Assert.Equal({"h11 Axe", "3.50", "60"}, {weapon.Text, Member(main, "txtweaponSpeed").Text, Total(main, "Luck")})
        Assert.Equal(Color.Red, weapon.ForeColor)
        ' Hovering shows the properties, and the picture of an item that has one.
        Dim pic As PictureBox = Member(main, "ProprsPic")
        Raise(main, "Item_MouseEnter", weapon)
        Assert.False(pic.Visible)
        Raise(main, "Item_MouseEnter", head)
        Assert.True(CType(Member(main, "PropsPanel"), Panel).Visible)
        Assert.Equal(New Size(30, 20), pic.Size)
        Assert.Equal(2, CType(Member(main, "PropertyList"), ListView).Items.Count)
        ' Every value shows inside the hover list, on its own row.
        Dim shown As ListView = Member(main, "PropertyList")
        luck = Row(shown, "Luck")
        Assert.True(luck.Bounds.Contains(luck.SubItems(1).Bounds))
        Assert.True(shown.ClientRectangle.Contains(shown.Items(shown.Items.Count - 1).SubItems(1).Bounds))
        Raise(main, "ArmorItem_MouseLeave", head)
        ' Right-click Edit opens the item in an Item Maker of its own.
        Member(main, "ContextMain").Tag = head
        Click(main, "EditItemToolStripMenuItem")
        Dim edited As Item_Maker = Application.OpenForms.OfType(Of Item_Maker)().Last()
        Assert.Equal({"h11 Cap", "Leather"}, {Member(edited, "ItemName").Text, Member(edited, "cmbArmorType").Text})
        edited.Close()
        ' The two-handed axe leaves no hand for a shield.
        modal.Answer("OK")
        Click(main, "ShieldItem")
        Assert.Equal({main.error5.Split("|"c)(1)}, modal.Seen)
        Assert.False(box.Visible)
        ' Right-click Remove empties the slot; right-click New makes an item for it.
        Member(main, "ContextMain").Tag = weapon
        Click(main, "RemoveToolStripMenuItem")
        Assert.Equal({main.NONEtext, "40"}, {weapon.Text, Total(main, "Luck")})
        ' With a shield on, the two-handed axe is refused and adds nothing to the totals.
        main.LoadItem(Member(main, "ShieldItem"), "Shield_h11 Buckler.uteItem", True)
        modal.Answer("OK")
        main.LoadItem(weapon, "Weapon_h11 Axe.uteItem", True)
        Assert.Equal(main.NONEtext, weapon.Text)
        Dim ring As Button = Member(main, "RingItem")
        Member(main, "ContextMain").Tag = ring
        Click(main, "NewItemToolStripMenuItem")
        Dim im As Item_Maker = DefaultForm("Item_Maker")
        Assert.Equal("Ring", Member(im, "Layers").Text)
        Member(im, "ItemName").Text = "h11 New Ring"
        AddProperty(im, "Luck", "30")
        Click(im, "SaveCurrentItemToolStripMenuItem")
        Assert.Equal({"h11 New Ring", "70"}, {ring.Text, Total(main, "Luck")})
        ' Only elves see the elves' ring; Escape closes the list.
        Click(main, "RingItem")
        Assert.DoesNotContain("h11 Elf Ring", items.Items.Cast(Of String)())
        Raise(main, "ItemList_KeyDown", items, New KeyEventArgs(Keys.Escape))
        Assert.False(box.Visible)
        CType(Member(main, "elf"), RadioButton).Checked = True
        Click(main, "RingItem")
        Assert.Contains("h11 Elf Ring", items.Items.Cast(Of String)())
        Raise(main, "ItemList_KeyDown", items, New KeyEventArgs(Keys.Escape))
    End Sub

    <Fact>
    Public Sub EquipmentIsDroppedClonedAndFollowsTheRace()
        WriteItems()
        Dim main As MainFrm = Started()
        Dim head As Button = Member(main, "HeadItem")
        Dim weapon As Button = Member(main, "WeaponItem")
        main.LoadItem(head, "Head_h11 Cap.uteItem", True)
        main.LoadItem(weapon, "Weapon_h11 Axe.uteItem", True)
        modal.Answer("OK")
        Click(main, "btnDropItems")
        Assert.Equal({main.NONEtext, main.NONEtext, "0"}, {head.Text, weapon.Text, Total(main, "Luck")})
        ' Another character's equipment, from its saved file.
        Directory.CreateDirectory(Dir("Characters"))
        Dim other As String = Path.Combine(Dir("Characters"), "h11 Other.uteChar")
        Xml(other, "Character", "<Head>Head_h11 Cap.uteItem</Head><Weapon>Weapon_h11 Axe.uteItem</Weapon>")
        CType(Member(main, "OFD"), OpenFileDialog).FileName = other
        modal.Answer("OK", "Open")
        Click(main, "btnCloneEquipment")
        Assert.Equal({"h11 Cap", "h11 Axe", "60"}, {head.Text, weapon.Text, Total(main, "Luck")})
        ' Gargoyles wear nothing on the head, and only gargoyle weapons or 1.25 s ones.
        CType(Member(main, "gargoyle"), RadioButton).Checked = True
        Assert.Equal({main.NONEtext, main.NONEtext, "0"}, {head.Text, weapon.Text, Total(main, "Luck")})
        Assert.Equal({main.question21.Split("|"c)(1), main.question21.Split("|"c)(1), "Open"}, modal.Seen)
    End Sub

    <Fact>
    Public Sub ItemSetsAreSavedLoadedAndApplyWhenComplete()
        WriteItems()
        Xml(Path.Combine(Dir("Items"), "Shoes_h11 Boots.uteItem"), "Item", "<Luck>5|False</Luck>")
        Dim main As MainFrm = Started()
        Click(main, "ItemSetMakerToolStripMenuItem")
        Dim sm As Item_Set_Maker = DefaultForm("Item_Set_Maker")
        Dim rows As ListViewEx.ListViewEx = Member(sm, "ItemsList")
        Dim props As ListViewEx.ListViewEx = Member(sm, "PropertyTotal")
        ' One row per equipment slot, its item picked from that layer's items.
        Assert.Equal(19, rows.Items.Count)
        For Each piece In {"0=h11 Cap", "18=h11 Boots"}
            Raise(sm, "ItemsList_SubItemClicked", rows, New ListViewEx.SubItemEventArgs(rows.Items(CInt(piece.Split("="c)(0))), 1))
            CType(Member(sm, "ItemList"), ComboBox).Text = piece.Split("="c)(1)
            rows.EndEditing(True)
        Next
        ' Set properties: a value given once (Total) or to every piece (Per Piece).
        Dim apply As ComboBox = Member(sm, "ApplyTO")
        For Each prop In {"Luck=20=1", "Hit Point Increase=2=0"}
            Dim f As String() = prop.Split("="c)
            Click(sm, "Add")
            CType(Member(sm, "ModList"), ComboBox).Text = f(0)
            props.EndEditing(True)
            Raise(sm, "PropertyTotal_SubItemClicked", props, New ListViewEx.SubItemEventArgs(Row(props, f(0)), 1))
            CType(Member(sm, "TextBox"), TextBox).Text = f(1)
            props.EndEditing(True)
            ' Apply-to on the row just added, clicked as the user does once it is selected.
            Row(props, f(0)).Selected = True
            ClickCell(props, Row(props, f(0)), 2)
            Assert.True(apply.Focused)
            apply.Text = apply.Items(CInt(f(2))).ToString
            props.EndEditing(True)
        Next
        Member(sm, "SetName").Text = "h11 Set"
        Click(sm, "SaveCurrentSetToolStripMenuItem")
        Dim file As String = Path.Combine(Dir("Sets"), "h11 Set.uteSet")
        Assert.Equal({"Head_h11 Cap.uteItem", "Ears_<NONE>.uteItem", "20|Total", "2|Per Piece"}, {"Head", "Ears", "Luck", "Hit_Point_Increase"}.Select(Function(n) BaseTools.XMLOP.ReadElement(file, n)))
        sm.FileCall(file)
        Assert.Equal({"h11 Set", "h11 Cap"}, {Member(sm, "SetName").Text, rows.Items(0).SubItems(1).Text})
        Assert.Equal("20", Row(props, "Luck").SubItems(1).Text)
        Assert.NotEqual("", Row(props, "Luck").ToolTipText)
        ' An edited value asks for a save again; Hit Lower Defense keeps the value it takes.
        Raise(sm, "PropertyTotal_SubItemClicked", props, New ListViewEx.SubItemEventArgs(Row(props, "Luck"), 1))
        CType(Member(sm, "TextBox"), TextBox).Text = "25"
        props.EndEditing(True)
        Assert.False(sm.saved)
        Click(sm, "Add")
        CType(Member(sm, "ModList"), ComboBox).Text = main.HLD
        props.EndEditing(True)
        Raise(sm, "PropertyTotal_SubItemClicked", props, New ListViewEx.SubItemEventArgs(Row(props, main.HLD), 1))
        CType(Member(sm, "TextBox"), TextBox).Text = "30"
        props.EndEditing(True)
        Member(sm, "SetName").Text = "h11 Other"
        Click(sm, "SaveCurrentSetToolStripMenuItem")
        sm.FileCall(Path.Combine(Dir("Sets"), "h11 Other.uteSet"))
        IO.File.Delete(Path.Combine(Dir("Sets"), "h11 Other.uteSet"))
        Assert.Equal("30", Row(props, main.HLD).SubItems(1).Text)
        ' A file that cannot be written (a name past the system's length) is a failed save, and
        ' the window is given back.
        Member(sm, "SetName").Text = New String("h"c, 300)
        modal.Answer("OK")
        Click(sm, "SaveCurrentSetToolStripMenuItem")
        Assert.Equal({"Error"}, modal.Seen)
        Assert.True(sm.Enabled)
        sm.Close()
        ' The set counts once all its pieces are worn, and stops with one taken off.
        Dim sets As ListView = Member(main, "Sets")
        main.LoadItem(Member(main, "HeadItem"), "Head_h11 Cap.uteItem", True)
        Assert.Equal(0, sets.Items.Count)
        main.LoadItem(Member(main, "ShoesItem"), "Shoes_h11 Boots.uteItem", True)
        Assert.Equal("h11 Set", sets.Items(0).Text)
        Assert.Equal({"65", "4"}, {Total(main, "Luck"), Total(main, "Hit Point Increase")})
        ' Selecting the set shows its own properties (the Per Piece ones went to the pieces) on
        ' the Equipment tab; no selection hides them.
        CType(Member(main, "TabControl1"), TabControl).SelectedTab = Member(main, "Equipment")
        Dim panel As Panel = Member(main, "SetPropsPanel")
        sets.Items(0).Selected = True
        Assert.True(panel.Visible And CType(Member(main, "Equipment"), TabPage).ClientRectangle.Contains(panel.Bounds))
        Assert.Equal({"h11 Set", "Luck 20"}, {Member(main, "SetName").Text, String.Join(" ", CType(Member(main, "SetPropertyList"), ListView).Items.Cast(Of ListViewItem)().Select(Function(r) r.Text & " " & r.SubItems(1).Text))})
        sets.SelectedItems.Clear()
        Assert.False(panel.Visible)
        main.RemoveItem(Member(main, "ShoesItem"))
        Assert.Equal(0, sets.Items.Count)
        Assert.Equal({"40", "0"}, {Total(main, "Luck"), Total(main, "Hit Point Increase")})
        ' A set's skill bonus comes off without the skill row the user keeps.
        Xml(Path.Combine(Dir("Sets"), "h11 Skill.uteSet"), "Set", "<Head>Head_h11 Cap.uteItem</Head><Shoes>Shoes_h11 Boots.uteItem</Shoes><Anatomy>5|Total</Anatomy>")
        Dim skills As ListView = Member(main, "SkillListView")
        skills.Items.Add(New ListViewItem({"Anatomy", "50", "0", "100", "0"}))
        main.LoadItem(Member(main, "ShoesItem"), "Shoes_h11 Boots.uteItem", True)
        Assert.Equal("5", Row(skills, "Anatomy").SubItems(2).Text)
        main.RemoveItem(Member(main, "ShoesItem"))
        Assert.Equal({"50", "0"}, {Row(skills, "Anatomy").SubItems(1).Text, Row(skills, "Anatomy").SubItems(2).Text})
    End Sub

    <Fact>
    Public Sub UOAssistTextAndTheCommandLineMakeItems()
        Dim main As MainFrm = Started()
        ' UOAssist's item stream as copied: one item a line; Yes saves them at once. A property
        ' without a value may end the line.
        Clipboard.SetText("h11 Gold Ring Weight 1 Luck 80 Faster Casting 1 Spell Channeling" & vbCrLf)
        modal.Answer("Yes", "OK")
        Click(main, "ImportUOAssistItemStreamToolStripMenuItem")
        Dim ring As String = Path.Combine(Dir("Items"), "Ring_h11 gold ring.uteItem")
        Assert.Equal({"80|False", "1|False", "|False"}, {"Luck", "Faster_Casting", "Spell_Channeling"}.Select(Function(n) BaseTools.XMLOP.ReadElement(ring, n)))
        Assert.True(main.Enabled)
        ' The command line: "prepare|n" holds the window until n items came or "endofitems".
        main.CreateEUOItem(New ReadOnlyCollection(Of String)({"prepare|2"}))
        Assert.False(main.Enabled)
        main.CreateEUOItem(New ReadOnlyCollection(Of String)({"autosave", "h11 Leather Gloves$Luck 50$Physical Resist 7"}))
        Assert.Equal("7|False", BaseTools.XMLOP.ReadElement(Path.Combine(Dir("Items"), "Gloves_h11 Leather Gloves.uteItem"), "Physical_Resist"))
        Assert.False(main.Enabled)
        main.CreateEUOItem(New ReadOnlyCollection(Of String)({"endofitems"}))
        Assert.True(main.Enabled)
        ' A hooded robe is a robe, not a hood.
        main.CreateEUOItem(New ReadOnlyCollection(Of String)({"autosave", "h11 Hooded Robe$Luck 5"}))
        Assert.True(File.Exists(Path.Combine(Dir("Items"), "Robe_h11 Hooded Robe.uteItem")))
        Assert.Equal(2, modal.Seen.Count)
        ' Items shown without saving are weighed and capped as loaded ones.
        Clipboard.SetText("h11 Copper Ring Weight 1 Luck 80" & vbCrLf)
        modal.Answer("No")
        Click(main, "ImportUOAssistItemStreamToolStripMenuItem")
        Dim im As Item_Maker = Application.OpenForms.OfType(Of Item_Maker)().Single(Function(f) Member(f, "ItemName").Text = "h11 copper ring")
        Assert.Equal({"80/500", "100"}, {CStr(Member(im, "lblweight").Text), Row(Member(im, "PropertyList"), "Luck").SubItems(2).Text})
        ' The command line fills the editor that is open, after asking about its unsaved item.
        modal.Answer("No")
        main.CreateEUOItem(New ReadOnlyCollection(Of String)({"h11 Silver Ring$Luck 50"}))
        Assert.Same(im, Application.OpenForms.OfType(Of Item_Maker)().Single(Function(f) Member(f, "ItemName").Text = "h11 Silver Ring"))
        Assert.Equal({"50/500", "100"}, {CStr(Member(im, "lblweight").Text), Row(Member(im, "PropertyList"), "Luck").SubItems(2).Text})
        im.saved = True : im.Close()
    End Sub
End Class
