Imports BaseTools
Imports System.IO

Partial Public Class Item_Maker
    Inherits System.Windows.Forms.Form

    Private Sub NewItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewItemToolStripMenuItem.Click
        If checkSaved() Then clear()
    End Sub

    Private Sub ItemName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemName.TextChanged
        ' The name is part of the file name, so characters a file name cannot hold are dropped.
        For i As Integer = 0 To MainFrm.notAllowedChar.Length - 1
            If ItemName.Text.Contains(MainFrm.notAllowedChar(i)) Then
                ItemName.Text = ItemName.Text.Replace(MainFrm.notAllowedChar(i), "")
                ItemName.SelectionStart = ItemName.Text.Length
            End If
        Next
        saved = False
    End Sub

    Private Sub txtDesc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesc.TextChanged, chkStealable.CheckedChanged
        saved = False
    End Sub

    ''' <summary>
    ''' LangLayersList is what the user picks; Layers holds the same layers in English at the same
    ''' index, and is what Save and calcWeight read.
    ''' </summary>
    Private Sub LangLayersList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LangLayersList.SelectedIndexChanged
        Layers.SelectedIndex = LangLayersList.SelectedIndex
    End Sub

    Private Sub Layers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Layers.SelectedIndexChanged
        LangLayersList.SelectedIndex = Layers.SelectedIndex
        Dim layer As String = If(Layers.SelectedIndex < 0, "", Layers.Items(Layers.SelectedIndex).ToString)
        ' Armour layers pick their base type from the same files calcWeight reads the resists from.
        Dim XMLPath As String = ""
        If layer = "Head" Then XMLPath = "BaseHats.xml"
        If layer = "Neck" Then XMLPath = "BaseNecks.xml"
        If layer = "Armor" Then XMLPath = "BaseArmors.xml"
        If layer = "Arms" Then XMLPath = "BaseArms.xml"
        If layer = "Gloves" Then XMLPath = "BaseGloves.xml"
        If layer = "Pants" Then XMLPath = "BasePants.xml"
        If layer = "Skirt" Then XMLPath = "BaseSkirts.xml"
        If layer = "Shield" Then XMLPath = "BaseShields.xml"
        cmbArmorType.Items.Clear()
        If XMLPath <> "" Then cmbArmorType.Items.AddRange(baseTypes(XMLPath))
        cmbArmorType.Visible = XMLPath <> ""
        lblArmorType.Visible = XMLPath <> "" And layer <> "Shield"
        lblShieldType.Visible = layer = "Shield"

        Dim weapon As Boolean = layer = "Weapon"
        cmbWeaponsType.Items.Clear()
        If weapon Then cmbWeaponsType.Items.AddRange(baseTypes("BaseWeapons.xml"))
        For Each c As Control In New Control() {lblBaseWeapons, cmbWeaponsType, lblSkill, lblWeaponSpeed, SpeedList, lbls, ranged, lblWeaponDamage, cmbMin, lblmin, cmbMax, special1Pic, lblSpecial1, special2Pic, lblSpecial2}
            c.Visible = weapon
        Next
        ' The weapon's special moves stand beside the item, so a weapon gets the wide form.
        Me.Width = IIf(weapon, wtLarge, wtSmall)
        MainGrp.Left = IIf(weapon, lblSpecial1.Right + 14, 0)
        saved = False
        If Layers.SelectedIndex >= 0 Then calcWeight()
    End Sub

    ''' <summary>
    ''' The element names of a Base*.xml table as the combos show them: "__" is an apostrophe and
    ''' "_" a space, as in the Weapon Library.
    ''' </summary>
    Private Function baseTypes(ByVal file As String) As String()
        Dim xmld As New Xml.XmlDocument
        xmld.XmlResolver = Nothing
        xmld.Load(Path.Combine(Application.StartupPath, file))
        Dim names As New List(Of String)
        For Each node As Xml.XmlNode In xmld.ChildNodes(1).ChildNodes
            If node.NodeType = Xml.XmlNodeType.Element Then names.Add(node.Name.Replace("__", "'").Replace("_", " "))
        Next
        Return names.ToArray
    End Function

    Private Sub cmbArmorType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbArmorType.SelectedIndexChanged, SpeedList.SelectedIndexChanged, ranged.CheckedChanged
        saved = False
        calcWeight()
    End Sub

    Private Sub cmbArmorType_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbArmorType.LostFocus
        ' A typed armour type raises no SelectedIndexChanged, so the caps are counted again here.
        calcWeight()
    End Sub

    ''' <summary>
    ''' BaseWeapons.xml holds "damage|speed|strength|special1|special2|two-handed|skill" per weapon:
    ''' the weapon fills in its speed, damage, strength requirement and two-handed rows.
    ''' </summary>
    Private Sub cmbWeaponsType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbWeaponsType.SelectedIndexChanged
        If cmbWeaponsType.SelectedIndex < 0 Then Exit Sub
        Dim fields() As String = XMLOP.ReadElement(Path.Combine(Application.StartupPath, "BaseWeapons.xml"), cmbWeaponsType.Items(cmbWeaponsType.SelectedIndex).ToString.Replace("'", "__").Replace(" ", "_")).Split("|"c)
        lblSkill.Text = fields(6).Replace("_", " ")
        lblSpecial1.Text = fields(3).Replace("_", " ")
        lblSpecial2.Text = fields(4).Replace("_", " ")
        ' A loaded item keeps the values of its file.
        If isLoading Then Exit Sub
        cmbMin.Text = fields(0).Split("-"c)(0)
        cmbMax.Text = fields(0).Split("-"c)(1)
        SpeedList.Text = fields(1)
        For i As Integer = PropertyList.Items.Count - 1 To 0 Step -1
            If PropertyList.Items(i).Text = MainFrm.StrReq Or PropertyList.Items(i).Text = MainFrm.TwoHanded Then PropertyList.Items(i).Remove()
        Next
        Dim row As ListViewItem = PropertyList.Items.Add(MainFrm.StrReq)
        row.SubItems.Add(fields(2))
        row.SubItems.Add("")
        row.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        If CBool(fields(5)) Then
            row = PropertyList.Items.Add(MainFrm.TwoHanded)
            row.SubItems.Add("")
            row.SubItems.Add("")
            row.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        End If
        loadModList()
        saved = False
        calcWeight()
    End Sub

    Private Sub PropertyList_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PropertyList.LostFocus
        PropertyList.EndEditing(True)
    End Sub

    Private Sub PropertyList_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PropertyList.MouseUp
        ' A click on the free row below the last one adds a property, as in the Item Set Maker.
        If PropertyList.GetItemAt(e.X, e.Y) Is Nothing Then
            Dim li As ListViewItem = PropertyList.Items.Add("")
            Dim ni As Boolean = PropertyList.GetItemAt(e.X, e.Y) Is li
            li.Remove()
            If ni Then Button1_Click(sender, e)
        End If
    End Sub

    Private Sub PropertyList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PropertyList.SelectedIndexChanged
        ' The imbuing materials of the chosen property; every skill shares the "Skill" entry.
        If PropertyList.SelectedItems.Count <= 0 Then Exit Sub
        Dim prop As String = PropertyList.SelectedItems(0).Text.Replace(" ", "_")
        If MainFrm.CheckIsSkill(prop) Then prop = "Skill"
        lblMaterials.Text = XMLOP.ReadElement(Path.Combine(Application.StartupPath, "PropertyResources.xml"), prop).Replace("|", vbCrLf)
    End Sub

    ''' <summary>
    ''' The edit is not in the row yet: calcWeight gets the new name or value to count with.
    ''' </summary>
    Private Sub PropertyList_SubItemEndEditing(ByVal sender As Object, ByVal e As ListViewEx.SubItemEndEditingEventArgs) Handles PropertyList.SubItemEndEditing
        saved = False
        If e.SubItem = 0 Then
            ' A blank name, or one the picker does not offer (unknown or already listed), drops the row.
            If e.DisplayText = "" Or Not ModList.Items.Contains(e.DisplayText) Then
                e.Item.Remove()
                calcWeight()
                Exit Sub
            End If
            If MainFrm.CheckIsNoValueProps(e.DisplayText.Replace(" ", "_")) And e.DisplayText <> MainFrm.HLD And e.DisplayText <> MainFrm.HLA Then
                e.Item.SubItems(1).Text = ""
            ElseIf e.Item.SubItems(1).Text = "" Then
                e.Item.SubItems(1).Text = 0
            End If
            calcWeight(e.Item.Index, -1, e.DisplayText)
        Else
            If Not IsNumeric(e.DisplayText) Then e.DisplayText = 0
            calcWeight(e.Item.Index, e.DisplayText)
        End If
    End Sub

    Private Sub WeaponsLibraryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeaponsLibraryToolStripMenuItem.Click
        WeaponLibrary.Show()
    End Sub

    Private Sub MaterialsBonusReferenceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaterialsBonusReferenceToolStripMenuItem.Click
        ' MaterialBonus.xml holds one element per crafting material (spaces as "_"), its bonuses as text.
        Dim doc As New Xml.XmlDocument
        doc.Load(Path.Combine(Application.StartupPath, "MaterialBonus.xml"))
        Dim text As String = ""
        For Each material As Xml.XmlNode In doc.DocumentElement.ChildNodes
            text &= material.Name.Replace("_", " ") & ": " & material.InnerText & vbCrLf
        Next
        MsgBox(text, MsgBoxStyle.Information, MaterialsBonusReferenceToolStripMenuItem.Text)
    End Sub

    Private Sub ECItemImportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ECItemImportToolStripMenuItem.Click
        ' The client's last item is the one line of Logs\Item.log under its install folder, found
        ' through the same keys as Activated.
        Dim node As String = IIf(Runtime.InteropServices.Marshal.SizeOf(GetType(IntPtr)) * 8 = 64, "Wow6432Node\", "")
        Dim regKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\" & node & "Electronic Arts\EA Games\Ultima Online Stygian Abyss")
        If regKey Is Nothing Then regKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\" & node & "Electronic Arts\EA Games\Ultima Online Enhanced")
        ECMultiImport(1, Path.Combine(Path.Combine(regKey.GetValue("InstallDir").ToString, "Logs"), "Item.log"))
    End Sub

#Region "Image"
    Private Sub ChangeImageToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChangeImageToolStripMenuItem.Click
        If ofdimg.ShowDialog = Windows.Forms.DialogResult.OK Then
            creatureImage.Image = MainFrm.LoadImage(ofdimg.FileName)
            noImage.Checked = False
            saved = False
        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        Dim ext As String = "jpg"
        If creatureImage.Image.RawFormat.Equals(Drawing.Imaging.ImageFormat.Gif) Then
            ext = "gif"
        ElseIf creatureImage.Image.RawFormat.Equals(Drawing.Imaging.ImageFormat.Png) Then
            ext = "png"
        End If
        sfd2.Filter = ext & "|*." & ext
        sfd2.FileName = ItemName.Text
        If sfd2.ShowDialog = Windows.Forms.DialogResult.OK Then
            If File.Exists(sfd2.FileName) Then File.Delete(sfd2.FileName)
            creatureImage.Image.Save(sfd2.FileName)
        End If
    End Sub

    Private Sub creatureImage_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles creatureImage.MouseUp
        ' As in the Bestiary: the right button opens the image menu, the others show the picture.
        If e.Button = MouseButtons.Right Then
            ImageMenu.Show(creatureImage, e.Location)
        ElseIf noImage.Checked = False Then
            Dim iv As New ImageView
            iv.BeastPic.Image = creatureImage.Image
            iv.Show()
        End If
    End Sub

#End Region

End Class
