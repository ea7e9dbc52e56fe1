Partial Class Item_Maker
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Item_Maker))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveCurrentItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdvancedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialsBonusReferenceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeaponsLibraryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ECItemImportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ECItemImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportItemFromAListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemNamelbl = New System.Windows.Forms.Label()
        Me.ItemName = New System.Windows.Forms.TextBox()
        Me.PropertyList = New ListViewEx.ListViewEx()
        Me.Props = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Vals = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Caps = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Add = New System.Windows.Forms.Button()
        Me.Remove = New System.Windows.Forms.Button()
        Me.LayerLbl = New System.Windows.Forms.Label()
        Me.TextBox = New System.Windows.Forms.TextBox()
        Me.OFD = New System.Windows.Forms.OpenFileDialog()
        Me.Imbuinglbl = New System.Windows.Forms.Label()
        Me.lblweight = New System.Windows.Forms.Label()
        Me.lblWeaponSpeed = New System.Windows.Forms.Label()
        Me.lbls = New System.Windows.Forms.Label()
        Me.ranged = New System.Windows.Forms.CheckBox()
        Me.lblWeaponDamage = New System.Windows.Forms.Label()
        Me.lblmin = New System.Windows.Forms.Label()
        Me.lblArmorType = New System.Windows.Forms.Label()
        Me.lblCheckInfo = New System.Windows.Forms.Label()
        Me.lblMaterials = New System.Windows.Forms.Label()
        Me.lblBaseWeapons = New System.Windows.Forms.Label()
        Me.Special2 = New System.Windows.Forms.TextBox()
        Me.Special1 = New System.Windows.Forms.TextBox()
        Me.lblSpecial1 = New System.Windows.Forms.TextBox()
        Me.lblSpecial2 = New System.Windows.Forms.TextBox()
        Me.MainGrp = New System.Windows.Forms.GroupBox()
        Me.ImgPanel = New System.Windows.Forms.Panel()
        Me.creatureImage = New BaseTools.AdvancedPictureBox()
        Me.ImageMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ChangeImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblShieldType = New System.Windows.Forms.Label()
        Me.chkStealable = New System.Windows.Forms.CheckBox()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.lbldescription = New System.Windows.Forms.Label()
        Me.noImage = New System.Windows.Forms.CheckBox()
        Me.lblSkill = New System.Windows.Forms.Label()
        Me.cmbMax = New BaseTools.AutoCompleteCombo()
        Me.cmbMin = New BaseTools.AutoCompleteCombo()
        Me.ModList = New BaseTools.AutoCompleteCombo()
        Me.SpeedList = New BaseTools.AutoCompleteCombo()
        Me.LangLayersList = New BaseTools.AutoCompleteCombo()
        Me.Layers = New BaseTools.AutoCompleteCombo()
        Me.cmbArmorType = New BaseTools.AutoCompleteCombo()
        Me.cmbWeaponsType = New BaseTools.AutoCompleteCombo()
        Me.ofdimg = New System.Windows.Forms.OpenFileDialog()
        Me.sfd2 = New System.Windows.Forms.SaveFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.SavedLbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.special1Pic = New System.Windows.Forms.PictureBox()
        Me.special2Pic = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        Me.MainGrp.SuspendLayout()
        Me.ImgPanel.SuspendLayout()
        CType(Me.creatureImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ImageMenu.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.special1Pic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.special2Pic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.AdvancedToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1056, 40)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewItemToolStripMenuItem, Me.SaveCurrentItemToolStripMenuItem, Me.LoadItemToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Image = CType(resources.GetObject("FileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FileToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(69, 36)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewItemToolStripMenuItem
        '
        Me.NewItemToolStripMenuItem.Image = CType(resources.GetObject("NewItemToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewItemToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NewItemToolStripMenuItem.Name = "NewItemToolStripMenuItem"
        Me.NewItemToolStripMenuItem.Size = New System.Drawing.Size(233, 38)
        Me.NewItemToolStripMenuItem.Text = "New Item"
        '
        'SaveCurrentItemToolStripMenuItem
        '
        Me.SaveCurrentItemToolStripMenuItem.Image = CType(resources.GetObject("SaveCurrentItemToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveCurrentItemToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaveCurrentItemToolStripMenuItem.Name = "SaveCurrentItemToolStripMenuItem"
        Me.SaveCurrentItemToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveCurrentItemToolStripMenuItem.Size = New System.Drawing.Size(233, 38)
        Me.SaveCurrentItemToolStripMenuItem.Text = "Save Current Item"
        '
        'LoadItemToolStripMenuItem
        '
        Me.LoadItemToolStripMenuItem.Image = CType(resources.GetObject("LoadItemToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LoadItemToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LoadItemToolStripMenuItem.Name = "LoadItemToolStripMenuItem"
        Me.LoadItemToolStripMenuItem.Size = New System.Drawing.Size(233, 38)
        Me.LoadItemToolStripMenuItem.Text = "Load Item"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(233, 38)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'AdvancedToolStripMenuItem
        '
        Me.AdvancedToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MaterialsBonusReferenceToolStripMenuItem, Me.WeaponsLibraryToolStripMenuItem, Me.ECItemImportToolStripMenuItem1})
        Me.AdvancedToolStripMenuItem.Image = CType(resources.GetObject("AdvancedToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AdvancedToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AdvancedToolStripMenuItem.Name = "AdvancedToolStripMenuItem"
        Me.AdvancedToolStripMenuItem.Size = New System.Drawing.Size(104, 36)
        Me.AdvancedToolStripMenuItem.Text = "Advanced"
        '
        'MaterialsBonusReferenceToolStripMenuItem
        '
        Me.MaterialsBonusReferenceToolStripMenuItem.Image = CType(resources.GetObject("MaterialsBonusReferenceToolStripMenuItem.Image"), System.Drawing.Image)
        Me.MaterialsBonusReferenceToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.MaterialsBonusReferenceToolStripMenuItem.Name = "MaterialsBonusReferenceToolStripMenuItem"
        Me.MaterialsBonusReferenceToolStripMenuItem.Size = New System.Drawing.Size(224, 38)
        Me.MaterialsBonusReferenceToolStripMenuItem.Text = "Material Bonus Reference"
        '
        'WeaponsLibraryToolStripMenuItem
        '
        Me.WeaponsLibraryToolStripMenuItem.Image = CType(resources.GetObject("WeaponsLibraryToolStripMenuItem.Image"), System.Drawing.Image)
        Me.WeaponsLibraryToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WeaponsLibraryToolStripMenuItem.Name = "WeaponsLibraryToolStripMenuItem"
        Me.WeaponsLibraryToolStripMenuItem.Size = New System.Drawing.Size(224, 38)
        Me.WeaponsLibraryToolStripMenuItem.Text = "Weapon's Library"
        '
        'ECItemImportToolStripMenuItem1
        '
        Me.ECItemImportToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ECItemImportToolStripMenuItem, Me.ImportItemFromAListToolStripMenuItem})
        Me.ECItemImportToolStripMenuItem1.Image = CType(resources.GetObject("ECItemImportToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ECItemImportToolStripMenuItem1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ECItemImportToolStripMenuItem1.Name = "ECItemImportToolStripMenuItem1"
        Me.ECItemImportToolStripMenuItem1.Size = New System.Drawing.Size(224, 38)
        Me.ECItemImportToolStripMenuItem1.Text = "EC Item Import"
        '
        'ECItemImportToolStripMenuItem
        '
        Me.ECItemImportToolStripMenuItem.Image = CType(resources.GetObject("ECItemImportToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ECItemImportToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ECItemImportToolStripMenuItem.Name = "ECItemImportToolStripMenuItem"
        Me.ECItemImportToolStripMenuItem.Size = New System.Drawing.Size(230, 38)
        Me.ECItemImportToolStripMenuItem.Text = "Import a single item"
        '
        'ImportItemFromAListToolStripMenuItem
        '
        Me.ImportItemFromAListToolStripMenuItem.Image = CType(resources.GetObject("ImportItemFromAListToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ImportItemFromAListToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ImportItemFromAListToolStripMenuItem.Name = "ImportItemFromAListToolStripMenuItem"
        Me.ImportItemFromAListToolStripMenuItem.Size = New System.Drawing.Size(230, 38)
        Me.ImportItemFromAListToolStripMenuItem.Text = "Import an Item From a List"
        '
        'ItemNamelbl
        '
        Me.ItemNamelbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemNamelbl.Location = New System.Drawing.Point(10, 20)
        Me.ItemNamelbl.Name = "ItemNamelbl"
        Me.ItemNamelbl.Size = New System.Drawing.Size(119, 13)
        Me.ItemNamelbl.TabIndex = 1
        Me.ItemNamelbl.Text = "Item Name"
        Me.ItemNamelbl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ItemName
        '
        Me.ItemName.Location = New System.Drawing.Point(135, 17)
        Me.ItemName.Name = "ItemName"
        Me.ItemName.Size = New System.Drawing.Size(190, 20)
        Me.ItemName.TabIndex = 0
        '
        'PropertyList
        '
        Me.PropertyList.AllowColumnReorder = True
        Me.PropertyList.CheckBoxes = True
        Me.PropertyList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Props, Me.Vals, Me.Caps})
        Me.PropertyList.DoubleClickActivation = False
        Me.PropertyList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PropertyList.FullRowSelect = True
        Me.PropertyList.GridLines = True
        Me.PropertyList.LabelEdit = True
        Me.PropertyList.Location = New System.Drawing.Point(106, 282)
        Me.PropertyList.MultiSelect = False
        Me.PropertyList.Name = "PropertyList"
        Me.PropertyList.ShowItemToolTips = True
        Me.PropertyList.Size = New System.Drawing.Size(341, 265)
        Me.PropertyList.TabIndex = 11
        Me.PropertyList.UseCompatibleStateImageBehavior = False
        Me.PropertyList.View = System.Windows.Forms.View.Details
        '
        'Props
        '
        Me.Props.Text = "Property"
        Me.Props.Width = 195
        '
        'Vals
        '
        Me.Vals.Text = "Value"
        '
        'Caps
        '
        Me.Caps.Text = "Cap"
        '
        'Add
        '
        Me.Add.Location = New System.Drawing.Point(150, 593)
        Me.Add.Name = "Add"
        Me.Add.Size = New System.Drawing.Size(109, 22)
        Me.Add.TabIndex = 10
        Me.Add.Text = "Add Property"
        Me.Add.UseVisualStyleBackColor = True
        '
        'Remove
        '
        Me.Remove.Location = New System.Drawing.Point(301, 593)
        Me.Remove.Name = "Remove"
        Me.Remove.Size = New System.Drawing.Size(109, 22)
        Me.Remove.TabIndex = 12
        Me.Remove.Text = "Remove Property"
        Me.Remove.UseVisualStyleBackColor = True
        '
        'LayerLbl
        '
        Me.LayerLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayerLbl.Location = New System.Drawing.Point(39, 48)
        Me.LayerLbl.Name = "LayerLbl"
        Me.LayerLbl.Size = New System.Drawing.Size(90, 13)
        Me.LayerLbl.TabIndex = 6
        Me.LayerLbl.Text = "Layer"
        Me.LayerLbl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextBox
        '
        Me.TextBox.Location = New System.Drawing.Point(427, 608)
        Me.TextBox.Name = "TextBox"
        Me.TextBox.Size = New System.Drawing.Size(33, 20)
        Me.TextBox.TabIndex = 9
        Me.TextBox.Visible = False
        '
        'OFD
        '
        Me.OFD.Filter = resources.GetString("OFD.Filter")
        '
        'Imbuinglbl
        '
        Me.Imbuinglbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Imbuinglbl.Location = New System.Drawing.Point(139, 550)
        Me.Imbuinglbl.Name = "Imbuinglbl"
        Me.Imbuinglbl.Size = New System.Drawing.Size(192, 13)
        Me.Imbuinglbl.TabIndex = 10
        Me.Imbuinglbl.Text = "Imbuing Weight"
        Me.Imbuinglbl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblweight
        '
        Me.lblweight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblweight.Location = New System.Drawing.Point(337, 550)
        Me.lblweight.Name = "lblweight"
        Me.lblweight.Size = New System.Drawing.Size(62, 13)
        Me.lblweight.TabIndex = 11
        Me.lblweight.Text = "0/500"
        Me.lblweight.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblWeaponSpeed
        '
        Me.lblWeaponSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeaponSpeed.Location = New System.Drawing.Point(1, 124)
        Me.lblWeaponSpeed.Name = "lblWeaponSpeed"
        Me.lblWeaponSpeed.Size = New System.Drawing.Size(128, 13)
        Me.lblWeaponSpeed.TabIndex = 12
        Me.lblWeaponSpeed.Text = "Weapon Speed"
        Me.lblWeaponSpeed.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblWeaponSpeed.Visible = False
        '
        'lbls
        '
        Me.lbls.AutoSize = True
        Me.lbls.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbls.Location = New System.Drawing.Point(202, 124)
        Me.lbls.Name = "lbls"
        Me.lbls.Size = New System.Drawing.Size(13, 13)
        Me.lbls.TabIndex = 14
        Me.lbls.Text = "s"
        Me.lbls.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lbls.Visible = False
        '
        'ranged
        '
        Me.ranged.AutoSize = True
        Me.ranged.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ranged.Location = New System.Drawing.Point(250, 123)
        Me.ranged.Name = "ranged"
        Me.ranged.Size = New System.Drawing.Size(114, 17)
        Me.ranged.TabIndex = 5
        Me.ranged.Text = "Range Weapon"
        Me.ranged.UseVisualStyleBackColor = True
        '
        'lblWeaponDamage
        '
        Me.lblWeaponDamage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeaponDamage.Location = New System.Drawing.Point(1, 151)
        Me.lblWeaponDamage.Name = "lblWeaponDamage"
        Me.lblWeaponDamage.Size = New System.Drawing.Size(128, 13)
        Me.lblWeaponDamage.TabIndex = 16
        Me.lblWeaponDamage.Text = "Base Damage"
        Me.lblWeaponDamage.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblWeaponDamage.Visible = False
        '
        'lblmin
        '
        Me.lblmin.AutoSize = True
        Me.lblmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmin.Location = New System.Drawing.Point(204, 151)
        Me.lblmin.Name = "lblmin"
        Me.lblmin.Size = New System.Drawing.Size(11, 13)
        Me.lblmin.TabIndex = 18
        Me.lblmin.Text = "-"
        Me.lblmin.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblmin.Visible = False
        '
        'lblArmorType
        '
        Me.lblArmorType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArmorType.Location = New System.Drawing.Point(1, 78)
        Me.lblArmorType.Name = "lblArmorType"
        Me.lblArmorType.Size = New System.Drawing.Size(128, 13)
        Me.lblArmorType.TabIndex = 21
        Me.lblArmorType.Text = "Base Armor Type"
        Me.lblArmorType.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblArmorType.Visible = False
        '
        'lblCheckInfo
        '
        Me.lblCheckInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckInfo.Location = New System.Drawing.Point(84, 566)
        Me.lblCheckInfo.Name = "lblCheckInfo"
        Me.lblCheckInfo.Size = New System.Drawing.Size(372, 23)
        Me.lblCheckInfo.TabIndex = 22
        Me.lblCheckInfo.Text = "(Check for not to weight a property)"
        Me.lblCheckInfo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblMaterials
        '
        Me.lblMaterials.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMaterials.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaterials.Location = New System.Drawing.Point(146, 622)
        Me.lblMaterials.Name = "lblMaterials"
        Me.lblMaterials.Size = New System.Drawing.Size(262, 76)
        Me.lblMaterials.TabIndex = 23
        Me.lblMaterials.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblBaseWeapons
        '
        Me.lblBaseWeapons.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBaseWeapons.Location = New System.Drawing.Point(1, 78)
        Me.lblBaseWeapons.Name = "lblBaseWeapons"
        Me.lblBaseWeapons.Size = New System.Drawing.Size(128, 13)
        Me.lblBaseWeapons.TabIndex = 25
        Me.lblBaseWeapons.Text = "Base Weapon Type"
        Me.lblBaseWeapons.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblBaseWeapons.Visible = False
        '
        'Special2
        '
        Me.Special2.Location = New System.Drawing.Point(785, 567)
        Me.Special2.Name = "Special2"
        Me.Special2.Size = New System.Drawing.Size(26, 20)
        Me.Special2.TabIndex = 28
        Me.Special2.Visible = False
        '
        'Special1
        '
        Me.Special1.Location = New System.Drawing.Point(90, 576)
        Me.Special1.Name = "Special1"
        Me.Special1.Size = New System.Drawing.Size(26, 20)
        Me.Special1.TabIndex = 29
        Me.Special1.Visible = False
        '
        'lblSpecial1
        '
        Me.lblSpecial1.BackColor = System.Drawing.Color.White
        Me.lblSpecial1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblSpecial1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecial1.Location = New System.Drawing.Point(6, 241)
        Me.lblSpecial1.Multiline = True
        Me.lblSpecial1.Name = "lblSpecial1"
        Me.lblSpecial1.ReadOnly = True
        Me.lblSpecial1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblSpecial1.Size = New System.Drawing.Size(230, 384)
        Me.lblSpecial1.TabIndex = 81
        Me.lblSpecial1.TabStop = False
        '
        'lblSpecial2
        '
        Me.lblSpecial2.BackColor = System.Drawing.Color.White
        Me.lblSpecial2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lblSpecial2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecial2.Location = New System.Drawing.Point(821, 241)
        Me.lblSpecial2.Multiline = True
        Me.lblSpecial2.Name = "lblSpecial2"
        Me.lblSpecial2.ReadOnly = True
        Me.lblSpecial2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblSpecial2.Size = New System.Drawing.Size(230, 384)
        Me.lblSpecial2.TabIndex = 82
        Me.lblSpecial2.TabStop = False
        '
        'MainGrp
        '
        Me.MainGrp.Controls.Add(Me.ImgPanel)
        Me.MainGrp.Controls.Add(Me.lblShieldType)
        Me.MainGrp.Controls.Add(Me.chkStealable)
        Me.MainGrp.Controls.Add(Me.txtDesc)
        Me.MainGrp.Controls.Add(Me.lbldescription)
        Me.MainGrp.Controls.Add(Me.noImage)
        Me.MainGrp.Controls.Add(Me.lblSkill)
        Me.MainGrp.Controls.Add(Me.lblMaterials)
        Me.MainGrp.Controls.Add(Me.lblCheckInfo)
        Me.MainGrp.Controls.Add(Me.cmbMax)
        Me.MainGrp.Controls.Add(Me.lblmin)
        Me.MainGrp.Controls.Add(Me.cmbMin)
        Me.MainGrp.Controls.Add(Me.ModList)
        Me.MainGrp.Controls.Add(Me.lblWeaponDamage)
        Me.MainGrp.Controls.Add(Me.ranged)
        Me.MainGrp.Controls.Add(Me.lbls)
        Me.MainGrp.Controls.Add(Me.SpeedList)
        Me.MainGrp.Controls.Add(Me.lblWeaponSpeed)
        Me.MainGrp.Controls.Add(Me.lblweight)
        Me.MainGrp.Controls.Add(Me.Imbuinglbl)
        Me.MainGrp.Controls.Add(Me.LangLayersList)
        Me.MainGrp.Controls.Add(Me.TextBox)
        Me.MainGrp.Controls.Add(Me.Layers)
        Me.MainGrp.Controls.Add(Me.LayerLbl)
        Me.MainGrp.Controls.Add(Me.Remove)
        Me.MainGrp.Controls.Add(Me.Add)
        Me.MainGrp.Controls.Add(Me.PropertyList)
        Me.MainGrp.Controls.Add(Me.ItemName)
        Me.MainGrp.Controls.Add(Me.ItemNamelbl)
        Me.MainGrp.Controls.Add(Me.lblArmorType)
        Me.MainGrp.Controls.Add(Me.lblBaseWeapons)
        Me.MainGrp.Controls.Add(Me.cmbArmorType)
        Me.MainGrp.Controls.Add(Me.cmbWeaponsType)
        Me.MainGrp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MainGrp.Location = New System.Drawing.Point(250, 49)
        Me.MainGrp.Name = "MainGrp"
        Me.MainGrp.Size = New System.Drawing.Size(561, 711)
        Me.MainGrp.TabIndex = 83
        Me.MainGrp.TabStop = False
        '
        'ImgPanel
        '
        Me.ImgPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ImgPanel.Controls.Add(Me.creatureImage)
        Me.ImgPanel.Location = New System.Drawing.Point(374, 16)
        Me.ImgPanel.Name = "ImgPanel"
        Me.ImgPanel.Size = New System.Drawing.Size(180, 153)
        Me.ImgPanel.TabIndex = 91
        '
        'creatureImage
        '
        Me.creatureImage.ContextMenuStrip = Me.ImageMenu
        Me.creatureImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.creatureImage.ErrorImage = My.Resources.Resources.image_not_available
        Me.creatureImage.Image = My.Resources.Resources.image_not_available
        Me.creatureImage.InitialImage = My.Resources.Resources.image_not_available
        Me.creatureImage.Location = New System.Drawing.Point(3, 4)
        Me.creatureImage.Name = "creatureImage"
        Me.creatureImage.Size = New System.Drawing.Size(116, 97)
        Me.creatureImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.creatureImage.TabIndex = 89
        Me.creatureImage.TabStop = False
        '
        'ImageMenu
        '
        Me.ImageMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeImageToolStripMenuItem, Me.ToolStripSeparator4, Me.SaveAsToolStripMenuItem})
        Me.ImageMenu.Name = "ImageMenu"
        Me.ImageMenu.Size = New System.Drawing.Size(152, 54)
        '
        'ChangeImageToolStripMenuItem
        '
        Me.ChangeImageToolStripMenuItem.Name = "ChangeImageToolStripMenuItem"
        Me.ChangeImageToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ChangeImageToolStripMenuItem.Text = "Change Image"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(148, 6)
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As..."
        '
        'lblShieldType
        '
        Me.lblShieldType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShieldType.Location = New System.Drawing.Point(1, 78)
        Me.lblShieldType.Name = "lblShieldType"
        Me.lblShieldType.Size = New System.Drawing.Size(128, 13)
        Me.lblShieldType.TabIndex = 90
        Me.lblShieldType.Text = "Base Shield Type"
        Me.lblShieldType.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblShieldType.Visible = False
        '
        'chkStealable
        '
        Me.chkStealable.AutoSize = True
        Me.chkStealable.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStealable.Location = New System.Drawing.Point(138, 183)
        Me.chkStealable.Name = "chkStealable"
        Me.chkStealable.Size = New System.Drawing.Size(79, 17)
        Me.chkStealable.TabIndex = 8
        Me.chkStealable.Text = "Stealable"
        Me.chkStealable.UseVisualStyleBackColor = True
        '
        'txtDesc
        '
        Me.txtDesc.Location = New System.Drawing.Point(135, 206)
        Me.txtDesc.Multiline = True
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDesc.Size = New System.Drawing.Size(312, 66)
        Me.txtDesc.TabIndex = 9
        '
        'lbldescription
        '
        Me.lbldescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldescription.Location = New System.Drawing.Point(6, 202)
        Me.lbldescription.Name = "lbldescription"
        Me.lbldescription.Size = New System.Drawing.Size(123, 13)
        Me.lbldescription.TabIndex = 86
        Me.lbldescription.Text = "Description:"
        Me.lbldescription.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'noImage
        '
        Me.noImage.AutoSize = True
        Me.noImage.Location = New System.Drawing.Point(474, 181)
        Me.noImage.Name = "noImage"
        Me.noImage.Size = New System.Drawing.Size(81, 17)
        Me.noImage.TabIndex = 85
        Me.noImage.Text = "CheckBox1"
        Me.noImage.UseVisualStyleBackColor = True
        Me.noImage.Visible = False
        '
        'lblSkill
        '
        Me.lblSkill.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSkill.Location = New System.Drawing.Point(135, 97)
        Me.lblSkill.Name = "lblSkill"
        Me.lblSkill.Size = New System.Drawing.Size(190, 13)
        Me.lblSkill.TabIndex = 26
        Me.lblSkill.Text = "<SKILL>"
        Me.lblSkill.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblSkill.Visible = False
        '
        'cmbMax
        '
        Me.cmbMax.EnableAutoComplete = True
        Me.cmbMax.FormattingEnabled = True
        Me.cmbMax.Items.AddRange(New Object() {"4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30"})
        Me.cmbMax.Location = New System.Drawing.Point(221, 148)
        Me.cmbMax.Name = "cmbMax"
        Me.cmbMax.ResetOnClear = False
        Me.cmbMax.Size = New System.Drawing.Size(63, 21)
        Me.cmbMax.TabIndex = 7
        Me.cmbMax.Visible = False
        '
        'cmbMin
        '
        Me.cmbMin.EnableAutoComplete = True
        Me.cmbMin.FormattingEnabled = True
        Me.cmbMin.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30"})
        Me.cmbMin.Location = New System.Drawing.Point(135, 148)
        Me.cmbMin.Name = "cmbMin"
        Me.cmbMin.ResetOnClear = False
        Me.cmbMin.Size = New System.Drawing.Size(63, 21)
        Me.cmbMin.TabIndex = 6
        Me.cmbMin.Visible = False
        '
        'ModList
        '
        Me.ModList.EnableAutoComplete = True
        Me.ModList.FormattingEnabled = True
        Me.ModList.Items.AddRange(New Object() {"Elf Only", "Gargoyle Only", "Artifact Rarity", "", "Alchemy", "Anatomy", "Animal Lore", "Item Identification", "Arms Lore", "Parrying", "Begging", "Blacksmith", "Bowcraft and Fletching", "Peacemaking", "Camping", "Carpentry", "Cartography", "Cooking", "Detecting Hidden", "Discordance", "Evaluating Intelligence", "Healing", "Fishing", "Forensics Evaluatation", "Herding", "Hiding", "Provocation", "Inscription", "Lockpicking", "Magery", "Resisting Spells", "Tactics", "Snooping", "Musicianship", "Poisoning", "Archery", "Spirit Speak", "Stealing", "Tailoring", "Animal Taming", "Taste Identification", "Tinkering", "Tracking", "Veterinary", "Swordsmanship", "Mace Fighting", "Fencing", "Wrestling", "Lumberjacking", "Mining", "Meditation", "Stealth", "Remove Trap", "Necromancy", "Focus", "Chivalry", "Bushido", "Ninjitsu", "Spellweaving", "Throwing", "Mysticism", "Imbuing", "", "Air Elemental Slayer", "Arachnid Slayer", "Blood Elemental Slayer", "Demon Slayer", "Dragon Slayer", "Earth Elemental Slayer", "Elemental Slayer", "Fire Elemental Slayer", "Gargoyle Slayer", "Lizardman Slayer", "Ogre Slayer", "Ophidian Slayer", "Orc Slayer", "Poison Elemental Slayer", "Repond Slayer", "Reptile Slayer", "Scorpion Slayer", "Snake Slayer", "Snow Elemental Slayer", "Spider Slayer", "Terathan Slayer", "Troll Slayer", "Water Elemental Slayer", "Undead Slayer", "Fey Slayer", "Bat Slayer", "Bear Slayer", "Beetle Slayer", "Bird Slayer", "Bovine Slayer", "Flame Slayer", "Ice Slayer", "Mage Slayer", "Vermin Slayer", "Wolf Slayer", "", "Night Sight", "Balanced", "Blessed", "Faction Item", "Exceptional", "Mage Armor", "Use Best Weapon Skill", "Increased Karma Loss", "", "Self Repair", "Luck", "", "Hit Dispel", "Hit Magic Arrow", "Hit Fireball", "Hit Lightning", "Hit Harm", "Velocity", "", "Hit Physical Area", "Hit Fire Area", "Hit Cold Area", "Hit Poison Area", "Hit Energy Area", "", "Damage Increase", "Damage Modifier", "Swing Speed Increase", "Hit Chance Increase", "Defence Chance Increase", "Hit Life Leech", "Hit Mana Leech", "Hit Stamina Leech", "Hit Lower Defence", "Hit Lower Attack", "Lower Ammo Cost", "", "Lower Reagent Cost", "Lower Mana Cost", "Spell Damage Increase", "Faster Casting", "Faster Cast Recovery", "Mage Weapon", "Spell Channeling", "", "Reflect Physical Damage", "Hit Point Regeneration", "Stamina Regeneration", "Mana Regeneration", "Hit Point Increase", "Stamina Increase", "Mana Increase", "Strength Bonus", "Dexterity Bonus", "Intelligence Bonus", "Enhance Potions", "", "Physical Resist", "Fire Resist", "Cold Resist", "Poison Resist", "Energy Resist", "", "Physical Damage", "Fire Damage", "Cold Damage", "Poison Damage", "Energy Damage", "Chaos Damage", "", "Inscription Exceptional Bonus", "Inscription Bonus", "Tailoring Exceptional Bonus", "Tailoring Bonus", "Blacksmith Exceptional Bonus", "Blacksmith Bonus", "Tinkering Exceptional Bonus", "Tinkering Bonus", "Carpentry Exceptional Bonus", "Carpentry Bonus", "Alchemy Bonus", "Cartography Exceptional Bonus", "Cartography Bonus", "Cooking Exceptional Bonus", "Cooking Bonus", "Fletching Exceptional Bonus", "Fletching Bonus", "Glassblowing Bonus", "Masonry Exceptional Bonus", "Masonry Bonus", "", "Weight Reduction", "TwoHanded", "Strength Requirement"})
        Me.ModList.Location = New System.Drawing.Point(266, 655)
        Me.ModList.Name = "ModList"
        Me.ModList.ResetOnClear = False
        Me.ModList.Size = New System.Drawing.Size(211, 21)
        Me.ModList.TabIndex = 8
        Me.ModList.Visible = False
        '
        'SpeedList
        '
        Me.SpeedList.EnableAutoComplete = True
        Me.SpeedList.FormattingEnabled = True
        Me.SpeedList.Items.AddRange(New Object() {"1.25", "2", "2.25", "2.50", "2.75", "3", "3.25", "3.50", "3.75", "4", "4.25", "4.50", "4.75", "5"})
        Me.SpeedList.Location = New System.Drawing.Point(135, 121)
        Me.SpeedList.Name = "SpeedList"
        Me.SpeedList.ResetOnClear = False
        Me.SpeedList.Size = New System.Drawing.Size(63, 21)
        Me.SpeedList.TabIndex = 4
        Me.SpeedList.Visible = False
        '
        'LangLayersList
        '
        Me.LangLayersList.EnableAutoComplete = True
        Me.LangLayersList.FormattingEnabled = True
        Me.LangLayersList.Location = New System.Drawing.Point(135, 45)
        Me.LangLayersList.Name = "LangLayersList"
        Me.LangLayersList.ResetOnClear = False
        Me.LangLayersList.Size = New System.Drawing.Size(155, 21)
        Me.LangLayersList.TabIndex = 1
        '
        'Layers
        '
        Me.Layers.EnableAutoComplete = True
        Me.Layers.FormattingEnabled = True
        Me.Layers.Items.AddRange(New Object() {"Head", "Ears", "Neck", "Talisman", "Shirt", "Sash", "Armor", "Robe", "Cloak", "Belt", "Arms", "Gloves", "Ring", "Bracelet", "Weapon", "Shield", "Pants", "Skirt", "Shoes", "Instrument", "Decorative"})
        Me.Layers.Location = New System.Drawing.Point(135, 45)
        Me.Layers.Name = "Layers"
        Me.Layers.ResetOnClear = False
        Me.Layers.Size = New System.Drawing.Size(155, 21)
        Me.Layers.TabIndex = 1
        Me.Layers.Visible = False
        '
        'cmbArmorType
        '
        Me.cmbArmorType.EnableAutoComplete = True
        Me.cmbArmorType.FormattingEnabled = True
        Me.cmbArmorType.Location = New System.Drawing.Point(135, 72)
        Me.cmbArmorType.Name = "cmbArmorType"
        Me.cmbArmorType.ResetOnClear = False
        Me.cmbArmorType.Size = New System.Drawing.Size(190, 21)
        Me.cmbArmorType.TabIndex = 3
        Me.cmbArmorType.Visible = False
        '
        'cmbWeaponsType
        '
        Me.cmbWeaponsType.EnableAutoComplete = True
        Me.cmbWeaponsType.FormattingEnabled = True
        Me.cmbWeaponsType.Location = New System.Drawing.Point(135, 73)
        Me.cmbWeaponsType.Name = "cmbWeaponsType"
        Me.cmbWeaponsType.ResetOnClear = False
        Me.cmbWeaponsType.Size = New System.Drawing.Size(190, 21)
        Me.cmbWeaponsType.TabIndex = 2
        Me.cmbWeaponsType.Visible = False
        '
        'ofdimg
        '
        Me.ofdimg.Filter = "JPG|*.JPG|PNG|*.PNG|GIF|*.GIF"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AutoSize = False
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SavedLbl})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 766)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1056, 22)
        Me.StatusStrip1.TabIndex = 85
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'SavedLbl
        '
        Me.SavedLbl.Name = "SavedLbl"
        Me.SavedLbl.Size = New System.Drawing.Size(54, 17)
        Me.SavedLbl.Text = "SavedLbl"
        '
        'special1Pic
        '
        Me.special1Pic.Image = My.Resources.Resources.unknowSpecial
        Me.special1Pic.Location = New System.Drawing.Point(93, 187)
        Me.special1Pic.Name = "special1Pic"
        Me.special1Pic.Size = New System.Drawing.Size(44, 44)
        Me.special1Pic.TabIndex = 27
        Me.special1Pic.TabStop = False
        '
        'special2Pic
        '
        Me.special2Pic.Image = My.Resources.Resources.unknowSpecial
        Me.special2Pic.Location = New System.Drawing.Point(908, 187)
        Me.special2Pic.Name = "special2Pic"
        Me.special2Pic.Size = New System.Drawing.Size(44, 44)
        Me.special2Pic.TabIndex = 26
        Me.special2Pic.TabStop = False
        '
        'Item_Maker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1056, 788)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MainGrp)
        Me.Controls.Add(Me.Special1)
        Me.Controls.Add(Me.Special2)
        Me.Controls.Add(Me.special1Pic)
        Me.Controls.Add(Me.special2Pic)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lblSpecial2)
        Me.Controls.Add(Me.lblSpecial1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Item_Maker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Item Maker"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.MainGrp.ResumeLayout(False)
        Me.MainGrp.PerformLayout()
        Me.ImgPanel.ResumeLayout(False)
        Me.ImgPanel.PerformLayout()
        CType(Me.creatureImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ImageMenu.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.special1Pic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.special2Pic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
