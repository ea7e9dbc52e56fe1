<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainFrm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainFrm))
        Me.Items = New ListViewEx.ListViewEx()
        Me.Item = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Button1 = New System.Windows.Forms.Button()
        Me.delete = New System.Windows.Forms.Button()
        Me.reagents = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveProjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PricesEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ChangeSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.totalCost = New System.Windows.Forms.Label()
        Me.OFD = New System.Windows.Forms.OpenFileDialog()
        Me.txt = New System.Windows.Forms.TextBox()
        Me.chkPOF = New System.Windows.Forms.CheckBox()
        Me.SFD1 = New System.Windows.Forms.SaveFileDialog()
        Me.OFD1 = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Items
        '
        Me.Items.AllowColumnReorder = True
        Me.Items.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Item, Me.ColumnHeader4})
        Me.Items.DoubleClickActivation = False
        Me.Items.FullRowSelect = True
        Me.Items.GridLines = True
        Me.Items.Location = New System.Drawing.Point(12, 58)
        Me.Items.Name = "Items"
        Me.Items.Size = New System.Drawing.Size(253, 299)
        Me.Items.TabIndex = 0
        Me.Items.UseCompatibleStateImageBehavior = False
        Me.Items.View = System.Windows.Forms.View.Details
        '
        'Item
        '
        Me.Item.Text = "Item"
        Me.Item.Width = 182
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Durability"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(45, 363)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(89, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Add Item"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'delete
        '
        Me.delete.Location = New System.Drawing.Point(140, 363)
        Me.delete.Name = "delete"
        Me.delete.Size = New System.Drawing.Size(89, 23)
        Me.delete.TabIndex = 2
        Me.delete.Text = "Remove Item"
        Me.delete.UseVisualStyleBackColor = True
        '
        'reagents
        '
        Me.reagents.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.reagents.GridLines = True
        Me.reagents.Location = New System.Drawing.Point(271, 58)
        Me.reagents.Name = "reagents"
        Me.reagents.Size = New System.Drawing.Size(362, 299)
        Me.reagents.TabIndex = 3
        Me.reagents.UseCompatibleStateImageBehavior = False
        Me.reagents.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Material"
        Me.ColumnHeader1.Width = 182
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Amount"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Cost (gp)"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 89
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.SettingsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(644, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewProjectToolStripMenuItem, Me.LoadProjectToolStripMenuItem, Me.SaveProjectToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewProjectToolStripMenuItem
        '
        Me.NewProjectToolStripMenuItem.Name = "NewProjectToolStripMenuItem"
        Me.NewProjectToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.NewProjectToolStripMenuItem.Text = "New Project"
        '
        'LoadProjectToolStripMenuItem
        '
        Me.LoadProjectToolStripMenuItem.Name = "LoadProjectToolStripMenuItem"
        Me.LoadProjectToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.LoadProjectToolStripMenuItem.Text = "Load Project..."
        '
        'SaveProjectToolStripMenuItem
        '
        Me.SaveProjectToolStripMenuItem.Name = "SaveProjectToolStripMenuItem"
        Me.SaveProjectToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.SaveProjectToolStripMenuItem.Text = "Save Project..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(146, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PricesEditorToolStripMenuItem, Me.ToolStripSeparator2, Me.ChangeSettingsToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'PricesEditorToolStripMenuItem
        '
        Me.PricesEditorToolStripMenuItem.Name = "PricesEditorToolStripMenuItem"
        Me.PricesEditorToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.PricesEditorToolStripMenuItem.Text = "Prices Editor"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(166, 6)
        '
        'ChangeSettingsToolStripMenuItem
        '
        Me.ChangeSettingsToolStripMenuItem.Name = "ChangeSettingsToolStripMenuItem"
        Me.ChangeSettingsToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ChangeSettingsToolStripMenuItem.Text = "Change Settings..."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(445, 360)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Total Cost:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'totalCost
        '
        Me.totalCost.Location = New System.Drawing.Point(513, 360)
        Me.totalCost.Name = "totalCost"
        Me.totalCost.Size = New System.Drawing.Size(93, 13)
        Me.totalCost.TabIndex = 6
        Me.totalCost.Text = "0"
        Me.totalCost.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'OFD
        '
        Me.OFD.Filter = resources.GetString("OFD.Filter")
        '
        'txt
        '
        Me.txt.Location = New System.Drawing.Point(393, 439)
        Me.txt.Name = "txt"
        Me.txt.Size = New System.Drawing.Size(43, 20)
        Me.txt.TabIndex = 7
        Me.txt.Visible = False
        '
        'chkPOF
        '
        Me.chkPOF.AutoSize = True
        Me.chkPOF.Checked = True
        Me.chkPOF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPOF.Location = New System.Drawing.Point(251, 367)
        Me.chkPOF.Name = "chkPOF"
        Me.chkPOF.Size = New System.Drawing.Size(175, 17)
        Me.chkPOF.TabIndex = 8
        Me.chkPOF.Text = "Auto-Calc POF to 255 Durability"
        Me.chkPOF.UseVisualStyleBackColor = True
        '
        'SFD1
        '
        Me.SFD1.Filter = "Imbuing Cost Calculator Project|*.ICCp"
        Me.SFD1.Title = "Save Imbuing Project.."
        '
        'OFD1
        '
        Me.OFD1.Filter = "Imbuing Cost Calculator Project|*.ICCp"
        '
        'MainFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(644, 398)
        Me.Controls.Add(Me.chkPOF)
        Me.Controls.Add(Me.txt)
        Me.Controls.Add(Me.totalCost)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.reagents)
        Me.Controls.Add(Me.delete)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Items)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "MainFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imbuing Cost Calculator"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Item As System.Windows.Forms.ColumnHeader
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents delete As System.Windows.Forms.Button

    Friend WithEvents reagents As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveProjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Items As ListViewEx.ListViewEx
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents totalCost As System.Windows.Forms.Label
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PricesEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ChangeSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txt As System.Windows.Forms.TextBox
    Friend WithEvents chkPOF As System.Windows.Forms.CheckBox
    Friend WithEvents SFD1 As SaveFileDialog
    Friend WithEvents OFD1 As System.Windows.Forms.OpenFileDialog

End Class
