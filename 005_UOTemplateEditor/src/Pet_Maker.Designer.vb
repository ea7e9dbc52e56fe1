<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Pet_Maker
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
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Hit Points", "0", "0"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Stamina", "0", "0"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Mana", "0", "0"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Strength", "0", "0"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Dexterity", "0", "0"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Intelligence", "0", "0"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {""}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Physical Resistance", "0", "0"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Fire Resistance", "0", "0"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem10 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Cold Resistance", "0", "0"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem11 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Poison Resistance", "0", "0"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem12 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Energy Resistance", "0", "0"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem13 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {""}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem14 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Wrestling", "0", "0"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem15 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Tactics", "0", "0"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem16 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Resisting Spells", "0", "0"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem17 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Anatomy", "0", "0"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem18 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Healing", "0", "0"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem19 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Poisoning", "0", "0"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem20 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Magery", "0", "0"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem21 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Evaluating Intelligence", "0", "0"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim ListViewItem22 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Meditation", "0", "0"}, -1, System.Drawing.Color.Empty, System.Drawing.Color.Empty, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Pet_Maker))
        Me.PropertyList = New ListViewEx.ListViewEx()
        Me.Attrs = New System.Windows.Forms.ColumnHeader()
        Me.MinVals = New System.Windows.Forms.ColumnHeader()
        Me.MaxVals = New System.Windows.Forms.ColumnHeader()
        Me.PetName = New System.Windows.Forms.TextBox()
        Me.PetNamelbl = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewPetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveCurrentPetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadPetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OFD = New System.Windows.Forms.OpenFileDialog()
        Me.textbox = New System.Windows.Forms.TextBox()
        Me.lblTamingReq = New System.Windows.Forms.Label()
        Me.minTaming = New System.Windows.Forms.TextBox()
        Me.maxTaming = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbMax = New BaseTools.AutoCompleteCombo()
        Me.lblmin = New System.Windows.Forms.Label()
        Me.cmbMin = New BaseTools.AutoCompleteCombo()
        Me.lblWeaponDamage = New System.Windows.Forms.Label()
        Me.chkbreath = New System.Windows.Forms.CheckBox()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PropertyList
        '
        Me.PropertyList.AllowColumnReorder = True
        Me.PropertyList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Attrs, Me.MinVals, Me.MaxVals})
        Me.PropertyList.DoubleClickActivation = False
        Me.PropertyList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PropertyList.FullRowSelect = True
        Me.PropertyList.GridLines = True
        Me.PropertyList.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6, ListViewItem7, ListViewItem8, ListViewItem9, ListViewItem10, ListViewItem11, ListViewItem12, ListViewItem13, ListViewItem14, ListViewItem15, ListViewItem16, ListViewItem17, ListViewItem18, ListViewItem19, ListViewItem20, ListViewItem21, ListViewItem22})
        Me.PropertyList.Location = New System.Drawing.Point(18, 142)
        Me.PropertyList.MultiSelect = False
        Me.PropertyList.Name = "PropertyList"
        Me.PropertyList.Scrollable = False
        Me.PropertyList.Size = New System.Drawing.Size(360, 411)
        Me.PropertyList.TabIndex = 1
        Me.PropertyList.UseCompatibleStateImageBehavior = False
        Me.PropertyList.View = System.Windows.Forms.View.Details
        '
        'Attrs
        '
        Me.Attrs.Text = "Attribute"
        Me.Attrs.Width = 195
        '
        'MinVals
        '
        Me.MinVals.Text = "Min Value"
        Me.MinVals.Width = 70
        '
        'MaxVals
        '
        Me.MaxVals.Text = "Max Value"
        Me.MaxVals.Width = 73
        '
        'PetName
        '
        Me.PetName.Location = New System.Drawing.Point(140, 50)
        Me.PetName.Name = "PetName"
        Me.PetName.Size = New System.Drawing.Size(190, 20)
        Me.PetName.TabIndex = 0
        '
        'PetNamelbl
        '
        Me.PetNamelbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PetNamelbl.Location = New System.Drawing.Point(12, 53)
        Me.PetNamelbl.Name = "PetNamelbl"
        Me.PetNamelbl.Size = New System.Drawing.Size(117, 13)
        Me.PetNamelbl.TabIndex = 6
        Me.PetNamelbl.Text = "Pet Name"
        Me.PetNamelbl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(397, 40)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewPetToolStripMenuItem, Me.SaveCurrentPetToolStripMenuItem, Me.LoadPetToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Image = CType(resources.GetObject("FileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FileToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(69, 36)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewPetToolStripMenuItem
        '
        Me.NewPetToolStripMenuItem.Image = CType(resources.GetObject("NewPetToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewPetToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NewPetToolStripMenuItem.Name = "NewPetToolStripMenuItem"
        Me.NewPetToolStripMenuItem.Size = New System.Drawing.Size(226, 38)
        Me.NewPetToolStripMenuItem.Text = "New Pet"
        '
        'SaveCurrentPetToolStripMenuItem
        '
        Me.SaveCurrentPetToolStripMenuItem.Image = CType(resources.GetObject("SaveCurrentPetToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveCurrentPetToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaveCurrentPetToolStripMenuItem.Name = "SaveCurrentPetToolStripMenuItem"
        Me.SaveCurrentPetToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveCurrentPetToolStripMenuItem.Size = New System.Drawing.Size(226, 38)
        Me.SaveCurrentPetToolStripMenuItem.Text = "Save Current Pet"
        '
        'LoadPetToolStripMenuItem
        '
        Me.LoadPetToolStripMenuItem.Image = CType(resources.GetObject("LoadPetToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LoadPetToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LoadPetToolStripMenuItem.Name = "LoadPetToolStripMenuItem"
        Me.LoadPetToolStripMenuItem.Size = New System.Drawing.Size(226, 38)
        Me.LoadPetToolStripMenuItem.Text = "Load Pet"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(226, 38)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'OFD
        '
        Me.OFD.Filter = "Pet File|*.utePet|Old Pet File|Pet_*.xml"
        '
        'textbox
        '
        Me.textbox.Location = New System.Drawing.Point(350, 46)
        Me.textbox.Name = "textbox"
        Me.textbox.Size = New System.Drawing.Size(47, 20)
        Me.textbox.TabIndex = 8
        Me.textbox.Visible = False
        '
        'lblTamingReq
        '
        Me.lblTamingReq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTamingReq.Location = New System.Drawing.Point(18, 77)
        Me.lblTamingReq.Name = "lblTamingReq"
        Me.lblTamingReq.Size = New System.Drawing.Size(117, 13)
        Me.lblTamingReq.TabIndex = 9
        Me.lblTamingReq.Text = "Taming Required:"
        Me.lblTamingReq.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'minTaming
        '
        Me.minTaming.Location = New System.Drawing.Point(141, 72)
        Me.minTaming.Name = "minTaming"
        Me.minTaming.Size = New System.Drawing.Size(51, 20)
        Me.minTaming.TabIndex = 10
        Me.minTaming.Text = "0"
        '
        'maxTaming
        '
        Me.maxTaming.Location = New System.Drawing.Point(216, 72)
        Me.maxTaming.Name = "maxTaming"
        Me.maxTaming.Size = New System.Drawing.Size(51, 20)
        Me.maxTaming.TabIndex = 11
        Me.maxTaming.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(199, 77)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(11, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "-"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbMax
        '
        Me.cmbMax.FormattingEnabled = True
        Me.cmbMax.Items.AddRange(New Object() {"4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbMax.Location = New System.Drawing.Point(227, 97)
        Me.cmbMax.Name = "cmbMax"
        Me.cmbMax.Size = New System.Drawing.Size(63, 21)
        Me.cmbMax.TabIndex = 23
        '
        'lblmin
        '
        Me.lblmin.AutoSize = True
        Me.lblmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmin.Location = New System.Drawing.Point(210, 100)
        Me.lblmin.Name = "lblmin"
        Me.lblmin.Size = New System.Drawing.Size(11, 13)
        Me.lblmin.TabIndex = 22
        Me.lblmin.Text = "-"
        Me.lblmin.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmbMin
        '
        Me.cmbMin.FormattingEnabled = True
        Me.cmbMin.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cmbMin.Location = New System.Drawing.Point(141, 97)
        Me.cmbMin.Name = "cmbMin"
        Me.cmbMin.Size = New System.Drawing.Size(63, 21)
        Me.cmbMin.TabIndex = 21
        '
        'lblWeaponDamage
        '
        Me.lblWeaponDamage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWeaponDamage.Location = New System.Drawing.Point(7, 100)
        Me.lblWeaponDamage.Name = "lblWeaponDamage"
        Me.lblWeaponDamage.Size = New System.Drawing.Size(128, 13)
        Me.lblWeaponDamage.TabIndex = 20
        Me.lblWeaponDamage.Text = "Base Damage"
        Me.lblWeaponDamage.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'chkbreath
        '
        Me.chkbreath.AutoSize = True
        Me.chkbreath.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkbreath.Location = New System.Drawing.Point(143, 122)
        Me.chkbreath.Name = "chkbreath"
        Me.chkbreath.Size = New System.Drawing.Size(89, 17)
        Me.chkbreath.TabIndex = 24
        Me.chkbreath.Text = "Has Breath"
        Me.chkbreath.UseVisualStyleBackColor = True
        '
        'Pet_Maker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(397, 564)
        Me.Controls.Add(Me.chkbreath)
        Me.Controls.Add(Me.cmbMax)
        Me.Controls.Add(Me.lblmin)
        Me.Controls.Add(Me.cmbMin)
        Me.Controls.Add(Me.lblWeaponDamage)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.maxTaming)
        Me.Controls.Add(Me.minTaming)
        Me.Controls.Add(Me.lblTamingReq)
        Me.Controls.Add(Me.textbox)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.PetNamelbl)
        Me.Controls.Add(Me.PropertyList)
        Me.Controls.Add(Me.PetName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Pet_Maker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pet Type Maker"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PropertyList As ListViewEx.ListViewEx
    Friend WithEvents Attrs As System.Windows.Forms.ColumnHeader
    Friend WithEvents MinVals As System.Windows.Forms.ColumnHeader
    Friend WithEvents PetName As System.Windows.Forms.TextBox
    Friend WithEvents PetNamelbl As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewPetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveCurrentPetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadPetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents textbox As System.Windows.Forms.TextBox
    Friend WithEvents MaxVals As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblTamingReq As System.Windows.Forms.Label
    Friend WithEvents minTaming As System.Windows.Forms.TextBox
    Friend WithEvents maxTaming As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbMax As BaseTools.AutoCompleteCombo
    Friend WithEvents lblmin As System.Windows.Forms.Label
    Friend WithEvents cmbMin As BaseTools.AutoCompleteCombo
    Friend WithEvents lblWeaponDamage As System.Windows.Forms.Label
    Friend WithEvents chkbreath As System.Windows.Forms.CheckBox
End Class
