' Recalculates the skill table and the spell, bonus and derived figures that depend on it, and
' carries out command-line requests to force a language, equip items or build items in the item
' editor. sommatutto walks every row of SkillListView, working from columns 1 to 3 and writing
' column 4, while a pending cell edit passed in through its parameters is used in place of the
' cell's current text. It enables or disables spell checkboxes from each skill's total and the
' mana, then refreshes totals and calls a fixed chain of calc routines. CreateEUOItem parses a
' "|"-separated item description into the item editor, and a "prepare" request with a count keeps
' the form disabled until that many items have been built.
Imports System.xml
Imports BaseTools
Imports BaseTools.Testo
Imports System.IO
Imports System.Collections.ObjectModel

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Columns 1, 2, 3 and 4 of each row are read as base, bonus, cap and total, and only column 4
    ''' and, for the protection row, column 2 are written. A pending edit is given by item (row
    ''' index), subitem (column) and displaytext (the new text). With subitem 1 or 2 the text
    ''' replaces that row's base or bonus, and with subitem 0 it is compared against skill names.
    ''' cap, when not -1, overrides the limit of row item only.
    ''' </summary>
    Public Sub sommatutto(Optional ByVal item As Integer = -1, Optional ByVal subitem As Integer = -1, Optional ByVal displaytext As String = "0", Optional ByVal Nobonus As Boolean = False, Optional ByVal cap As Integer = -1)

        ' Raised for the whole recalculation and cleared only after the last calc routine and the
        ' sort have run.
        isloading = True
        Dim i As Double = 0
        Dim somma As Double
        Dim totale As Double = 0
        somma = 0
        Dim index As Integer = 0
        Dim limit As dataType
        Dim nos As Boolean
        Dim bs As Double

        ' Each pass rebuilds column 4 from base and bonus, so the result never depends on the
        ' total left by an earlier call.
        For index = 0 To SkillListView.Items.Count - 1
            i = 0

            ' Only a base edit (subitem 1) on the edited row changes the base counted here; any
            ' other edit leaves the cell's base in place.
            If index = item Then
                If subitem = 1 Then
                    i = Testo.LocalFix(displaytext)
                Else
                    i = Testo.LocalFix(SkillListView.Items.Item(index).SubItems(1).Text)
                End If
            Else
                i = Testo.LocalFix(SkillListView.Items.Item(index).SubItems(1).Text)
            End If

            ' somma adds base values only, never bonuses, because it is compared with Skillcap to
            ' give the points left.
            somma = somma + i

            ' With Nobonus the total is the base alone, so a bonus edit (subitem 2) has no effect
            ' on the total in this mode.
            If Nobonus Then
                If index = item Then
                    If subitem = 1 Then
                        SkillListView.Items.Item(index).SubItems(4).Text = Testo.LocalFix(displaytext)
                    Else
                        SkillListView.Items.Item(index).SubItems(4).Text = Testo.LocalFix(SkillListView.Items.Item(index).SubItems(1).Text)
                    End If
                Else
                    SkillListView.Items.Item(index).SubItems(4).Text = Testo.LocalFix(SkillListView.Items.Item(index).SubItems(1).Text)
                End If
            Else
                If index = item Then
                    If subitem = 1 Then
                        SkillListView.Items.Item(index).SubItems(4).Text = Testo.LocalFix(displaytext) + Testo.LocalFix(SkillListView.Items.Item(index).SubItems(2).Text)
                    ElseIf subitem = 2 Then
                        ' Here displaytext is the new bonus, so it is added to the stored base;
                        ' for example a base of 80 with an edited bonus of 15 gives 95.
                        SkillListView.Items.Item(index).SubItems(4).Text = Testo.LocalFix(displaytext) + Testo.LocalFix(SkillListView.Items.Item(index).SubItems(1).Text)

                    Else
                        SkillListView.Items.Item(index).SubItems(4).Text = Testo.LocalFix(SkillListView.Items.Item(index).SubItems(1).Text) + Testo.LocalFix(SkillListView.Items.Item(index).SubItems(2).Text)
                    End If
                Else
                    SkillListView.Items.Item(index).SubItems(4).Text = Testo.LocalFix(SkillListView.Items.Item(index).SubItems(1).Text) + Testo.LocalFix(SkillListView.Items.Item(index).SubItems(2).Text)

                End If
            End If

            ' The first matching case wins: overcap display, then the mining and blacksmith
            ' limits, then the cap argument, then the row's own column 3; skillBase is only a
            ' starting value that every branch replaces.
            limit = skillBase
            If ShowOvercap.Checked Then
                limit = New dataType(0, 500)
            ElseIf (SkillListView.Items.Item(index).Text = Mining And subitem = 0) Or (displaytext = Mining And subitem = 0) Or (SkillListView.Items.Item(index).Text = Mining And subitem <> 0) Then
                limit = New dataType(0, 105)
            ElseIf (SkillListView.Items.Item(index).Text = Blacksmith And subitem = 0) Or (displaytext = Blacksmith And subitem = 0) Or (SkillListView.Items.Item(index).Text = Blacksmith And subitem <> 0) Then
                limit = New dataType(0, 180)
            ElseIf cap <> -1 And index = item Then
                limit = New dataType(0, cap)
            Else
                ' Column 3 text is handed to dataType as the upper bound, so it has to hold a
                ' number.
                limit = New dataType(0, SkillListView.Items.Item(index).SubItems(3).Text)
            End If

            '============inscription human bonus control


            nos = False

            ' bs is read before the limit check further down is applied, so every spell threshold
            ' below compares against the total before capping.
            bs = SkillListView.Items.Item(index).SubItems(4).Text

            ' nos is set when the inscription row is being renamed to another, non-empty skill
            ' with subitem 0, so its old total no longer counts.
            If SkillListView.Items.Item(index).Text = inscription And displaytext <> inscription And displaytext <> "" And subitem = 0 Then
                nos = True
            End If

            If (SkillListView.Items.Item(index).Text = inscription And subitem = 0) Or (displaytext = inscription And subitem = 0) Or (SkillListView.Items.Item(index).Text = inscription And subitem <> 0) Then
                ' A human with 0 in inscription gets an ActualInscription of 20; otherwise it is 0
                ' when the row is being renamed away, else the row's total.
                If bs = 0 And human.Checked Then
                    ActualInscription = 20
                ElseIf nos Then
                    ActualInscription = 0
                Else
                    ActualInscription = bs
                End If
            End If

            '============magery spell control

            nos = False

            If SkillListView.Items.Item(index).Text = magery And displaytext <> magery And displaytext <> "" And subitem = 0 Then
                nos = True
            End If

            ' A human with at least 14 mana is enabled here without any magery, and this runs on
            ' every row.
            If human.Checked And Mana.Text >= 14 Then
                MagicReflection.Enabled = True
            End If

            ' Because human.Checked makes this test true, for humans the block runs on every row;
            ' the human shortcut in the inner test keeps MagicReflection enabled as long as mana
            ' is 14 or more.
            If (SkillListView.Items.Item(index).Text = magery And subitem = 0) Or (displaytext = magery And subitem = 0) Or (SkillListView.Items.Item(index).Text = magery And subitem <> 0) Or human.Checked Then
                ' Mana.Text is compared as a number through implicit conversion, so non-numeric
                ' text in Mana stops this test.
                If (bs >= 9 Or human.Checked) And Mana.Text >= 14 And Not nos Then
                    MagicReflection.Enabled = True
                Else
                    MagicReflection.Checked = False
                    MagicReflection.Enabled = False
                End If
            End If

            '============chivalry control


            nos = False

            If SkillListView.Items.Item(index).Text = chivalry And displaytext <> chivalry And displaytext <> "" And subitem = 0 Then
                nos = True
            End If

            If (SkillListView.Items.Item(index).Text = chivalry And subitem = 0) Or (displaytext = chivalry And subitem = 0) Or (SkillListView.Items.Item(index).Text = chivalry And subitem <> 0) Then
                ' DivineFury needs a chivalry total of 25 and 15 mana; failing either, or renaming
                ' the row away, both unchecks and disables it.
                If bs >= 25 And Mana.Text >= 15 And Not nos Then
                    DivineFury.Enabled = True
                Else
                    DivineFury.Checked = False
                    DivineFury.Enabled = False
                End If
            End If


            '============necro control


            nos = False

            If SkillListView.Items.Item(index).Text = necromancy And displaytext <> necromancy And displaytext <> "" And subitem = 0 Then
                nos = True
            End If

            ' As with magery, a human with 17 mana gets WraithForm enabled before the necromancy
            ' row is even checked.
            If human.Checked And Mana.Text >= 17 Then
                WraithForm.Enabled = True
            End If

            If (SkillListView.Items.Item(index).Text = necromancy And subitem = 0) Or (displaytext = necromancy And subitem = 0) Or (SkillListView.Items.Item(index).Text = necromancy And subitem <> 0) Then
                ' The four necromancy forms each have their own total and mana threshold: 20/17
                ' (or human) for WraithForm, 40/11 for HorrificBeast, 70/25 for LichForm and 99/25
                ' for VampiricEmbrace.
                If (bs >= 20 Or human.Checked) And Mana.Text >= 17 And Not nos Then
                    WraithForm.Enabled = True
                Else
                    WraithForm.Checked = False
                    WraithForm.Enabled = False
                End If

                If bs >= 40 And Mana.Text >= 11 And Not nos Then
                    HorrificBeast.Enabled = True
                Else
                    HorrificBeast.Checked = False
                    HorrificBeast.Enabled = False
                End If

                If bs >= 70 And Mana.Text >= 25 And Not nos Then
                    LichForm.Enabled = True
                Else
                    LichForm.Checked = False
                    LichForm.Enabled = False
                End If

                If bs >= 99 And Mana.Text >= 25 And Not nos Then
                    VampiricEmbrace.Enabled = True
                Else
                    VampiricEmbrace.Checked = False
                    VampiricEmbrace.Enabled = False
                End If
            End If

            '============mysticism control

            nos = False

            If SkillListView.Items.Item(index).Text = mysticism And displaytext <> mysticism And displaytext <> "" And subitem = 0 Then
                nos = True
            End If


            If (SkillListView.Items.Item(index).Text = mysticism And subitem = 0) Or (displaytext = mysticism And subitem = 0) Or (SkillListView.Items.Item(index).Text = mysticism And subitem <> 0) Then
                ' StoneForm needs a mysticism total of 33 and 11 mana; a disabled box is also
                ' unchecked so no form stays active.
                If bs >= 33 And Mana.Text >= 11 And Not nos Then
                    StoneForm.Enabled = True
                Else
                    StoneForm.Checked = False
                    StoneForm.Enabled = False
                End If
            End If

            ' The StoneForm handler is called directly on every row, whether or not the checkbox
            ' changed, so its effects follow the state just set.
            StoneForm_CheckedChanged(StoneForm, New System.EventArgs)

            '=======protection cap split
            Dim basePS As Integer

            ' This block rebuilds the bonus column of the protection row; Protection.Tag holds the
            ' (zero or negative) amount last taken off that bonus, so it has to hold a number.
            If (displaytext = ResSpell And subitem = 0) Or (SkillListView.Items.Item(index).Text = ResSpell And subitem <> 0) Then
                If Protection.Checked Then
                    If subitem = 1 Then
                        ' basePS is an Integer, so a fractional base is rounded when stored.
                        basePS = CDbl(displaytext)
                    Else
                        basePS = CDbl(SkillListView.Items.Item(index).SubItems(1).Text)
                    End If
                    ' Adding back the previous penalty first keeps repeated recalculations from
                    ' stacking it.
                    SkillListView.Items.Item(index).SubItems(2).Text -= Protection.Tag
                    ' The penalty is 35 but never larger than base plus bonus: base 50 and bonus 0
                    ' give Tag -35 and a total of 15, while base 20 and bonus 5 give Tag -25 and a
                    ' total of 0.
                    If (basePS + SkillListView.Items.Item(index).SubItems(2).Text - 35) >= 0 Then
                        Protection.Tag = -35
                    ElseIf (basePS + SkillListView.Items.Item(index).SubItems(2).Text - 35) < 0 Then
                        Protection.Tag = -(basePS + SkillListView.Items.Item(index).SubItems(2).Text)
                    End If
                    SkillListView.Items.Item(index).SubItems(2).Text += Protection.Tag
                ElseIf Protection.Tag < 0 Then
                    SkillListView.Items.Item(index).SubItems(2).Text -= CDbl(Protection.Tag)
                    Protection.Tag = 0
                End If

                ' Column 4 was written before the bonus changed above, so it is rebuilt here with
                ' the same rules used at the top of the loop.
                If Nobonus Then
                    If index = item Then
                        If subitem = 1 Then
                            SkillListView.Items.Item(index).SubItems(4).Text = Testo.LocalFix(displaytext)
                        Else
                            SkillListView.Items.Item(index).SubItems(4).Text = Testo.LocalFix(SkillListView.Items.Item(index).SubItems(1).Text)
                        End If
                    Else
                        SkillListView.Items.Item(index).SubItems(4).Text = Testo.LocalFix(SkillListView.Items.Item(index).SubItems(1).Text)
                    End If
                Else
                    If index = item Then
                        If subitem = 1 Then
                            SkillListView.Items.Item(index).SubItems(4).Text = Testo.LocalFix(displaytext) + Testo.LocalFix(SkillListView.Items.Item(index).SubItems(2).Text)
                        ElseIf subitem = 2 Then
                            SkillListView.Items.Item(index).SubItems(4).Text = Testo.LocalFix(displaytext) + Testo.LocalFix(SkillListView.Items.Item(index).SubItems(1).Text)

                        Else
                            SkillListView.Items.Item(index).SubItems(4).Text = Testo.LocalFix(SkillListView.Items.Item(index).SubItems(1).Text) + Testo.LocalFix(SkillListView.Items.Item(index).SubItems(2).Text)
                        End If
                    Else
                        SkillListView.Items.Item(index).SubItems(4).Text = Testo.LocalFix(SkillListView.Items.Item(index).SubItems(1).Text) + Testo.LocalFix(SkillListView.Items.Item(index).SubItems(2).Text)

                    End If
                End If
            End If

            'controllo cap
            SkillListView.Items.Item(index).SubItems(4).Text = CheckTextbox(SkillListView.Items.Item(index).SubItems(4).Text, limit)

            ' totale sums column 4 after the limit check, unlike somma, which sums raw base
            ' values.
            totale = totale + Convert.ToDouble(SkillListView.Items.Item(index).SubItems(4).Text)
        Next

        ' Remaining points are the skill cap less the summed bases, rounded to one decimal; a cap
        ' of 720 with bases adding to 700.5 shows 19.5.
        txtremain.Text = Math.Round(Testo.LocalFix(Skillcap.Text) - somma, 1)
        ' These routines run once, after every row's total and spell state has been settled, so
        ' they see the final column 4 values.
        stableCalc()
        CalcTotalDI()
        CalcFireHorn()
        CalcTotalSDI()
        CalcParry()
        calcSpeed()
        calcHealVet()
        calcMR()
        calcControl()
        calcHitChance()
        ' The rows are sorted only at the end, so an item index passed in refers to row order
        ' before this call.
        SkillListView.Sort()
        SkillTotal.Text = totale
        isloading = False
    End Sub

    ''' <summary>
    ''' Switches the UI language only when a matching language file exists next to the executable;
    ''' otherwise systemLanguage keeps its value.
    ''' </summary>
    Public Sub ForceLanguage(commandLine As ReadOnlyCollection(Of String))
        ' Only element 0 is read, and it needs an "=": for "lang=it" the file checked is
        ' language.it.xml in the startup folder.
        Dim lang As String = commandLine(0).Split("=")(1).Trim
        If File.Exists(IO.Path.Combine(Application.StartupPath, "language." & lang & ".xml")) Then
            systemLanguage = lang
        End If
    End Sub

    ''' <summary>
    ''' Element 0 is skipped; each later argument has the form "Layer|value", where the layer must
    ''' name a LayerList member after ProperCase.
    ''' </summary>
    Public Sub EquipItemCMD(commandLine As ReadOnlyCollection(Of String))
        For i As Integer = 1 To commandLine.Count - 1
            If [Enum].IsDefined(GetType(LayerList), ProperCase(commandLine(i).Split("|")(0).Trim, True)) Then
                ' The button is found by layer name plus "Item", searching all nested controls.
                Dim myButt As Button = CType(Controls.Find(ProperCase(commandLine(i).Split("|")(0).Trim, True) & "Item", True)(0), Button)
                If myButt IsNot Nothing Then
                    ' The slot is emptied before loading so the new item replaces the old one
                    ' rather than being added to it.
                    RemoveItem(myButt)
                    LoadItem(myButt, commandLine(i).Split("|")(1), True)
                End If
            End If
        Next
        ' The Equipment tab is shown after all arguments are processed, even when none matched a
        ' layer.
        TabControl1.SelectedTab = Equipment
    End Sub

    ''' <summary>
    ''' Tokens are scanned in order: "autosave" sets a flag, "prepare|N" and "endofitems" only
    ''' change the batch state and return, and the first other token starts the item text. "$" in
    ''' tokens becomes "|", which separates the item name from its properties.
    ''' </summary>
    Public Sub CreateEUOItem(commandLine As ReadOnlyCollection(Of String))
        Dim rawname As String = ""
        Dim autosave As Boolean = False
        For i As Integer = 0 To commandLine.Count - 1
            ' Once the name has started, every later token, "autosave" included, is appended with
            ' a space; ["autosave", "Plate", "Helm$Fire"] gives "Plate Helm|Fire" with autosave
            ' on.
            If rawname <> "" Then
                rawname &= " " & commandLine(i).Replace("$", "|")
            ElseIf commandLine(i).ToLower = "autosave" Then
                autosave = True
            ElseIf commandLine(i).ToLower.StartsWith("prepare") Then
                ' ItemPrepared holds how many items are still expected; the form stays disabled
                ' until that many have been built.
                ItemPrepared = CDbl(commandLine(i).Split("|")(1))
                Me.Enabled = False
                wait(False)
                Exit Sub
            ElseIf commandLine(i).ToLower.Trim.Contains("endofitems") Then
                ItemPrepared = 0
                Me.Enabled = True
                wait(True)
                Exit Sub
            Else
                rawname = commandLine(i).Replace("$", "|")
            End If
        Next

        ' Autosave builds into a fresh editor instance that is saved and disposed below; otherwise
        ' the shared Item_Maker editor is reused and shown to the user.
        Dim ist As Item_Maker = If(autosave, New Item_Maker, Item_Maker)
        If Not autosave Then
            If ist.Visible Then
                ' If the open editor reports unsaved work that checkSaved does not clear, the
                ' request is dropped and nothing is overwritten.
                If Not ist.checkSaved Then
                    Exit Sub
                End If
            Else
                ist.Show()
            End If

            If ItemBox.Visible Then
                ItemBox.Hide()
            End If
        Else
            ' A fresh instance may start with an empty layer list, so it is filled from langLayers
            ' before any layer is picked.
            If CType(ist.LangLayersList, ComboBox).Items.Count <= 0 Then
                CType(ist.LangLayersList, ComboBox).Items.Clear()
                For i As Integer = 0 To langLayers.Count - 1
                    CType(ist.LangLayersList, ComboBox).Items.Add(langLayers(i).ToString)
                Next
            End If
        End If

        ist.clear()

        ' " Stones" is removed and "Two-Handed" is swapped for TwoHanded before the text is split,
        ' so both changes reach the name as well as the layer tests.
        rawname = rawname.Replace(" Stones", "")
        rawname = rawname.Replace("Two-Handed", TwoHanded)
        Dim mytext() As String = rawname.Split("|")
        Dim ele As Integer
        Dim rb As Integer
        Dim l As ListViewItem
        Dim cs As ListViewItem
        ist.ItemName.Text = mytext(0)
        ' The layer tests run over the whole text, properties included, and the first match wins;
        ' "Hood" counts as head only when "Hooded" is absent, which instead falls to Robe, and
        ' "Hat|" matches only when Hat ends the name.
        If rawname.Contains("Helm") Or rawname.Contains("Hat|") Or rawname.Contains("Skullcap") Or rawname.Contains("Mask") Or rawname.Contains(" Cap") Or rawname.Contains("Jingasa") Or rawname.Contains("Glasses") Or rawname.Contains("Kasa") Or (rawname.Contains("Hood") And Not rawname.Contains("Hooded")) Then
            CType(ist.Layers, ComboBox).SelectedIndex = CType(ist.Layers, ComboBox).Items.IndexOf("Head")
        ElseIf rawname.Contains("Gorget") Or rawname.Contains("Collar") Or rawname.Contains("Necklace") Or rawname.Contains("Pendant") Then
            CType(ist.Layers, ComboBox).SelectedIndex = CType(ist.Layers, ComboBox).Items.IndexOf("Neck")
        ElseIf rawname.Contains("Gloves") Or rawname.Contains("Gauntlets") Or rawname.Contains("Mitts") Then
            CType(ist.Layers, ComboBox).SelectedIndex = CType(ist.Layers, ComboBox).Items.IndexOf("Gloves")
        ElseIf rawname.Contains("Tunic") Or rawname.Contains("Chest") Or rawname.Contains("Jacket") Or rawname.Contains(" Do|") Or rawname.Contains("Bustier") Or rawname.Contains(" Armor|") Then
            CType(ist.Layers, ComboBox).SelectedIndex = CType(ist.Layers, ComboBox).Items.IndexOf("Armor")
        ElseIf rawname.Contains("Arms") Or rawname.Contains("Pauldron") Or rawname.Contains("Sleeves") Or rawname.Contains("Hiro Sode") Then
            CType(ist.Layers, ComboBox).SelectedIndex = CType(ist.Layers, ComboBox).Items.IndexOf("Arms")
        ElseIf rawname.Contains("Leggings") Or rawname.Contains("Haidate") Or rawname.Contains("Suneate") Or rawname.Contains("Legs") Or rawname.Contains("Tonlet") Or rawname.Contains("Pants") Or rawname.Contains("Shorts") Then
            CType(ist.Layers, ComboBox).SelectedIndex = CType(ist.Layers, ComboBox).Items.IndexOf("Pants")
        ElseIf rawname.Contains("Skirt") Or rawname.Contains("Kilt") Then
            CType(ist.Layers, ComboBox).SelectedIndex = CType(ist.Layers, ComboBox).Items.IndexOf("Skirt")
        ElseIf rawname.Contains("Weapon") Or rawname.Contains("Spellbook") Then
            CType(ist.Layers, ComboBox).SelectedIndex = CType(ist.Layers, ComboBox).Items.IndexOf("Weapon")
        ElseIf rawname.Contains("Shield") Then
            CType(ist.Layers, ComboBox).SelectedIndex = CType(ist.Layers, ComboBox).Items.IndexOf("Shield")
        ElseIf rawname.Contains("Talisman") Then
            CType(ist.Layers, ComboBox).SelectedIndex = CType(ist.Layers, ComboBox).Items.IndexOf("Talisman")
        ElseIf rawname.Contains("Cincture") Or rawname.Contains("Apron") Then
            CType(ist.Layers, ComboBox).SelectedIndex = CType(ist.Layers, ComboBox).Items.IndexOf("Belt")
        ElseIf rawname.Contains("Sash") Then
            CType(ist.Layers, ComboBox).SelectedIndex = CType(ist.Layers, ComboBox).Items.IndexOf("Sash")
        ElseIf rawname.Contains("Robe") Or rawname.Contains("Hooded") Then
            CType(ist.Layers, ComboBox).SelectedIndex = CType(ist.Layers, ComboBox).Items.IndexOf("Robe")
        ElseIf rawname.Contains("Quiver") Or rawname.Contains("Cloak") Then
            CType(ist.Layers, ComboBox).SelectedIndex = CType(ist.Layers, ComboBox).Items.IndexOf("Cloak")
        ElseIf rawname.Contains("Ring") Then
            CType(ist.Layers, ComboBox).SelectedIndex = CType(ist.Layers, ComboBox).Items.IndexOf("Ring")
        ElseIf rawname.Contains("Bracelet") Then
            CType(ist.Layers, ComboBox).SelectedIndex = CType(ist.Layers, ComboBox).Items.IndexOf("Bracelet")
        ElseIf rawname.Contains("Earrings") Then
            CType(ist.Layers, ComboBox).SelectedIndex = CType(ist.Layers, ComboBox).Items.IndexOf("Ears")
        ElseIf rawname.Contains("Boot") Or rawname.Contains("Shoes") Or rawname.Contains("Tabi") Or rawname.Contains("Pads") Then
            CType(ist.Layers, ComboBox).SelectedIndex = CType(ist.Layers, ComboBox).Items.IndexOf("Shoes")
        Else
            ' An item that matches no keyword gets the first entry of the layer list.
            CType(ist.Layers, ComboBox).SelectedIndex = 0
        End If

        CType(ist.PropertyList, ListView).Items.Clear()

        ' Each property part is matched against the first non-empty Mods entry it starts with;
        ' parts that match none are not added to the list.
        For i As Integer = 1 To mytext.Length - 1
            ele = -1
            For rb = 0 To Mods.Count - 1
                mytext(i) = Trim(mytext(i))
                If Trim(mytext(i)).StartsWith(Mods(rb)) And Mods(rb) <> "" Then
                    ele = rb
                    Exit For
                End If
            Next
            If ele <> -1 Then

                If ele < 0 Then
                    mytext(i) = ""
                    Continue For
                End If

                ' Properties that carry a value get it in the second column; the rest get two
                ' empty columns.
                If Not CheckIsNoValueProps(Mods(ele)) Then
                    l = CType(ist.PropertyList, ListView).Items.Add(Mods(ele))
                    ' The value is what remains after removing "%", ":" and the property name: if
                    ' Mods held "Lower Reagent Cost", then "Lower Reagent Cost: 15%" becomes "15".
                    mytext(i) = mytext(i).Replace("%", "")
                    mytext(i) = mytext(i).Replace(":", "")
                    mytext(i) = mytext(i).Replace(Mods(ele), "")
                    mytext(i) = mytext(i).Trim
                    l.SubItems.Add(mytext(i))
                    l.SubItems.Add("")
                    ' The colour is chosen from the value text, not the property name.
                    l.ForeColor = ColorizeItem(mytext(i))
                    l.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
                Else
                    cs = CType(ist.PropertyList, ListView).Items.Add(Mods(ele))
                    cs.SubItems.Add("")
                    cs.SubItems.Add("")
                    cs.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
                End If
            End If
        Next

        ' Weight is recalculated after the layer and properties are set, and before an autosave
        ' writes the item.
        ist.calcWeight()
        If autosave Then
            ist.Save(True)
            ist.Dispose()
        End If

        ' Every built item counts down the prepared batch; without a prior "prepare" the count
        ' drops below zero and the form is enabled at once.
        ItemPrepared -= 1
        If ItemPrepared <= 0 Then
            Me.Enabled = True
            wait(True)
        End If
    End Sub

    ''' <summary>
    ''' Maps a value text that exactly equals one of the listed markers to a display colour; any
    ''' other text falls through and returns Color.Empty, the default for a Color result.
    ''' </summary>
    Function ColorizeItem(ByVal prop As String) As System.Drawing.Color
        If prop = imbued Then
            Return Color.DodgerBlue
        ElseIf prop = PhR Then
            Return Color.DarkGray
        ElseIf prop = FiR Then
            Return Color.DarkOrange
        ElseIf prop = CoR Then
            Return Color.DeepSkyBlue
        ElseIf prop = PoR Then
            Return Color.Green
        ElseIf prop = EnR Then
            Return Color.MediumOrchid
        End If
    End Function
End Class
