<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class collectorlibrary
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
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdvancedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetMyCollectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LinkAnItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.PutInMyCollectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PartialOwnedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotOwnedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveFromMyCollectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Library = New System.Windows.Forms.TreeView()
        Me.TreeMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.creatureImage = New BaseTools.AdvancedPictureBox()
        Me.lbldescription = New System.Windows.Forms.Label()
        Me.lblstealableinfo = New System.Windows.Forms.Label()
        Me.lblminspawn = New System.Windows.Forms.Label()
        Me.lblmaxspawn = New System.Windows.Forms.Label()
        Me.lblPersonalNote = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.TreeMenu.SuspendLayout()
        CType(Me.creatureImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.AdvancedToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(584, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 22)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(197, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'AdvancedToolStripMenuItem
        '
        Me.AdvancedToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResetMyCollectionToolStripMenuItem})
        Me.AdvancedToolStripMenuItem.Name = "AdvancedToolStripMenuItem"
        Me.AdvancedToolStripMenuItem.Size = New System.Drawing.Size(72, 22)
        Me.AdvancedToolStripMenuItem.Text = "Advanced"
        '
        'ResetMyCollectionToolStripMenuItem
        '
        Me.ResetMyCollectionToolStripMenuItem.Name = "ResetMyCollectionToolStripMenuItem"
        Me.ResetMyCollectionToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ResetMyCollectionToolStripMenuItem.Text = "Reset My Collection"
        '
        'Library
        '
        Me.Library.ContextMenuStrip = Me.TreeMenu
        Me.Library.HideSelection = False
        Me.Library.Location = New System.Drawing.Point(12, 27)
        Me.Library.Name = "Library"
        Me.Library.Size = New System.Drawing.Size(300, 460)
        Me.Library.TabIndex = 1
        '
        'TreeMenu
        '
        Me.TreeMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewCategoryToolStripMenuItem, Me.EditCategoryToolStripMenuItem, Me.RemoveCategoryToolStripMenuItem, Me.ToolStripSeparator2, Me.NewItemToolStripMenuItem, Me.LinkAnItemToolStripMenuItem, Me.EditItemToolStripMenuItem, Me.RemoveItemToolStripMenuItem, Me.ToolStripSeparator3, Me.PutInMyCollectionToolStripMenuItem, Me.PartialOwnedToolStripMenuItem, Me.NotOwnedToolStripMenuItem, Me.RemoveFromMyCollectionToolStripMenuItem})
        Me.TreeMenu.Name = "TreeMenu"
        Me.TreeMenu.Size = New System.Drawing.Size(201, 258)
        '
        'NewCategoryToolStripMenuItem
        '
        Me.NewCategoryToolStripMenuItem.Name = "NewCategoryToolStripMenuItem"
        Me.NewCategoryToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.NewCategoryToolStripMenuItem.Text = "New Category"
        '
        'EditCategoryToolStripMenuItem
        '
        Me.EditCategoryToolStripMenuItem.Name = "EditCategoryToolStripMenuItem"
        Me.EditCategoryToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.EditCategoryToolStripMenuItem.Text = "Edit Category"
        '
        'RemoveCategoryToolStripMenuItem
        '
        Me.RemoveCategoryToolStripMenuItem.Name = "RemoveCategoryToolStripMenuItem"
        Me.RemoveCategoryToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.RemoveCategoryToolStripMenuItem.Text = "Remove Category"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(197, 6)
        '
        'NewItemToolStripMenuItem
        '
        Me.NewItemToolStripMenuItem.Name = "NewItemToolStripMenuItem"
        Me.NewItemToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.NewItemToolStripMenuItem.Text = "New Item"
        '
        'LinkAnItemToolStripMenuItem
        '
        Me.LinkAnItemToolStripMenuItem.Name = "LinkAnItemToolStripMenuItem"
        Me.LinkAnItemToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.LinkAnItemToolStripMenuItem.Text = "Link an Item"
        '
        'EditItemToolStripMenuItem
        '
        Me.EditItemToolStripMenuItem.Name = "EditItemToolStripMenuItem"
        Me.EditItemToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.EditItemToolStripMenuItem.Text = "Edit Item"
        '
        'RemoveItemToolStripMenuItem
        '
        Me.RemoveItemToolStripMenuItem.Name = "RemoveItemToolStripMenuItem"
        Me.RemoveItemToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.RemoveItemToolStripMenuItem.Text = "Remove Item"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(197, 6)
        '
        'PutInMyCollectionToolStripMenuItem
        '
        Me.PutInMyCollectionToolStripMenuItem.Name = "PutInMyCollectionToolStripMenuItem"
        Me.PutInMyCollectionToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.PutInMyCollectionToolStripMenuItem.Text = "Put in My Collection"
        '
        'PartialOwnedToolStripMenuItem
        '
        Me.PartialOwnedToolStripMenuItem.Name = "PartialOwnedToolStripMenuItem"
        Me.PartialOwnedToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.PartialOwnedToolStripMenuItem.Text = "Partial Owned"
        '
        'NotOwnedToolStripMenuItem
        '
        Me.NotOwnedToolStripMenuItem.Name = "NotOwnedToolStripMenuItem"
        Me.NotOwnedToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.NotOwnedToolStripMenuItem.Text = "Not Owned"
        '
        'RemoveFromMyCollectionToolStripMenuItem
        '
        Me.RemoveFromMyCollectionToolStripMenuItem.Name = "RemoveFromMyCollectionToolStripMenuItem"
        Me.RemoveFromMyCollectionToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.RemoveFromMyCollectionToolStripMenuItem.Text = "Remove from My Collection"
        '
        'creatureImage
        '
        Me.creatureImage.Image = My.Resources.Resources.image_not_available
        Me.creatureImage.Location = New System.Drawing.Point(318, 27)
        Me.creatureImage.Name = "creatureImage"
        Me.creatureImage.Size = New System.Drawing.Size(118, 99)
        Me.creatureImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.creatureImage.TabIndex = 2
        Me.creatureImage.TabStop = False
        '
        'lbldescription
        '
        Me.lbldescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldescription.Location = New System.Drawing.Point(318, 140)
        Me.lbldescription.Name = "lbldescription"
        Me.lbldescription.Size = New System.Drawing.Size(254, 13)
        Me.lbldescription.TabIndex = 3
        Me.lbldescription.Text = "Description:"
        '
        'lblstealableinfo
        '
        Me.lblstealableinfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstealableinfo.Location = New System.Drawing.Point(318, 164)
        Me.lblstealableinfo.Name = "lblstealableinfo"
        Me.lblstealableinfo.Size = New System.Drawing.Size(254, 13)
        Me.lblstealableinfo.TabIndex = 4
        Me.lblstealableinfo.Text = "Stealable:"
        '
        'lblminspawn
        '
        Me.lblminspawn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblminspawn.Location = New System.Drawing.Point(318, 188)
        Me.lblminspawn.Name = "lblminspawn"
        Me.lblminspawn.Size = New System.Drawing.Size(254, 13)
        Me.lblminspawn.TabIndex = 5
        Me.lblminspawn.Text = "Min spawn:"
        '
        'lblmaxspawn
        '
        Me.lblmaxspawn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmaxspawn.Location = New System.Drawing.Point(318, 212)
        Me.lblmaxspawn.Name = "lblmaxspawn"
        Me.lblmaxspawn.Size = New System.Drawing.Size(254, 13)
        Me.lblmaxspawn.TabIndex = 6
        Me.lblmaxspawn.Text = "Max spawn:"
        '
        'lblPersonalNote
        '
        Me.lblPersonalNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPersonalNote.Location = New System.Drawing.Point(318, 236)
        Me.lblPersonalNote.Name = "lblPersonalNote"
        Me.lblPersonalNote.Size = New System.Drawing.Size(254, 13)
        Me.lblPersonalNote.TabIndex = 7
        Me.lblPersonalNote.Text = "Personal note:"
        '
        'collectorlibrary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 499)
        Me.Controls.Add(Me.lblPersonalNote)
        Me.Controls.Add(Me.lblmaxspawn)
        Me.Controls.Add(Me.lblminspawn)
        Me.Controls.Add(Me.lblstealableinfo)
        Me.Controls.Add(Me.lbldescription)
        Me.Controls.Add(Me.creatureImage)
        Me.Controls.Add(Me.Library)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "collectorlibrary"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Collector's Library"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TreeMenu.ResumeLayout(False)
        CType(Me.creatureImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdvancedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetMyCollectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveCategoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinkAnItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PutInMyCollectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PartialOwnedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotOwnedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveFromMyCollectionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Library As System.Windows.Forms.TreeView
    Friend WithEvents TreeMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents creatureImage As BaseTools.AdvancedPictureBox
    Friend WithEvents lbldescription As System.Windows.Forms.Label
    Friend WithEvents lblstealableinfo As System.Windows.Forms.Label
    Friend WithEvents lblminspawn As System.Windows.Forms.Label
    Friend WithEvents lblmaxspawn As System.Windows.Forms.Label
    Friend WithEvents lblPersonalNote As System.Windows.Forms.Label
End Class
