' Handles the race choice and the equipment slot picker on the main form. A race change first asks
' the user to confirm. It then moves the race bonuses in the PropertyTotal rows, enables or
' disables race-bound spells, rechecks every slot with CheckNotWearAble and reruns the calculation
' routines. Clicking a slot button fills the ItemBox popup with .uteItem files from the Items
' folder, filtered by race flags read from each file. ItemBox.Tag holds the button being edited,
' and OK_Click uses it: it opens Item_Maker for a new item, or calls RemoveItem to take the old
' item out of the totals before LoadItem adds the new one.
Option Explicit On
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

#Region " Variables declaration "
#End Region

#Region " Form Load "
#End Region

#Region " Menu Items "

    ''' <summary>
    ''' Shared by the three race radios. myrace holds the race whose bonuses are currently applied,
    ''' so each bonus is added or taken away only when the race really changes.
    ''' </summary>
    Private Sub Radio_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles human.CheckedChanged, gargoyle.CheckedChanged, elf.CheckedChanged
        Dim wasgarg As Boolean = False
        Dim gruntina As Boolean
        Dim i As Integer
        Dim s As Integer
        Dim MA As Boolean
        Dim inscr As Boolean
        Dim necro As Boolean
        Dim radio As RadioButton = sender
        Dim tempa As Integer
        Dim tempo As Integer
        Dim temps As Integer
        Dim tempr As Integer

        ' Switching races raises CheckedChanged on both radios; only the newly checked one goes
        ' on.
        If Not radio.Checked Then Exit Sub 'prevent radiocheckchanged to be fired twice
        If myrace Is radio Then Exit Sub
        ' wasgarg must be read before myrace is overwritten, because the gargoyle bonus removal
        ' below depends on the previous race.
        If myrace Is gargoyle Then
            wasgarg = True
        End If
        ' The prompt appears only when switching from a different race while the form is enabled.
        ' If the answer is No, re-checking the old radio runs this handler again. That second run
        ' exits at once because myrace already equals that radio.
        If Not myrace Is Nothing And Not myrace Is radio And Me.Enabled Then
            ' question16 holds the message and the title separated by "|".
            If MsgBox(question16.Split("|"c)(0) & " " & radio.Text & "?", vbYesNo, question16.Split("|"c)(1)) = vbNo Then
                myrace.Checked = True
                Exit Sub
            End If
        End If

        myrace = radio

        If ItemBox.Visible Then
            ItemBox.Visible = False
            ' Un-bolds the slot button the open picker was editing, since the picker is closed
            ' here.
            ItemBox.Tag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        End If

        changed = True

        sommaStat()

        ' ishuman is a separate flag so that the human bonus (+2 HPR) is added once and removed
        ' once, even if the handler runs again.
        If human.Checked = True And ishuman = False Then
            ishuman = True
            ' Mana.Text is compared as a number; with Option Strict off, VB converts the text to
            ' Double.
            If Mana.Text >= 17 Then WraithForm.Enabled = True
            If Mana.Text >= 14 Then MagicReflection.Enabled = True

            'add hpr
            For tempa = 0 To PropertyTotal.Items.Count - 1
                If PropertyTotal.Items.Item(tempa).Text() = HPR Then
                    ' Cells hold numbers as text; "+" with a numeric operand does numeric
                    ' addition, so "3" becomes 5.
                    PropertyTotal.Items.Item(tempa).SubItems(1).Text = PropertyTotal.Items.Item(tempa).SubItems(1).Text + 2
                    Exit For
                End If
            Next

            For s = 0 To SkillListView.Items.Count - 1
                ' Column 4 of SkillListView is the value tested against 20 for these skill checks.
                If SkillListView.Items.Item(s).Text() = inscription And SkillListView.Items.Item(s).SubItems(4).Text >= 20 Then
                    gruntina = True
                    Exit For
                End If
            Next
            ' ActualInscription is set to 20 only when no inscription skill row already reaches
            ' 20.
            If gruntina = False Then ActualInscription = 20
        ElseIf human.Checked = False And ishuman = True Then
            ishuman = False
            necro = False
            MA = False
            inscr = False
            ' When leaving human, the spells are kept only if the matching skill row still reaches
            ' 20 on its own.
            For tempo = 0 To SkillListView.Items.Count - 1
                If SkillListView.Items.Item(tempo).Text() = necromancy And SkillListView.Items.Item(tempo).SubItems(4).Text >= 20 Then
                    necro = True
                End If
                If SkillListView.Items.Item(tempo).Text() = inscription And SkillListView.Items.Item(tempo).SubItems(4).Text >= 20 Then
                    inscr = True
                End If
                If SkillListView.Items.Item(tempo).Text() = magery And SkillListView.Items.Item(tempo).SubItems(4).Text >= 20 Then
                    MA = True
                End If
            Next
            If inscr = False Then ActualInscription = 0

            ' MagicReflection is disabled only if it could have been enabled by the human bonus
            ' (mana 14 or more) and magery does not reach 20.
            If MA = False And Mana.Text >= 14 Then
                MagicReflection.Enabled = False
                MagicReflection.Checked = False
            End If
            If necro = False Then
                WraithForm.Enabled = False
                WraithForm.Checked = False
            End If
            'remove hpr
            Dim lichonoff As Boolean = LichForm.Checked
            LichForm.Checked = False
            For temps = 0 To PropertyTotal.Items.Count - 1
                If PropertyTotal.Items.Item(temps).Text() = HPR Then
                    ' The guard keeps HPR from being reduced when it is 0 or less: 2 becomes 0,
                    ' but 0 stays 0.
                    If Not PropertyTotal.Items.Item(temps).SubItems(1).Text() > 0 Then Exit For
                    PropertyTotal.Items.Item(temps).SubItems(1).Text = PropertyTotal.Items.Item(temps).SubItems(1).Text - 2
                    Exit For
                End If
            Next
            LichForm.Checked = lichonoff
        End If

        ' Leaving gargoyle takes back the +5 HCI and +2 MR added below. For example, gargoyle to
        ' elf with HCI 15 gives HCI 10.
        If gargoyle.Checked = False And wasgarg = True Then 'and instead of &&.. always it's a bitwise operator...
            For tempr = 0 To PropertyTotal.Items.Count - 1
                If PropertyTotal.Items.Item(tempr).Text() = HCI Then
                    PropertyTotal.Items.Item(tempr).SubItems(1).Text = PropertyTotal.Items.Item(tempr).SubItems(1).Text - 5
                End If
                If PropertyTotal.Items.Item(tempr).Text() = MR Then
                    PropertyTotal.Items.Item(tempr).SubItems(1).Text = PropertyTotal.Items.Item(tempr).SubItems(1).Text - 2
                End If
            Next
        End If
        If gargoyle.Checked Then
            ' Gargoyles cannot wear head or gloves. RemoveItem does nothing when the slot holds no
            ' ListView, so the buttons are also reset here directly.
            RemoveItem(HeadItem)
            HeadItem.Text = NONEtext
            HeadItem.Tag = ""
            HeadItem.ForeColor = Color.Black
            HeadItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
            RemoveItem(GlovesItem)
            GlovesItem.Text = NONEtext
            GlovesItem.Tag = ""
            GlovesItem.ForeColor = Color.Black
            GlovesItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)

            For i = 0 To PropertyTotal.Items.Count - 1
                If PropertyTotal.Items.Item(i).Text() = HCI Then
                    PropertyTotal.Items.Item(i).SubItems(1).Text = PropertyTotal.Items.Item(i).SubItems(1).Text + 5
                End If
                If PropertyTotal.Items.Item(i).Text() = MR Then
                    PropertyTotal.Items.Item(i).SubItems(1).Text = PropertyTotal.Items.Item(i).SubItems(1).Text + 2
                End If
            Next
        End If

        ' Every slot is rechecked against the new race.
        CheckNotWearAble(HeadItem)
        CheckNotWearAble(EarsItem)
        CheckNotWearAble(NeckItem)
        CheckNotWearAble(TalismanItem)
        CheckNotWearAble(ShirtItem)
        CheckNotWearAble(SashItem)
        CheckNotWearAble(ArmorItem)
        CheckNotWearAble(RobeItem)
        CheckNotWearAble(CloakItem)
        CheckNotWearAble(BeltItem)
        CheckNotWearAble(ArmsItem)
        CheckNotWearAble(GlovesItem)
        CheckNotWearAble(RingItem)
        CheckNotWearAble(BraceletItem)
        CheckNotWearAble(WeaponItem)
        CheckNotWearAble(ShieldItem)
        CheckNotWearAble(SkirtItem)
        CheckNotWearAble(PantsItem)
        CheckNotWearAble(ShoesItem)

        ' Derived totals are recalculated after all bonus rows have changed.
        UpdateVisibleMods()
        CalcTotalDI()
        CalcFireHorn()
        CalcTotalSDI()
        CalcParry()
        calcHealVet()
        calcMR()
        calcHitChance()
        calcSpeed()
    End Sub

    Private Sub ItemMakerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemMakerToolStripMenuItem.Click
        Item_Maker.Show()
    End Sub
    ''' <summary>
    ''' If there are unsaved changes, Yes saves and stops when Save returns False, Cancel stays in
    ''' the program, and No quits without saving.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        If changed Then
            Select Case MsgBox(question4.Split("|"c)(0), MsgBoxStyle.YesNoCancel, question4.Split("|"c)(1))
                Case MsgBoxResult.Yes
                    If Not Save() Then
                        Exit Sub
                    End If
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If
        changed = False
        End
    End Sub

#End Region


    ''' <summary>
    ''' Shared by all slot buttons. It opens the ItemBox picker next to the clicked button, listing
    ''' the item files stored for that slot.
    ''' </summary>
    Private Sub Item_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HeadItem.Click, EarsItem.Click, NeckItem.Click, TalismanItem.Click, ShirtItem.Click, SashItem.Click, ArmorItem.Click, RobeItem.Click, CloakItem.Click, BeltItem.Click, ArmsItem.Click, GlovesItem.Click, RingItem.Click, BraceletItem.Click, WeaponItem.Click, ShieldItem.Click, SkirtItem.Click, PantsItem.Click, ShoesItem.Click
        Dim myButton As Button = sender
        Dim itemlayer As String
        Dim folder As String
        Dim files() As String
        Dim i As Integer
        Dim j As Integer
        Dim xskill As ListView
        Dim Elves As String
        Dim wheights As Double

        ' Checked before the wait cursor is set, so this exit needs no cursor reset.
        If gargoyle.Checked AndAlso (myButton Is HeadItem Or myButton Is GlovesItem) Then
            MsgBox(error4.Split("|"c)(0), MsgBoxStyle.Exclamation, error4.Split("|"c)(1))
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor

        PropsPanel.Hide()

        ' Both checks read the equipped weapon's property rows from WeaponItem.Tag. A row named
        ' TwoHanded blocks the shield slot, and it blocks the weapon slot while a shield is also
        ' equipped.
        If myButton Is ShieldItem AndAlso TypeOf WeaponItem.Tag Is ListView Then
            xskill = WeaponItem.Tag
            For j = 0 To xskill.Items.Count - 1
                If xskill.Items(j).Text() = TwoHanded Then
                    MsgBox(error5.Split("|"c)(0), MsgBoxStyle.Exclamation, error5.Split("|"c)(1))
                    Cursor = Cursors.Arrow
                    Exit Sub
                End If
            Next
        End If
        If myButton Is WeaponItem AndAlso (TypeOf WeaponItem.Tag Is ListView And TypeOf ShieldItem.Tag Is ListView) Then
            xskill = WeaponItem.Tag
            For j = 0 To xskill.Items.Count - 1
                If xskill.Items(j).Text() = TwoHanded Then
                    MsgBox(error5.Split("|"c)(0), MsgBoxStyle.Exclamation, error5.Split("|"c)(1))
                    Cursor = Cursors.Arrow
                    Exit Sub
                End If
            Next
        End If
        ' If the picker was already open for another button, that button is un-bolded. myButton is
        ' then pointed back at the sender.
        If Not ItemBox.Tag Is Nothing Then
            myButton = (ItemBox.Tag)
            myButton.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
            myButton = sender
            QuickSearch.Focus()
        End If
        myButton.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold, GraphicsUnit.Point)
        ' The layer is the button name without "Item", for example HeadItem gives "Head", which
        ' matches files named Head_*.uteItem.
        itemlayer = myButton.Name.Replace("Item", "")

        folder = Application.StartupPath & "\Items\"
        If Not IO.Directory.Exists(folder) Then IO.Directory.CreateDirectory(folder)
        files = IO.Directory.GetFiles(folder, itemlayer & "_*.uteItem")

        For i = 0 To files.Length - 1
            Elves = BaseTools.XMLOP.ReadElement(files(i), GargoyleOnly.Replace(" ", "_"))
            ' When gargoyle is checked, an item that is not gargoyle-only is kept only if its
            ' Weapon_Speed reads 1.25 (the value RemoveItem writes as the weapon default).
            ' Bracelet, ring, ears, talisman and robe slots skip this test.
            If gargoyle.Checked And Elves = "" And Not (myButton Is BraceletItem Or myButton Is RingItem Or myButton Is EarsItem Or myButton Is TalismanItem Or myButton Is RobeItem) Then
                wheights = BaseTools.Testo.LocalFix(BaseTools.XMLOP.ReadElement(files(i), "Weapon_Speed"))
                If wheights <> 1.25 Then
                    files(i) = ""
                    Continue For
                End If
            ElseIf Not gargoyle.Checked And Elves <> "" Then
                files(i) = ""
                Continue For
            End If
            Elves = BaseTools.XMLOP.ReadElement(files(i), ElfOnly.Replace(" ", "_"))
            ' Rejected files are blanked rather than removed, so the array keeps its length during
            ' the loop. Blanks are removed after AddRange.
            If elf.Checked = False And Elves <> "" Then
                files(i) = ""
                Continue For
            Else
                ' Turns the path into the display name: "...\Items\Head_Cap.uteItem" becomes
                ' "Head_Cap.uteItem", then "Cap.uteItem", then "Cap".
                files(i) = files(i).Split("\"c)(files(i).Split("\"c).Length - 1)
                files(i) = files(i).Split("_"c)(1)
                files(i) = files(i).Replace("." + files(i).Split("."c)(files(i).Split("."c).Length - 1), "")
            End If
        Next
        ItemList.Items.Clear()
        ' NEWtext and NONEtext always come first; OK_Click treats both by text.
        ItemList.Items.Add(NEWtext)
        ItemList.Items.Add(NONEtext)
        ItemList.Items.AddRange(files)
        While ItemList.Items.IndexOf("") <> -1
            ItemList.Items.Remove("")
        End While
        ' Preselects the slot's current item, or NONEtext when the slot is empty. A name not in
        ' the list gives index -1, which leaves nothing selected.
        ItemList.SelectedIndex = ItemList.Items.IndexOf(myButton.Text)
        ' This link tells OK_Click, and the race handler, which slot the picker is editing.
        ItemBox.Tag = myButton

        Dim x As Integer = myButton.Location.X + myButton.Width
        Dim y As Integer = myButton.Location.Y
        ' The popup's top is capped at 356 so it stays within the form for the lower buttons.
        If y > 356 Then y = 356

        QuickSearch.Text = ""
        ItemBox.Location = New Point(x, y)
        ItemBox.Visible = True
        QuickSearch.Focus()
        Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Takes an equipped item's values out of the skill, soulstone and property totals, then resets
    ''' the button to the empty state. Slots whose Tag is not a ListView, meaning no item is
    ''' equipped, are left alone.
    ''' </summary>
    Public Sub RemoveItem(ByVal bt As Button)
        Dim xlist As ListView
        Dim i As Integer
        Dim CheckSkill As Boolean
        Dim necrochecked As Boolean
        Dim s As Integer
        Dim s1 As Integer
        Dim s2 As Integer
        Dim s3 As Boolean
        Dim SwitchForMage As Boolean

        If Not TypeOf bt.Tag Is ListView Then Exit Sub

        isloading = True
        wait(False)

        xlist = bt.Tag
        ' Clearing the weapon slot restores the default speed of 1.25 and damage of "1-4".
        If bt Is WeaponItem Then
            txtweaponSpeed.Text = 1.25
            txtweapondamage.Text = "1-4"
        End If
        For i = 0 To xlist.Items.Count - 1
            SwitchForMage = False
            ' mageweapon rows are renamed to magery for the lookup, so they match magery skill
            ' rows, and renamed back at the end of the row.
            If xlist.Items(i).Text = mageweapon Then
                xlist.Items(i).Text = magery
                SwitchForMage = True
            End If
            CheckSkill = CheckIsSkill(xlist.Items(i).Text.Replace(" ", "_"))
            If CheckSkill Then
                necrochecked = False
                ' Protection is unchecked while the skill totals change and then set back to its
                ' previous state.
                s3 = Protection.Checked
                Protection.Checked = False
                For s = 0 To SkillListView.Items.Count - 1
                    If SkillListView.Items.Item(s).Text() = xlist.Items(i).Text Then
                        ' The item's bonus is taken from column 2. The row is removed when column
                        ' 1 reads 0.
                        SkillListView.Items.Item(s).SubItems(2).Text = SkillListView.Items.Item(s).SubItems(2).Text - xlist.Items(i).SubItems(1).Text
                        If SkillListView.Items.Item(s).SubItems(1).Text = 0 Then
                            SkillListView.Items.Item(s).Remove()
                        End If
                        necrochecked = True
                        sommatutto(-1, -1, "0", False, -1)
                        Exit For
                    End If
                Next
                ' A skill not found in SkillListView is looked for in SoulstoneView: the bonus
                ' comes off column 3, and the row is removed when column 2 reads 0.
                If necrochecked = False Then
                    For s2 = 0 To SoulstoneView.Items.Count - 1
                        If SoulstoneView.Items.Item(s2).SubItems(1).Text() = xlist.Items(i).Text Then
                            SoulstoneView.Items.Item(s2).SubItems(3).Text = SoulstoneView.Items.Item(s2).SubItems(3).Text - xlist.Items(i).SubItems(1).Text
                            If SoulstoneView.Items.Item(s2).SubItems(2).Text = 0 Then
                                SoulstoneView.Items.Item(s2).Remove()
                            End If
                            necrochecked = True
                            Exit For
                        End If
                    Next
                End If
                Protection.Checked = s3
                sommatutto(-1, -1, "0", False, -1)
            Else
                For s1 = 0 To PropertyTotal.Items.Count - 1
                    ' Rows without a value (LoadItem gives them none) took nothing from the totals.
                    If PropertyTotal.Items.Item(s1).Text() = xlist.Items(i).Text And xlist.Items(i).SubItems.Count > 1 Then
                        PropertyTotal.Items.Item(s1).SubItems(1).Text = PropertyTotal.Items.Item(s1).SubItems(1).Text - xlist.Items(i).SubItems(1).Text
                        ' Stat bonuses also keep a running total in a control's Tag. For example,
                        ' strBonus.Tag 8 minus an item's 5 gives 3, shown as "(+3)".
                        If xlist.Items(i).Text = STBonus Then
                            strBonus.Tag = CDbl(strBonus.Tag) - CDbl(xlist.Items(i).SubItems(1).Text)
                            strBonus.Text = "(+" & strBonus.Tag & ")"
                        End If
                        If xlist.Items(i).Text = DXBonus Then
                            dexBonus.Tag = CDbl(dexBonus.Tag) - CDbl(xlist.Items(i).SubItems(1).Text)
                            dexBonus.Text = "(+" & dexBonus.Tag & ")"
                        End If
                        If xlist.Items(i).Text = INBonus Then
                            intBonus.Tag = CDbl(intBonus.Tag) - CDbl(xlist.Items(i).SubItems(1).Text)
                            intBonus.Text = "(+" & intBonus.Tag & ")"
                        End If
                        If xlist.Items(i).Text = HPIBonus Then
                            HP.Tag = CDbl(HP.Tag) - CDbl(xlist.Items(i).SubItems(1).Text)
                            hpBonus.Text = "(+" & HP.Tag & ")"
                        End If
                        If xlist.Items(i).Text = SIBonus Then
                            Stam.Tag = CDbl(Stam.Tag) - CDbl(xlist.Items(i).SubItems(1).Text)
                            stamBonus.Text = "(+" & Stam.Tag & ")"
                        End If
                        If xlist.Items(i).Text = MIBonus Then
                            Mana.Tag = CDbl(Mana.Tag) - CDbl(xlist.Items(i).SubItems(1).Text)
                            manaBonus.Text = "(+" & Mana.Tag & ")"
                        End If
                        sommaStat()
                    End If
                Next
            End If
            If SwitchForMage Then xlist.Items(i).Text = mageweapon
        Next

        ' The button goes back to the empty state used everywhere: NONEtext, an empty string Tag,
        ' and regular black text.
        bt.Text = NONEtext
        bt.Tag = ""
        bt.ForeColor = Color.Black
        bt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        bt.ForeColor = Color.Black

        ' Totals are recalculated once, after every row has been taken off.
        checkSet()
        UpdateVisibleMods()
        calcSpeed()
        CalcParry()
        calcHealVet()
        CalcTotalDI()
        CalcFireHorn()
        CalcTotalSDI()
        calcMR()
        calcHitChance()

        wait(True)
        isloading = False
    End Sub

    ''' <summary>
    ''' Applies the picker's choice to the slot stored in ItemBox.Tag.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim myBT As Button
        Dim XMLStr As String
        Dim theItemLayer As String

        ' If nothing is selected, the slot's current item is selected, so OK with no selection
        ' closes the box through the same-item branch.
        If ItemList.SelectedItems.Count <= 0 Then
            myBT = (ItemBox.Tag)
            ItemList.SelectedIndex = ItemList.Items.IndexOf(myBT.Text)
        End If
        If ItemList.SelectedItem Is Nothing Then Exit Sub
        myBT = (ItemBox.Tag)
        ' NEWtext opens Item_Maker on this slot's layer instead of loading a file.
        If ItemList.SelectedItem.ToString() = NEWtext Then
            Item_Maker.Show()
            Item_Maker.Newlayer = myBT
            Item_Maker.LangLayersList.SelectedIndex = Item_Maker.Layers.Items.IndexOf(myBT.Name.Replace("Item", ""))
            Item_Maker.saved = True
            ItemBox.Hide()
            myBT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
            Exit Sub
        ElseIf ItemList.SelectedItem.ToString() = myBT.Text Then
            ItemBox.Visible = False
            myBT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
            Exit Sub
        ElseIf ItemList.SelectedItem.ToString() <> myBT.Text And Not myBT.Text = NONEtext Then
            RemoveItem(myBT)
        End If
        theItemLayer = myBT.Name.Replace("Item", "")
        ' Rebuilds the file name that Item_Click stripped: "Head" plus "Cap" gives
        ' "Head_Cap.uteItem".
        XMLStr = theItemLayer + "_" + ItemList.SelectedItem.ToString + ".uteItem"
        LoadItem(myBT, XMLStr, True)
        changed = True
    End Sub

End Class
