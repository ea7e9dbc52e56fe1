Imports System.Reflection
Imports UO_Template_Editor

' 005's calculation tabs (Advanced Info, Notes, Spell Damage, Crafting) and the Skill Training
' window, driven on the main window as the program starts it.
<Collection("UOTemplateEditor")>
Public Class CalculationsTests
    ' Raises a control's event as the user's action would (OnClick, OnLostFocus, ...).
    Private Shared Sub Fire(ByVal control As Object, ByVal onEvent As String, Optional ByVal e As EventArgs = Nothing)
        ' Looks up the protected On... method by name with Flags and calls it, so the control's
        ' own handlers run as they would for the user. A null e is passed on as EventArgs.Empty. A
        ' name the type lacks leaves GetMethod with Nothing, and the Invoke then fails.
        control.GetType().GetMethod(onEvent, Flags).Invoke(control, New Object() {If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>
    ''' The default MainFrm after My.MyApplication's Startup (PreLoad) and Show (from the program's
    ''' folder: the collection's fixture), emptied for a new character with no race, on the given
    ''' tab; skills are rows as the skill list holds them, recomputed.
    ''' </summary>
    Private Shared Function Started(ByVal tab As String, ParamArray skills() As String) As MainFrm
        ' The My.Forms default instance is one object for the whole run, so every test in the
        ' collection drives the same window.
        Dim main As MainFrm = CType(Member(Member(GetType(MainFrm).Assembly.GetType("UO_Template_Editor.My.MyProject"), "Forms"), "MainFrm"), MainFrm)
        ' Only the first test starts the window. DoEvents lets the messages that Show posted run
        ' before anything is read from it.
        If Not main.Visible Then main.PreLoad() : main.Show() : Application.DoEvents()
        main.clear()
        ' tab names a tab page field of the form, looked up by name like the other controls.
        CType(Member(main, "TabControl1"), TabControl).SelectedTab = Member(main, tab)
        Dim list As ListView = Member(main, "SkillListView")
        For Each s As String In skills
            ' Each "Name=value" string becomes a row of name, value, bonus 0, cap 120 and total 0.
            ' A string without "=" fails at index 1.
            list.Items.Add(New ListViewItem({s.Split("="c)(0), s.Split("="c)(1), "0", "120", "0"}))
        Next
        ' Rows added straight to the list raise none of the form's edit handlers, so the totals
        ' are recomputed here.
        main.sommatutto()
        Return main
    End Function

    ''' <summary>
    ''' Writes value into the second column of every PropertyTotal row whose first column is prop. A
    ''' name with no row changes nothing.
    ''' </summary>
    Private Shared Sub SetTotal(ByVal main As MainFrm, ByVal prop As String, ByVal value As String)
        For Each row As ListViewItem In CType(Member(main, "PropertyTotal"), ListView).Items
            If row.Text = prop Then row.SubItems(1).Text = value
        Next
    End Sub

    <Fact>
    Public Sub AdvancedInfoFollowsStatsSkillsEnemyAndStamina()
        Dim main As MainFrm = Started("AdvancedInfo", "Swordsmanship=100", "Tactics=100", "Anatomy=100")
        ' Stats are kept in the boxes' Tag, and sommaStat then recomputes what depends on them.
        Member(main, "str").Tag = 100 : Member(main, "dex").Tag = 100 : Member(main, "int").Tag = 25
        ' The three bonuses in the comment below add up to 35 + 68.75 + 55 = 158.75.
        main.sommaStat()
        ' Str 100 gives 35, Tactics 100 68.75, Anatomy 100 55: on the default 1-4 weapon 2 - 10.
        Assert.Equal("158.75 %", Member(main, "TotalDI").Text)
        Assert.Equal("2 - 10", Member(main, "damage").Text)
        Assert.Equal("N/A", Member(main, "blockChance").Text)
        Assert.Equal("0.20/s", Member(main, "MRnonmed").Text)
        ' A typed enemy value counts when the box is left; text that is no number becomes 0.
        For Each box As String In {"enemySkill=100", "enemyHCI=abc", "enemyDCI=0"}
            Dim tb As TextBox = Member(main, box.Split("="c)(0))
            tb.Text = box.Split("="c)(1)
            ' Typing into a TextBox raises no focus event, so leaving the box is fired by hand.
            Fire(tb, "OnLostFocus")
        Next
        Assert.Equal("0", Member(main, "enemyHCI").Text)
        ' With both weapon skills at 100 and no hit or defence bonus on either side, the attack
        ' lands half the time.
        Assert.Equal("50.0 %", Member(main, "chancetoHit").Text)
        ' A 3.5 s weapon: (14 - stamina / 30) / 4, at the full 100 stamina and at 30 on the bar.
        Member(main, "txtweaponSpeed").Text = "3.5"
        ' 14 is the 3.5 s speed times 4, and stamina / 30 counts only whole: 100 gives 3, so (14 -
        ' 3) / 4 = 2.75, while 30 gives 1, so 13 / 4 = 3.25.
        main.calcSpeed()
        Assert.Equal("2.75 s", Member(main, "SwingDelay").Text)
        CType(Member(main, "StaminaTestbar"), TrackBar).Value = 30
        ' Setting Value from code does not raise Scroll, which only user moves raise, so the event
        ' is fired by hand.
        Fire(Member(main, "StaminaTestbar"), "OnScroll")
        Assert.Equal("3.25 s", Member(main, "SwingDelay").Text)
    End Sub

    <Fact>
    Public Sub MagicSchoolAndSpellGiveChanceCappedManaCostAndHelp()
        Dim main As MainFrm = Started("AdvancedInfo", "Magery=80")
        ' 50 is above the 40 cap that the mana cost below is held to.
        SetTotal(main, main.LMC, "50")
        Dim school As ComboBox = Member(main, "cmbskill")
        Dim spell As ComboBox = Member(main, "cmbspell")
        school.SelectedItem = "Spellweaving"
        ' Choosing a school fills cmbspell with that school's spells.
        Assert.Contains("Nature's Fury", spell.Items.Cast(Of String))
        school.SelectedItem = "Magery"
        ' 64 is eight circles of eight Magery spells, so none of the Spellweaving names stayed in
        ' the list.
        Assert.Equal(64, spell.Items.Count)
        spell.SelectedItem = "Flamestrike"
        ' Difficulty 66 over 40 points: (80 - 66) * 100 / 40; mana 40 less the 40 % LMC cap.
        Assert.Equal("35%", Member(main, "lblsuccesschance").Text)
        Assert.Equal("24", Member(main, "lblmanacost").Text)
        Dim tip As ToolTip = Member(main, "infospell")
        ' PerformClick runs the button's click handlers as a user click would.
        CType(Member(main, "btnSpellHelp"), Button).PerformClick()
        ' Mono keeps the tip it shows in its tooltip_window.
        Dim shown As Control = GetType(ToolTip).GetField("tooltip_window", Flags).GetValue(tip)
        Assert.StartsWith("Flamestrike: ", shown.Text)
    End Sub

    <Fact>
    Public Sub CraftingListsChancesSortsShowsRequirementsAndOpensTheTraining()
        Dim main As MainFrm = Started("CraftingInfo", "Blacksmith=100")
        ' Choosing the skill fills lstcraftitems with that skill's items.
        CType(Member(main, "cmbCraftSkills"), ComboBox).SelectedItem = "Blacksmith"
        Dim items As ListView = Member(main, "lstcraftitems")
        Fire(items, "OnColumnClick", New ColumnClickEventArgs(2))
        ' Each row is flattened to its column texts joined by "|", in list order after the sort;
        ' Dagger's -0.4, the lowest minimum, comes first, so the sort is ascending.
        Dim rows = items.Items.Cast(Of ListViewItem).Select(Function(r) String.Join("|", r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text))).ToList()
        ' Sorted by minimum skill; Platemail: (100 - 68.8) * 100 / 50 and 62.4 - 50 - 10 + 15.
        Assert.Equal("Dagger|No|-0.4|100%|100%", rows(0))
        Assert.Contains("Platemail Tunic|No|68.8|62.4%|17.4%", rows)
        Assert.Contains("Bone Crusher|Yes|70|60%|15%", rows)
        ' The item is focused and selected so the selection handlers fill lblrequirements from it.
        items.Items(0).Focused = True
        items.Items(0).Selected = True
        Assert.Equal("Requirements:" & vbCrLf & "3 Iron Ingots", Member(main, "lblrequirements").Text)
        CType(Member(main, "learnskillmenu"), ToolStripMenuItem).PerformClick()
        ' Single fails if no guide or more than one is open, so the Finally closes this one for
        ' the later tests.
        Dim guide As Skill_Training = Application.OpenForms.OfType(Of Skill_Training).Single()
        Try
            Assert.Equal("Learn This Skill Blacksmith", guide.Text)
            Assert.Contains("Platemail", CType(Member(guide, "guidetxt"), RichTextBox).Text)
        Finally
            guide.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CraftingFileWithABadNumberShowsItsErrorAndFreesTheForm()
        ' The folder sits beside the crafting skills, so the combo item of the same name loads
        ' from it.
        Dim folder As String = Path.Combine(Path.Combine(Application.StartupPath, "Crafting"), "h9Broken")
        Directory.CreateDirectory(folder)
        ' The Skill element holds a digit and a letter O, which no number parse accepts.
        File.WriteAllText(Path.Combine(folder, "Anvil.xml"), "<?xml version=""1.0""?><Crafting><MainSkill>Blacksmith</MainSkill><Skill>1O</Skill></Crafting>")
        Dim main As MainFrm = Started("CraftingInfo")
        Dim box As String = Nothing
        ' The error box is modal: read and closed from a timer tick inside its loop.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    ' Any modal form other than main is taken as the error box:
                                    ' its title is kept, it is closed, and the timer stops after
                                    ' this one catch.
                                    If f IsNot main AndAlso f.Modal Then box = f.Text : f.Close() : tm.Stop()
                                Next
                            End Sub
        tm.Start()
        Try
            Dim skills As ComboBox = Member(main, "cmbCraftSkills")
            ' Items.Add returns the new index, so selecting it runs the load for the broken folder
            ' at once.
            skills.SelectedIndex = skills.Items.Add("h9Broken")
            ' The entry is taken out again so the combo keeps only the skills it had.
            skills.Items.Remove("h9Broken")
        Finally
            tm.Stop()
            ' Deleted recursively in Finally, so the folder goes even when the load throws.
            Directory.Delete(folder, True)
        End Try
        Assert.Equal("ERROR", box)
        ' The form is enabled again after the failed load.
        Assert.True(main.Enabled)
    End Sub

    <Fact>
    Public Sub SpellDamageFollowsSlayerCircleEmpowermentAndReaperForm()
        Dim main As MainFrm = Started("SpellDamage", "Spellweaving=120")
        ' The totals get 20 in the row main.SDI names.
        SetTotal(main, main.SDI, "20")
        ' Clicking the SpellDamage control fills the damage lists from the current totals.
        Fire(Member(main, "SpellDamage"), "OnClick")
        Dim weaving As ListView = Member(main, "SpellweavingSDI")
        Assert.Equal({"Arcane Circle", "120 %"}, {weaving.Items(0).Text, weaving.Items(0).SubItems(1).Text})
        CType(Member(main, "rdbSuperslayer"), RadioButton).Checked = True
        ' Superslayer doubles the 120 % to 240 %.
        Assert.Equal("240 %", weaving.Items(0).SubItems(1).Text)
        ' Two spellweavers join the circle, one leaves.
        Fire(Member(main, "empty1"), "OnClick")
        Fire(Member(main, "empty2"), "OnClick")
        Fire(Member(main, "mago1"), "OnClick")
        ' Two joins and one leave leave one other caster, so the level reads 1, mago1 hides and
        ' mago2 stays.
        Assert.Equal({"1", "False", "True"}, {Member(main, "lblCircleLevel").Text, Member(main, "mago1").Visible.ToString, Member(main, "mago2").Visible.ToString})
        ' Empowerment: 120 / 12 + focus 1; Reaper Form: 10.
        CType(Member(main, "chkArcaneempowerment"), CheckBox).Checked = True
        CType(Member(main, "chkReaperform"), CheckBox).Checked = True
        ' 20 from the totals, 11 from the empowerment and 10 from Reaper Form make 41.
        Assert.Equal("41 %", Member(main, "lbltotalSDI").Text)
        CType(Member(main, "rdbSlayer"), RadioButton).Checked = True
        Assert.Equal("423 %", weaving.Items(0).SubItems(1).Text)
        ' The reset empties the circle again.
        CType(Member(main, "btnResetCircle"), Button).PerformClick()
        CType(Member(main, "RadioButton1"), RadioButton).Checked = True
        Assert.Equal({"0", "140 %"}, {Member(main, "lblCircleLevel").Text, weaving.Items(0).SubItems(1).Text})
        ' The window is shared by the collection, so both boxes are unchecked again before another
        ' test uses it.
        CType(Member(main, "chkArcaneempowerment"), CheckBox).Checked = False
        CType(Member(main, "chkReaperform"), CheckBox).Checked = False
    End Sub

    <Fact>
    Public Sub NotesKeepTheirFormattingThroughSaveAndLoad()
        Dim main As MainFrm = Started("Notes")
        ' A GUID makes the name, and so the saved file, unique to this run.
        Member(main, "CharName").Text = "h9 notes " & Guid.NewGuid.ToString("N")
        Dim notes As RichTextBox = Member(main, "Notepad")
        ' Formatting chosen first, then the text typed.
        CType(Member(main, "Bold"), Button).PerformClick()
        CType(Member(main, "Italic"), Button).PerformClick()
        Member(main, "Fontsize").Text = "14"
        ' Changing Text alone raises no selection change, so the handler is fired by hand.
        Fire(Member(main, "Fontsize"), "OnSelectedIndexChanged")
        ' ColorPicker1 is reached late-bound through Object; its Color is what the typed text
        ' takes.
        CType(Member(main, "ColorPicker1"), Object).Color = Color.Red
        ' Setting SelectedText inserts at the caret with the caret's formatting, as typing does.
        notes.SelectedText = "Guard at Britain"
        CType(Member(main, "aligncenter"), Button).PerformClick()
        ' Mono's RTF keeps no paragraph alignment, so it is checked before the save.
        Assert.Equal(HorizontalAlignment.Center, notes.SelectionAlignment)
        ' The path is kept so the file is deleted in Finally even when an assertion fails.
        Dim file As String = Application.StartupPath & "\Characters\" & Member(main, "CharName").Text & ".uteChar"
        Try
            Assert.True(main.Save())
            ' FileCall loads the saved file back into the same window.
            main.FileCall(main, EventArgs.Empty, file)
            ' Selecting the first five characters lets SelectionFont and SelectionColor report
            ' their formatting.
            notes.Select(0, 5)
            Assert.Equal("Guard at Britain", notes.Text.TrimEnd())
            ' Style and size are boxed so both compare in one array assertion.
            Assert.Equal({FontStyle.Bold Or FontStyle.Italic, 14.0F}, {CObj(notes.SelectionFont.Style), CObj(notes.SelectionFont.SizeInPoints)})
            Assert.Equal(Color.Red.ToArgb, notes.SelectionColor.ToArgb)
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    <Fact>
    Public Sub SkillTrainingGuideIsEditedAndSavedOnlyWhereItCanBe()
        ' Only the main window is started here, and its result is not used.
        Started("CraftingInfo")
        Dim saved As String = Path.Combine(Path.GetTempPath(), "h9-training-" & Guid.NewGuid.ToString("N") & ".xml")
        ' skillFile is set before Show so the guide loads that file when it opens.
        Dim guide As New Skill_Training With {.skillFile = Application.StartupPath & "\Crafting\Blacksmith.xml"}
        guide.Show()
        Try
            Dim text As RichTextBox = Member(guide, "guidetxt")
            Dim editing As ToolStripMenuItem = Member(guide, "EnabeBeastsEditingToolStripMenuItem")
            Assert.True(text.ReadOnly)
            ' The menu item makes the text editable; before it the guide only shows the text.
            editing.PerformClick()
            Assert.False(text.ReadOnly)
            text.AppendText("Train on iron first.")
            ' No path: nothing is written, and the guide stays unsaved.
            guide.skillFile = ""
            CType(Member(guide, "SaveCurrentBeastToolStripMenuItem"), ToolStripMenuItem).PerformClick()
            ' changed stays True because no file was written.
            Assert.True(guide.changed)
            guide.skillFile = saved
            CType(Member(guide, "SaveCurrentBeastToolStripMenuItem"), ToolStripMenuItem).PerformClick()
            Assert.False(guide.changed)
            ' A second guide reading the written file shows that the save kept the appended text.
            Dim again As New Skill_Training With {.skillFile = saved}
            again.Show()
            Assert.Contains("Train on iron first.", CType(Member(again, "guidetxt"), RichTextBox).Text)
            again.Close()
        Finally
            ' changed is cleared so Close meets no unsaved edit even when an assertion failed
            ' first.
            guide.changed = False
            guide.Close()
            File.Delete(saved)
        End Try
    End Sub
End Class
