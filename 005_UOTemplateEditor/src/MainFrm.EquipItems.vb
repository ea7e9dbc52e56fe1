' Equips items onto the form's slot buttons and keeps the running totals in step with them.
' LoadItem reads an item file and adds each recognised property to the skill, soulstone or
' property totals and to the stat bonus labels. It stores the item's own rows as a ListView in the
' button's Tag and then calls CheckNotWearAble, which can unequip the item again under race or
' weapon-speed rules and marks strength-requirement rows red. LoadItem and every unequip path
' finish with UpdateVisibleMods, which rebuilds the visible modifier list from PropertyTotal and
' reruns the calculation routines.
Imports BaseTools

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Names a property whose value stays on the item's row even when CheckIsNoValueProps reports
    ''' it as valueless; HLA below does the same.
    ''' </summary>
    Public HLD As String
    Public HLA As String
    ''' <summary>
    ''' Property names: when a loaded property equals one of them, its value is also added to the
    ''' Tag of the matching bonus control and shown as "(+n)".
    ''' </summary>
    Private STBonus, DXBonus, INBonus, HPIBonus, SIBonus, MIBonus As String
    ''' <summary>
    ''' GargoyleOnly, ElfOnly and StrReq are matched against property row texts; error5 holds
    ''' "message|title", split on "|" into MsgBox's prompt and caption.
    ''' </summary>
    Public GargoyleOnly, ElfOnly, StrReq, error5 As String

    ''' <summary>
    ''' Copies PropertyTotal into VisibleMods, dropping rows whose value is 0, then forces the combo
    ''' handlers and stat calculations to run again against the new totals.
    ''' </summary>
    Public Sub UpdateVisibleMods()
        VisibleMods.Items.Clear()
        Dim i As Integer
        For i = 0 To PropertyTotal.Items.Count - 1
            If PropertyTotal.Items(i).Text <> "" Then
                If PropertyTotal.Items(i).SubItems(1).Text <> 0 Then
                    Dim it As ListViewItem = VisibleMods.Items.Add(CopyRow(PropertyTotal.Items(i)))
                    it.ForeColor = ColorizeItem(PropertyTotal.Items(i).Text)
                End If
            Else
                ' A blank separator row is kept only after a non-blank row, so the list never
                ' opens with one or holds two in a row; rows A=5, blank, blank, B=0, blank, C=2
                ' become A, blank, C.
                If VisibleMods.Items.Count >= 1 Then
                    If VisibleMods.Items(VisibleMods.Items.Count - 1).Text <> "" Then
                        Dim it As ListViewItem = VisibleMods.Items.Add(CopyRow(PropertyTotal.Items(i)))
                        it.ForeColor = ColorizeItem(PropertyTotal.Items(i).Text)
                    End If
                End If
            End If
        Next
        Dim index As Integer
        ' Moving SelectedIndex to -1 and back makes the combo raise its change event even though
        ' the selection ends up unchanged; if the index was already -1, nothing is raised.
        index = cmbspell.SelectedIndex
        cmbspell.SelectedIndex = -1
        cmbspell.SelectedIndex = index
        index = cmbCraftSkills.SelectedIndex
        cmbCraftSkills.SelectedIndex = -1
        cmbCraftSkills.SelectedIndex = index
        sommaStat()
        calcSpeed()
        CalcTotalDI()
        CalcFireHorn()
        CalcTotalSDI()
        CalcParry()
        calcHealVet()
        calcMR()
        calcHitChance()
    End Sub

    ''' <summary>
    ''' A row for another list built from its cell texts, colours and tag. Under Mono a Clone keeps
    ''' its cells on the source row, so they are drawn where the source list has them.
    ''' </summary>
    Private Function CopyRow(ByVal row As ListViewItem) As ListViewItem
        CopyRow = New ListViewItem((From s As ListViewItem.ListViewSubItem In row.SubItems Select s.Text).ToArray, row.ImageIndex, row.ForeColor, row.BackColor, row.Font)
        CopyRow.Tag = row.Tag
    End Function

    Public Sub CheckNotWearAble(ByVal it As Button)
        ' An empty slot holds no ListView in its Tag (it is "" after an unequip), so it is only
        ' recoloured black.
        If TypeOf (it.Tag) Is ListView Then
            Dim prop As ListView = CType(it.Tag, ListView)
            Dim checkStr As Boolean = False
            Dim baseline As Boolean = False
            For i = 0 To prop.Items.Count - 1
                ' Records that the item carries GargoyleOnly, which exempts it from the
                ' weapon-speed rule after the loop.
                If prop.Items(i).Text = GargoyleOnly Then
                    baseline = True
                End If
                ' Unequips and returns at once, so rows after this one keep their previous
                ' colours.
                If prop.Items(i).Text = ElfOnly And elf.Checked = False Then
                    RemoveItem(it)
                    it.Text = NONEtext
                    it.Tag = ""
                    it.ForeColor = Color.Black
                    it.Font = New Font("Microsoft Sans Serif", 8.25, _
                    FontStyle.Regular, GraphicsUnit.Point)
                    UpdateVisibleMods()
                    Exit Sub
                End If
                If prop.Items(i).Text = GargoyleOnly And gargoyle.Checked = False Then
                    RemoveItem(it)
                    it.Text = NONEtext
                    it.Tag = ""
                    it.ForeColor = Color.Black
                    it.Font = New Font("Microsoft Sans Serif", 8.25, _
                    FontStyle.Regular, GraphicsUnit.Point)
                    UpdateVisibleMods()
                    Exit Sub
                End If
                ' A requirement above the current str value turns the row red and flags the
                ' button; for example, a requirement of 60 against a str of 45.
                If prop.Items(i).Text = StrReq And prop.Items(i).SubItems.Count > 0 Then
                    If prop.Items(i).SubItems(1).Text > CDbl(str.Text) Then
                        checkStr = True
                        prop.Items(i).ForeColor = Color.Red
                    Else
                        prop.Items(i).ForeColor = Color.Black
                    End If
                Else
                    prop.Items(i).ForeColor = Color.Black
                End If
            Next
            ' For a gargoyle, any item without GargoyleOnly outside the five listed slots is read
            ' back from its file, e.g. Items\Weapon_Axe.uteItem for WeaponItem showing "Axe". It
            ' stays equipped only if its Weapon_Speed is exactly 1.25.
            If Not baseline And gargoyle.Checked = True And Not (it Is BraceletItem Or it Is RingItem Or it Is EarsItem Or it Is TalismanItem Or it Is RobeItem) Then
                Dim s As Double = Testo.LocalFix(XMLOP.ReadElement(Application.StartupPath + "\Items\" + it.Name.Replace("Item", "") + "_" + it.Text + ".uteItem", "Weapon_Speed"))
                If s <> 1.25 Then
                    RemoveItem(it)
                    it.Text = NONEtext
                    it.Tag = ""
                    it.ForeColor = Color.Black
                    it.Font = New Font("Microsoft Sans Serif", 8.25, _
                    FontStyle.Regular, GraphicsUnit.Point)
                    UpdateVisibleMods()
                    Exit Sub
                End If
            End If
            If checkStr Then
                it.ForeColor = Color.Red
            Else
                it.ForeColor = Color.Black
            End If
        Else
            it.ForeColor = Color.Black
        End If
    End Sub

    Public Sub LoadItem(ByVal bt As Button, ByVal filename As String, Optional ByVal CheckSets As Boolean = False)
        ' Only the button's text, font and ItemBox change here; the Tag and the totals are left
        ' untouched.
        If filename.Contains(NONEtext) Then
            bt.Text = NONEtext
            If ItemBox.Visible Then
                ItemBox.Hide()
            End If
            bt.Font = New Font("Microsoft Sans Serif", 8.25, _
            FontStyle.Regular, GraphicsUnit.Point)
            If CheckSets Then
                checkSet()
            End If
            Exit Sub
        End If
        ' Every exit from here on resets isloading and calls wait(True).
        isloading = True
        wait(False)
        Dim msErrore As Boolean = False
        Dim lv As New ListView
        Dim add As String = Application.StartupPath + "\Items\"
        Dim prefix As String = bt.Name.Replace("Item", "")
        Dim finad As String = add + filename
        If Not IO.File.Exists(finad) Then
            isloading = False
            wait(True)
            Exit Sub
        End If
        ' A shield is refused while the equipped weapon's rows include TwoHanded.
        If bt Is ShieldItem Then
            If TypeOf (WeaponItem.Tag) Is ListView Then
                Dim WeaponL As ListView = CType(WeaponItem.Tag, ListView)
                For i = 0 To WeaponL.Items.Count - 1
                    If WeaponL.Items(i).Text = TwoHanded Then
                        MsgBox(error5.Split("|")(0), MsgBoxStyle.Exclamation, _
                        error5.Split("|")(1))
                        isloading = False
                        wait(True)
                        Exit Sub
                    End If
                Next
            End If
        End If
        ' A two-handed weapon is refused while a shield is equipped, before any of its values are
        ' added.
        If bt Is WeaponItem And TypeOf (ShieldItem.Tag) Is ListView Then
            ' The check reads the element named after TwoHanded, with spaces as underscores; any
            ' non-empty value counts.
            If XMLOP.ReadElement(finad, TwoHanded.Replace(" ", "_")) <> "" Then
                MsgBox(error5.Split("|")(0), MsgBoxStyle.Exclamation, _
                error5.Split("|")(1))
                isloading = False
                wait(True)
                Exit Sub
            End If
        End If
        Dim xmld As New Xml.XmlDocument
        xmld.Load(finad)
        ' Walks the children of the document's second node. An element counts only if its name,
        ' with underscores turned into spaces, is in ModList.
        For i As Integer = 0 To xmld.ChildNodes(1).ChildNodes.Count - 1
            If ModList.Items.IndexOf(xmld.ChildNodes(1).ChildNodes(i).Name.Replace("_", " ")) <> -1 Then
                Dim prpos As String = ModList.Items.Item(ModList.Items.IndexOf(xmld.ChildNodes(1).ChildNodes(i).Name.Replace("_", " "))).ToString
                If prpos = "" Then
                    Continue For
                End If
                Dim propvalore As String = XMLOP.ReadElement(finad, prpos.Replace(" ", "_"))
                If propvalore = "" Then
                    Continue For
                End If
                ' Keeps the text before the first "|", trimmed; "15|x" gives "15", and an empty
                ' result becomes 0.
                propvalore = propvalore.Split("|")(0).Trim
                If propvalore = "" Then propvalore = 0
                Dim lvi1 As New ListViewItem(prpos)
                Dim noval As Boolean = CheckIsNoValueProps(prpos.Replace(" ", "_"))
                ' Valueless properties get a single-cell row, except HLD and HLA.
                If noval = False Or prpos = HLD Or prpos = HLA Then
                    lvi1.SubItems.Add(propvalore)
                End If
                Dim addMage As Boolean = False
                ' The property is totalled under magery, and its original text is restored below
                ' so the item's own list shows it unchanged.
                If lvi1.Text = mageweapon Then
                    lvi1.Text = magery
                    prpos = magery
                    addMage = True
                End If
                Dim isSkill As Boolean = CheckIsSkill(prpos.Replace(" ", "_"))
                If isSkill Then
                    Dim notfound As Boolean = False
                    ' A skill value is added to column 2 of its SkillListView row; failing that,
                    ' to column 3 of the SoulstoneView row whose column 1 matches. Failing both,
                    ' it becomes a new skill row. notfound turns True once a row is matched.
                    For ii = 0 To SkillListView.Items.Count - 1
                        If SkillListView.Items(ii).Text = prpos Then
                            SkillListView.Items(ii).SubItems(2).Text += CType(propvalore, Double)
                            notfound = True
                            Exit For
                        End If
                    Next
                    If Not notfound Then
                        For ii = 0 To SoulstoneView.Items.Count - 1
                            If SoulstoneView.Items(ii).SubItems(1).Text = prpos Then
                                SoulstoneView.Items(ii).SubItems(3).Text += CType(propvalore, Double)
                                notfound = True
                                Exit For
                            End If
                        Next
                        If Not notfound Then
                            Dim itm As New ListViewItem(prpos)
                            itm.SubItems.Add("0")
                            itm.SubItems.Add(propvalore)
                            itm.SubItems.Add("100")
                            itm.SubItems.Add("0")
                            itm.Font = New Font("Microsoft Sans Serif", 8.25, _
                            FontStyle.Regular, GraphicsUnit.Point)
                            SkillListView.Items.Add(itm)
                        End If
                    End If
                    ' Totals are refreshed after every skill property.
                    sommatutto(-1, -1, "0", False, -1)
                Else
                    ' A property with no PropertyTotal row only appears on the item's own row;
                    ' sommaStat runs on every pass of this loop.
                    For ii = 0 To PropertyTotal.Items.Count - 1
                        If PropertyTotal.Items(ii).Text = prpos Then
                            PropertyTotal.Items(ii).SubItems(1).Text += CType(propvalore, Double)
                            ' For example, strBonus.Tag of 5 plus a value of 3 gives 8 and the
                            ' text "(+8)". HP, Stam and Mana keep the sum in their own Tag but
                            ' show it on the separate bonus labels.
                            If prpos = STBonus Then
                                strBonus.Tag = CType(strBonus.Tag, Double) + CType(propvalore, Double)
                                strBonus.Text = "(+" & strBonus.Tag & ")"
                            End If
                            If prpos = DXBonus Then
                                dexBonus.Tag = CType(dexBonus.Tag, Double) + CType(propvalore, Double)
                                dexBonus.Text = "(+" & dexBonus.Tag & ")"
                            End If
                            If prpos = INBonus Then
                                intBonus.Tag = CType(intBonus.Tag, Double) + CType(propvalore, Double)
                                intBonus.Text = "(+" & intBonus.Tag & ")"
                            End If
                            If prpos = HPIBonus Then
                                HP.Tag = CType(HP.Tag, Double) + CType(propvalore, Double)
                                hpBonus.Text = "(+" & HP.Tag & ")"
                            End If
                            If prpos = SIBonus Then
                                Stam.Tag = CType(Stam.Tag, Double) + CType(propvalore, Double)
                                stamBonus.Text = "(+" & Stam.Tag & ")"
                            End If
                            If prpos = MIBonus Then
                                Mana.Tag = CType(Mana.Tag, Double) + CType(propvalore, Double)
                                manaBonus.Text = "(+" & Mana.Tag & ")"
                            End If
                        End If
                        sommaStat()
                    Next
                End If
                If addMage Then
                    lvi1.Text = mageweapon
                End If
                ' Sets msErrore so that the button, not just the row, is drawn red further down.
                If lvi1.Text = StrReq And lvi1.SubItems.Count > 0 Then
                    If lvi1.SubItems(1).Text > CDbl(str.Text) Then
                        lvi1.ForeColor = Color.Red
                        msErrore = True
                    End If
                End If
                lv.Items.Add(lvi1)
            End If
        Next
        ' Only the weapon slot gets a display-only "Weapon Speed" row with an "s" suffix.
        If Not bt Is WeaponItem Then
        Else
            Dim lvi As New ListViewItem("Weapon Speed")
            ' A Weapon_Speed of "2.5" is shown as "2.5s".
            lvi.SubItems.Add(XMLOP.ReadElement(finad, ("Weapon_Speed")) + "s")
            lv.Items.Add(lvi)
        End If
        ' The new list goes through the column-click handler for column 0 before it is stored.
        List_ColumnClick(lv, New ColumnClickEventArgs(0))
        ' Prefix "Weapon" and "Weapon_Axe.uteItem" give "Axe"; CheckNotWearAble rebuilds the file
        ' path from this text.
        bt.Text = filename.Replace(prefix + "_", "").Replace(".xml", "").Replace(".uteItem", "")
        bt.Tag = lv
        ' This call may unequip the item at once, which is why the weapon fields below first check
        ' for NONEtext.
        CheckNotWearAble(bt)
        If CheckSets Then
            checkSet()
        End If
        If bt Is WeaponItem And bt.Text <> NONEtext Then
            txtweaponSpeed.Text = XMLOP.ReadElement(finad, ("Weapon_Speed"))
            txtweapondamage.Text = XMLOP.ReadElement(finad, ("Weapon_Damage"))
            If txtweapondamage.Text = "" Then
                ' A weapon file with no damage entry shows "1-4".
                txtweapondamage.Text = "1-4"
            End If
        End If
        ' Overrides the colour CheckNotWearAble just set, using only the flag gathered while
        ' loading.
        If msErrore Then
            bt.ForeColor = Color.Red
        Else
            bt.ForeColor = Color.Black
        End If
        bt.Font = New Font("Microsoft Sans Serif", 8.25, _
        FontStyle.Regular, GraphicsUnit.Point)
        If (ItemBox.Visible) Then
            ItemBox.Hide()
        End If
        ' UpdateVisibleMods already runs these calculations; here they run once more after it,
        ' before the busy state ends.
        UpdateVisibleMods()
        calcSpeed()
        CalcParry()
        calcHealVet()
        CalcTotalDI()
        CalcFireHorn()
        CalcTotalSDI()
        calcMR()
        calcHitChance()
        isloading = False
        wait(True)
    End Sub
End Class
