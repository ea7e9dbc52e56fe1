<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImageView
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
        Me.BeastPic = New System.Windows.Forms.PictureBox()
        CType(Me.BeastPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BeastPic
        '
        Me.BeastPic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BeastPic.Location = New System.Drawing.Point(0, 0)
        Me.BeastPic.Name = "BeastPic"
        Me.BeastPic.Size = New System.Drawing.Size(400, 400)
        Me.BeastPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.BeastPic.TabIndex = 0
        Me.BeastPic.TabStop = False
        '
        'ImageView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 400)
        Me.Controls.Add(Me.BeastPic)
        Me.Name = "ImageView"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ImageView"
        CType(Me.BeastPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BeastPic As System.Windows.Forms.PictureBox
End Class
