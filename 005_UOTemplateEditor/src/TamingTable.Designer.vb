<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TamingTable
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
        Me.lstTaming = New ListViewEx.ListViewEx
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'lstTaming
        '
        Me.lstTaming.AllowColumnReorder = True
        Me.lstTaming.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader8, Me.ColumnHeader2, Me.ColumnHeader7, Me.ColumnHeader9})
        Me.lstTaming.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTaming.DoubleClickActivation = False
        Me.lstTaming.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTaming.FullRowSelect = True
        Me.lstTaming.GridLines = True
        Me.lstTaming.HideSelection = False
        Me.lstTaming.Location = New System.Drawing.Point(0, 0)
        Me.lstTaming.MultiSelect = False
        Me.lstTaming.Name = "lstTaming"
        Me.lstTaming.Size = New System.Drawing.Size(837, 571)
        Me.lstTaming.TabIndex = 2
        Me.lstTaming.UseCompatibleStateImageBehavior = False
        Me.lstTaming.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Animal"
        Me.ColumnHeader1.Width = 247
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Min Taming"
        Me.ColumnHeader8.Width = 81
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Max Taming"
        Me.ColumnHeader2.Width = 92
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Success Chance"
        Me.ColumnHeader7.Width = 114
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Control Chance"
        Me.ColumnHeader9.Width = 105
        '
        'TamingTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(837, 571)
        Me.Controls.Add(Me.lstTaming)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "TamingTable"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Taming Table"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstTaming As ListViewEx.ListViewEx
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
End Class
