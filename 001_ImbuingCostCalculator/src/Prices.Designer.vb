<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Prices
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.SaveSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PriceLIst = New ListViewEx.ListViewEx
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.txt = New System.Windows.Forms.TextBox
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveSettingsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(354, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SaveSettingsToolStripMenuItem
        '
        Me.SaveSettingsToolStripMenuItem.Name = "SaveSettingsToolStripMenuItem"
        Me.SaveSettingsToolStripMenuItem.Size = New System.Drawing.Size(77, 20)
        Me.SaveSettingsToolStripMenuItem.Text = "Save Prices"
        '
        'PriceLIst
        '
        Me.PriceLIst.AllowColumnReorder = True
        Me.PriceLIst.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.PriceLIst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PriceLIst.DoubleClickActivation = False
        Me.PriceLIst.FullRowSelect = True
        Me.PriceLIst.GridLines = True
        Me.PriceLIst.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.PriceLIst.Location = New System.Drawing.Point(0, 24)
        Me.PriceLIst.Name = "PriceLIst"
        Me.PriceLIst.Size = New System.Drawing.Size(354, 325)
        Me.PriceLIst.TabIndex = 4
        Me.PriceLIst.UseCompatibleStateImageBehavior = False
        Me.PriceLIst.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Item"
        Me.ColumnHeader1.Width = 241
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Price (gp)"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 79
        '
        'txt
        '
        Me.txt.Location = New System.Drawing.Point(393, 218)
        Me.txt.Name = "txt"
        Me.txt.Size = New System.Drawing.Size(27, 20)
        Me.txt.TabIndex = 5
        Me.txt.Visible = False
        '
        'Prices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(354, 349)
        Me.Controls.Add(Me.txt)
        Me.Controls.Add(Me.PriceLIst)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Prices"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Prices Editor"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SaveSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PriceLIst As ListViewEx.ListViewEx
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents txt As System.Windows.Forms.TextBox
End Class
