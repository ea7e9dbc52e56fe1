Imports BaseTools
Imports System.IO

Partial Public Class Item_Maker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads an item file written by Save: the layer and the name come from the file name
    ''' ("Layer_Name.uteItem"), the rest from its elements; each element ModList knows is a
    ''' property row, stored as "value|checked".
    ''' </summary>
    Public Sub FileCall(ByVal fil As String)
        wait(False)
        clear()
        isLoading = True

        Dim itemFile As String = Path.GetFileNameWithoutExtension(fil)
        itemFile = itemFile.Split("\"c)(itemFile.Split("\"c).Length - 1)
        Dim layer As String = itemFile.Split("_"c)(0)
        ItemName.Text = itemFile.Substring(layer.Length + 1)
        Layers.SelectedIndex = Layers.Items.IndexOf(layer)

        Dim img As String = XMLOP.ReadElement(fil, "Image")
        If img <> "" AndAlso File.Exists(Path.Combine(Application.StartupPath, "Items\Images\" & img)) Then
            creatureImage.Image = MainFrm.LoadImage(Path.Combine(Application.StartupPath, "Items\Images\" & img))
            noImage.Checked = False
        End If
        txtDesc.Text = XMLOP.ReadElement(fil, "Description")
        chkStealable.Checked = (XMLOP.ReadElement(fil, "Stealable") = "True")
        cmbArmorType.Text = XMLOP.ReadElement(fil, "Armor_Type")
        If layer = "Weapon" Then
            cmbWeaponsType.Text = XMLOP.ReadElement(fil, "Weapon_Type")
            SpeedList.Text = XMLOP.ReadElement(fil, "Weapon_Speed")
            ranged.Checked = (XMLOP.ReadElement(fil, "Range_Weapon") = "True")
            Dim damage As String = XMLOP.ReadElement(fil, "Weapon_Damage")
            If damage.Contains("-") Then
                cmbMin.Text = damage.Split("-"c)(0)
                cmbMax.Text = damage.Split("-"c)(1)
            End If
        End If
        ' Save writes these flags only when they are set.
        elfRemoved = (XMLOP.ReadElement(fil, "elfRemoved") <> "")
        strreqremoved = (XMLOP.ReadElement(fil, "strreqremoved") <> "")
        gargRemoved = (XMLOP.ReadElement(fil, "gargRemoved") <> "")

        Dim xmld As New Xml.XmlDocument
        xmld.XmlResolver = Nothing
        xmld.Load(fil)
        For Each node As Xml.XmlNode In xmld.ChildNodes(1).ChildNodes
            Dim index As Integer = MainFrm.ModList.Items.IndexOf(node.Name.Replace("_", " "))
            If index < 0 OrElse MainFrm.ModList.Items(index).ToString = "" Then Continue For
            Dim row As ListViewItem = PropertyList.Items.Add(MainFrm.ModList.Items(index).ToString)
            row.SubItems.Add(node.InnerText.Split("|"c)(0).Trim)
            row.SubItems.Add("")
            If node.InnerText.Split("|"c).Length > 1 Then row.Checked = (node.InnerText.Split("|"c)(1).Trim = "True")
            row.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Next

        isLoading = False
        loadModList()
        calcWeight()
        saved = True
        wait(True)
    End Sub

    ''' <summary>
    ''' Empties the form for a new item; the layer stays as chosen.
    ''' </summary>
    Public Sub clear()
        ItemName.Text = ""
        PropertyList.Items.Clear()
        txtDesc.Text = ""
        chkStealable.Checked = False
        ranged.Checked = False
        cmbArmorType.Text = ""
        lblMaterials.Text = ""
        elfRemoved = False
        gargRemoved = False
        strreqremoved = True
        creatureImage.Image = My.Resources.image_not_available
        noImage.Checked = True
        loadModList()
        calcWeight()
        saved = True
    End Sub

    ''' <summary>
    ''' Rebuilds the property picker without the names already in PropertyList, so each property can
    ''' be added only once.
    ''' </summary>
    Public Sub loadModList()
        ModList.Items.Clear()
        For i As Integer = 0 To MainFrm.ModList.Items.Count - 1
            ModList.Items.Add(MainFrm.ModList.Items(i).ToString)
        Next

        'Delete mods which have already been listed
        Dim y As Integer
        For i As Integer = 0 To PropertyList.Items.Count - 1
            y = ModList.Items.IndexOf(PropertyList.Items(i).Text)
            If y >= 0 Then ModList.Items.RemoveAt(y)
        Next
    End Sub

End Class
