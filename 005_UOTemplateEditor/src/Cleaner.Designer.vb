<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Cleaner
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Cleaner))
        Me.CleanType = New BaseTools.AutoCompleteCombo()
        Me.chooseLbl = New System.Windows.Forms.Label()
        Me.FileList = New System.Windows.Forms.ListBox()
        Me.Layers = New BaseTools.AutoCompleteCombo()
        Me.LayerLabel = New System.Windows.Forms.Label()
        Me.Delete = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LangLayersList = New BaseTools.AutoCompleteCombo()
        Me.LangCleanerType = New BaseTools.AutoCompleteCombo()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CleanType
        '
        Me.CleanType.EnableAutoComplete = True
        Me.CleanType.FormattingEnabled = True
        Me.CleanType.Items.AddRange(New Object() {"Item", "Beast or Pet", "Character"})
        Me.CleanType.Location = New System.Drawing.Point(109, 75)
        Me.CleanType.Name = "CleanType"
        Me.CleanType.ResetOnClear = True
        Me.CleanType.Size = New System.Drawing.Size(167, 21)
        Me.CleanType.TabIndex = 0
        Me.CleanType.Visible = False
        '
        'chooseLbl
        '
        Me.chooseLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chooseLbl.Location = New System.Drawing.Point(12, 52)
        Me.chooseLbl.Name = "chooseLbl"
        Me.chooseLbl.Size = New System.Drawing.Size(361, 13)
        Me.chooseLbl.TabIndex = 1
        Me.chooseLbl.Text = "Choose what do you want to remove:"
        Me.chooseLbl.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FileList
        '
        Me.FileList.FormattingEnabled = True
        Me.FileList.Location = New System.Drawing.Point(51, 153)
        Me.FileList.Name = "FileList"
        Me.FileList.Size = New System.Drawing.Size(282, 225)
        Me.FileList.TabIndex = 2
        '
        'Layers
        '
        Me.Layers.EnableAutoComplete = True
        Me.Layers.FormattingEnabled = True
        Me.Layers.Items.AddRange(New Object() {"Head", "Ears", "Neck", "Talisman", "Shirt", "Sash", "Armor", "Robe", "Cloak", "Belt", "Arms", "Gloves", "Ring", "Bracelet", "Weapon", "Shield", "Pants", "Skirt", "Shoes", "Instrument", "Decorative"})
        Me.Layers.Location = New System.Drawing.Point(137, 112)
        Me.Layers.Name = "Layers"
        Me.Layers.ResetOnClear = True
        Me.Layers.Size = New System.Drawing.Size(155, 21)
        Me.Layers.TabIndex = 7
        Me.Layers.Visible = False
        '
        'LayerLabel
        '
        Me.LayerLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayerLabel.Location = New System.Drawing.Point(15, 115)
        Me.LayerLabel.Name = "LayerLabel"
        Me.LayerLabel.Size = New System.Drawing.Size(116, 13)
        Me.LayerLabel.TabIndex = 8
        Me.LayerLabel.Text = "Layer"
        Me.LayerLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LayerLabel.Visible = False
        '
        'Delete
        '
        Me.Delete.Location = New System.Drawing.Point(140, 391)
        Me.Delete.Name = "Delete"
        Me.Delete.Size = New System.Drawing.Size(105, 29)
        Me.Delete.TabIndex = 3
        Me.Delete.Text = "Delete"
        Me.Delete.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(385, 40)
        Me.MenuStrip1.TabIndex = 10
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Image = CType(resources.GetObject("FileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FileToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(69, 36)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(108, 38)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'LangLayersList
        '
        Me.LangLayersList.EnableAutoComplete = True
        Me.LangLayersList.FormattingEnabled = True
        Me.LangLayersList.Location = New System.Drawing.Point(137, 112)
        Me.LangLayersList.Name = "LangLayersList"
        Me.LangLayersList.ResetOnClear = True
        Me.LangLayersList.Size = New System.Drawing.Size(155, 21)
        Me.LangLayersList.TabIndex = 1
        Me.LangLayersList.Visible = False
        '
        'LangCleanerType
        '
        Me.LangCleanerType.EnableAutoComplete = True
        Me.LangCleanerType.FormattingEnabled = True
        Me.LangCleanerType.Items.AddRange(New Object() {"Item", "Pet Type", "Character"})
        Me.LangCleanerType.Location = New System.Drawing.Point(109, 75)
        Me.LangCleanerType.Name = "LangCleanerType"
        Me.LangCleanerType.ResetOnClear = True
        Me.LangCleanerType.Size = New System.Drawing.Size(167, 21)
        Me.LangCleanerType.TabIndex = 0
        '
        'Cleaner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(385, 428)
        Me.Controls.Add(Me.LangCleanerType)
        Me.Controls.Add(Me.LangLayersList)
        Me.Controls.Add(Me.Delete)
        Me.Controls.Add(Me.Layers)
        Me.Controls.Add(Me.LayerLabel)
        Me.Controls.Add(Me.FileList)
        Me.Controls.Add(Me.chooseLbl)
        Me.Controls.Add(Me.CleanType)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Cleaner"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cleaner"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CleanType As BaseTools.AutoCompleteCombo
    Friend WithEvents chooseLbl As System.Windows.Forms.Label
    Friend WithEvents FileList As System.Windows.Forms.ListBox
    Friend WithEvents Layers As BaseTools.AutoCompleteCombo
    Friend WithEvents LayerLabel As System.Windows.Forms.Label
    Friend WithEvents Delete As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LangLayersList As BaseTools.AutoCompleteCombo
    Friend WithEvents LangCleanerType As BaseTools.AutoCompleteCombo
End Class
