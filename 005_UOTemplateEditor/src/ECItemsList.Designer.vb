<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ECItemsList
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
        Me.ItemsList = New System.Windows.Forms.ListBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ItemsList
        '
        Me.ItemsList.FormattingEnabled = True
        Me.ItemsList.HorizontalScrollbar = True
        Me.ItemsList.Location = New System.Drawing.Point(12, 12)
        Me.ItemsList.Name = "ItemsList"
        Me.ItemsList.Size = New System.Drawing.Size(460, 303)
        Me.ItemsList.TabIndex = 0
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(397, 323)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(75, 23)
        Me.OK.TabIndex = 1
        Me.OK.Text = "OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'ECItemsList
        '
        Me.AcceptButton = Me.OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 356)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.ItemsList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "ECItemsList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ECItemsList"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ItemsList As System.Windows.Forms.ListBox
    Friend WithEvents OK As System.Windows.Forms.Button
End Class
