' Writes the current display text of menus, labels, buttons, combo boxes, list columns, tabs and
' message strings to a fixed English language XML file, and decides which editor opens when a cell
' of the skill list is clicked. SaveLanguage creates the file once and then appends one element
' per entry, reading both this form and the Item_Maker, Item_Set_Maker, Pet_Maker, Cleaner and
' Info form references. The two skill list handlers share the form-level edit flag.
' BeforeLabelEdit defers its work with BeginInvoke, sets the flag and calls SubItemClicked for
' column 0, and that call is the only way column 0 opens its editor. The value and cap columns
' open from ordinary sub-item clicks.
Imports ADODB
Imports BaseTools


Partial Public Class MainFrm
    ''' <summary>
    ''' Builds the file in one pass, grouped by source: this form's menus, then the other forms'
    ''' menus, this form's labels, other forms' labels, combo boxes, buttons, list columns, joined
    ''' list entries, special combo boxes, tabs and form-level strings.
    ''' </summary>
    Public Sub SaveLanguage()
        ' The file name is fixed, so every call targets the same file, and each value is whatever
        ' Text the control or string holds at the moment of the call.
        Dim Langfile As String = "language.en.xml"
        ' CreaXML is called before any AppendElement for the same file name, so the Language root
        ' is set up before entries are added. Each later call passes the file name rather than an
        ' open document.
        XMLOP.CreaXML(Langfile, "Language")
        '4 Main
        XMLOP.AppendElement(Langfile, FileToolStripMenuItem.Name, FileToolStripMenuItem.Text)
        XMLOP.AppendElement(Langfile, ExitToolStripMenuItem.Name, ExitToolStripMenuItem.Text)
        XMLOP.AppendElement(Langfile, NewCharMenu.Name, NewCharMenu.Text)
        XMLOP.AppendElement(Langfile, SaveCurrentCharacterToolStripMenuItem.Name, SaveCurrentCharacterToolStripMenuItem.Text)
        XMLOP.AppendElement(Langfile, LoadCharacterToolStripMenuItem.Name, LoadCharacterToolStripMenuItem.Text)
        XMLOP.AppendElement(Langfile, ToolsToolStripMenuItem.Name, ToolsToolStripMenuItem.Text)
        XMLOP.AppendElement(Langfile, ItemMakerToolStripMenuItem.Name, ItemMakerToolStripMenuItem.Text)
        XMLOP.AppendElement(Langfile, ItemSetMakerToolStripMenuItem.Name, ItemSetMakerToolStripMenuItem.Text)
        XMLOP.AppendElement(Langfile, EnableCapsEditingToolStripMenuItem.Name, EnableCapsEditingToolStripMenuItem.Text)
        XMLOP.AppendElement(Langfile, PetMakerToolStripMenuItem.Name, PetMakerToolStripMenuItem.Text)
        XMLOP.AppendElement(Langfile, CleanerToolStripMenuItem.Name, CleanerToolStripMenuItem.Text)
        XMLOP.AppendElement(Langfile, InfoToolStripMenuItem.Name, InfoToolStripMenuItem.Text)
        '----------------- FROM FORMS --------------------
        '4 Item Maker
        XMLOP.AppendElement(Langfile, Item_Maker.NewItemToolStripMenuItem.Name, Item_Maker.NewItemToolStripMenuItem.Text)
        XMLOP.AppendElement(Langfile, Item_Maker.SaveCurrentItemToolStripMenuItem.Name, Item_Maker.SaveCurrentItemToolStripMenuItem.Text)
        XMLOP.AppendElement(Langfile, Item_Maker.LoadItemToolStripMenuItem.Name, Item_Maker.LoadItemToolStripMenuItem.Text)
        '4 Item Set Maker
        XMLOP.AppendElement(Langfile, Item_Set_Maker.NewSetToolStripMenuItem.Name, Item_Set_Maker.NewSetToolStripMenuItem.Text)
        XMLOP.AppendElement(Langfile, Item_Set_Maker.SaveCurrentSetToolStripMenuItem.Name, Item_Set_Maker.SaveCurrentSetToolStripMenuItem.Text)
        XMLOP.AppendElement(Langfile, Item_Set_Maker.LoadSetToolStripMenuItem.Name, Item_Set_Maker.LoadSetToolStripMenuItem.Text)
        '4 Pet Maker
        XMLOP.AppendElement(Langfile, Pet_Maker.NewPetToolStripMenuItem.Name, Pet_Maker.NewPetToolStripMenuItem.Text)
        XMLOP.AppendElement(Langfile, Pet_Maker.SaveCurrentPetToolStripMenuItem.Name, Pet_Maker.SaveCurrentPetToolStripMenuItem.Text)
        XMLOP.AppendElement(Langfile, Pet_Maker.LoadPetToolStripMenuItem.Name, Pet_Maker.LoadPetToolStripMenuItem.Text)
        '----------------- FROM MAIN FRM (this form) --------------------
        '4 Stats
        XMLOP.AppendElement(Langfile, CharNameLbl.Name, CharNameLbl.Text)
        XMLOP.AppendElement(Langfile, StrLBL.Name, StrLBL.Text)
        XMLOP.AppendElement(Langfile, DexLBL.Name, DexLBL.Text)
        XMLOP.AppendElement(Langfile, IntLBL.Name, IntLBL.Text)
        XMLOP.AppendElement(Langfile, SoulstonesLBL.Name, SoulstonesLBL.Text)
        XMLOP.AppendElement(Langfile, StatLabel.Name, StatLabel.Text)
        XMLOP.AppendElement(Langfile, SkillLabel.Name, SkillLabel.Text)
        XMLOP.AppendElement(Langfile, HPlbl.Name, HPlbl.Text)
        XMLOP.AppendElement(Langfile, staminaLbl.Name, staminaLbl.Text)
        XMLOP.AppendElement(Langfile, ManaLbl.Name, ManaLbl.Text)
        XMLOP.AppendElement(Langfile, WeightLBL.Name, WeightLBL.Text)
        '4 Skills
        XMLOP.AppendElement(Langfile, SkillTableLbl.Name, SkillTableLbl.Text)
        XMLOP.AppendElement(Langfile, QuickSearchLbl.Name, QuickSearchLbl.Text)
        XMLOP.AppendElement(Langfile, AlreadyApplied.Name, AlreadyApplied.Text)
        XMLOP.AppendElement(Langfile, SelectOne.Name, SelectOne.Text)
        '4 Equipment
        XMLOP.AppendElement(Langfile, HeadLbl.Name, HeadLbl.Text)
        XMLOP.AppendElement(Langfile, EarsLbl.Name, EarsLbl.Text)
        XMLOP.AppendElement(Langfile, NeckLbl.Name, NeckLbl.Text)
        XMLOP.AppendElement(Langfile, TalismanLbl.Name, TalismanLbl.Text)
        XMLOP.AppendElement(Langfile, ShirtLbl.Name, ShirtLbl.Text)
        XMLOP.AppendElement(Langfile, SashLbl.Name, SashLbl.Text)
        XMLOP.AppendElement(Langfile, ArmorLbl.Name, ArmorLbl.Text)
        XMLOP.AppendElement(Langfile, RobeLbl.Name, RobeLbl.Text)
        XMLOP.AppendElement(Langfile, CloakLbl.Name, CloakLbl.Text)
        XMLOP.AppendElement(Langfile, BeltLbl.Name, BeltLbl.Text)
        XMLOP.AppendElement(Langfile, ArmsLbl.Name, ArmsLbl.Text)
        XMLOP.AppendElement(Langfile, GlovesLbl.Name, GlovesLbl.Text)
        XMLOP.AppendElement(Langfile, RingLbl.Name, RingLbl.Text)
        XMLOP.AppendElement(Langfile, BraceletLbl.Name, BraceletLbl.Text)
        XMLOP.AppendElement(Langfile, WeaponLbl.Name, WeaponLbl.Text)
        XMLOP.AppendElement(Langfile, ShieldLbl.Name, ShieldLbl.Text)
        XMLOP.AppendElement(Langfile, PantsLbl.Name, PantsLbl.Text)
        XMLOP.AppendElement(Langfile, SkirtLbl.Name, SkirtLbl.Text)
        XMLOP.AppendElement(Langfile, ShoesLbl.Name, ShoesLbl.Text)
        '4 Pet
        XMLOP.AppendElement(Langfile, PetTypelbl.Name, PetTypelbl.Text)
        XMLOP.AppendElement(Langfile, yourpetnamelbl.Name, yourpetnamelbl.Text)
        '----------------- FROM OTHER FORMS --------------------
        XMLOP.AppendElement(Langfile, Item_Maker.ItemNamelbl.Name, Item_Maker.ItemNamelbl.Text)
        XMLOP.AppendElement(Langfile, Item_Maker.LayerLbl.Name, Item_Maker.LayerLbl.Text)
        XMLOP.AppendElement(Langfile, Item_Set_Maker.ItemSetNamelbl.Name, Item_Set_Maker.ItemSetNamelbl.Text)
        XMLOP.AppendElement(Langfile, Cleaner.chooseLbl.Name, Cleaner.chooseLbl.Text)
        XMLOP.AppendElement(Langfile, Info.DonateLbl.Name, Info.DonateLbl.Text)
        XMLOP.AppendElement(Langfile, Info.Icqstatuslbl.Name, Info.Icqstatuslbl.Text)
        '----------------- COMBO BOX --------------------
        XMLOP.AppendElement(Langfile, RaceBox.Name, RaceBox.Text)
        XMLOP.AppendElement(Langfile, SkillBox.Name, SkillBox.Text)
        XMLOP.AppendElement(Langfile, SetBox.Name, SetBox.Text)
        XMLOP.AppendElement(Langfile, ItemBox.Name, ItemBox.Text)
        XMLOP.AppendElement(Langfile, SpellsBox.Name, SpellsBox.Text)
        '----------------- BUTTONS --------------------
        XMLOP.AppendElement(Langfile, ShowReal.Name, ShowReal.Text)
        XMLOP.AppendElement(Langfile, ShowOvercap.Name, ShowOvercap.Text)
        XMLOP.AppendElement(Langfile, DivineFury.Name, DivineFury.Text)
        XMLOP.AppendElement(Langfile, ReactiveArmor.Name, ReactiveArmor.Text)
        XMLOP.AppendElement(Langfile, Protection.Name, Protection.Text)
        XMLOP.AppendElement(Langfile, MagicReflection.Name, MagicReflection.Text)
        XMLOP.AppendElement(Langfile, LichForm.Name, LichForm.Text)
        XMLOP.AppendElement(Langfile, WraithForm.Name, WraithForm.Text)
        XMLOP.AppendElement(Langfile, VampiricEmbrace.Name, VampiricEmbrace.Text)
        XMLOP.AppendElement(Langfile, HorrificBeast.Name, HorrificBeast.Text)
        XMLOP.AppendElement(Langfile, AddSkill.Name, AddSkill.Text)
        XMLOP.AppendElement(Langfile, Removeskill.Name, Removeskill.Text)
        XMLOP.AppendElement(Langfile, soulstoneSkill.Name, soulstoneSkill.Text)
        XMLOP.AppendElement(Langfile, Absorb.Name, Absorb.Text)
        XMLOP.AppendElement(Langfile, Destroy.Name, Destroy.Text)

        XMLOP.AppendElement(Langfile, OK.Name, OK.Text)
        XMLOP.AppendElement(Langfile, SaveCaps.Name, SaveCaps.Text)
        XMLOP.AppendElement(Langfile, CancelPet.Name, CancelPet.Text)
        XMLOP.AppendElement(Langfile, PetRemove.Name, PetRemove.Text)
        ' The Add and Remove buttons of the item form are keyed only by their Name, with nothing
        ' to separate them from same-named controls elsewhere.
        XMLOP.AppendElement(Langfile, Item_Maker.Add.Name, Item_Maker.Add.Text)
        XMLOP.AppendElement(Langfile, Item_Maker.Remove.Name, Item_Maker.Remove.Text)
        XMLOP.AppendElement(Langfile, Cleaner.Delete.Name, Cleaner.Delete.Text)
        '----------------- DATA GRID VIEW --------------------
        XMLOP.AppendElement(Langfile, "Skills", Skills.Text)
        XMLOP.AppendElement(Langfile, "Value", Value.Text)
        XMLOP.AppendElement(Langfile, "Bonus", Bonus.Text)
        XMLOP.AppendElement(Langfile, "Cap", Cap.Text)
        XMLOP.AppendElement(Langfile, "Total", Total.Text)
        XMLOP.AppendElement(Langfile, "Prop1", Prop1.Text)
        XMLOP.AppendElement(Langfile, "Tot1", Tot1.Text)
        XMLOP.AppendElement(Langfile, "Cp1", Cp1.Text)
        XMLOP.AppendElement(Langfile, "Prop2", Prop2.Text)
        XMLOP.AppendElement(Langfile, "Tot2", Tot2.Text)
        XMLOP.AppendElement(Langfile, "Cp2", Cp2.Text)
        XMLOP.AppendElement(Langfile, "Attribute", Attribute.Text)
        XMLOP.AppendElement(Langfile, "MinValue", MinValue.Text)
        XMLOP.AppendElement(Langfile, "YourValue", YourValue.Text)
        XMLOP.AppendElement(Langfile, "MaxValue", MaxValue.Text)
        '-----SPECIAL GUY ITEM LINE -----------------------------
        Dim getline As String = ""
        For ia = 0 To Mypet.Items.Count - 1
            If Mypet.Items(ia).Text <> "" Then
                getline = getline & Mypet.Items(ia).Text & "|"
            Else
                ' An empty entry is written as a single space before its pipe, so it still takes a
                ' slot and the count of pipes equals the count of entries.
                getline = getline & " |"
            End If
        Next
        ' With no entries, the loop does not run and PetLines is written as an empty string.
        XMLOP.AppendElement(Langfile, "PetLines", getline)
        '----------------- SPECIAL COMBO BOX --------------------
        XMLOP.AppendElement(Langfile, "Props", Item_Maker.Props.Text)
        XMLOP.AppendElement(Langfile, "Vals", Item_Maker.Vals.Text)
        XMLOP.AppendElement(Langfile, "Lay", Item_Set_Maker.Lay.Text)
        XMLOP.AppendElement(Langfile, "Its", Item_Set_Maker.Its.Text)
        XMLOP.AppendElement(Langfile, "Props2", Item_Set_Maker.Props.Text)
        XMLOP.AppendElement(Langfile, "Apps", Item_Set_Maker.Apps.Text)
        XMLOP.AppendElement(Langfile, "Vals2", Item_Set_Maker.Vals.Text)
        XMLOP.AppendElement(Langfile, "Attrs", Pet_Maker.Attrs.Text)
        XMLOP.AppendElement(Langfile, "MinVals", Pet_Maker.MinVals.Text)
        XMLOP.AppendElement(Langfile, "MaxVals", Pet_Maker.MaxVals.Text)

        '-----SPECIAL GUY ITEM LINE -----------------------------
        Dim getline2 As String = ""
        For iz = 0 To Pet_Maker.PropertyList.Items.Count - 1
            If Pet_Maker.PropertyList.Items(iz).Text <> "" Then
                getline2 = getline2 & Pet_Maker.PropertyList.Items(iz).Text & "|"
            Else
                getline2 = getline2 & " |"
            End If
        Next
        XMLOP.AppendElement(Langfile, "PetLines2", getline2)

        '----------------- SKILL TABS --------------------
        XMLOP.AppendElement(Langfile, StatSkills.Name, StatSkills.Text)
        XMLOP.AppendElement(Langfile, Equipment.Name, Equipment.Text)
        XMLOP.AppendElement(Langfile, MyStable.Name, MyStable.Text)
        XMLOP.AppendElement(Langfile, human.Name, human.Text)
        XMLOP.AppendElement(Langfile, elf.Name, elf.Text)
        XMLOP.AppendElement(Langfile, gargoyle.Name, gargoyle.Text)

        '----------------- CONST --------------------
        XMLOP.AppendElement(Langfile, "NONEtext", NONEtext)
        XMLOP.AppendElement(Langfile, "SLOTtext", SLOTtext)
        XMLOP.AppendElement(Langfile, "question1", question1)
        XMLOP.AppendElement(Langfile, "question2", question2)
        XMLOP.AppendElement(Langfile, "question3", question3)
        XMLOP.AppendElement(Langfile, "question4", question4)
        XMLOP.AppendElement(Langfile, "question5", question5)
        XMLOP.AppendElement(Langfile, "question6", question6)
        XMLOP.AppendElement(Langfile, "question7", question7)
        XMLOP.AppendElement(Langfile, "question8", question8)
        XMLOP.AppendElement(Langfile, "question9", question9)
        XMLOP.AppendElement(Langfile, "question10", question10)
        XMLOP.AppendElement(Langfile, "question11", question11)
        XMLOP.AppendElement(Langfile, "question12", question12)
        XMLOP.AppendElement(Langfile, "question13", question13)
        XMLOP.AppendElement(Langfile, "question14", question14)
        XMLOP.AppendElement(Langfile, "question15", question15)
        XMLOP.AppendElement(Langfile, "error1", error1)
        XMLOP.AppendElement(Langfile, "error2", error2)
        XMLOP.AppendElement(Langfile, "error3", error3)
        XMLOP.AppendElement(Langfile, "error4", error4)
        XMLOP.AppendElement(Langfile, "error5", error5)
        XMLOP.AppendElement(Langfile, "error6", error6)
        XMLOP.AppendElement(Langfile, "error7", error7)
        XMLOP.AppendElement(Langfile, "error8", error8)
        XMLOP.AppendElement(Langfile, "error9", error9)
        XMLOP.AppendElement(Langfile, "error10", error10)
        XMLOP.AppendElement(Langfile, "error11", error11)
        XMLOP.AppendElement(Langfile, "error12", error12)
        XMLOP.AppendElement(Langfile, "error13", error13)
        XMLOP.AppendElement(Langfile, "error14", error14)
        XMLOP.AppendElement(Langfile, "error15", error15)
        XMLOP.AppendElement(Langfile, "error16", error16)
        XMLOP.AppendElement(Langfile, "error17", error17)
        XMLOP.AppendElement(Langfile, "error18", error18)
        '---------------- Inscription lvls ---------------
        XMLOP.AppendElement(Langfile, "inscription", inscription)
        XMLOP.AppendElement(Langfile, "necromancy", necromancy)
        XMLOP.AppendElement(Langfile, "chivalry", chivalry)
        XMLOP.AppendElement(Langfile, "magery", magery)
        XMLOP.AppendElement(Langfile, "mageweapon", mageweapon)
        '----------------- WEaponTypes --------------------
        XMLOP.AppendElement(Langfile, "HLD", HLD)
        XMLOP.AppendElement(Langfile, "HLA", HLA)
        XMLOP.AppendElement(Langfile, "TwoHanded", TwoHanded)
        '----------------- Bonus Words --------------------
        XMLOP.AppendElement(Langfile, "STBonus", STBonus)
        XMLOP.AppendElement(Langfile, "DXBonus", DXBonus)
        XMLOP.AppendElement(Langfile, "INBonus", INBonus)
        XMLOP.AppendElement(Langfile, "HPIBonus", HPIBonus)
        XMLOP.AppendElement(Langfile, "SIBonus", SIBonus)
        XMLOP.AppendElement(Langfile, "MIBonus", MIBonus)
        '----------------- Global VAriables --------------------
        XMLOP.AppendElement(Langfile, "stable", stable)
        XMLOP.AppendElement(Langfile, "petJudice", petJudice)
        XMLOP.AppendElement(Langfile, "ICQFeedbk", ICQFeedbk)
        XMLOP.AppendElement(Langfile, "EnableCaps", EnableCaps)
        XMLOP.AppendElement(Langfile, "DisableCaps", DisableCaps)
    End Sub
    ''' <summary>
    ''' Runs when the list begins a built-in label edit on a row. It does not cancel the edit
    ''' itself; instead it hands the row to SubItemClicked after the event returns.
    ''' </summary>
    Private Sub SkillListView_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles SkillListView.BeforeLabelEdit
        ' The built-in label edit is left to end when the focus goes back to the list (below or in
        ' MouseUp): Mono asks during the mouse-down, and an edit cancelled there makes its ListView
        ' throw. The combo opens once the click is handled, as on Windows, unless that click opened
        ' the value or cap editor.
        BeginInvoke(New MethodInvoker(Sub()
                                          SkillListView.Focus()
                                          ' The visibility check comes after Focus, so focus
                                          ' returns to the list even when an editor is already
                                          ' showing. Or evaluates both sides.
                                          If TextBox1.Visible Or SopCaps.Visible Then Exit Sub
                                          ' edit is True only around this call, which lets
                                          ' SubItemClicked pass its column 0 guard. Resetting it
                                          ' right after keeps ordinary column 0 clicks from
                                          ' opening the skill combo.
                                          edit = True
                                          ' e.Item is the row index from the label event. The new
                                          ' event names column 0 of that row, with an empty string
                                          ' and False for its other fields.
                                          SkillListView_SubItemClicked(sender, New ListViewEx.SubItemEndEditingEventArgs(SkillListView.Items(e.Item), 0, "", False))
                                          edit = False
                                      End Sub))
    End Sub
    ''' <summary>
    ''' Chooses the editor for a clicked cell by its column index. Column 0 opens SkillList, column
    ''' 1 opens TextBox1 and column 3 opens SopCaps under a condition.
    ''' </summary>
    Private Sub SkillListView_SubItemClicked(ByVal sender As Object, ByVal e As ListViewEx.SubItemEventArgs) Handles SkillListView.SubItemClicked
        ' And binds tighter than Or, and Not applies to the comparison. This exits either for a
        ' non-zero column on a row with empty text, or for column 0 when edit is False. For
        ' example, a plain click on column 0 of a row named "Magery" exits, and a click on column
        ' 1 of an empty row also exits.
        If e.Item.Text = "" And Not e.SubItem = 0 Or e.SubItem = 0 And Not edit Then Exit Sub

        If e.SubItem = 0 Then
            ' Adding the row's text to SkillList when it is absent puts the current skill among
            ' the combo's entries before editing starts. The Contains check stops repeated edits
            ' from adding duplicates.
            If Not SkillList.Items.Contains(e.Item.Text) Then
                SkillList.Items.Add(e.Item.Text)
            End If
            ' StartEditing receives the editor control, the row and the column. The same
            ' SkillList, TextBox1 and SopCaps controls are reused for every row.
            SkillListView.StartEditing(SkillList, e.Item, e.SubItem)
        ElseIf e.SubItem = 1 Then ' << value
            ' Column 1 opens TextBox1 for any row whose text is not empty, with no check on which
            ' skill the row holds.
            SkillListView.StartEditing(TextBox1, e.Item, e.SubItem)
        ElseIf e.SubItem = 3 Then
            ' The cap column is editable only when checkSop accepts the skill or caps editing is
            ' on; otherwise the click does nothing. Columns 2 and 4 and above never open an editor
            ' here.
            If checkSop(e.Item.Text) Or CapsEditing Then
                SkillListView.StartEditing(SopCaps, e.Item, e.SubItem)
            End If
        End If
    End Sub


End Class
