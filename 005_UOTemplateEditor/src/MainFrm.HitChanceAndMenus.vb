' Computes combat hit and get-hit percentages, spell success chance and mana cost from the skill
' and property lists on the form, and handles the equipment and item menu commands. calcHitChance
' reads bonuses from PropertyTotal and skill levels from SkillListView, matching rows by the text
' held in the name fields below, and writes two percentages to labels. The two spell combo boxes
' work as a pair: choosing a skill fills cmbspell from that skill's XML file in the Magic folder,
' and choosing a spell reads the same file back to compute its results. The equipment handlers
' pass slot buttons to RemoveItem and LoadItem, and the confirm prompts take their message and
' title from question21.
Imports Zennodex.IO
Imports System.IO
Imports BaseTools

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Skill names matched against the first-column text of SkillListView rows; a row counts only
    ''' when its text equals the field exactly.
    ''' </summary>
    Private wrestling As String
    Private throwing As String
    Private archery As String
    Private fencing As String
    Private macefighting As String
    Private swordsmanship As String
    ''' <summary>
    ''' HCI and DCI name the PropertyTotal rows whose second column calcHitChance reads; LMC names
    ''' the row read by the spell mana calculation.
    ''' </summary>
    Public HCI As String
    Public DCI As String
    Public LMC As String
    Public question21 As String
    ''' <summary>
    ''' Both results use (attacker skill+20)*(100+attacker bonus) divided by (defender
    ''' skill+20)*(100+defender bonus)*2, times 100, capped at 100. Non-numeric text in the cells
    ''' read or in the enemy text boxes makes the conversion throw.
    ''' </summary>
    Public Sub calcHitChance()
        'hitchance: (skill_offen+20)*(HCI_offen+100)/(skill_defen+20)*(SSI_defen+100)*200
        'gethitchance: (skill_defen+20)*(SSI_offen+100)/(skill_offen+20)*(HCI_defen+100)*200

        'skill = fencing, macefighting, swordsmanship
        Dim i As Integer
        Dim bestHCI, bestDCI As Single
        Dim bestskill, hitskill As Single
        Dim anatomyHS As Single
        Dim IntelHS As Single

        Dim tmpHit, tmpGetHit, tmp1, tmp2, tmp3, tmp4, tmp5 As Single

        ' If a property name appears in more than one row, the last match wins; a missing row
        ' leaves that bonus at 0.
        For i = 0 To PropertyTotal.Items().Count - 1
            If PropertyTotal.Items(i).Text = DCI Then
                bestDCI = PropertyTotal.Items(i).SubItems(1).Text
            End If
            If PropertyTotal.Items(i).Text = HCI Then
                bestHCI = PropertyTotal.Items(i).SubItems(1).Text
            End If
        Next

        'find Highest Skill
        bestskill = 0
        IntelHS = 0
        anatomyHS = 0

        Dim mages As Boolean = False
        ' Magery counts as a weapon skill only when the weapon slot is not empty and the property
        ' list kept as a ListView in its Tag contains the mageweapon entry.
        With WeaponItem
            If TypeOf (.Tag) Is ListView Then
                Dim tmplist As ListView = .Tag
                If .Text <> NONEtext Then
                    For i = 0 To tmplist.Items.Count - 1
                        If tmplist.Items(i).Text = mageweapon Then
                            mages = True
                            Exit For
                        End If
                    Next
                End If
            End If
        End With

        'check for skills
        For i = 0 To SkillListView.Items.Count - 1
            'NOTE if multiple weapons and other skills are diss need to check only the highest weapon skill.
            If SkillListView.Items(i).Text = swordsmanship Then
                ' The highest of the listed weapon skills, column 4, becomes bestskill, so 80
                ' Fencing and 95 Wrestling attack with 95.
                If bestskill < Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text) Then
                    bestskill = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text)
                End If
            End If
            If SkillListView.Items(i).Text = macefighting Then
                If bestskill < Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text) Then
                    bestskill = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text)
                End If
            End If
            If SkillListView.Items(i).Text = fencing Then
                If bestskill < Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text) Then
                    bestskill = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text)
                End If
            End If
            If SkillListView.Items(i).Text = archery Then
                If bestskill < Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text) Then
                    bestskill = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text)
                End If
            End If
            If SkillListView.Items(i).Text = throwing Then
                If bestskill < Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text) Then
                    bestskill = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text)
                End If
            End If
            If SkillListView.Items(i).Text = wrestling Then
                If bestskill < Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text) Then
                    bestskill = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text)
                End If
            End If
            If SkillListView.Items(i).Text = magery And mages = True Then
                If bestskill < Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text) Then
                    bestskill = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text)
                End If
            End If

            ' These two are kept apart from bestskill and feed only hitskill, which is used for
            ' the get-hit side.
            If SkillListView.Items(i).Text = anatomy Then
                anatomyHS = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text)
            End If
            If SkillListView.Items(i).Text = evaluatingIntelligence Then
                IntelHS = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text)
            End If
        Next

        'limit to 20?

        If human.Checked = True Then
            ' With human checked each skill is raised to a floor of 20, which also stops hitskill
            ' from being zeroed below.
            If bestskill < 20 Then bestskill = 20
            If IntelHS < 20 Then IntelHS = 20
            If anatomyHS < 20 Then anatomyHS = 20
        End If

        'evaluating_int and anatonmy
        hitskill = ((IntelHS + anatomyHS + 20) / 2)
        ' Zero when either skill is 0; otherwise 100 and 100 give (100+100+20)/2 = 110.
        If IntelHS = 0 Or anatomyHS = 0 Then hitskill = 0

        'offen Damage 
        tmp1 = bestskill
        tmp2 = tmp1 + 20
        tmp3 = 100 + bestHCI
        'defen skill
        tmp4 = Convert.ToSingle(enemySkill.Text) + 20
        'defen DCI
        tmp5 = 100 + Convert.ToSingle(enemyDCI.Text)

        'hitchance: (skill_offen+20)*(HCI_offen+100)/(skill_defen+20)*(SSI_defen+100)*200
        tmpHit = tmp2 * tmp3 / (tmp4 * tmp5 * 2) * 100
        ' Example: skill 100, HCI 45, enemy skill 100, enemy DCI 0 gives 120*145/(120*100*2)*100 =
        ' 72.5%.
        If tmpHit > 100 Then tmpHit = 100
        chancetoHit.Text = Format(tmpHit, "#0.0") & " %"

        'evaluating_int vs offen damage skill
        If hitskill > tmp1 Then tmp1 = hitskill
        'set deff skill
        tmp2 = Convert.ToSingle(enemySkill.Text) + 20
        'set deff hci
        tmp3 = 100 + Convert.ToSingle(enemyHCI.Text)
        'set offen SSI
        tmp4 = tmp1 + 20
        'set offen DCI
        tmp5 = 100 + bestDCI


        'gethitchance: (skill_defen+20)*(SSI_offen+100)/(skill_offen+20)*(HCI_defen+100)*200
        tmpGetHit = tmp2 * tmp3 / (tmp4 * tmp5 * 2) * 100
        ' The defending side uses the larger of bestskill and hitskill with the character's DCI;
        ' enemy skill 100 and enemy HCI 45 against 110 and DCI 0 give 120*145/(130*100*2)*100,
        ' about 66.9%.
        If tmpGetHit > 100 Then tmpGetHit = 100

        chanceGetHit.Text = Format(tmpGetHit, "#0.0") & " %"
    End Sub

    Private Sub enemyHCI_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles enemyHCI.TextChanged

    End Sub

    Private Sub Stam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stam.Click

    End Sub

    ''' <summary>
    ''' Shows the slider value, then calls calcSpeed.
    ''' </summary>
    Private Sub StaminaTestbar_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StaminaTestbar.Scroll
        lblActualTestStam.Text = StaminaTestbar.Value
        calcSpeed()
    End Sub

    ''' <summary>
    ''' After confirmation, clears every slot whose layer name is listed in Layers.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDropItems.Click
        Dim i As Integer
        ' question21 must hold "message|title". Without the "|", index 1 throws.
        Dim msg = MsgBox(question21.Split("|")(0), MsgBoxStyle.OkCancel, question21.Split("|")(1))
        If msg = MsgBoxResult.Cancel Then Exit Sub
        For i = 0 To Layers.Items.Count - 1
            ' Each layer name plus "Item" must match a control on the form; Find searches nested
            ' controls too, and indexing (0) throws when nothing matches.
            RemoveItem(Me.Controls.Find(Layers.Items(i) & "Item", True)(0))
        Next
    End Sub

    ''' <summary>
    ''' After confirmation and a file choice in the Characters folder, replaces the equipment in
    ''' every slot with the items stored in that file.
    ''' </summary>
    Private Sub btnCloneEquipment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloneEquipment.Click
        Dim msg = MsgBox(question21.Split("|")(0), MsgBoxStyle.OkCancel, question21.Split("|")(1))
        If msg = MsgBoxResult.Cancel Then Exit Sub
        OFD.InitialDirectory = Application.StartupPath & "\Characters\"
        If OFD.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

        wait(False)
        ' The form stays disabled during the reload and is re-enabled afterwards, even when the
        ' file name is rejected.
        Me.Enabled = False

        Dim fileName As String = OFD.FileName
        ' Accepts names containing .uteChar anywhere or ending in .xml; any other file leaves the
        ' current equipment as it was. All slots are cleared first, then each is loaded from the
        ' element named after it.
        If fileName.Contains(".uteChar") Or OFD.FileName.EndsWith(".xml") Then

            'remove items
            RemoveItem(HeadItem)
            RemoveItem(EarsItem)
            RemoveItem(NeckItem)
            RemoveItem(TalismanItem)
            RemoveItem(ShirtItem)
            RemoveItem(SashItem)
            RemoveItem(ArmorItem)
            RemoveItem(RobeItem)
            RemoveItem(CloakItem)
            RemoveItem(BeltItem)
            RemoveItem(ArmsItem)
            RemoveItem(GlovesItem)
            RemoveItem(RingItem)
            RemoveItem(BraceletItem)
            RemoveItem(PantsItem)
            RemoveItem(SkirtItem)
            RemoveItem(ShoesItem)
            RemoveItem(WeaponItem)
            RemoveItem(ShieldItem)

            'load new items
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

        End If
        Me.Enabled = True
        wait(True)
    End Sub

    Private Sub EditItemToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditItemToolStripMenuItem.Click
        ' ContextMain.Tag holds the slot button the menu was opened from; stripping "Item" from
        ' its name gives the layer, so HeadItem showing Foo maps to Items\Head_Foo.uteItem under
        ' the startup folder.
        Dim Item = CType(ContextMain.Tag, Button)

        Dim layer = Item.Name.Replace("Item", "")
        Dim itemFile = Application.StartupPath & "\Items\" & layer & "_" & Item.Text & ".uteItem"

        ItemBox.Hide()

        ' A new Item_Maker is created for each edit and shown before FileCall loads the item file
        ' into it.
        Dim EIm = New Item_Maker
        EIm.Show()
        EIm.FileCall(itemFile)
        ContextMain.Hide()
    End Sub

    Private Sub NewItemToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewItemToolStripMenuItem.Click
        ' Unlike editing, this uses the default Item_Maker instance and preselects the layer list
        ' entry that matches the slot name.
        Dim Item = CType(ContextMain.Tag, Button)
        Item_Maker.Show()
        Item_Maker.Newlayer = Item
        Item_Maker.LangLayersList.SelectedIndex = Item_Maker.Layers.Items.IndexOf(Item.Name.Replace("Item", ""))
        Item_Maker.saved = True
        ItemBox.Hide()
        ' Resets the slot button's font to regular 8.25 point.
        Item.Font = New Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
    End Sub

    Private Sub RemoveToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RemoveToolStripMenuItem.Click
        Dim Item = CType(ContextMain.Tag, Button)
        RemoveItem(Item)
    End Sub

    Private Sub PasswordsGeneratorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasswordsGeneratorToolStripMenuItem.Click
        Dim pas As New Passwords
        pas.Show()
    End Sub

    Private Sub UOHeraldToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UOHeraldToolStripMenuItem.Click
        FileOP.ShellDocument("http://www.uoherald.com")
    End Sub

    Private Sub UOJapanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UOJapanToolStripMenuItem.Click
        FileOP.ShellDocument("http://ultimaonline.jp/")
    End Sub

    Private Sub ShardList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShardList.SelectedIndexChanged
    End Sub

    Private Sub cmbskill_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbskill.SelectedIndexChanged
        ' A cleared selection does nothing; otherwise the spell list and the current spell are
        ' reset before refilling.
        If cmbskill.SelectedIndex < 0 Then Exit Sub
        cmbspell.Items.Clear()
        cmbspell.Text = ""
        cmbspell.SelectedIndex = -1

        Dim strfileName As String = Path.Combine(Path.Combine(Application.StartupPath, "Magic"), cmbskill.Text & ".xml")
        Dim xmldocument As New Xml.XmlDocument
        ' With no resolver set, external references in the file are not fetched while loading.
        xmldocument.XmlResolver = Nothing
        xmldocument.Load(strfileName)

        Dim i As Integer
        ' Spells are read from the children of the document's second top-level node, which assumes
        ' another node, such as a declaration, precedes the root element; children not starting
        ' with Spell_ are skipped.
        For i = 0 To CInt(xmldocument.ChildNodes(1).ChildNodes.Count - 1)
            Dim XNode As Xml.XmlNode = xmldocument.ChildNodes(1).ChildNodes(i)
            If XNode.Name.StartsWith("Spell_") = False Then Continue For
            ' Element names are turned into display text: Spell_Foo--s_Bar becomes Foo's Bar, a
            ' single dash becomes " - ", and Spel_ stands for a literal Spell_ inside the name.
            Dim tmpspell As String = XNode.Name.Trim.Replace("Spell_", "").Replace("Spel_", "Spell_").Replace("_", " ").Replace("--", "'").Replace("-", " - ")
            'list magic spells
            cmbspell.Items.Add(tmpspell)
        Next

    End Sub

    ''' <summary>
    ''' Hides the tooltip and shows the help button only when a spell is chosen, then computes
    ''' success chance and mana cost from the skill file and the character's lists.
    ''' </summary>
    Private Sub cmbspell_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbspell.SelectedIndexChanged
        'remove popup tooltip
        infospell.Hide(cmbspell)

        If cmbspell.Text = "" Then
            btnSpellHelp.Visible = False
        Else
            btnSpellHelp.Visible = True
        End If

        If cmbspell.SelectedIndex < 0 Then Exit Sub

        If CheckIsSkill(cmbskill.Text) = False Then Exit Sub

        Dim CurrentFile As String = Path.Combine(Path.Combine(Application.StartupPath, "Magic"), cmbskill.Text & ".xml")

        'variation
        Dim tmpelement As String = XMLOP.ReadElement(CurrentFile, "Variation") 'westren currency
        Dim variation As Single = Testo.LocalFix(tmpelement)

        ' Reverses the display encoding, so Foo's Bar maps back to element Spell_Foo--s_Bar.
        Dim xelement As String = "Spell_" & cmbspell.Text.Replace("Spell ", "Spel ").Replace(" - ", "-").Replace("'", "--").Replace(" ", "_")

        'load spell information
        Dim Spell As String = XMLOP.ReadElement(CurrentFile, xelement)

        'difficult
        Dim diff As Single = Testo.LocalFix(Spell.Split("|")(0))
        'mana
        Dim mana As Single = Spell.Split("|")(1)

        'secondary skill
        Dim skillname As String = ""
        Dim skillnamelvl As Single = 0
        ' The spell element holds difficulty|mana and may hold a third field, the level required
        ' in the secondary skill named by the file's Secondary_Skill element.
        If Spell.Split("|").Length > 2 Then
            skillname = XMLOP.ReadElement(CurrentFile, "Secondary_Skill").Trim
            skillnamelvl = Testo.LocalFix(Spell.Split("|")(2))
        End If

        'load user information
        Dim hitstam As Single = 0
        Dim skillstam As Single = 0
        ' Column 4 of the matching rows gives the level in the spell's skill and in the secondary
        ' skill; a skill without a row stays 0.
        For i As Integer = 0 To SkillListView.Items.Count - 1
            If SkillListView.Items(i).Text = cmbskill.Text Then
                hitstam = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text)
            End If
            If skillname <> "" Then
                If SkillListView.Items(i).Text = skillname Then
                    skillstam = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text)
                End If
            End If
        Next

        'human bonus
        If human.Checked = True And hitstam < 20 Then hitstam = 20

        'load Spell Casting
        Dim spellcast As Single = 0
        ' Only the first LMC row counts, and its value is capped at 40.
        For i As Integer = 0 To PropertyTotal.Items.Count - 1
            If PropertyTotal.Items(i).Text = LMC Then
                spellcast = Convert.ToSingle(PropertyTotal.Items(i).SubItems(1).Text)
                Exit For
            End If
        Next

        If spellcast > 40 Then spellcast = 40

        'spell success chance
        Dim spellchance As Single = ((hitstam - diff) * 100) / variation
        ' Skill 90, difficulty 70, variation 40 gives (90-70)*100/40 = 50; below 70 it is 0, above
        ' 110 it is 100, and an unmet secondary requirement forces 0 over both.
        If hitstam < diff Then spellchance = 0 ' not skilled enough
        If hitstam > diff + variation Then spellchance = 100 'skill to high
        If skillname <> "" And skillstam < skillnamelvl Then spellchance = 0 'second stam doesn't pass the test

        ' Below, mana is reduced by the capped percentage and floored, so 20 mana at 40 costs 20-8
        ' = 12.
        lblsuccesschance.Text = Math.Round(CSng(spellchance), 1) & "%"

        'spell mana cost
        lblmanacost.Text = Math.Floor(mana - (mana * (spellcast / 100)))
    End Sub

End Class
