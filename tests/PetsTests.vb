Imports System.Reflection
Imports UO_Template_Editor

''' <summary>
''' Tests in one xUnit collection run one after another, so these tests and the other
''' "UOTemplateEditor" ones can share the program's default forms and its Pets and PlayerPets
''' folders without racing.
''' </summary>
<Collection("UOTemplateEditor")>
Public Class PetsTests
    ''' <summary>
    ''' Looks up the program's My.MyProject type by name and returns its Forms object, so the tests
    ''' get the same default form instances the program's own code uses. Because of this, state such
    ''' as a filled stable slot can carry from one test to the next.
    ''' </summary>
    Private Shared Function Forms() As Object
        Return Member(GetType(MainFrm).Assembly.GetType("UO_Template_Editor.My.MyProject"), "Forms")
    End Function

    ' The main window after the program's start, with the given skills (name, total).
    Private Shared Function StartedMain(ByVal ParamArray skills As String()()) As MainFrm
        ' This is the default MainFrm instance, not a new one. The skills are written after
        ' PreLoad, so the test's values are the last ones in the list.
        Dim main As MainFrm = CType(Member(Forms(), "MainFrm"), MainFrm)
        main.PreLoad()
        SetSkills(main, skills)
        Return main
    End Function

    ''' <summary>
    ''' Replaces the whole skill list, so a later call leaves no rows from the case before it. Each
    ''' row has five columns: the name, the given total, "0", "100", and the total again. For
    ''' example, {"Animal Taming", "60"} becomes Animal Taming | 60 | 0 | 100 | 60.
    ''' </summary>
    Private Shared Sub SetSkills(ByVal main As MainFrm, ByVal ParamArray skills As String()())
        Dim list As ListView = CType(Member(main, "SkillListView"), ListView)
        list.Items.Clear()
        For Each s As String() In skills
            list.Items.Add(New ListViewItem({s(0), s(1), "0", "100", s(1)}))
        Next
    End Sub

    ' Types a value into a cell of a ListViewEx grid as the user does: click, type, Enter.
    Private Shared Sub EditCell(ByVal form As Object, ByVal grid As String, ByVal editor As String, ByVal row As Integer, ByVal column As Integer, ByVal text As String)
        ' Calls the form's private "<grid>_SubItemClicked" handler with the row and column, as a
        ' click on the cell would. It then types into the named TextBox and commits with
        ' EndEditing(True), so the form's own end-of-edit handling runs.
        Dim list As ListViewEx.ListViewEx = CType(Member(form, grid), ListViewEx.ListViewEx)
        form.GetType().GetMethod(grid & "_SubItemClicked", Flags).Invoke(form, New Object() {list, New ListViewEx.SubItemEventArgs(list.Items(row), column)})
        CType(Member(form, editor), TextBox).Text = text
        list.EndEditing(True)
    End Sub

    <Fact>
    Public Sub StableSlotTakesAPetSavesItAndLoadsItBack()
        ' Taming 60 and Lore 40 are the inputs for the control chance. Against the template's
        ' minimum of 50 they give the "30%" asserted below, the same as the first case of the
        ' control-chance test.
        Dim main As MainFrm = StartedMain({"Animal Taming", "60"}, {"Animal Lore", "40"})
        ' The .utePet file in the program's Pets folder is offered in PetType under its file name.
        ' Resistances and skills are written as min|max and damage as min-max.
        Dim template As String = Application.StartupPath & "\Pets\h10 Stable Wolf.utePet"
        File.WriteAllText(template, "<?xml version=""1.0""?><Pet><Taming_Required>50|80</Taming_Required><Base_Damage>5-10</Base_Damage><Has_Breath>yes</Has_Breath>" &
                          "<Physical_Resistance>20|30</Physical_Resistance><Fire_Resistance>10|20</Fire_Resistance><Wrestling>50|80</Wrestling></Pet>")
        ' A pet file left by an earlier run is removed, so the reads after OKpet only see what
        ' this run saved.
        Dim petFile As String = Application.StartupPath & "\PlayerPets\PlayerPet_Rex.xml"
        If File.Exists(petFile) Then File.Delete(petFile)
        Dim slot As Button = CType(Member(main, "Slot16"), Button)
        Dim petType As ComboBox = CType(Member(main, "PetType"), ComboBox)
        Dim mypet As ListView = CType(Member(main, "Mypet"), ListView)
        Dim petBox As GroupBox = CType(Member(main, "PetBox"), GroupBox)
        Try
            Click(main, "Slot16")
            petType.SelectedIndex = petType.Items.IndexOf("h10 Stable Wolf")
            ' Row 8 is the fire resistance row. The template's 10|20 shows as 10, 10 and 20 in
            ' columns 1 to 3, with the value starting at the minimum.
            Assert.Equal({"10", "10", "20"}, {1, 2, 3}.Select(Function(c) mypet.Items(8).SubItems(c).Text).ToArray())
            Assert.True(CType(Member(main, "chkbreath"), CheckBox).Checked)
            CType(Member(main, "PetName"), TextBox).Text = "Rex"
            ' Column 2 holds the value. 28 on the physical row (7) lies inside its 20|30 range,
            ' while 99 on the fire row is above its 20.
            EditCell(main, "Mypet", "tb", 7, 2, "28")
            EditCell(main, "Mypet", "tb", 8, 2, "99")
            ' Fire is kept at its maximum; the resistances are 8 + 10 above the minimums, and the
            ' three ranged rows score 0.8, 1 and 0 (Wrestling).
            Assert.Equal("20", mypet.Items(8).SubItems(2).Text)
            Assert.Equal("18", mypet.Items(12).SubItems(1).Text)
            ' The three scores, 0.8 + 1 + 0 = 1.8 out of 3, give 60/100, which the row rates
            ' "Good".
            Assert.Equal({"60/100", "Good"}, {1, 2}.Select(Function(c) mypet.Items(26).SubItems(c).Text).ToArray())
            Assert.Equal("30%", CType(Member(main, "lblControl"), Label).Text)

            ' OKpet hides the box, names the slot after the pet and saves PlayerPet_<name>.xml.
            ' The file name goes into the slot's Tag. The pet's type and the edited value 28 are
            ' among the saved elements.
            Click(main, "OKpet")
            Assert.False(petBox.Visible)
            Assert.Equal("Rex", slot.Text)
            Assert.Equal("PlayerPet_Rex.xml", slot.Tag)
            Assert.Equal("h10 Stable Wolf", BaseTools.XMLOP.ReadElement(petFile, "Pet_Type"))
            Assert.Equal("28", BaseTools.XMLOP.ReadElement(petFile, "Physical_Resistance"))

            ' A filled slot clicked while no empty one has listed the pet types yet.
            petType.Items.Clear()
            Click(main, "Slot16")
            ' Reopening the filled slot reads the saved file back: the name, the edited 28 and the
            ' recomputed total of 18.
            Assert.Equal("Rex", CType(Member(main, "PetName"), TextBox).Text)
            Assert.Equal("28", mypet.Items(7).SubItems(2).Text)
            Assert.Equal("18", mypet.Items(12).SubItems(1).Text)
            ' Cancel throws away the rename, so the slot still reads "Rex".
            CType(Member(main, "PetName"), TextBox).Text = "Other"
            Click(main, "CancelPet")
            Assert.Equal("Rex", slot.Text)
        Finally
            ' Cleanup is in Finally so a failed assertion still removes both files. Otherwise they
            ' would stay in the Pets list and the PlayerPets folder for later tests.
            File.Delete(template)
            If File.Exists(petFile) Then File.Delete(petFile)
        End Try
    End Sub

    <Fact>
    Public Sub PetMakerSavesATemplateAndLoadsItBackAlsoUnderTheOldName()
        ' Started with no skills, so the skill list is empty.
        Dim main As MainFrm = StartedMain()
        ' Paths as the open dialog gives them, with this system's separators.
        Dim saved As String = Path.Combine(Application.StartupPath, "Pets", "h10 Drake.utePet")
        ' The old-style name is loaded as "h10Old", with the "Pet_" prefix and the extension left
        ' out of the pet name.
        Dim old As String = Path.Combine(Application.StartupPath, "Pets", "Pet_h10Old.xml")
        ' A file from an earlier run is deleted, so the Has_Breath check reads this run's save.
        If File.Exists(saved) Then File.Delete(saved)
        Click(main, "PetMakerToolStripMenuItem")
        ' The menu click shows the default Pet_Maker, and Forms returns that same instance.
        Dim maker As Pet_Maker = CType(Member(Forms(), "Pet_Maker"), Pet_Maker)
        Try
            Click(maker, "NewPetToolStripMenuItem")
            CType(Member(maker, "PetName"), TextBox).Text = "h10 Drake"
            CType(Member(maker, "minTaming"), TextBox).Text = "80"
            CType(Member(maker, "maxTaming"), TextBox).Text = "100"
            CType(Member(maker, "cmbMin"), ComboBox).Text = "12"
            CType(Member(maker, "cmbMax"), ComboBox).Text = "18"
            CType(Member(maker, "chkbreath"), CheckBox).Checked = True
            ' Value 60 in column 2, then minimum 45 in column 1, matching the old template's
            ' Physical_Resistance 45|60. This lets both loads be checked against the same row.
            EditCell(maker, "PropertyList", "textbox", 7, 2, "60")
            EditCell(maker, "PropertyList", "textbox", 7, 1, "45")
            ' The checked breath box is saved as "yes". The old form written below uses "True"
            ' instead, and both must load as checked.
            Click(maker, "SaveCurrentPetToolStripMenuItem")
            Assert.Equal("yes", BaseTools.XMLOP.ReadElement(saved, "Has_Breath"))

            ' Another pet on screen first: loading resets every row and field.
            Click(maker, "NewPetToolStripMenuItem")
            Dim rows As ListView = CType(Member(maker, "PropertyList"), ListView)
            ' A stale "999" on row 0 must be reset to "0" by each load. It is put back after each
            ' check so the second file is tested the same way.
            rows.Items(0).SubItems(2).Text = "999"
            ' A template of the old name and form: Has_Breath True/False, missing rows.
            File.WriteAllText(old, "<?xml version=""1.0""?><Pet><Taming_Required>80|100</Taming_Required><Base_Damage>12-18</Base_Damage><Has_Breath>True</Has_Breath><Physical_Resistance>45|60</Physical_Resistance></Pet>")
            For Each f In {(saved, "h10 Drake"), (old, "h10Old")}
                ' filecall takes a full path, as the open dialog would pass it.
                maker.filecall(f.Item1)
                Assert.Equal(f.Item2, CType(Member(maker, "PetName"), TextBox).Text)
                ' Both forms must fill the four fields as 80|100|12|18, from Taming_Required
                ' 80|100 and Base_Damage 12-18.
                Assert.Equal("80|100|12|18", String.Join("|", {"minTaming", "maxTaming", "cmbMin", "cmbMax"}.Select(Function(c) CType(Member(maker, c), Control).Text)))
                Assert.True(CType(Member(maker, "chkbreath"), CheckBox).Checked)
                Assert.Equal({"45", "60"}, {1, 2}.Select(Function(c) rows.Items(7).SubItems(c).Text).ToArray())
                Assert.Equal("0", rows.Items(0).SubItems(2).Text)
                rows.Items(0).SubItems(2).Text = "999"
            Next
        Finally
            maker.Hide()
            If File.Exists(saved) Then File.Delete(saved)
            If File.Exists(old) Then File.Delete(old)
        End Try
    End Sub

    <Fact>
    Public Sub StableSlotCountFollowsTamingLoreAndVeterinary()
        Dim main As MainFrm = StartedMain()
        ' Each case is Taming, Lore and Veterinary totals plus the expected slot count. All 0
        ' gives 4, 60/60/40 gives 5, 100/100/0 gives 8, and 120 each gives 16.
        For Each c In {({"0", "0", "0"}, 4), ({"60", "60", "40"}, 5), ({"100", "100", "0"}, 8), ({"120", "120", "120"}, 16)}
            SetSkills(main, {"Animal Taming", c.Item1(0)}, {"Animal Lore", c.Item1(1)}, {"Veterinary", c.Item1(2)})
            ' stableCalc is private, so it is called by reflection. It reads the skill list
            ' written just before.
            main.GetType().GetMethod("stableCalc", Flags).Invoke(main, Nothing)
            ' The count is kept in the label's Tag as a number, not in its Text.
            Assert.Equal(c.Item2, CType(Member(main, "StableSlots"), Label).Tag)
        Next
    End Sub

    <Fact>
    Public Sub ControlChanceComesFromTamingAndLoreAgainstTheMinimum()
        Dim main As MainFrm = StartedMain()
        ' Each case is Taming, Lore and the taming range text, then the expected lblControl and
        ' lbltame texts. 60/40 against a minimum of 50 gives 30% and 33.3%. 100/100 gives 99% and
        ' 100%. A range of 90|100 with no skill, or an empty range, gives 0% for both.
        For Each c In {({"60", "40", "50|80"}, "30%", "33.3%"), ({"100", "100", "50|80"}, "99%", "100%"), ({"0", "0", "90|100"}, "0%", "0%"), ({"60", "60", ""}, "0%", "0%")}
            SetSkills(main, {"Animal Taming", c.Item1(0)}, {"Animal Lore", c.Item1(1)})
            CType(Member(main, "taming"), TextBox).Text = c.Item1(2)
            ' calcControl reads the skill list and the taming box just set.
            main.calcControl()
            Assert.Equal(c.Item2, CType(Member(main, "lblControl"), Label).Text)
            Assert.Equal(c.Item3, CType(Member(main, "lbltame"), Label).Text)
        Next
    End Sub

    <Fact>
    Public Sub PetMakerTamingMaximumBelowMinimumIsRaised()
        ' A new Pet_Maker, not the default instance, so the form the other tests use is left
        ' alone.
        Dim maker As New Pet_Maker
        Dim min As TextBox = CType(Member(maker, "minTaming"), TextBox)
        Dim max As TextBox = CType(Member(maker, "maxTaming"), TextBox)
        min.Text = "70" : max.Text = "50"
        ' max is passed as the sender. With minimum 70 above maximum 50, losing focus raises the
        ' maximum to 88. A non-numeric maximum becomes "0".
        Raise(maker, "minTaming_LostFocus", max)
        Assert.Equal("88", max.Text)
        max.Text = "x"
        Raise(maker, "minTaming_LostFocus", max)
        Assert.Equal("0", max.Text)
    End Sub
End Class
