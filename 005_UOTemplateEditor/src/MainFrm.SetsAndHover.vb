' Applies item sets to the equipment window and fills the hover and selection panels that show
' item and set properties. checkSet scans the Sets folder and calls RemoveSet for each set already
' listed. It then calls LoadSet for every set file whose slot entries all match the items on the
' equipment buttons. LoadSet adds the set's bonuses into each slot's property ListView (kept in
' the button's Tag), into SkillListView, SoulstoneView or PropertyTotal, and lists the set's own
' properties in Sets. Item_MouseEnter and Sets_SelectedIndexChanged read those same Tag ListViews
' back to fill their panels, while the menu handlers load or save a character and wait toggles the
' busy cursor and form state.
Imports BaseTools.XMLOP
Imports System.IO
Imports System.Xml

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each element's value is "number|mode" for valued properties, or just the mode for no-value
    ''' ones. A mode of "Per Piece" puts the number onto every equipped slot the set names; any
    ''' other mode makes it a property of the whole set.
    ''' </summary>
    Public Sub LoadSet(ByVal filename As String)
        ' A filename carrying the none marker, or pointing at no file, loads nothing and leaves
        ' the Sets list unchanged.
        If filename.Contains(NONEtext) Then Exit Sub
        Dim fileName1 As String = filename
        If Not File.Exists(fileName1) = True Then
            Exit Sub
        End If

        Dim itemProps As New ListView
        Dim item1 As ListViewItem
        Dim xmlDoc As New XmlDocument
        xmlDoc.Load(fileName1)
        Dim i As Integer = 0
        ' Walks the children of the document's second node, which is the root element when the
        ' file starts with an XML declaration. Element names use "_" for spaces, so "Some_Prop" is
        ' looked up in ModList as "Some Prop"; elements ModList doesn't list are skipped.
        For i = 0 To xmlDoc.ChildNodes.Item(1).ChildNodes.Count - 1 Step 1
            If ModList.Items.IndexOf(xmlDoc.ChildNodes.Item(1).ChildNodes.Item(i).Name.Replace("_", " ")) = -1 Then Continue For
            Dim item As String = ModList.Items.Item(ModList.Items.IndexOf(xmlDoc.ChildNodes.Item(1).ChildNodes.Item(i).Name.Replace("_", " "))).ToString
            If item = "" Then Continue For

            ' Loading the file
            Dim f As String = ReadElement(fileName1, item.Replace(" ", "_"))
            If f = "" Then Continue For '<<< Eror in a file name = Property name
            ' No-value properties carry no number, so their whole text is the mode and val stays
            ' 0.
            Dim isNoValueProap As Boolean = CheckIsNoValueProps(item.Replace(" ", "_"))

            ' Check if loading from file
            '<<< Eror if the file is been opened with wrongside names or not opned at all
            Dim val As Integer = 0
            Dim valuesplit As String = ""
            If Not isNoValueProap Then
                ' A valued entry must contain "|" with a number before it. The number is read as
                ' Double and rounded by CInt, which rounds halves to even, so "2.5|Per Piece"
                ' gives val 2 and "3.5|Per Piece" gives 4.
                val = CInt(CDbl(f.Split("|")(0)))
                valuesplit = f.Split("|")(1)
            Else
                valuesplit = f
            End If
            If valuesplit = "Per Piece" Then
                Dim ix As Integer
                ' Per Piece: the bonus goes onto each slot the set lists. A slot entry looks like
                ' "Head_Cap.uteItem"; the text before the first "." is taken, then its part after
                ' the first "_", giving "Cap". That name only decides whether the slot is skipped;
                ' it is not compared with the equipped item here.
                For ix = 0 To Layers.Items.Count - 1 Step 1
                    Dim temp As String = ReadElement(filename, Layers.Items(ix).ToString.Replace(" ", "_"))
                    If temp = "" Then Continue For '<<< Eror if tem is NOTHING
                    Dim lbl As String = temp.Split(".")(0)
                    lbl = Trim(lbl.Split("_")(1))
                    If lbl.Contains("<NONE>") Or lbl.Contains(NONEtext) Then Continue For '<<< Eror if <NONE> is theprop value

                    ' The slot button is found by layer name plus "Item" (layer "Head" gives
                    ' HeadItem). Its Tag is the ListView of that slot's properties, the same list
                    ' Item_MouseEnter shows on hover.
                    Dim lists As ListView = Controls.Find(Layers.Items(ix).ToString & "Item", True)(0).Tag '<<< Eror if Layers.Items(ix).ToString & Item DOESN'T EXIST
                    Dim isItem As Boolean = False
                    ' If the slot already has the property, a valued one gets val added to its
                    ' column-1 number, and a no-value one is left as is. In VB, String + Integer
                    ' adds numerically, so "5" plus 3 gives 8. Otherwise a new row is added,
                    ' carrying the value only for valued properties.
                    For j = 0 To lists.Items.Count - 1 Step 1
                        If lists.Items.Item(j).Text = item Then
                            isItem = True
                            If isNoValueProap Then
                                Exit For
                            Else
                                lists.Items.Item(j).SubItems.Item(1).Text = lists.Items.Item(j).SubItems.Item(1).Text + val
                                Exit For
                            End If
                        End If
                    Next
                    If isItem = False Then
                        'Aggiungere il profilo e il valore
                        Dim item25 As ListViewItem = lists.Items.Add(item)
                        If isNoValueProap = False Then
                            item25.SubItems.Add(val)
                        End If
                    End If

                    Dim modifieditem As Boolean = False
                    ' mageweapon is counted as magery in the totals below. item is set back to
                    ' mageweapon after this slot, so the next slot's property list is searched by
                    ' the set's own name.
                    If item = mageweapon Then 'it replace mage equipemnt weapon with magery so it's easyer to add skill point of you want
                        item = magery
                        modifieditem = True
                    End If

                    Dim isSkill As Boolean = CheckIsSkill(item.Replace(" ", "_"))

                    ' Skills go first to a matching SkillListView row (column 2), else to a
                    ' SoulstoneView row whose column 1 names the skill (column 3). If neither has
                    ' it, a new SkillListView row is made with columns item, 0, val, 100, 0.
                    If isSkill Then
                        Dim canI As Boolean = False
                        For j = 0 To SkillListView.Items.Count - 1 Step 1
                            If SkillListView.Items.Item(j).Text = item Then
                                SkillListView.Items.Item(j).SubItems.Item(2).Text = SkillListView.Items.Item(j).SubItems.Item(2).Text + val
                                canI = True
                                Exit For '<<< Eror if val its not a LONG number
                            End If
                        Next
                        If canI = False Then
                            For j = 0 To SoulstoneView.Items.Count - 1 Step 1
                                If SoulstoneView.Items.Item(j).SubItems.Item(1).Text = item Then
                                    SoulstoneView.Items.Item(j).SubItems.Item(3).Text = SoulstoneView.Items.Item(j).SubItems.Item(3).Text + val
                                    canI = True
                                    Exit For '<<< Eror if val its not a LONG number
                                End If
                            Next
                            If canI = False Then
                                Dim item2 As ListViewItem = New ListViewItem(item)
                                item2.SubItems.Add("0")
                                item2.SubItems.Add(val) '<<< Eror if val its not a LONG number
                                item2.SubItems.Add("100")
                                item2.SubItems.Add("0")
                                item2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
                                SkillListView.Items.Add(item2)
                            End If
                        End If
                    Else
                        ' Other properties add val to the matching PropertyTotal row's column 1.
                        ' The six stat and pool bonuses also keep a running total in a control's
                        ' Tag and show it as "(+n)": a strBonus.Tag of 3 plus val 2 shows "(+5)".
                        ' HP, Stam and Mana hold the totals that hpBonus, stamBonus and manaBonus
                        ' display.
                        For j = 0 To PropertyTotal.Items.Count - 1 Step 1
                            If PropertyTotal.Items.Item(j).Text = item Then
                                PropertyTotal.Items.Item(j).SubItems.Item(1).Text = PropertyTotal.Items.Item(j).SubItems.Item(1).Text + val
                                If item = STBonus Then
                                    strBonus.Tag = CDbl(strBonus.Tag) + val
                                    strBonus.Text = "(+" & strBonus.Tag & ")"
                                End If
                                If item = DXBonus Then
                                    dexBonus.Tag = CDbl(dexBonus.Tag) + val
                                    dexBonus.Text = "(+" & dexBonus.Tag & ")"
                                End If
                                If item = INBonus Then
                                    intBonus.Tag = CDbl(intBonus.Tag) + val
                                    intBonus.Text = "(+" & intBonus.Tag & ")"
                                End If
                                If item = HPIBonus Then
                                    HP.Tag = CDbl(HP.Tag) + val
                                    hpBonus.Text = "(+" & HP.Tag & ")"
                                End If
                                If item = SIBonus Then
                                    Stam.Tag = CDbl(Stam.Tag) + val
                                    stamBonus.Text = "(+" & Stam.Tag & ")"
                                End If
                                If item = MIBonus Then
                                    Mana.Tag = CDbl(Mana.Tag) + val
                                    manaBonus.Text = "(+" & Mana.Tag & ")"
                                End If
                            End If
                            ' This runs on every PropertyTotal pass, so after the first row the
                            ' comparison uses mageweapon again rather than magery.
                            If modifieditem Then item = mageweapon
                        Next
                    End If
                    If modifieditem Then item = mageweapon
                Next
            Else 'loading propriety list
                ' Any other mode makes this a set-wide property, and item29 is its row in the
                ' set's own list. Properties that CheckIsNoSumProp accepts are skipped entirely:
                ' they are neither listed nor summed.
                Dim item29 As New ListViewItem(item)
                isNoValueProap = CheckIsNoValueProps(item.Replace(" ", "_"))
                Dim issom As Boolean = CheckIsNoSumProp(item.Replace(" ", "_"))
                If issom Then Continue For
                If isNoValueProap = False Then
                    item29.SubItems.Add(val)
                End If
                Dim modifieditem As Boolean = False
                ' Only the row's text changes to magery. item keeps the set's name, so the skill
                ' and property lookups below search for it under that name.
                If item29.Text = mageweapon Then 'it replace mage equipemnt weapon with magery so it's easyer to add skill point of you want
                    item29.Text = magery
                    modifieditem = True
                End If

                Dim isSkill As Boolean = CheckIsSkill(item.Replace(" ", "_"))

                ' Same skill and property summing as in the Per Piece branch, applied once for the
                ' whole set instead of once per slot.
                If isSkill Then
                    'Finding if skill is yeat added
                    Dim canI As Boolean = False
                    For j = 0 To SkillListView.Items.Count - 1 Step 1
                        If SkillListView.Items.Item(j).Text = item Then
                            SkillListView.Items.Item(j).SubItems.Item(2).Text = SkillListView.Items.Item(j).SubItems.Item(2).Text + val
                            canI = True
                            Exit For '<<< Eror if val its not a LONG number
                        End If
                    Next
                    If canI = False Then
                        For j = 0 To SoulstoneView.Items.Count - 1 Step 1
                            If SoulstoneView.Items.Item(j).SubItems.Item(1).Text = item Then
                                SoulstoneView.Items.Item(j).SubItems.Item(3).Text = SoulstoneView.Items.Item(j).SubItems.Item(3).Text + val
                                canI = True
                                Exit For '<<< Eror if val its not a LONG number
                            End If
                        Next
                        If canI = False Then
                            Dim item2 As ListViewItem = New ListViewItem(item)
                            item2.SubItems.Add("0")
                            item2.SubItems.Add(val) '<<< Eror if val its not a LONG number
                            item2.SubItems.Add("100")
                            item2.SubItems.Add("0")
                            item2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
                            SkillListView.Items.Add(item2)
                        End If
                    End If
                Else ' if not a skill than add all the propery like normal
                    For j = 0 To PropertyTotal.Items.Count - 1 Step 1
                        If PropertyTotal.Items.Item(j).Text = item Then
                            PropertyTotal.Items.Item(j).SubItems.Item(1).Text = PropertyTotal.Items.Item(j).SubItems.Item(1).Text + val
                            If item = STBonus Then
                                strBonus.Tag = CDbl(strBonus.Tag) + val
                                strBonus.Text = "(+" & strBonus.Tag & ")"
                            End If
                            If item = DXBonus Then
                                dexBonus.Tag = CDbl(dexBonus.Tag) + val
                                dexBonus.Text = "(+" & dexBonus.Tag & ")"
                            End If
                            If item = INBonus Then
                                intBonus.Tag = CDbl(intBonus.Tag) + val
                                intBonus.Text = "(+" & intBonus.Tag & ")"
                            End If
                            If item = HPIBonus Then
                                HP.Tag = CDbl(HP.Tag) + val
                                hpBonus.Text = "(+" & HP.Tag & ")"
                            End If
                            If item = SIBonus Then
                                Stam.Tag = CDbl(Stam.Tag) + val
                                stamBonus.Text = "(+" & Stam.Tag & ")"
                            End If
                            If item = MIBonus Then
                                Mana.Tag = CDbl(Mana.Tag) + val
                                manaBonus.Text = "(+" & Mana.Tag & ")"
                            End If
                        End If
                        If modifieditem Then item = mageweapon
                    Next
                End If
                ' Rows reach itemProps only from this branch, so Per Piece bonuses never appear in
                ' the set's own list.
                itemProps.Items.Add(item29)
            End If
        Next
        ' sommatutto and sommaStat are called once, after every value of the file has been added,
        ' rather than once per property.
        sommatutto(-1, -1, "0", False, -1)
        sommaStat()
        ' "...\Sets\Name.xml" becomes "Name", the file name without its extension.
        fileName1 = Path.GetFileNameWithoutExtension(fileName1)
        ' Takes the last "\" segment. Only a name still containing ".xml" is cut to its part after
        ' the first "_": "x_Name.xml.xml" becomes "x_Name.xml" and then "Name.xml".
        fileName1 = fileName1.Split("\")(fileName1.Split("\").Length - 1)
        If fileName1.Contains(".xml") Then
            fileName1 = fileName1.Split("_")(1)
        End If
        ' The set's row carries its own properties in Tag; Sets_SelectedIndexChanged reads them
        ' back from there.
        item1 = New ListViewItem(fileName1)
        item1.Tag = itemProps
        item1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Sets.Items.Add(item1)


        UpdateVisibleMods()

    End Sub
    ''' <summary>
    ''' Matches the Sets list against the current equipment. Each file is named by its text after
    ''' the first "_" (the whole name if there is none). A set already listed under that name is
    ''' passed to RemoveSet, then loaded again only if still complete.
    ''' </summary>
    Public Sub checkSet()
        Dim fil As String = Application.StartupPath & "\Sets\"
        ' The folder is created on first use, so GetFiles below finds an existing directory.
        If Not Directory.Exists(fil) Then
            Directory.CreateDirectory(fil)
        End If
        ' Every file in the folder is taken, whatever its extension.
        Dim files() As String = Directory.GetFiles(fil)
        Dim test As Boolean = False
        For i = 0 To files.Length - 1 Step 1
            Dim file As String = Path.GetFileNameWithoutExtension(files(i))
            file = file.Split("\")(file.Split("\").Length - 1)
            If file.Contains("_") Then
                file = file.Split("_")(1)
            End If
            Dim sure As Boolean = False
            For j = 0 To Sets.Items.Count - 1 Step 1
                If Sets.Items.Item(j).Text = Trim(file) Then
                    sure = True
                    Exit For
                End If
            Next
            If sure = True Then
                RemoveSet(files(i))
            End If
            ' A set is complete when every slot entry it names, parsed as in LoadSet, equals the
            ' text of that slot's button; the first mismatch ends the check. Empty and none
            ' entries are ignored. test is False at the start of each file, so a file with no
            ' usable entry never loads.
            For j = 0 To Layers.Items.Count - 1 Step 1
                Dim temp As String = ReadElement(files(i), Layers.Items(j).ToString.Replace(" ", "_"))
                If temp = "" Then Continue For '<<< Eror if tem is NOTHING
                file = temp.Split(".")(0)
                file = Trim(file.Split("_")(1))
                If file.Contains("<NONE>") Or file.Contains(NONEtext) Then Continue For '<<< Eror if <NONE> is theprop value
                If Controls.Find(Layers.Items(j).ToString & "Item", True)(0).Text = file Then
                    test = True
                Else
                    test = False
                    Exit For
                End If
            Next
            If test = True Then
                LoadSet(files(i))
                test = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' A right-click on a slot button opens ContextMain where the button was clicked, since e.X and
    ''' e.Y are relative to the button. Edit and Remove are enabled only when the slot holds an
    ''' item. The clicked button is stored in ContextMain.Tag.
    ''' </summary>
    Private Sub ArmorItem_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ShoesItem.MouseDown, PantsItem.MouseDown, BraceletItem.MouseDown, RingItem.MouseDown, GlovesItem.MouseDown, ArmsItem.MouseDown, BeltItem.MouseDown, CloakItem.MouseDown, RobeItem.MouseDown, ArmorItem.MouseDown, SashItem.MouseDown, ShirtItem.MouseDown, TalismanItem.MouseDown, NeckItem.MouseDown, EarsItem.MouseDown, HeadItem.MouseDown, ShieldItem.MouseDown, WeaponItem.MouseDown, SkirtItem.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then '<====================== Show the content menu when the player click the right mouse button
            Dim select1 As Button = CType(sender, Button)
            If Not select1.Text = NONEtext Then
                EditItemToolStripMenuItem.Enabled = True
                RemoveToolStripMenuItem.Enabled = True
            Else
                EditItemToolStripMenuItem.Enabled = False
                RemoveToolStripMenuItem.Enabled = False
            End If
            ContextMain.Tag = select1
            ContextMain.Show(CType(sender, Control), New Point(e.X, e.Y))
        End If
    End Sub
    ''' <summary>
    ''' Hovering a filled slot fills PropsPanel with that slot's property rows, picture and name. It
    ''' then sizes the list to show every row and places the panel beside the button.
    ''' </summary>
    Private Sub Item_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShoesItem.MouseEnter, PantsItem.MouseEnter, BraceletItem.MouseEnter, RingItem.MouseEnter, GlovesItem.MouseEnter, ArmsItem.MouseEnter, BeltItem.MouseEnter, CloakItem.MouseEnter, RobeItem.MouseEnter, ArmorItem.MouseEnter, SashItem.MouseEnter, ShirtItem.MouseEnter, TalismanItem.MouseEnter, NeckItem.MouseEnter, EarsItem.MouseEnter, HeadItem.MouseEnter, ShieldItem.MouseEnter, WeaponItem.MouseEnter, SkirtItem.MouseEnter
        Dim select1 As Button = CType(sender, Button)
        If Not select1.Text = NONEtext Then 'Only if there is a vvalid item there
            Dim i As Integer
            PropertyList.Items.Clear()
            Dim lista As ListView = select1.Tag
            ItemName.Text = select1.Text
            Dim panelH As Integer = 0
            Dim mag As Integer = 0
            Dim textWidth As Integer
            Dim textHeight As Integer

            '=========== Red the item size with contenct props ==========
            If My.Computer.Info.OSFullName.Contains("Vista") Or My.Computer.Info.OSFullName.Contains("Windows 7") Then mag = 15 'Scrollbar is bigger on Vista/Win7
            For i = 0 To lista.Items.Count - 1 Step 1
                ' A ListViewItem can belong to only one ListView. Adding the slot's own rows here
                ' would throw, so copies are shown.
                Dim item1 As ListViewItem = PropertyList.Items.Add(CopyRow(lista.Items(i)))
                item1.ForeColor = ColorizeItem(lista.Items(i).Text)
                item1.BackColor = PropsPanel.BackColor
                item1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
                ' The item file is built from the button: HeadItem holding "Cap" reads
                ' "Items\Head_Cap.uteItem", whose Image element names a file in Items\Images. The
                ' picture is handled inside the row loop, so a slot with no rows leaves the
                ' previous picture as it was.
                Dim temp As String = Application.StartupPath & "\Items\" & select1.Name.Replace("Item", "") & "_" & select1.Text & ".uteItem"

                ' The previous image is disposed before being replaced, which releases its
                ' resources at once.
                If ProprsPic.Image IsNot Nothing Then ProprsPic.Image.Dispose() : ProprsPic.Image = Nothing

                Dim temp1 As String = ReadElement(temp, "Image")

                If Not File.Exists(Application.StartupPath & "\Items\Images\" & temp1) = True Then
                    ProprsPic.Visible = False
                    ProprsPic.SizeMode = PictureBoxSizeMode.Normal
                    ProprsPic.Height = 0
                Else
                    ProprsPic.Image = LoadImage(Application.StartupPath & "\Items\Images\" & temp1)
                    ProprsPic.Visible = True
                End If
                Measure(item1.Text, item1.Font.Name, item1.Font.Size, textWidth, textHeight)

                ' Each pass overwrites panelH, so the last row's measured height plus mag/5 (3
                ' pixels when mag is 15) is used as the height of every row.
                panelH = CInt(textHeight + (mag / 5))
            Next
            'Sort
            List_ColumnClick(PropertyList, New System.Windows.Forms.ColumnClickEventArgs(0))
            PropertyList.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
            PropertyList.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
            ' Under Mono the rows are taller than the measured text, and the list's border is added
            ' so that every row and both columns show without scroll bars.
            If PropertyList.Items.Count > 0 Then panelH = Math.Max(panelH, PropertyList.GetItemRect(0).Height)
            ' Height is row height times rows plus the border. With panelH 16, 4 rows and a
            ' 4-pixel border, the list is 68 pixels tall. Width adds both columns, mag and the
            ' border in the same way.
            PropertyList.Height = CInt(panelH) * PropertyList.Items.Count + PropertyList.Height - PropertyList.ClientSize.Height
            PropertyList.Width = PropertyList.Columns(0).Width + PropertyList.Columns(1).Width + mag + PropertyList.Width - PropertyList.ClientSize.Width
            ' The list, picture and name are centred horizontally in PropsPanel. The name sits 10
            ' pixels under the picture and the list 35 pixels below the picture's height, so a
            ' hidden zero-height picture moves both up.
            Dim tempPoint As Double = ((PropsPanel.Width - PropertyList.Width) / 2)
            PropertyList.Location = New Point(tempPoint, ProprsPic.Height + 35)
            tempPoint = (PropsPanel.Width - ProprsPic.Width) / 2
            ProprsPic.Location = New Point(tempPoint, ProprsPic.Location.Y)
            tempPoint = (PropsPanel.Width - ItemName.Width) / 2
            ItemName.Location = New Point(tempPoint, ProprsPic.Location.Y + ProprsPic.Height + 10)
            PropsPanel.Show()
            ' The panel opens to the right of the button. If it would run past the bottom of
            ' Equipment it is pushed up: with Equipment 500 tall, a 200-pixel panel and a button
            ' at y 400, y becomes 300.
            Dim x As Integer = select1.Location.X + select1.Width
            Dim y As Integer = select1.Location.Y
            If y + PropsPanel.Height > Equipment.Height Then
                y = Equipment.Height - PropsPanel.Height
            End If
            PropsPanel.Location = New Point(x, y)
        End If
    End Sub
    ''' <summary>
    ''' Leaving any slot button hides the hover panel, whether or not it was shown.
    ''' </summary>
    Private Sub ArmorItem_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShoesItem.MouseLeave, PantsItem.MouseLeave, BraceletItem.MouseLeave, RingItem.MouseLeave, GlovesItem.MouseLeave, ArmsItem.MouseLeave, BeltItem.MouseLeave, CloakItem.MouseLeave, RobeItem.MouseLeave, ArmorItem.MouseLeave, SashItem.MouseLeave, ShirtItem.MouseLeave, TalismanItem.MouseLeave, NeckItem.MouseLeave, EarsItem.MouseLeave, HeadItem.MouseLeave, ShieldItem.MouseLeave, WeaponItem.MouseLeave, SkirtItem.MouseLeave
        PropsPanel.Hide()
        PropertyList.Location = New Point(0, 35)
    End Sub
    Private Sub Sets_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sets.SelectedIndexChanged
        ' The selected set's own properties (LoadSet keeps them in its row's Tag), shown as
        ' Item_MouseEnter shows an item's; no selection hides them.
        If Sets.SelectedItems.Count = 0 Then SetPropsPanel.Hide() : Exit Sub
        ' The Tag is cast to ListView, which LoadSet stores there for every row it adds to Sets.
        SetName.Text = Sets.SelectedItems(0).Text
        SetPropertyList.Items.Clear()
        For Each prop As ListViewItem In CType(Sets.SelectedItems(0).Tag, ListView).Items
            Dim item1 As ListViewItem = SetPropertyList.Items.Add(CopyRow(prop))
            item1.ForeColor = ColorizeItem(prop.Text)
            item1.BackColor = SetPropsPanel.BackColor
            item1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
        Next
        SetPropsPanel.Show()
    End Sub

    Private Sub LoadCharacterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadCharacterToolStripMenuItem.Click
        If changed = True Then ''< ===== ask to save the current char if changed is true
            ' question4 holds "message|title". Yes saves first, and
            ' loading stops if Save returns False. No discards the changes. Cancel stops.
            Dim ans1 As Microsoft.VisualBasic.MsgBoxResult = MsgBox(question4.Split("|")(0), MsgBoxStyle.YesNoCancel, question4.Split("|")(1))
            If ans1 = MsgBoxResult.Yes Then
                If Save() = False Then Exit Sub
            ElseIf ans1 = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        ' The open dialog starts in the Characters folder. Cancelling it leaves the current
        ' character as it is, including unsaved changes after a No. The chosen path goes to
        ' FileCall with this form as sender.
        OFD.InitialDirectory = Application.StartupPath & "\Characters\"
        If OFD.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        FileCall(Me, New EventArgs(), OFD.FileName)
    End Sub
    Private Sub SaveCurrentCharacterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCurrentCharacterToolStripMenuItem.Click
        ' Save's Boolean result is not used here.
        Save()
    End Sub

    ''' <summary>
    ''' enable = False means busy: a wait cursor and a disabled form. True restores the arrow and
    ''' re-enables the form. While isloading is set only the cursor changes and Enabled is left
    ''' alone. Nothing counts calls, so one wait(True) undoes any number of wait(False).
    ''' </summary>
    Public Sub wait(ByVal enable As Boolean)
        If enable = False Then
            Cursor = Cursors.WaitCursor
            If Not isloading Then
                Enabled = False
            End If
        Else
            Cursor = Cursors.Arrow
            If Not isloading Then
                Enabled = True
            End If
        End If

    End Sub
End Class
