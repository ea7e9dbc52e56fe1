<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Item_Set_Maker
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Item_Set_Maker))
        Me.PropertyTotal = New ListViewEx.ListViewEx
        Me.Props = New System.Windows.Forms.ColumnHeader
        Me.Vals = New System.Windows.Forms.ColumnHeader
        Me.Apps = New System.Windows.Forms.ColumnHeader
        Me.ItemsList = New ListViewEx.ListViewEx
        Me.Lay = New System.Windows.Forms.ColumnHeader
        Me.Its = New System.Windows.Forms.ColumnHeader
        Me.Layers = New BaseTools.AutoCompleteCombo
        Me.SetName = New System.Windows.Forms.TextBox
        Me.ItemSetNamelbl = New System.Windows.Forms.Label
        Me.ModList = New BaseTools.AutoCompleteCombo
        Me.TextBox = New System.Windows.Forms.TextBox
        Me.Remove = New System.Windows.Forms.Button
        Me.Add = New System.Windows.Forms.Button
        Me.ItemList = New BaseTools.AutoCompleteCombo
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewSetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveCurrentSetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadSetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ApplyTO = New BaseTools.AutoCompleteCombo
        Me.OFD = New System.Windows.Forms.OpenFileDialog
        Me.LangLayersList = New BaseTools.AutoCompleteCombo
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.SavedLbl = New System.Windows.Forms.ToolStripStatusLabel
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PropertyTotal
        '
        Me.PropertyTotal.AllowColumnReorder = True
        Me.PropertyTotal.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Props, Me.Vals, Me.Apps})
        Me.PropertyTotal.DoubleClickActivation = False
        Me.PropertyTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PropertyTotal.FullRowSelect = True
        Me.PropertyTotal.GridLines = True
        Me.PropertyTotal.LabelEdit = True
        Me.PropertyTotal.Location = New System.Drawing.Point(89, 386)
        Me.PropertyTotal.MultiSelect = False
        Me.PropertyTotal.Name = "PropertyTotal"
        Me.PropertyTotal.ShowItemToolTips = True
        Me.PropertyTotal.Size = New System.Drawing.Size(401, 254)
        Me.PropertyTotal.TabIndex = 4
        Me.PropertyTotal.UseCompatibleStateImageBehavior = False
        Me.PropertyTotal.View = System.Windows.Forms.View.Details
        '
        'Props
        '
        Me.Props.Text = "Property"
        Me.Props.Width = 205
        '
        'Vals
        '
        Me.Vals.Text = "Value"
        '
        'Apps
        '
        Me.Apps.Text = "Apply to"
        Me.Apps.Width = 115
        '
        'ItemsList
        '
        Me.ItemsList.AllowColumnReorder = True
        Me.ItemsList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Lay, Me.Its})
        Me.ItemsList.DoubleClickActivation = False
        Me.ItemsList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemsList.FullRowSelect = True
        Me.ItemsList.GridLines = True
        Me.ItemsList.Location = New System.Drawing.Point(89, 83)
        Me.ItemsList.MultiSelect = False
        Me.ItemsList.Name = "ItemsList"
        Me.ItemsList.Size = New System.Drawing.Size(401, 297)
        Me.ItemsList.TabIndex = 3
        Me.ItemsList.UseCompatibleStateImageBehavior = False
        Me.ItemsList.View = System.Windows.Forms.View.Details
        '
        'Lay
        '
        Me.Lay.Text = "Layer"
        '
        'Its
        '
        Me.Its.Text = "Item"
        Me.Its.Width = 295
        '
        'Layers
        '
        Me.Layers.EnableAutoComplete = True
        Me.Layers.FormattingEnabled = True
        Me.Layers.Items.AddRange(New Object() {"Head", "Ears", "Neck", "Talisman", "Shirt", "Sash", "Armor", "Robe", "Cloak", "Belt", "Arms", "Gloves", "Ring", "Bracelet", "Weapon", "Shield", "Pants", "Skirt", "Shoes"})
        Me.Layers.Location = New System.Drawing.Point(108, 657)
        Me.Layers.Name = "Layers"
        Me.Layers.ResetOnClear = False
        Me.Layers.Size = New System.Drawing.Size(155, 21)
        Me.Layers.TabIndex = 7
        Me.Layers.Visible = False
        '
        'SetName
        '
        Me.SetName.Location = New System.Drawing.Point(242, 51)
        Me.SetName.Name = "SetName"
        Me.SetName.Size = New System.Drawing.Size(190, 20)
        Me.SetName.TabIndex = 0
        '
        'ItemSetNamelbl
        '
        Me.ItemSetNamelbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemSetNamelbl.Location = New System.Drawing.Point(12, 54)
        Me.ItemSetNamelbl.Name = "ItemSetNamelbl"
        Me.ItemSetNamelbl.Size = New System.Drawing.Size(224, 13)
        Me.ItemSetNamelbl.TabIndex = 6
        Me.ItemSetNamelbl.Text = "Item Set Name"
        Me.ItemSetNamelbl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ModList
        '
        Me.ModList.EnableAutoComplete = True
        Me.ModList.FormattingEnabled = True
        Me.ModList.Items.AddRange(New Object() {"Elf Only", "Gargoyle Only", "Artifact Rarity", "", "Alchemy", "Anatomy", "Animal Lore", "Item Identification", "Arms Lore", "Parrying", "Begging", "Blacksmith", "Bowcraft and Fletching", "Peacemaking", "Camping", "Carpentry", "Cartography", "Cooking", "Detecting Hidden", "Discordance", "Evaluating Intelligence", "Healing", "Fishing", "Forensics Evaluatation", "Herding", "Hiding", "Provocation", "Inscription", "Lockpicking", "Magery", "Resisting Spells", "Tactics", "Snooping", "Musicianship", "Poisoning", "Archery", "Spirit Speak", "Stealing", "Tailoring", "Animal Taming", "Taste Identification", "Tinkering", "Tracking", "Veterinary", "Swordsmanship", "Mace Fighting", "Fencing", "Wrestling", "Lumberjacking", "Mining", "Meditation", "Stealth", "Remove Trap", "Necromancy", "Focus", "Chivalry", "Bushido", "Ninjitsu", "Spellweaving", "Throwing", "Mysticism", "Imbuing", "", "Air Elemental Slayer", "Arachnid Slayer", "Blood Elemental Slayer", "Demon Slayer", "Dragon Slayer", "Earth Elemental Slayer", "Elemental Slayer", "Fire Elemental Slayer", "Gargoyle Slayer", "Lizardman Slayer", "Ogre Slayer", "Ophidian Slayer", "Orc Slayer", "Poison Elemental Slayer", "Repond Slayer", "Reptile Slayer", "Scorpion Slayer", "Snake Slayer", "Snow Elemental Slayer", "Spider Slayer", "Terathan Slayer", "Troll Slayer", "Water Elemental Slayer", "Undead Slayer", "Fey Slayer", "Bat Slayer", "Bear Slayer", "Beetle Slayer", "Bird Slayer", "Bovine Slayer", "Flame Slayer", "Ice Slayer", "Mage Slayer", "Vermin Slayer", "Wolf Slayer", "", "Night Sight", "Balanced", "Blessed", "Faction Item", "Exceptional", "Mage Armor", "Use Best Weapon Skill", "Increased Karma Loss", "", "Self Repair", "Luck", "", "Hit Dispel", "Hit Magic Arrow", "Hit Fireball", "Hit Lightning", "Hit Harm", "Velocity", "", "Hit Physical Area", "Hit Fire Area", "Hit Cold Area", "Hit Poison Area", "Hit Energy Area", "", "Damage Increase", "Damage Modifier", "Swing Speed Increase", "Hit Chance Increase", "Defence Chance Increase", "Hit Life Leech", "Hit Mana Leech", "Hit Stamina Leech", "Hit Lower Defence", "Hit Lower Attack", "Lower Ammo Cost", "", "Lower Reagent Cost", "Lower Mana Cost", "Spell Damage Increase", "Faster Casting", "Faster Cast Recovery", "Mage Weapon", "Spell Channeling", "", "Reflect Physical Damage", "Hit Point Regeneration", "Stamina Regeneration", "Mana Regeneration", "Hit Point Increase", "Stamina Increase", "Mana Increase", "Strength Bonus", "Dexterity Bonus", "Intelligence Bonus", "Enhance Potions", "", "Physical Resist", "Fire Resist", "Cold Resist", "Poison Resist", "Energy Resist", "", "Physical Damage", "Fire Damage", "Cold Damage", "Poison Damage", "Energy Damage", "Chaos Damage", "", "Inscription Exceptional Bonus", "Inscription Bonus", "Tailoring Exceptional Bonus", "Tailoring Bonus", "Blacksmith Exceptional Bonus", "Blacksmith Bonus", "Tinkering Exceptional Bonus", "Tinkering Bonus", "Carpentry Exceptional Bonus", "Carpentry Bonus", "Alchemy Bonus", "Cartography Exceptional Bonus", "Cartography Bonus", "Cooking Exceptional Bonus", "Cooking Bonus", "Fletching Exceptional Bonus", "Fletching Bonus", "Glassblowing Bonus", "Masonry Exceptional Bonus", "Masonry Bonus", "", "Weight Reduction", "TwoHanded", "Strength Requirement"})
        Me.ModList.Location = New System.Drawing.Point(52, 677)
        Me.ModList.Name = "ModList"
        Me.ModList.ResetOnClear = False
        Me.ModList.Size = New System.Drawing.Size(211, 21)
        Me.ModList.TabIndex = 9
        Me.ModList.Visible = False
        '
        'TextBox
        '
        Me.TextBox.Location = New System.Drawing.Point(287, 677)
        Me.TextBox.Name = "TextBox"
        Me.TextBox.Size = New System.Drawing.Size(33, 20)
        Me.TextBox.TabIndex = 10
        Me.TextBox.Visible = False
        '
        'Remove
        '
        Me.Remove.Location = New System.Drawing.Point(305, 648)
        Me.Remove.Name = "Remove"
        Me.Remove.Size = New System.Drawing.Size(109, 28)
        Me.Remove.TabIndex = 2
        Me.Remove.Text = "Remove Property"
        Me.Remove.UseVisualStyleBackColor = True
        '
        'Add
        '
        Me.Add.Location = New System.Drawing.Point(154, 648)
        Me.Add.Name = "Add"
        Me.Add.Size = New System.Drawing.Size(109, 28)
        Me.Add.TabIndex = 1
        Me.Add.Text = "Add Property"
        Me.Add.UseVisualStyleBackColor = True
        '
        'ItemList
        '
        Me.ItemList.EnableAutoComplete = True
        Me.ItemList.FormattingEnabled = True
        Me.ItemList.Location = New System.Drawing.Point(353, 609)
        Me.ItemList.Name = "ItemList"
        Me.ItemList.ResetOnClear = False
        Me.ItemList.Size = New System.Drawing.Size(226, 21)
        Me.ItemList.TabIndex = 13
        Me.ItemList.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(579, 40)
        Me.MenuStrip1.TabIndex = 14
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewSetToolStripMenuItem, Me.SaveCurrentSetToolStripMenuItem, Me.LoadSetToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Image = CType(resources.GetObject("FileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FileToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(69, 36)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewSetToolStripMenuItem
        '
        Me.NewSetToolStripMenuItem.Image = CType(resources.GetObject("NewSetToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewSetToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NewSetToolStripMenuItem.Name = "NewSetToolStripMenuItem"
        Me.NewSetToolStripMenuItem.Size = New System.Drawing.Size(225, 38)
        Me.NewSetToolStripMenuItem.Text = "New Set"
        '
        'SaveCurrentSetToolStripMenuItem
        '
        Me.SaveCurrentSetToolStripMenuItem.Image = CType(resources.GetObject("SaveCurrentSetToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveCurrentSetToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaveCurrentSetToolStripMenuItem.Name = "SaveCurrentSetToolStripMenuItem"
        Me.SaveCurrentSetToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveCurrentSetToolStripMenuItem.Size = New System.Drawing.Size(225, 38)
        Me.SaveCurrentSetToolStripMenuItem.Text = "Save Current Set"
        '
        'LoadSetToolStripMenuItem
        '
        Me.LoadSetToolStripMenuItem.Image = CType(resources.GetObject("LoadSetToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LoadSetToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LoadSetToolStripMenuItem.Name = "LoadSetToolStripMenuItem"
        Me.LoadSetToolStripMenuItem.Size = New System.Drawing.Size(225, 38)
        Me.LoadSetToolStripMenuItem.Text = "Load Set"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(225, 38)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ApplyTO
        '
        Me.ApplyTO.EnableAutoComplete = True
        Me.ApplyTO.FormattingEnabled = True
        Me.ApplyTO.Location = New System.Drawing.Point(427, 653)
        Me.ApplyTO.Name = "ApplyTO"
        Me.ApplyTO.ResetOnClear = False
        Me.ApplyTO.Size = New System.Drawing.Size(140, 21)
        Me.ApplyTO.TabIndex = 15
        Me.ApplyTO.Visible = False
        '
        'OFD
        '
        Me.OFD.Filter = "All Set Files|*.uteSet|Old Set Files|Set_*.xml"
        '
        'LangLayersList
        '
        Me.LangLayersList.EnableAutoComplete = True
        Me.LangLayersList.FormattingEnabled = True
        Me.LangLayersList.Location = New System.Drawing.Point(508, 386)
        Me.LangLayersList.Name = "LangLayersList"
        Me.LangLayersList.ResetOnClear = False
        Me.LangLayersList.Size = New System.Drawing.Size(155, 21)
        Me.LangLayersList.TabIndex = 16
        Me.LangLayersList.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SavedLbl})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 683)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(579, 22)
        Me.StatusStrip1.TabIndex = 85
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'SavedLbl
        '
        Me.SavedLbl.Name = "SavedLbl"
        Me.SavedLbl.Size = New System.Drawing.Size(54, 17)
        Me.SavedLbl.Text = "SavedLbl"
        '
        'Item_Set_Maker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(579, 705)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.LangLayersList)
        Me.Controls.Add(Me.Remove)
        Me.Controls.Add(Me.Add)
        Me.Controls.Add(Me.PropertyTotal)
        Me.Controls.Add(Me.ApplyTO)
        Me.Controls.Add(Me.ItemList)
        Me.Controls.Add(Me.TextBox)
        Me.Controls.Add(Me.ModList)
        Me.Controls.Add(Me.Layers)
        Me.Controls.Add(Me.SetName)
        Me.Controls.Add(Me.ItemSetNamelbl)
        Me.Controls.Add(Me.ItemsList)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Item_Set_Maker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Item Set Maker"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PropertyTotal As ListViewEx.ListViewEx
    Friend WithEvents Props As System.Windows.Forms.ColumnHeader
    Friend WithEvents Vals As System.Windows.Forms.ColumnHeader
    Friend WithEvents Apps As System.Windows.Forms.ColumnHeader
    Friend WithEvents ItemsList As ListViewEx.ListViewEx
    Friend WithEvents Lay As System.Windows.Forms.ColumnHeader
    Friend WithEvents Its As System.Windows.Forms.ColumnHeader
    Friend WithEvents Layers As BaseTools.AutoCompleteCombo
    Friend WithEvents SetName As System.Windows.Forms.TextBox
    Friend WithEvents ItemSetNamelbl As System.Windows.Forms.Label
    Friend WithEvents ModList As BaseTools.AutoCompleteCombo
    Friend WithEvents TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Remove As System.Windows.Forms.Button
    Friend WithEvents Add As System.Windows.Forms.Button
    Friend WithEvents ItemList As BaseTools.AutoCompleteCombo
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewSetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveCurrentSetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadSetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ApplyTO As BaseTools.AutoCompleteCombo
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LangLayersList As BaseTools.AutoCompleteCombo
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SavedLbl As System.Windows.Forms.ToolStripStatusLabel
End Class
