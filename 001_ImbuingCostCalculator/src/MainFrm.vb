' Estimates the reagents and total cost of imbuing a set of items. Each item is a property XML
' file under UOTE_Path\Items, and its durability sits in column 1 of the Items list. AddItemRegs
' turns each property into counts of up to three resources and adds them into the reagents list.
' RemoveItemRegs repeats the same arithmetic and subtracts, so an item's edit or toggle is always
' a remove followed by an add. CalcCost then prices every reagent row from Reagents.XML in the
' startup folder. UOTE_Path must be resolved in MainFrm_Load before LoadSkills runs, because
' CheckIsSkill reads SkillsList.
Imports System.IO
Imports System.Xml
Imports Microsoft.Win32
Imports System.Math
Imports BaseTools
Imports BaseTools.XMLOP
Imports BaseTools.FileOP

Public Class MainFrm

    ''' <summary>
    ''' Folder holding Items, the Base*.xml resist tables, PropertyItemCap.xml, PropertyWeight.xml,
    ''' PropertyResources.xml and Skills.ute; it is empty until MainFrm_Load resolves it.
    ''' </summary>
    Dim UOTE_Path As String = ""
    ''' <summary>
    ''' Set to False by every add or delete. Close, load and new-project check it to offer a save,
    ''' and only a confirmed save sets it back to True.
    ''' </summary>
    Dim saved As Boolean = True

    ''' <summary>
    ''' Trimmed lines of Skills.ute, sorted. A property whose name is in this list shares the single
    ''' "Skill" entry in the weight and resource files.
    ''' </summary>
    Public SkillsList As List(Of String)
    ''' <summary>
    ''' Element names of Reagents.XML with underscores turned into spaces.
    ''' </summary>
    Public ReagentsList As List(Of String)

    ''' <summary>
    ''' True while chkPOF_CheckedChanged is running. It stops the handler from re-entering itself,
    ''' and it stops RemoveItemRegs from subtracting powder, so the powder count is rebuilt only by
    ''' the re-adds.
    ''' </summary>
    Dim poffing As Boolean = False

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ChangeSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeSettingsToolStripMenuItem.Click
        Settings.Show()
    End Sub

    ''' <summary>
    ''' Yes runs save and Cancel keeps the form open. No, or any answer when nothing is unsaved,
    ''' lets the form close.
    ''' </summary>
    Private Sub MainFrm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not saved Then
            Select Case MsgBox("Do you want to save first?", MsgBoxStyle.YesNoCancel, "Save?")
                Case Windows.Forms.DialogResult.Yes
                    save()
                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Takes UOTE_Path from Settings.XML first. Failing that, it takes the folder of the registry
    ''' DefaultIcon value under uteChar. If neither works it opens Settings and returns before
    ''' LoadSkills and LoadReagents, which leaves SkillsList Nothing.
    ''' </summary>
    Private Sub MainFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        If Not File.Exists(Path.Combine(Application.StartupPath, "Settings.XML")) Then
            UOTE_Path = ""
        Else
            UOTE_Path = ReadElement(Path.Combine(Application.StartupPath, "Settings.XML"), "UO_Template_Editor_Path")
        End If

        If UOTE_Path = "" Then
            Dim temp As String = ""
            Dim regkey As RegistryKey
            regkey = Nothing

            ' An exception while opening the key is treated the same as a missing key.
            Try
                regkey = My.Computer.Registry.ClassesRoot.OpenSubKey("uteChar\DefaultIcon")
            Catch ex As Exception

            End Try

            If regkey Is Nothing Then
                Me.Cursor = Cursors.Arrow
                MsgBox("Cannot locate the UO Template Editor folder, please select it manually.", MsgBoxStyle.Critical, "UO Template Editor NOT FOUND!")
                Settings.Icon = Me.Icon
                Settings.Show()
                Settings.TopMost = True
                Exit Sub
            Else
                ' Removes the last path segment and keeps the folder. For example,
                ' "C:\Tools\Editor\app.exe" loses "app.exe" and becomes "C:\Tools\Editor\".
                temp = regkey.GetValue("").ToString
                temp = temp.Replace(temp.Split("\"c, "/"c)(temp.Split("\"c, "/"c).Length - 1), "")
                UOTE_Path = temp
                ' Settings.XML is rebuilt from scratch, so it ends up holding only the discovered
                ' path.
                If Not File.Exists(Path.Combine(Application.StartupPath, "Settings.XML")) Then
                    CreaXML(Path.Combine(Application.StartupPath, "Settings.XML"), "Settings")
                Else
                    File.Delete(Path.Combine(Application.StartupPath, "Settings.XML"))
                    CreaXML(Path.Combine(Application.StartupPath, "Settings.XML"), "Settings")
                End If
                AppendElement(Path.Combine(Application.StartupPath, "Settings.XML"), "UO_Template_Editor_Path", UOTE_Path)
            End If
        End If
        ' LoadSkills reads from UOTE_Path, so it has to run after the path is set. LoadReagents
        ' reads Reagents.XML from the startup folder.
        LoadSkills()
        LoadReagents()

        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Adds one item file to the list. Tag keeps the full path, which later methods use to reopen
    ''' the file. The text is the second "_"-separated part of the file name, so "Weapon_Katana.xml"
    ''' shows "Katana". Durability starts at a random value from 38 to 45, because the upper bound
    ''' of Next is exclusive.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        OFD.InitialDirectory = Path.Combine(UOTE_Path, "Items")
        If OFD.ShowDialog = Windows.Forms.DialogResult.OK And OFD.FileName <> "" Then
            Me.Cursor = Cursors.WaitCursor
            Dim item As New ListViewItem
            item.Tag = OFD.FileName
            Dim temp As String = IO.Path.GetFileNameWithoutExtension(OFD.FileName)
            temp = temp.Split("\"c, "/"c)(temp.Split("\"c, "/"c).Length - 1)
            ' A file name with no underscore has no second part, and this line throws.
            item.Text = temp.Split("_")(1)
            Randomize(100)
            Dim rand As New Random
            item.SubItems.Add(rand.Next(38, 46))

            Items.Items.Add(item)

            AddItemRegs(item.Index)
            CalcCost()
            Me.Cursor = Cursors.Arrow
            saved = False
        End If
    End Sub

    ''' <summary>
    ''' Reads every property element of the item at idx and works out a cap (chanz), a weight (cack)
    ''' and an intensity (HDMC) for it. From these it derives counts for the three resources listed
    ''' in PropertyResources.xml as "first|second|third", adds them to reagent rows, adds fortifying
    ''' powder for durability, then re-sorts.
    ''' </summary>
    Private Sub AddItemRegs(ByVal idx As Integer)
        If idx > Items.Items.Count Or idx = -1 Then Exit Sub

        ' OFD.FileName is overwritten with the item's path, and every read below goes through it.
        OFD.FileName = Items.Items.Item(idx).Tag
        Dim tempity = OFD.FileName
        Dim path As String = IO.Path.GetFileNameWithoutExtension(tempity)
        path = path.Split("\"c, "/"c)(path.Split("\"c, "/"c).Length - 1)

        Dim xml As New XmlDocument
        xml.Load(OFD.FileName)

        ' The prefix before the first "_" picks the base resist table for Resist properties and
        ' turns on the weapon-only rules.
        Dim group As String = path.Split("_")(0)

        ' Empty Range_Weapon text counts as False. Any other text is converted to Boolean on
        ' assignment.
        Dim isRange As Boolean = IIf(ReadElement(OFD.FileName, "Range_Weapon").Trim <> "", ReadElement(OFD.FileName, "Range_Weapon").Trim, False)
        Dim swing_speed_increase As String = ReadElement(OFD.FileName, "Swing_Speed_Increase")
        ' Swing_Speed_Increase may hold "value|flag". Only the part before "|" is used, and an
        ' empty value becomes 0.
        If swing_speed_increase = "" Then swing_speed_increase = 0

        If swing_speed_increase.Split("|").Length > 1 Then swing_speed_increase = swing_speed_increase.Split("|")(0)

        Dim chanz As Integer = 0
        Dim PK = ReadElement(OFD.FileName, "Armor_Type")
        Dim W_Speed As Single = Testo.LocalFix(ReadElement(OFD.FileName, "Weapon_Speed"))

        ' The second top-level node is taken as the element holding the properties, as it is when
        ' an XML declaration comes first. Each of its children is one property.
        For iu = 0 To xml.ChildNodes(1).ChildNodes.Count - 1
            chanz = 0
            Dim prop As String = xml.ChildNodes(1).ChildNodes(iu).Name
            Dim prev As String = prop
            ' For resists, the cap is the item's base resist plus 15. The base comes from the
            ' group's table, under the Armor_Type element with spaces as underscores. With base
            ' "3|5|2|3|2", a Fire resist gets 5 + 15 = 20. Groups not listed get 15, and a resist
            ' naming none of the five elements keeps 0.
            If prop.Contains("Resist") Then
                Dim ooo As String = ""
                If group = "Head" Then
                    ooo = UOTE_Path & "\BaseHats.xml"
                ElseIf group = "Neck" Then
                    ooo = UOTE_Path & "\BaseNecks.xml"
                ElseIf group = "Armor" Then
                    ooo = UOTE_Path & "\BaseArmors.xml"
                ElseIf group = "Arms" Then
                    ooo = UOTE_Path & "\BaseArms.xml"
                ElseIf group = "Gloves" Then
                    ooo = UOTE_Path & "\BaseGloves.xml"
                ElseIf group = "Pants" Then
                    ooo = UOTE_Path & "\BasePants.xml"
                ElseIf group = "Skirt" Then
                    ooo = UOTE_Path & "\BaseSkirts.xml"
                ElseIf group = "Shield" Then
                    ooo = UOTE_Path & "\BaseShields.xml"
                End If

                If ooo <> "" Then
                    'get from base resist
                    Dim moo = ReadElement(ooo, PK.Replace(" ", "_")).Trim
                    If prop.Contains("Physical") Then
                        chanz = CInt(moo.Split("|")(0)) + 15
                    ElseIf prop.Contains("Fire") Then
                        chanz = CInt(moo.Split("|")(1)) + 15
                    ElseIf prop.Contains("Cold") Then
                        chanz = CInt(moo.Split("|")(2)) + 15
                    ElseIf prop.Contains("Poison") Then
                        chanz = CInt(moo.Split("|")(3)) + 15
                    ElseIf prop.Contains("Energy") Then
                        chanz = CInt(moo.Split("|")(4)) + 15
                    End If
                Else
                    chanz = 15
                End If
            Else
                ' On weapons, Luck and ranged hit or defence chance are looked up under other
                ' keys. prev carries that key, and later it also replaces prop for the weight and
                ' resource lookups.
                If group = "Weapon" Then
                    If prop = "Luck" Then
                        prev = "Luck_Weapon"
                    ElseIf (prop = "Defense_Chance_Increase" Or prop = "Hit_Chance_Increase") And isRange Then
                        prev = prop & "_Ranged"
                    End If
                End If
                ' A property with no cap entry gets 0, which later makes its intensity the full
                ' weight.
                chanz = IIf(ReadElement(UOTE_Path & "\PropertyItemCap.xml", prev) = "", 0, ReadElement(UOTE_Path & "\PropertyItemCap.xml", prev))

                If group = "Weapon" Then
                    ' On weapons, leech caps come from speed: W_Speed × 25 truncated, scaled by
                    ' 100 / (100 + swing speed increase), then halved if ranged. Speed 2.5 with
                    ' increase 30 gives 62, then floor(62 / 130 × 100) = 47, and 23 if ranged.
                    If (prop = "Hit_Life_Leech" Or prop = "Hit_Mana_Leech") Then
                        Dim Cord As Single = (W_Speed / 100 * 2500)
                        chanz = IIf(Cord.ToString.Contains("."), Cord.ToString.Split(".")(0), Cord.ToString.Split(",")(0))
                        chanz = Floor(chanz / (100 + swing_speed_increase) * 100)
                        If isRange Then
                            chanz = Floor(chanz / 2)
                        End If
                    End If

                End If

            End If

            ' Caps are clamped to 0–100.
            If chanz > 100 Then
                chanz = 100
            ElseIf chanz < 0 Then
                chanz = 0
            End If

            ' From here on, prop is the lookup key, and every skill collapses to "Skill".
            prop = prev
            If CheckIsSkill(prop) Then prop = "Skill"

            ' A property with no weight is skipped. The weight is scaled by 100, so 1.1 becomes
            ' 110.
            Dim value As String = ReadElement(UOTE_Path & "\PropertyWeight.xml", prop).Trim
            If value = "" Then Continue For
            Dim cack = Testo.LocalFix(value)
            cack = cack * 100

            Dim resource As String = ReadElement(UOTE_Path & "\PropertyResources.xml", prop)
            ' Properties whose resource entry is "N/A" cost nothing and are skipped.
            If resource = "N/A" Then Continue For

            ' For "value|flag" text, the flag is converted to Boolean, and True skips the
            ' property.
            If xml.ChildNodes(1).ChildNodes(iu).InnerText.Split("|").Length > 1 Then
                If xml.ChildNodes(1).ChildNodes(iu).InnerText.Split("|")(1) Then Continue For
            End If

            Dim multi As String = xml.ChildNodes(1).ChildNodes(iu).InnerText.Split("|")(0).Trim
            Dim HDMC As Double = 0
            Dim rose As String = ""

            ' The intensity is value × weight / cap, truncated. Weight 110 and cap 15 give 110 at
            ' value 15 and 73 at value 10 (73.33 truncated). An empty value or a zero cap gives
            ' the full weight.
            If multi = "" Or chanz = 0 Then
                HDMC = cack
            Else
                If multi = "" Then multi = 0
                HDMC = CDbl(multi) * cack / chanz
                rose = Testo.LocalFix(HDMC)
                HDMC = IIf(rose.Contains("."), rose.Split(".")(0), rose.Split(",")(0))
            End If
            Dim item As ListViewItem = Nothing


            ' The first resource is intensity / (20% of weight), rounded to two places, clamped to
            ' 1–5, then truncated. 73 / 22 = 3.32 gives 3. The clamp keeps this at least 1, so the
            ' branch below always runs.
            Dim spedi As Double = Math.Round(HDMC / (cack * 0.2), 2)
            If spedi < 1 Then spedi = 1
            If spedi > 5 Then spedi = 5
            rose = Testo.LocalFix(spedi)
            spedi = IIf(rose.Contains("."), rose.Split(".")(0), rose.Split(",")(0))

            If spedi > 0 Then
                ' Finds the reagent row whose text exactly matches the first resource name,
                ' creating it if needed, and adds to its count in column 1.
                For Each itm As ListViewItem In reagents.Items
                    If itm.Text = resource.Split("|")(0) Then
                        item = itm
                        Exit For
                    End If
                Next
                If item Is Nothing Then
                    item = reagents.Items.Add(resource.Split("|")(0))
                End If
                If item.SubItems.Count > 1 Then
                    item.SubItems(1).Text = CInt(item.SubItems(1).Text) + spedi
                Else
                    item.SubItems.Add(spedi)
                End If
            End If

            ' The second resource is intensity / (10% of weight), clamped to 1–10 and truncated.
            ' 73 / 11 = 6.64 gives 6. Like the first, it is always at least 1.
            Dim durab As Double = Math.Round(HDMC / (cack * 0.1), 2)
            If durab < 1 Then durab = 1
            If durab > 10 Then durab = 10
            rose = Testo.LocalFix(durab)
            durab = Testo.LocalFix(IIf(rose.Contains("."), rose.Split(".")(0), rose.Split(",")(0)))

            If durab > 0 Then
                item = Nothing
                For Each itm As ListViewItem In reagents.Items
                    If itm.Text = resource.Split("|")(1) Then
                        item = itm
                        Exit For
                    End If
                Next
                If item Is Nothing Then
                    item = reagents.Items.Add(resource.Split("|")(1))
                End If
                If item.SubItems.Count > 1 Then
                    item.SubItems(1).Text = CInt(item.SubItems(1).Text) + durab
                Else
                    item.SubItems.Add(durab)
                End If
            End If

            ' The third resource counts only the part of the intensity above 90% of the weight, in
            ' steps of 1% of the weight. Any fraction rounds up, and the result is clamped to
            ' 0–10. With weight 110 the base is 99, so intensity 105 gives 5.45, which becomes 6,
            ' and 110 gives 10. Intensity 73 goes negative and becomes 0, so no third resource is
            ' added.
            Dim rest As Integer = cack - (cack * 0.1)
            Dim majic As Double = Math.Round((HDMC - rest) / (cack * 0.01), 2)
            rose = Testo.LocalFix(majic)
            If rose.Contains(".") Or rose.Contains(",") Then
                Dim dec = 0
                If rose.Contains(".") Then
                    dec = rose.Split(".")(1)
                ElseIf rose.Contains(",") Then
                    dec = rose.Split(",")(1)
                End If
                If dec > 0 And majic > 0 Then majic = IIf(rose.Contains("."), rose.Split(".")(0), rose.Split(",")(0)) + 1
            End If
            If majic < 0 Then majic = 0
            If majic > 10 Then majic = 10
            If majic > 0 Then
                Dim ignore = Nothing
                If resource.Split("|")(2) = "Void Orb" Then ignore = " "
                item = Nothing
                For Each itm As ListViewItem In reagents.Items
                    ' This lookup compares trimmed names, unlike the lookups for the first two
                    ' resources.
                    If itm.Text.Trim = resource.Split("|")(2).Trim Then
                        item = itm
                        Exit For
                    End If
                Next
                If item Is Nothing Then
                    item = reagents.Items.Add(resource.Split("|")(2))
                End If
                If item.SubItems.Count > 1 Then
                    item.SubItems(1).Text = CInt(item.SubItems(1).Text) + majic
                Else
                    item.SubItems.Add(majic)
                End If
            End If

        Next

        ' Counts the powders needed to take the item from its durability to 255, in steps of 100.
        ' For durability 40, 215 / 100 truncates to 2, and the remainder of 15 adds one, giving 3. At
        ' durability 255 the count is 0 and nothing is added.
        Dim POFnededi = CInt(Math.Floor((255 - CInt(Items.Items.Item(idx).SubItems(1).Text)) / 100))
        If (255 - CInt(Items.Items.Item(idx).SubItems(1).Text)) Mod 100 > 0 Then POFnededi += 1
        ' Powder is added only while chkPOF is checked.
        If POFnededi > 0 And chkPOF.Checked Then
            Dim item As ListViewItem = Nothing
            For Each itm As ListViewItem In reagents.Items
                If itm.Text = "Powder of Fortifying" Then
                    item = itm
                    Exit For
                End If
            Next
            If item Is Nothing Then
                item = reagents.Items.Add("Powder of Fortifying")
            End If
            If item.SubItems.Count > 1 Then
                item.SubItems(1).Text = CInt(item.SubItems(1).Text) + POFnededi
            Else
                item.SubItems.Add(POFnededi)
            End If
        End If

        ' Installs a new SortByMod for column 0, ascending. Assigning ListViewItemSorter re-sorts
        ' the rows, including any new ones.
        reagents_ColumnClick(reagents, New System.Windows.Forms.ColumnClickEventArgs(0))
    End Sub

    ''' <summary>
    ''' Subtracts an item's reagent contributions. Every derivation has to match AddItemRegs step
    ''' for step, or the totals drift. It must run while column 1 still holds the durability that
    ''' was used when the item was added. Missing rows are skipped, and a row whose count reaches
    ''' exactly 0 is removed.
    ''' </summary>
    Private Sub RemoveItemRegs(ByVal idx As Integer)
        If idx > Items.Items.Count Or idx = -1 Then Exit Sub

        OFD.FileName = Items.Items.Item(idx).Tag
        Dim tempity = OFD.FileName
        Dim path As String = IO.Path.GetFileNameWithoutExtension(tempity)
        path = path.Split("\"c, "/"c)(path.Split("\"c, "/"c).Length - 1)

        Dim xml As New XmlDocument
        xml.Load(OFD.FileName)

        Dim group As String = path.Split("_")(0)

        Dim isRange As Boolean = IIf(ReadElement(OFD.FileName, "Range_Weapon").Trim <> "", ReadElement(OFD.FileName, "Range_Weapon").Trim, False)

        Dim swing_speed_increase As String = ReadElement(OFD.FileName, "Swing_Speed_Increase")
        If swing_speed_increase = "" Then swing_speed_increase = 0

        If swing_speed_increase.Split("|").Length > 1 Then swing_speed_increase = swing_speed_increase.Split("|")(0)

        Dim chanz As Integer = 0
        Dim PK = ReadElement(OFD.FileName, "Armor_Type")
        Dim W_Speed As Single = Testo.LocalFix(ReadElement(OFD.FileName, "Weapon_Speed"))

        For iu = 0 To xml.ChildNodes(1).ChildNodes.Count - 1
            chanz = 0
            Dim prop As String = xml.ChildNodes(1).ChildNodes(iu).Name
            Dim prev As String = prop
            If prop.Contains("Resist") Then
                Dim ooo As String = ""
                If group = "Head" Then
                    ooo = UOTE_Path & "\BaseHats.xml"
                ElseIf group = "Neck" Then
                    ooo = UOTE_Path & "\BaseNecks.xml"
                ElseIf group = "Armor" Then
                    ooo = UOTE_Path & "\BaseArmors.xml"
                ElseIf group = "Arms" Then
                    ooo = UOTE_Path & "\BaseArms.xml"
                ElseIf group = "Gloves" Then
                    ooo = UOTE_Path & "\BaseGloves.xml"
                ElseIf group = "Pants" Then
                    ooo = UOTE_Path & "\BasePants.xml"
                ElseIf group = "Skirt" Then
                    ooo = UOTE_Path & "\BaseSkirts.xml"
                ElseIf group = "Shield" Then
                    ooo = UOTE_Path & "\BaseShields.xml"
                End If

                If ooo <> "" Then
                    'get from base resist
                    Dim moo = ReadElement(ooo, PK.Replace(" ", "_")).Trim
                    If prop.Contains("Physical") Then
                        chanz = CInt(moo.Split("|")(0)) + 15
                    ElseIf prop.Contains("Fire") Then
                        chanz = CInt(moo.Split("|")(1)) + 15
                    ElseIf prop.Contains("Cold") Then
                        chanz = CInt(moo.Split("|")(2)) + 15
                    ElseIf prop.Contains("Poison") Then
                        chanz = CInt(moo.Split("|")(3)) + 15
                    ElseIf prop.Contains("Energy") Then
                        chanz = CInt(moo.Split("|")(4)) + 15
                    End If
                Else
                    chanz = 15
                End If
            Else
                If group = "Weapon" Then
                    If prop = "Luck" Then
                        prev = "Luck_Weapon"
                    ElseIf (prop = "Defense_Chance_Increase" Or prop = "Hit_Chance_Increase") And isRange Then
                        prev = prop & "_Ranged"
                    End If
                End If
                chanz = IIf(ReadElement(UOTE_Path & "\PropertyItemCap.xml", prev) = "", 0, ReadElement(UOTE_Path & "\PropertyItemCap.xml", prev))
                If group = "Weapon" Then
                    If (prop = "Hit_Life_Leech" Or prop = "Hit_Mana_Leech") Then
                        Dim Cord As Single = (W_Speed / 100 * 2500)
                        chanz = IIf(Cord.ToString.Contains("."), Cord.ToString.Split(".")(0), Cord.ToString.Split(",")(0))
                        chanz = Floor(chanz / (100 + swing_speed_increase) * 100)
                        If isRange Then
                            chanz = Floor(chanz / 2)
                        End If
                    End If
                End If



            End If

            If chanz > 100 Then
                chanz = 100
            ElseIf chanz < 0 Then
                chanz = 0
            End If

            prop = prev
            If CheckIsSkill(prop) Then prop = "Skill"

            Dim value As String = ReadElement(UOTE_Path & "\PropertyWeight.xml", prop).Trim
            If value = "" Then Continue For
            Dim cack = Testo.LocalFix(value)
            cack = cack * 100

            Dim resource As String = ReadElement(UOTE_Path & "\PropertyResources.xml", prop)
            If resource = "N/A" Then Continue For

            If xml.ChildNodes(1).ChildNodes(iu).InnerText.Split("|").Length > 1 Then
                If xml.ChildNodes(1).ChildNodes(iu).InnerText.Split("|")(1) Then Continue For
            End If

            Dim multi As String = xml.ChildNodes(1).ChildNodes(iu).InnerText.Split("|")(0).Trim
            Dim HDMC As Double = 0
            Dim rose As String = ""

            If multi = "" Or chanz = 0 Then
                HDMC = cack
            Else
                If multi = "" Then multi = 0
                HDMC = CDbl(multi) * cack / chanz
                rose = Testo.LocalFix(HDMC)
                HDMC = IIf(rose.Contains("."), rose.Split(".")(0), rose.Split(",")(0))
            End If

            Dim item As ListViewItem = Nothing


            ' The row is looked up before its count is computed. If no row exists, nothing is
            ' subtracted for that resource.
            For Each itm As ListViewItem In reagents.Items
                If itm.Text = resource.Split("|")(0) Then
                    item = itm
                    Exit For
                End If
            Next

            Dim spedi As Double = Math.Round(HDMC / (cack * 0.2), 2)
            If spedi < 1 Then spedi = 1
            If spedi > 5 Then spedi = 5
            rose = Testo.LocalFix(spedi)
            spedi = IIf(rose.Contains("."), rose.Split(".")(0), rose.Split(",")(0))

            If Not item Is Nothing AndAlso item.SubItems.Count > 1 Then
                item.SubItems(1).Text = CInt(item.SubItems(1).Text) - spedi
                If CInt(item.SubItems(1).Text) = 0 Then reagents.Items.Remove(item)
            End If

            item = Nothing
            For Each itm As ListViewItem In reagents.Items
                If itm.Text = resource.Split("|")(1) Then
                    item = itm
                    Exit For
                End If
            Next

            Dim durab As Double = Math.Round(HDMC / (cack * 0.1), 2)
            If durab < 1 Then durab = 1
            If durab > 10 Then durab = 10
            rose = Testo.LocalFix(durab)
            durab = Testo.LocalFix(IIf(rose.Contains("."), rose.Split(".")(0), rose.Split(",")(0)))

            If Not item Is Nothing AndAlso item.SubItems.Count > 1 Then
                item.SubItems(1).Text = CInt(item.SubItems(1).Text) - durab
                If CInt(item.SubItems(1).Text) = 0 Then reagents.Items.Remove(item)
            End If

            Dim rest As Integer = cack - (cack * 0.1)
            Dim majic As Double = Math.Round((HDMC - rest) / (cack * 0.01), 2)
            rose = Testo.LocalFix(majic)
            If rose.Contains(".") Or rose.Contains(",") Then
                Dim dec = 0
                If rose.Contains(".") Then
                    dec = rose.Split(".")(1)
                ElseIf rose.Contains(",") Then
                    dec = rose.Split(",")(1)
                End If
                If dec > 0 And majic > 0 Then majic = IIf(rose.Contains("."), rose.Split(".")(0), rose.Split(",")(0)) + 1
            End If
            If majic < 0 Then majic = 0
            If majic > 10 Then majic = 10
            If majic > 0 Then
                item = Nothing
                For Each itm As ListViewItem In reagents.Items
                    If itm.Text = resource.Split("|")(2) Then
                        item = itm
                        Exit For
                    End If
                Next
                If Not item Is Nothing AndAlso item.SubItems.Count > 1 Then
                    item.SubItems(1).Text = CInt(item.SubItems(1).Text) - majic
                    If CInt(item.SubItems(1).Text) = 0 Then reagents.Items.Remove(item)
                End If
            End If

        Next

        ' Powder is not subtracted during a chkPOF rebuild. When the box is clear, the powder row
        ' has already been removed or was never added, so the lookup finds nothing.
        If Not poffing Then
            Dim POFnededi = CInt(Math.Floor((255 - CInt(Items.Items.Item(idx).SubItems(1).Text)) / 100))
            If (255 - CInt(Items.Items.Item(idx).SubItems(1).Text)) Mod 100 > 0 Then POFnededi += 1
            Dim item As ListViewItem = Nothing
            For Each itm As ListViewItem In reagents.Items
                If itm.Text = "Powder of Fortifying" Then
                    item = itm
                    Exit For
                End If
            Next
            If Not item Is Nothing AndAlso item.SubItems.Count > 1 Then
                item.SubItems(1).Text = CInt(item.SubItems(1).Text) - POFnededi
                If CInt(item.SubItems(1).Text) = 0 Then reagents.Items.Remove(item)
            End If
        End If

        reagents_ColumnClick(reagents, New System.Windows.Forms.ColumnClickEventArgs(0))
    End Sub


    ''' <summary>
    ''' Prices each reagent row with the per-unit value in Reagents.XML, looked up by the row text
    ''' with spaces as underscores. Count × price goes into column 2 with the "0,0" grouping format,
    ''' so 3 at 500 shows "1,500". The sum goes to totalCost, and a zero total is written as plain 0
    ''' instead of through the format.
    ''' </summary>
    Private Sub CalcCost()
        Dim total As Single = 0
        Dim pm As Single
        For Each item As ListViewItem In reagents.Items
            pm = ReadElement(Path.Combine(Application.StartupPath, "Reagents.XML"), item.Text.Replace(" ", "_"))
            total = total + (pm * CInt(item.SubItems(1).Text))
            If item.SubItems.Count > 2 Then
                item.SubItems(2).Text = Format(pm * CInt(item.SubItems(1).Text), "0,0")
            Else
                item.SubItems.Add(Format(pm * CInt(item.SubItems(1).Text), "0,0"))
            End If
        Next
        If total = 0 Then
            totalCost.Text = 0
        Else
            totalCost.Text = Format(total, "0,0")
        End If
    End Sub

    ''' <summary>
    ''' Writes a new project file with three elements. FILES and DURABILITIES hold item file names
    ''' and durabilities in the same order, each followed by "|", so two items give "A.xml|B.xml|".
    ''' AUTOPOF holds the powder flag. Only file names are stored, so loading resolves them under
    ''' UOTE_Path\Items.
    ''' </summary>
    Private Sub save()
        If Items.Items.Count <= 0 Then
            MsgBox("There is NOTHING to save!", MsgBoxStyle.Exclamation, "Nothing to save")
            Exit Sub
        End If
        If SFD1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If File.Exists(SFD1.FileName) Then
                File.Delete(SFD1.FileName)
            End If
            Me.Cursor = Cursors.WaitCursor
            CreaXML(SFD1.FileName, "ImbuingProject")
            Dim files As String = ""
            Dim crap As String = ""
            Dim rub As String
            For Each itm As ListViewItem In Items.Items
                rub = itm.Tag.Split("\"c, "/"c)(itm.Tag.Split("\"c, "/"c).Length - 1)
                files &= rub & "|"
                crap &= itm.SubItems(1).Text & "|"
            Next
            AppendElement(SFD1.FileName, "FILES", files)
            AppendElement(SFD1.FileName, "DURABILITIES", crap)
            AppendElement(SFD1.FileName, "AUTOPOF", chkPOF.Checked)
            saved = True
            Me.Cursor = Cursors.Arrow
            MsgBox("SAVED!", MsgBoxStyle.Information, "Saved")
        End If
    End Sub

    ''' <summary>
    ''' The Delete key does the same as the delete button.
    ''' </summary>
    Private Sub Items_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Items.KeyDown
        If e.KeyCode = Keys.Delete Then
            delete_Click(sender, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a row passes that item's file path to ShellDocument. A click away from any
    ''' row does nothing.
    ''' </summary>
    Private Sub Items_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Items.MouseDoubleClick
        Dim File As ListViewItem = Items.GetItemAt(e.X, e.Y)
        If File Is Nothing Then Exit Sub
        ShellDocument(File.Tag)
    End Sub

    ''' <summary>
    ''' Only column 1, the durability, can be edited, and the txt control is used as the editor.
    ''' </summary>
    Private Sub Items_SubItemClicked(ByVal sender As Object, ByVal e As ListViewEx.SubItemEventArgs) Handles Items.SubItemClicked
        If e.SubItem = 1 Then 'endurance
            Items.StartEditing(txt, e.Item, e.SubItem)
        End If
    End Sub

    ''' <summary>
    ''' Numeric input is rounded and clamped to 0–255. Any other input becomes a random 38–45.
    ''' </summary>
    Private Sub Items_SubItemEndEditing(ByVal sender As Object, ByVal e As ListViewEx.SubItemEndEditingEventArgs) Handles Items.SubItemEndEditing
        If IsNumeric(e.DisplayText) Then
            e.DisplayText = Math.Round(Convert.ToSingle(e.DisplayText))
            If CInt(e.DisplayText) > 255 Then
                e.DisplayText = 255
            ElseIf CInt(e.DisplayText) < 0 Then
                e.DisplayText = 0
            End If
            e.DisplayText = Testo.LocalFix(e.DisplayText)
        Else
            Randomize(100)
            Dim rand As New Random
            e.DisplayText = rand.Next(38, 46)
        End If

        ' The contributions are removed while column 1 still holds the old durability, and
        ' re-added after the new text is set. Going from 40 to 255 removes 3 powders and adds
        ' none.
        RemoveItemRegs(e.Item.Index)

        e.Item.SubItems(e.SubItem).Text = e.DisplayText

        AddItemRegs(e.Item.Index)
        CalcCost()

    End Sub

    Private Sub PricesEditorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PricesEditorToolStripMenuItem.Click
        Prices.Show()
    End Sub

    ''' <summary>
    ''' Needs LoadSkills to have filled SkillsList. An empty name is never a skill.
    ''' </summary>
    Function CheckIsSkill(ByVal skill As String) As Boolean
        If skill = "" Then Return False
        Return SkillsList.Contains(skill)

    End Function

    ''' <summary>
    ''' Reads Skills.ute line by line through a free VB file number and keeps each trimmed line,
    ''' blank ones included. The list is sorted at the end.
    ''' </summary>
    Sub LoadSkills()

        SkillsList = New List(Of String)
        Dim FilNum As Integer = FreeFile()
        FileOpen(FilNum, Path.Combine(UOTE_Path, "Skills.ute"), OpenMode.Input, OpenAccess.Default, OpenShare.Default)
        Dim ln As String
        Do Until EOF(FilNum)
            ln = Trim(LineInput(FilNum))
            SkillsList.Add(ln)
        Loop
        FileClose(FilNum)
        SkillsList.Sort()
    End Sub

    ''' <summary>
    ''' Like the item files, this takes the children of the second top-level node as the entries.
    ''' </summary>
    Sub LoadReagents()
        ReagentsList = New List(Of String)

        Dim xml As New XmlDocument
        xml.Load(Path.Combine(Application.StartupPath, "Reagents.XML"))

        For iu = 0 To xml.ChildNodes(1).ChildNodes.Count - 1
            ReagentsList.Add(xml.ChildNodes(1).ChildNodes(iu).Name.Replace("_", " "))
        Next

    End Sub

    Private Sub Items_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Items.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Acts only on the first selected item. Its contributions are subtracted and the total
    ''' recalculated before the row is removed, because RemoveItemRegs reads the item from the list
    ''' by index.
    ''' </summary>
    Private Sub delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delete.Click
        If Items.SelectedItems.Count > 0 Then
            Me.Cursor = Cursors.WaitCursor
            RemoveItemRegs(Items.SelectedIndices(0))
            CalcCost()
            Items.Items.Remove(Items.SelectedItems(0))
            saved = False
            Me.Cursor = Cursors.Arrow
        End If
    End Sub

    ''' <summary>
    ''' Always sorts ascending, whatever column is clicked and however often.
    ''' </summary>
    Private Sub reagents_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles reagents.ColumnClick
        reagents.ListViewItemSorter = New SortByMod(e.Column, SortOrder.Ascending)
    End Sub

    ''' <summary>
    ''' Clears any selection at once, so reagent rows never stay selected.
    ''' </summary>
    Private Sub reagents_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles reagents.SelectedIndexChanged
        reagents.FocusedItem = Nothing
        reagents.SelectedIndices.Clear()
    End Sub

    ''' <summary>
    ''' Checking the box rebuilds every item with remove then add, so each item's powder is added,
    ''' and the cost is recalculated after each item. Clearing the box drops the whole powder row
    ''' and recalculates.
    ''' </summary>
    Private Sub chkPOF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPOF.CheckedChanged
        If poffing Then Exit Sub
        poffing = True
        If chkPOF.Checked Then
            For Each item As ListViewItem In Items.Items
                RemoveItemRegs(item.Index)
                AddItemRegs(item.Index)
                CalcCost()
            Next
        Else
            For Each itm As ListViewItem In reagents.Items
                If itm.Text = "Powder of Fortifying" Then
                    itm.Remove()
                    Exit For
                End If
            Next
            CalcCost()
        End If
        poffing = False
    End Sub

    Private Sub SaveProjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveProjectToolStripMenuItem.Click
        save()
    End Sub

    ''' <summary>
    ''' Setting chkPOF to True fires its handler, but with Items already empty the rebuild does
    ''' nothing. The saved flag is left as it is.
    ''' </summary>
    Sub clear()
        Items.Items.Clear()
        reagents.Items.Clear()
        chkPOF.Checked = True
        totalCost.Text = 0
    End Sub

    ''' <summary>
    ''' Offers to save unsaved work, then rebuilds the lists from a project file written by save.
    ''' After all rows exist, each item's reagents are re-added and the cost is recalculated once.
    ''' </summary>
    Private Sub LoadProjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadProjectToolStripMenuItem.Click
        If Not saved Then
            Select Case MsgBox("Do you want to save first?", MsgBoxStyle.YesNoCancel, "Save?")
                Case Windows.Forms.DialogResult.Yes
                    save()
                Case Windows.Forms.DialogResult.Cancel
                    Exit Sub
            End Select
        End If
        If OFD1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.Cursor = Cursors.WaitCursor
            clear()
            ' This fires the checkbox handler while Items is empty, so no rebuild happens. The
            ' AddItemRegs calls below then apply the loaded flag.
            chkPOF.Checked = ReadElement(OFD1.FileName, "AUTOPOF")
            Dim itms As String = ReadElement(OFD1.FileName, "FILES")
            Dim durs As String = ReadElement(OFD1.FileName, "DURABILITIES")
            Dim crap As String
            ' The trailing "|" leaves an empty last name. Combined with the path, that gives the
            ' Items folder itself, which File.Exists rejects, so the entry is skipped.
            For n As Integer = 0 To itms.Split("|").Length - 1
                crap = itms.Split("|")(n)
                crap = Path.Combine(UOTE_Path, "Items", crap)
                If File.Exists(crap) Then
                    Dim item As New ListViewItem
                    item.Tag = crap
                    Dim temp As String = IO.Path.GetFileNameWithoutExtension(crap)
                    temp = temp.Split("\"c, "/"c)(temp.Split("\"c, "/"c).Length - 1)
                    item.Text = temp.Split("_")(1)
                    ' The durability stands at the file name's position, so a skipped file
                    ' skips its own.
                    item.SubItems.Add(durs.Split("|")(n))
                    Items.Items.Add(item)
                End If
            Next
            For Each itm As ListViewItem In Items.Items
                AddItemRegs(itm.Index)
            Next
            CalcCost()
            Me.Cursor = Cursors.Arrow
        End If
    End Sub

    ''' <summary>
    ''' Uses the same save prompt as loading, then empties both lists.
    ''' </summary>
    Private Sub NewProjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewProjectToolStripMenuItem.Click
        If Not saved Then
            Select Case MsgBox("Do you want to save first?", MsgBoxStyle.YesNoCancel, "Save?")
                Case Windows.Forms.DialogResult.Yes
                    save()
                Case Windows.Forms.DialogResult.Cancel
                    Exit Sub
            End Select
        End If
        clear()
    End Sub

End Class
