Partial Class Bestiary
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Bestiary))
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Name:", ""}, -1)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Super Slayer:", ""}, -1)
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Slayer:", ""}, -1)
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Slayer:", ""}, -1)
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Opposite Slayer:", ""}, -1)
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {""}, -1)
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Necromancer:", ""}, -1)
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Auto Dispel:", ""}, -1)
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Breath Attack:", ""}, -1)
        Dim ListViewItem10 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {""}, -1)
        Dim ListViewItem11 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Found At:", ""}, -1)
        Dim ListViewItem12 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "First Seen:", ""}, -1)
        Dim ListViewItem13 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {""}, -1)
        Dim ListViewItem14 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Bard Immune:", ""}, -1)
        Dim ListViewItem15 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Barding Difficulty:", ""}, -1)
        Dim ListViewItem16 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Provoke With:", ""}, -1)
        Dim ListViewItem17 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {""}, -1)
        Dim ListViewItem18 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Bard Success:", "Peace / Discord / Provoke"}, -1)
        Dim ListViewItem19 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Plain:", ""}, -1)
        Dim ListViewItem20 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Exceptional:", ""}, -1)
        Dim ListViewItem21 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Slayer:", ""}, -1)
        Dim ListViewItem22 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Opposite Slayer:", ""}, -1)
        Dim ListViewItem23 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {""}, -1)
        Dim ListViewItem24 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Tamable:", ""}, -1)
        Dim ListViewItem25 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Taming:", ""}, -1)
        Dim ListViewItem26 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Taming Success:", ""}, -1)
        Dim ListViewItem27 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Control Chance:", ""}, -1)
        Dim ListViewItem28 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Half Stat:", ""}, -1)
        Dim ListViewItem29 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Control Slots:", ""}, -1)
        Dim ListViewItem30 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Free Control:", ""}, -1)
        Dim ListViewItem31 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Pack Instinct:", ""}, -1)
        Dim ListViewItem32 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Food:", ""}, -1)
        Dim ListViewItem33 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Hits:", ""}, -1)
        Dim ListViewItem34 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Stamina:", ""}, -1)
        Dim ListViewItem35 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Mana:", ""}, -1)
        Dim ListViewItem36 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Strength:", ""}, -1)
        Dim ListViewItem37 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Dexterity:", ""}, -1)
        Dim ListViewItem38 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Intelligence:", ""}, -1)
        Dim ListViewItem39 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {""}, -1)
        Dim ListViewItem40 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Wrestling:", ""}, -1)
        Dim ListViewItem41 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Tactics:", ""}, -1)
        Dim ListViewItem42 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Resisting Spells:", ""}, -1)
        Dim ListViewItem43 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Anatomy:", ""}, -1)
        Dim ListViewItem44 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Poisoning:", ""}, -1)
        Dim ListViewItem45 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Healing:", ""}, -1)
        Dim ListViewItem46 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Magery:", ""}, -1)
        Dim ListViewItem47 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Evaluating Intelligence:", ""}, -1)
        Dim ListViewItem48 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Meditation:", ""}, -1)
        Dim ListViewItem49 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Resistances:", "", "", "", "", ""}, -1)
        Dim ListViewItem50 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Damage Type:", "", "", "", "", ""}, -1)
        Dim ListViewItem51 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"", "Base Damage:", ""}, -1)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnabeBeastsEditingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewBeastToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveCurrentBeastToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdvancedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TamingTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChampionSpawnTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SlayersTableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PeerlessKeyGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuickSearchLbl = New System.Windows.Forms.Label()
        Me.QuickSearch = New System.Windows.Forms.TextBox()
        Me.FileList = New System.Windows.Forms.ListView()
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.DataView = New ListViewEx.ListViewEx()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.creatureImage = New BaseTools.AdvancedPictureBox()
        Me.ImageMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ChangeImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatSkillList = New ListViewEx.ListViewEx()
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader13 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.DamageData = New ListViewEx.ListViewEx()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblSpecial = New System.Windows.Forms.Label()
        Me.txtSpecial = New System.Windows.Forms.TextBox()
        Me.PlainTXT = New System.Windows.Forms.TextBox()
        Me.yesnocombo = New BaseTools.AutoCompleteCombo()
        Me.trueyesNo = New BaseTools.AutoCompleteCombo()
        Me.slayerCombo = New BaseTools.AutoCompleteCombo()
        Me.CreatureList = New BaseTools.AutoCompleteCombo()
        Me.SecondBD = New System.Windows.Forms.TextBox()
        Me.noImage = New System.Windows.Forms.CheckBox()
        Me.ofdimg = New System.Windows.Forms.OpenFileDialog()
        Me.sfd2 = New System.Windows.Forms.SaveFileDialog()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.SavedLbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.creatureImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ImageMenu.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.AdvancedToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1104, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnabeBeastsEditingToolStripMenuItem, Me.ToolStripSeparator1, Me.NewBeastToolStripMenuItem, Me.SaveCurrentBeastToolStripMenuItem, Me.ToolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'EnabeBeastsEditingToolStripMenuItem
        '
        Me.EnabeBeastsEditingToolStripMenuItem.Name = "EnabeBeastsEditingToolStripMenuItem"
        Me.EnabeBeastsEditingToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.EnabeBeastsEditingToolStripMenuItem.Text = "Enable Editing"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(177, 6)
        '
        'NewBeastToolStripMenuItem
        '
        Me.NewBeastToolStripMenuItem.Name = "NewBeastToolStripMenuItem"
        Me.NewBeastToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NewBeastToolStripMenuItem.Text = "New Beast"
        '
        'SaveCurrentBeastToolStripMenuItem
        '
        Me.SaveCurrentBeastToolStripMenuItem.Name = "SaveCurrentBeastToolStripMenuItem"
        Me.SaveCurrentBeastToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SaveCurrentBeastToolStripMenuItem.Text = "Save Current Beast"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(177, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'AdvancedToolStripMenuItem
        '
        Me.AdvancedToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TamingTableToolStripMenuItem, Me.ChampionSpawnTableToolStripMenuItem, Me.ToolStripSeparator3, Me.SlayersTableToolStripMenuItem, Me.PeerlessKeyGuideToolStripMenuItem})
        Me.AdvancedToolStripMenuItem.Name = "AdvancedToolStripMenuItem"
        Me.AdvancedToolStripMenuItem.Size = New System.Drawing.Size(72, 20)
        Me.AdvancedToolStripMenuItem.Text = "Advanced"
        '
        'TamingTableToolStripMenuItem
        '
        Me.TamingTableToolStripMenuItem.Image = CType(resources.GetObject("TamingTableToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TamingTableToolStripMenuItem.Name = "TamingTableToolStripMenuItem"
        Me.TamingTableToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.TamingTableToolStripMenuItem.Text = "Taming Table"
        '
        'ChampionSpawnTableToolStripMenuItem
        '
        Me.ChampionSpawnTableToolStripMenuItem.Image = CType(resources.GetObject("ChampionSpawnTableToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ChampionSpawnTableToolStripMenuItem.Name = "ChampionSpawnTableToolStripMenuItem"
        Me.ChampionSpawnTableToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ChampionSpawnTableToolStripMenuItem.Text = "Champion Spawn Table"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(197, 6)
        '
        'SlayersTableToolStripMenuItem
        '
        Me.SlayersTableToolStripMenuItem.Image = CType(resources.GetObject("SlayersTableToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SlayersTableToolStripMenuItem.Name = "SlayersTableToolStripMenuItem"
        Me.SlayersTableToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SlayersTableToolStripMenuItem.Text = "Slayers Table"
        '
        'PeerlessKeyGuideToolStripMenuItem
        '
        Me.PeerlessKeyGuideToolStripMenuItem.Image = CType(resources.GetObject("PeerlessKeyGuideToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PeerlessKeyGuideToolStripMenuItem.Name = "PeerlessKeyGuideToolStripMenuItem"
        Me.PeerlessKeyGuideToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.PeerlessKeyGuideToolStripMenuItem.Text = "Peerless Key Guide"
        '
        'QuickSearchLbl
        '
        Me.QuickSearchLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QuickSearchLbl.Location = New System.Drawing.Point(12, 33)
        Me.QuickSearchLbl.Name = "QuickSearchLbl"
        Me.QuickSearchLbl.Size = New System.Drawing.Size(90, 13)
        Me.QuickSearchLbl.TabIndex = 1
        Me.QuickSearchLbl.Text = "Quick Search:"
        '
        'QuickSearch
        '
        Me.QuickSearch.Location = New System.Drawing.Point(108, 30)
        Me.QuickSearch.Name = "QuickSearch"
        Me.QuickSearch.Size = New System.Drawing.Size(134, 20)
        Me.QuickSearch.TabIndex = 2
        '
        'FileList
        '
        Me.FileList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader14})
        Me.FileList.FullRowSelect = True
        Me.FileList.HideSelection = False
        Me.FileList.Location = New System.Drawing.Point(12, 56)
        Me.FileList.MultiSelect = False
        Me.FileList.Name = "FileList"
        Me.FileList.Size = New System.Drawing.Size(230, 590)
        Me.FileList.TabIndex = 3
        Me.FileList.UseCompatibleStateImageBehavior = False
        Me.FileList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Text = "Name"
        Me.ColumnHeader14.Width = 200
        '
        'DataView
        '
        Me.DataView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader1, Me.ColumnHeader2})
        Me.DataView.DoubleClickActivation = False
        Me.DataView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataView.FullRowSelect = True
        Me.DataView.GridLines = True
        Me.DataView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.DataView.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6, ListViewItem7, ListViewItem8, ListViewItem9, ListViewItem10, ListViewItem11, ListViewItem12, ListViewItem13, ListViewItem14, ListViewItem15, ListViewItem16, ListViewItem17, ListViewItem18, ListViewItem19, ListViewItem20, ListViewItem21, ListViewItem22, ListViewItem23, ListViewItem24, ListViewItem25, ListViewItem26, ListViewItem27, ListViewItem28, ListViewItem29, ListViewItem30, ListViewItem31, ListViewItem32})
        Me.DataView.Location = New System.Drawing.Point(248, 30)
        Me.DataView.MultiSelect = False
        Me.DataView.Name = "DataView"
        Me.DataView.Size = New System.Drawing.Size(410, 616)
        Me.DataView.TabIndex = 4
        Me.DataView.UseCompatibleStateImageBehavior = False
        Me.DataView.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Width = 4
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 160
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Width = 220
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.creatureImage)
        Me.GroupBox1.Location = New System.Drawing.Point(664, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(240, 140)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'creatureImage
        '
        Me.creatureImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.creatureImage.Image = My.Resources.Resources.image_not_available
        Me.creatureImage.Location = New System.Drawing.Point(6, 16)
        Me.creatureImage.Name = "creatureImage"
        Me.creatureImage.Size = New System.Drawing.Size(228, 118)
        Me.creatureImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.creatureImage.TabIndex = 0
        Me.creatureImage.TabStop = False
        '
        'ImageMenu
        '
        Me.ImageMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ChangeImageToolStripMenuItem, Me.ToolStripSeparator4, Me.SaveAsToolStripMenuItem})
        Me.ImageMenu.Name = "ImageMenu"
        Me.ImageMenu.Size = New System.Drawing.Size(160, 54)
        '
        'ChangeImageToolStripMenuItem
        '
        Me.ChangeImageToolStripMenuItem.Name = "ChangeImageToolStripMenuItem"
        Me.ChangeImageToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.ChangeImageToolStripMenuItem.Text = "Change Image"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(156, 6)
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As..."
        '
        'StatSkillList
        '
        Me.StatSkillList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader11, Me.ColumnHeader12, Me.ColumnHeader13})
        Me.StatSkillList.DoubleClickActivation = False
        Me.StatSkillList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatSkillList.FullRowSelect = True
        Me.StatSkillList.GridLines = True
        Me.StatSkillList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.StatSkillList.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem33, ListViewItem34, ListViewItem35, ListViewItem36, ListViewItem37, ListViewItem38, ListViewItem39, ListViewItem40, ListViewItem41, ListViewItem42, ListViewItem43, ListViewItem44, ListViewItem45, ListViewItem46, ListViewItem47, ListViewItem48})
        Me.StatSkillList.Location = New System.Drawing.Point(664, 173)
        Me.StatSkillList.MultiSelect = False
        Me.StatSkillList.Name = "StatSkillList"
        Me.StatSkillList.Size = New System.Drawing.Size(428, 300)
        Me.StatSkillList.TabIndex = 6
        Me.StatSkillList.UseCompatibleStateImageBehavior = False
        Me.StatSkillList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Width = 4
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Width = 180
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Width = 200
        '
        'DamageData
        '
        Me.DamageData.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10})
        Me.DamageData.DoubleClickActivation = False
        Me.DamageData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DamageData.FullRowSelect = True
        Me.DamageData.GridLines = True
        Me.DamageData.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.DamageData.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem49, ListViewItem50, ListViewItem51})
        Me.DamageData.Location = New System.Drawing.Point(664, 479)
        Me.DamageData.MultiSelect = False
        Me.DamageData.Name = "DamageData"
        Me.DamageData.Size = New System.Drawing.Size(428, 80)
        Me.DamageData.TabIndex = 7
        Me.DamageData.UseCompatibleStateImageBehavior = False
        Me.DamageData.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = ""
        Me.ColumnHeader4.Width = 4
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = ""
        Me.ColumnHeader5.Width = 104
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Physical"
        Me.ColumnHeader6.Width = 62
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Fire"
        Me.ColumnHeader7.Width = 62
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Cold"
        Me.ColumnHeader8.Width = 62
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Poison"
        Me.ColumnHeader9.Width = 62
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Energy"
        Me.ColumnHeader10.Width = 62
        '
        'lblSpecial
        '
        Me.lblSpecial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpecial.Location = New System.Drawing.Point(664, 566)
        Me.lblSpecial.Name = "lblSpecial"
        Me.lblSpecial.Size = New System.Drawing.Size(200, 13)
        Me.lblSpecial.TabIndex = 8
        Me.lblSpecial.Text = "Special Attacks:"
        '
        'txtSpecial
        '
        Me.txtSpecial.BackColor = System.Drawing.Color.White
        Me.txtSpecial.Location = New System.Drawing.Point(664, 582)
        Me.txtSpecial.Multiline = True
        Me.txtSpecial.Name = "txtSpecial"
        Me.txtSpecial.ReadOnly = True
        Me.txtSpecial.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSpecial.Size = New System.Drawing.Size(428, 64)
        Me.txtSpecial.TabIndex = 9
        '
        'PlainTXT
        '
        Me.PlainTXT.Location = New System.Drawing.Point(12, 660)
        Me.PlainTXT.Name = "PlainTXT"
        Me.PlainTXT.Size = New System.Drawing.Size(100, 20)
        Me.PlainTXT.TabIndex = 10
        Me.PlainTXT.Visible = False
        '
        'yesnocombo
        '
        Me.yesnocombo.EnableAutoComplete = True
        Me.yesnocombo.FormattingEnabled = True
        Me.yesnocombo.Items.AddRange(New Object() {"Yes", "No"})
        Me.yesnocombo.Location = New System.Drawing.Point(118, 660)
        Me.yesnocombo.Name = "yesnocombo"
        Me.yesnocombo.ResetOnClear = False
        Me.yesnocombo.Size = New System.Drawing.Size(100, 21)
        Me.yesnocombo.TabIndex = 11
        Me.yesnocombo.Visible = False
        '
        'trueyesNo
        '
        Me.trueyesNo.EnableAutoComplete = True
        Me.trueyesNo.FormattingEnabled = True
        Me.trueyesNo.Items.AddRange(New Object() {"yes", "no"})
        Me.trueyesNo.Location = New System.Drawing.Point(224, 660)
        Me.trueyesNo.Name = "trueyesNo"
        Me.trueyesNo.ResetOnClear = False
        Me.trueyesNo.Size = New System.Drawing.Size(100, 21)
        Me.trueyesNo.TabIndex = 12
        Me.trueyesNo.Visible = False
        '
        'slayerCombo
        '
        Me.slayerCombo.EnableAutoComplete = True
        Me.slayerCombo.FormattingEnabled = True
        Me.slayerCombo.Location = New System.Drawing.Point(330, 660)
        Me.slayerCombo.Name = "slayerCombo"
        Me.slayerCombo.ResetOnClear = False
        Me.slayerCombo.Size = New System.Drawing.Size(150, 21)
        Me.slayerCombo.TabIndex = 13
        Me.slayerCombo.Visible = False
        '
        'CreatureList
        '
        Me.CreatureList.EnableAutoComplete = True
        Me.CreatureList.FormattingEnabled = True
        Me.CreatureList.Location = New System.Drawing.Point(486, 660)
        Me.CreatureList.Name = "CreatureList"
        Me.CreatureList.ResetOnClear = False
        Me.CreatureList.Size = New System.Drawing.Size(150, 21)
        Me.CreatureList.TabIndex = 14
        Me.CreatureList.Visible = False
        '
        'SecondBD
        '
        Me.SecondBD.Location = New System.Drawing.Point(642, 660)
        Me.SecondBD.Name = "SecondBD"
        Me.SecondBD.Size = New System.Drawing.Size(60, 20)
        Me.SecondBD.TabIndex = 15
        Me.SecondBD.Visible = False
        '
        'noImage
        '
        Me.noImage.AutoSize = True
        Me.noImage.Checked = True
        Me.noImage.CheckState = System.Windows.Forms.CheckState.Checked
        Me.noImage.Location = New System.Drawing.Point(708, 662)
        Me.noImage.Name = "noImage"
        Me.noImage.Size = New System.Drawing.Size(70, 17)
        Me.noImage.TabIndex = 16
        Me.noImage.Text = "noImage"
        Me.noImage.UseVisualStyleBackColor = True
        Me.noImage.Visible = False
        '
        'ofdimg
        '
        Me.ofdimg.RestoreDirectory = True
        Me.ofdimg.Filter = "Creature File|*.uteBeast;*.utePet"
        '
        'sfd2
        '
        Me.sfd2.RestoreDirectory = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SavedLbl})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 656)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1104, 22)
        Me.StatusStrip1.TabIndex = 17
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'SavedLbl
        '
        Me.SavedLbl.Name = "SavedLbl"
        Me.SavedLbl.Size = New System.Drawing.Size(54, 17)
        Me.SavedLbl.Text = "SavedLbl"
        '
        'Bestiary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1104, 678)
        Me.Controls.Add(Me.noImage)
        Me.Controls.Add(Me.SecondBD)
        Me.Controls.Add(Me.CreatureList)
        Me.Controls.Add(Me.slayerCombo)
        Me.Controls.Add(Me.trueyesNo)
        Me.Controls.Add(Me.yesnocombo)
        Me.Controls.Add(Me.PlainTXT)
        Me.Controls.Add(Me.txtSpecial)
        Me.Controls.Add(Me.lblSpecial)
        Me.Controls.Add(Me.DamageData)
        Me.Controls.Add(Me.StatSkillList)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DataView)
        Me.Controls.Add(Me.FileList)
        Me.Controls.Add(Me.QuickSearch)
        Me.Controls.Add(Me.QuickSearchLbl)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Bestiary"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Bestiary"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.creatureImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ImageMenu.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents QuickSearch As System.Windows.Forms.TextBox
    Friend WithEvents QuickSearchLbl As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnabeBeastsEditingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewBeastToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveCurrentBeastToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataView As ListViewEx.ListViewEx
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents DamageData As ListViewEx.ListViewEx
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents StatSkillList As ListViewEx.ListViewEx
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents FileList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents AdvancedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TamingTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChampionSpawnTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PeerlessKeyGuideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PlainTXT As System.Windows.Forms.TextBox
    Friend WithEvents yesnocombo As BaseTools.AutoCompleteCombo
    Friend WithEvents slayerCombo As BaseTools.AutoCompleteCombo
    Friend WithEvents SlayersTableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ImageMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ChangeImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents noImage As System.Windows.Forms.CheckBox
    Friend WithEvents ofdimg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents sfd2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents creatureImage As BaseTools.AdvancedPictureBox
    Friend WithEvents SecondBD As System.Windows.Forms.TextBox
    Friend WithEvents txtSpecial As System.Windows.Forms.TextBox
End Class
