<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WeaponLibrary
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
        Me.lstWeapons = New ListViewEx.ListViewEx
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'lstWeapons
        '
        Me.lstWeapons.AllowColumnReorder = True
        Me.lstWeapons.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader1, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader10, Me.ColumnHeader11})
        Me.lstWeapons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstWeapons.DoubleClickActivation = False
        Me.lstWeapons.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstWeapons.FullRowSelect = True
        Me.lstWeapons.GridLines = True
        Me.lstWeapons.HideSelection = False
        Me.lstWeapons.Location = New System.Drawing.Point(0, 0)
        Me.lstWeapons.MultiSelect = False
        Me.lstWeapons.Name = "lstWeapons"
        Me.lstWeapons.Size = New System.Drawing.Size(819, 519)
        Me.lstWeapons.TabIndex = 3
        Me.lstWeapons.UseCompatibleStateImageBehavior = False
        Me.lstWeapons.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Weapon"
        Me.ColumnHeader3.Width = 150
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Skill"
        Me.ColumnHeader1.Width = 128
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Speed"
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Base Damage"
        Me.ColumnHeader5.Width = 92
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Two Handed?"
        Me.ColumnHeader6.Width = 91
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Primary Special"
        Me.ColumnHeader10.Width = 130
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Secondary Special"
        Me.ColumnHeader11.Width = 130
        '
        'WeaponLibrary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(819, 519)
        Me.Controls.Add(Me.lstWeapons)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "WeaponLibrary"
        Me.Text = "WeaponLibrary"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstWeapons As ListViewEx.ListViewEx
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
End Class
