<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PeerlessKey
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PeerlessKey))
        Me.rtfMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LinkAMonsterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.lblPeerless = New System.Windows.Forms.Label
        Me.PeerlessList = New System.Windows.Forms.ListView
        Me.ColumnHeader14 = New System.Windows.Forms.ColumnHeader
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnabeBeastsEditingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.NewPeerlessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveCurrentPeerlessToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.rtfGuide = New System.Windows.Forms.RichTextBox
        Me.lstmostri = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.lblMonsterReference = New System.Windows.Forms.Label
        Me.CreatureList = New BaseTools.AutoCompleteCombo
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.SavedLbl = New System.Windows.Forms.ToolStripStatusLabel
        Me.rtfMenu.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'rtfMenu
        '
        Me.rtfMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LinkAMonsterToolStripMenuItem})
        Me.rtfMenu.Name = "rtfMenu"
        Me.rtfMenu.Size = New System.Drawing.Size(153, 26)
        '
        'LinkAMonsterToolStripMenuItem
        '
        Me.LinkAMonsterToolStripMenuItem.Name = "LinkAMonsterToolStripMenuItem"
        Me.LinkAMonsterToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.LinkAMonsterToolStripMenuItem.Text = "Link a Monster"
        '
        'lblPeerless
        '
        Me.lblPeerless.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPeerless.Location = New System.Drawing.Point(11, 46)
        Me.lblPeerless.Name = "lblPeerless"
        Me.lblPeerless.Size = New System.Drawing.Size(217, 13)
        Me.lblPeerless.TabIndex = 48
        Me.lblPeerless.Text = "Peerless:"
        '
        'PeerlessList
        '
        Me.PeerlessList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader14})
        Me.PeerlessList.FullRowSelect = True
        Me.PeerlessList.GridLines = True
        Me.PeerlessList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.PeerlessList.HideSelection = False
        Me.PeerlessList.Location = New System.Drawing.Point(12, 62)
        Me.PeerlessList.Name = "PeerlessList"
        Me.PeerlessList.Size = New System.Drawing.Size(223, 440)
        Me.PeerlessList.TabIndex = 47
        Me.PeerlessList.UseCompatibleStateImageBehavior = False
        Me.PeerlessList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Width = 150
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(956, 40)
        Me.MenuStrip1.TabIndex = 49
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnabeBeastsEditingToolStripMenuItem, Me.ToolStripSeparator3, Me.NewPeerlessToolStripMenuItem, Me.SaveCurrentPeerlessToolStripMenuItem, Me.ToolStripSeparator4, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Image = CType(resources.GetObject("FileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FileToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(69, 36)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'EnabeBeastsEditingToolStripMenuItem
        '
        Me.EnabeBeastsEditingToolStripMenuItem.Image = CType(resources.GetObject("EnabeBeastsEditingToolStripMenuItem.Image"), System.Drawing.Image)
        Me.EnabeBeastsEditingToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EnabeBeastsEditingToolStripMenuItem.Name = "EnabeBeastsEditingToolStripMenuItem"
        Me.EnabeBeastsEditingToolStripMenuItem.Size = New System.Drawing.Size(251, 38)
        Me.EnabeBeastsEditingToolStripMenuItem.Text = "Enabe Beast Editing"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(248, 6)
        '
        'NewPeerlessToolStripMenuItem
        '
        Me.NewPeerlessToolStripMenuItem.Enabled = False
        Me.NewPeerlessToolStripMenuItem.Image = CType(resources.GetObject("NewPeerlessToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewPeerlessToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NewPeerlessToolStripMenuItem.Name = "NewPeerlessToolStripMenuItem"
        Me.NewPeerlessToolStripMenuItem.Size = New System.Drawing.Size(251, 38)
        Me.NewPeerlessToolStripMenuItem.Text = "New Peerless"
        '
        'SaveCurrentPeerlessToolStripMenuItem
        '
        Me.SaveCurrentPeerlessToolStripMenuItem.Enabled = False
        Me.SaveCurrentPeerlessToolStripMenuItem.Image = CType(resources.GetObject("SaveCurrentPeerlessToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveCurrentPeerlessToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaveCurrentPeerlessToolStripMenuItem.Name = "SaveCurrentPeerlessToolStripMenuItem"
        Me.SaveCurrentPeerlessToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveCurrentPeerlessToolStripMenuItem.Size = New System.Drawing.Size(251, 38)
        Me.SaveCurrentPeerlessToolStripMenuItem.Text = "Save Current Peerless"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(248, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(251, 38)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'rtfGuide
        '
        Me.rtfGuide.Location = New System.Drawing.Point(275, 67)
        Me.rtfGuide.ContextMenuStrip = Me.rtfMenu
        Me.rtfGuide.Name = "rtfGuide"
        Me.rtfGuide.Size = New System.Drawing.Size(443, 435)
        Me.rtfGuide.TabIndex = 50
        Me.rtfGuide.Text = ""
        '
        'lstmostri
        '
        Me.lstmostri.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lstmostri.FullRowSelect = True
        Me.lstmostri.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstmostri.HideSelection = False
        Me.lstmostri.Location = New System.Drawing.Point(727, 83)
        Me.lstmostri.Name = "lstmostri"
        Me.lstmostri.Size = New System.Drawing.Size(217, 419)
        Me.lstmostri.TabIndex = 52
        Me.lstmostri.UseCompatibleStateImageBehavior = False
        Me.lstmostri.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 150
        '
        'lblMonsterReference
        '
        Me.lblMonsterReference.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonsterReference.Location = New System.Drawing.Point(724, 67)
        Me.lblMonsterReference.Name = "lblMonsterReference"
        Me.lblMonsterReference.Size = New System.Drawing.Size(220, 13)
        Me.lblMonsterReference.TabIndex = 53
        Me.lblMonsterReference.Text = "Monster's references:"
        '
        'CreatureList
        '
        Me.CreatureList.EnableAutoComplete = True
        Me.CreatureList.FormattingEnabled = True
        Me.CreatureList.Location = New System.Drawing.Point(436, 43)
        Me.CreatureList.Name = "CreatureList"
        Me.CreatureList.ResetOnClear = True
        Me.CreatureList.Size = New System.Drawing.Size(198, 21)
        Me.CreatureList.TabIndex = 54
        Me.CreatureList.Visible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SavedLbl})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 507)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(956, 22)
        Me.StatusStrip1.TabIndex = 88
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'SavedLbl
        '
        Me.SavedLbl.Name = "SavedLbl"
        Me.SavedLbl.Size = New System.Drawing.Size(54, 17)
        Me.SavedLbl.Text = "SavedLbl"
        '
        'PeerlessKey
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(956, 529)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.CreatureList)
        Me.Controls.Add(Me.lblMonsterReference)
        Me.Controls.Add(Me.lstmostri)
        Me.Controls.Add(Me.rtfGuide)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lblPeerless)
        Me.Controls.Add(Me.PeerlessList)
        Me.MaximizeBox = False
        Me.Name = "PeerlessKey"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PeerlessKey"
        Me.rtfMenu.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPeerless As System.Windows.Forms.Label
    Friend WithEvents PeerlessList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnabeBeastsEditingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewPeerlessToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveCurrentPeerlessToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rtfMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents LinkAMonsterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents rtfGuide As System.Windows.Forms.RichTextBox
    Friend WithEvents lstmostri As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblMonsterReference As System.Windows.Forms.Label
    Friend WithEvents CreatureList As BaseTools.AutoCompleteCombo
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SavedLbl As System.Windows.Forms.ToolStripStatusLabel

End Class
