<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Info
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
        Me.CoreVersion = New System.Windows.Forms.Label()
        Me.LangCredits = New System.Windows.Forms.Label()
        Me.Icqstatuslbl = New System.Windows.Forms.Label()
        Me.DonateLbl = New System.Windows.Forms.LinkLabel()
        Me.ExitBt = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'CoreVersion
        '
        Me.CoreVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoreVersion.Location = New System.Drawing.Point(12, 12)
        Me.CoreVersion.Name = "CoreVersion"
        Me.CoreVersion.Size = New System.Drawing.Size(300, 13)
        Me.CoreVersion.TabIndex = 0
        Me.CoreVersion.Text = "Core Version"
        '
        'LangCredits
        '
        Me.LangCredits.Location = New System.Drawing.Point(12, 34)
        Me.LangCredits.Name = "LangCredits"
        Me.LangCredits.Size = New System.Drawing.Size(300, 40)
        Me.LangCredits.TabIndex = 1
        Me.LangCredits.Text = "Language: English"
        '
        'Icqstatuslbl
        '
        Me.Icqstatuslbl.Location = New System.Drawing.Point(12, 80)
        Me.Icqstatuslbl.Name = "Icqstatuslbl"
        Me.Icqstatuslbl.Size = New System.Drawing.Size(300, 13)
        Me.Icqstatuslbl.TabIndex = 2
        Me.Icqstatuslbl.Text = "ICQ Status"
        '
        'DonateLbl
        '
        Me.DonateLbl.Location = New System.Drawing.Point(12, 102)
        Me.DonateLbl.Name = "DonateLbl"
        Me.DonateLbl.Size = New System.Drawing.Size(200, 13)
        Me.DonateLbl.TabIndex = 3
        Me.DonateLbl.TabStop = True
        Me.DonateLbl.Text = "Donate"
        '
        'ExitBt
        '
        Me.ExitBt.Location = New System.Drawing.Point(237, 125)
        Me.ExitBt.Name = "ExitBt"
        Me.ExitBt.Size = New System.Drawing.Size(75, 23)
        Me.ExitBt.TabIndex = 4
        Me.ExitBt.Text = "Exit"
        Me.ExitBt.UseVisualStyleBackColor = True
        '
        'Info
        '
        Me.AcceptButton = Me.ExitBt
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ExitBt
        Me.ClientSize = New System.Drawing.Size(324, 160)
        Me.Controls.Add(Me.ExitBt)
        Me.Controls.Add(Me.DonateLbl)
        Me.Controls.Add(Me.Icqstatuslbl)
        Me.Controls.Add(Me.LangCredits)
        Me.Controls.Add(Me.CoreVersion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Info"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Info"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CoreVersion As System.Windows.Forms.Label
    Friend WithEvents LangCredits As System.Windows.Forms.Label
    Friend WithEvents Icqstatuslbl As System.Windows.Forms.Label
    Friend WithEvents DonateLbl As System.Windows.Forms.LinkLabel
    Friend WithEvents ExitBt As System.Windows.Forms.Button
End Class
