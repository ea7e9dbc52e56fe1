<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Slayers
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
        Me.SlayersList = New System.Windows.Forms.ListView()
        Me.ColumnHeader14 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.MonsterList = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblSlayers = New System.Windows.Forms.Label()
        Me.lblAffected = New System.Windows.Forms.Label()
        Me.txtOpposite = New System.Windows.Forms.TextBox()
        Me.lblOpposite = New System.Windows.Forms.Label()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'SlayersList
        '
        Me.SlayersList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader14})
        Me.SlayersList.FullRowSelect = True
        Me.SlayersList.GridLines = True
        Me.SlayersList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.SlayersList.HideSelection = False
        Me.SlayersList.Location = New System.Drawing.Point(12, 32)
        Me.SlayersList.Name = "SlayersList"
        Me.SlayersList.Size = New System.Drawing.Size(223, 333)
        Me.SlayersList.TabIndex = 44
        Me.SlayersList.UseCompatibleStateImageBehavior = False
        Me.SlayersList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader14
        '
        Me.ColumnHeader14.Width = 150
        '
        'MonsterList
        '
        Me.MonsterList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.MonsterList.FullRowSelect = True
        Me.MonsterList.GridLines = True
        Me.MonsterList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.MonsterList.HideSelection = False
        Me.MonsterList.Location = New System.Drawing.Point(267, 131)
        Me.MonsterList.Name = "MonsterList"
        Me.MonsterList.Size = New System.Drawing.Size(223, 308)
        Me.MonsterList.TabIndex = 45
        Me.MonsterList.UseCompatibleStateImageBehavior = False
        Me.MonsterList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 150
        '
        'lblSlayers
        '
        Me.lblSlayers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSlayers.Location = New System.Drawing.Point(11, 16)
        Me.lblSlayers.Name = "lblSlayers"
        Me.lblSlayers.Size = New System.Drawing.Size(217, 13)
        Me.lblSlayers.TabIndex = 46
        Me.lblSlayers.Text = "Slayers:"
        '
        'lblAffected
        '
        Me.lblAffected.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAffected.Location = New System.Drawing.Point(264, 115)
        Me.lblAffected.Name = "lblAffected"
        Me.lblAffected.Size = New System.Drawing.Size(217, 13)
        Me.lblAffected.TabIndex = 47
        Me.lblAffected.Text = "Affected Monsters:"
        '
        'txtOpposite
        '
        Me.txtOpposite.BackColor = System.Drawing.Color.White
        Me.txtOpposite.Location = New System.Drawing.Point(267, 48)
        Me.txtOpposite.Multiline = True
        Me.txtOpposite.Name = "txtOpposite"
        Me.txtOpposite.ReadOnly = True
        Me.txtOpposite.Size = New System.Drawing.Size(223, 49)
        Me.txtOpposite.TabIndex = 48
        '
        'lblOpposite
        '
        Me.lblOpposite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOpposite.Location = New System.Drawing.Point(264, 32)
        Me.lblOpposite.Name = "lblOpposite"
        Me.lblOpposite.Size = New System.Drawing.Size(217, 13)
        Me.lblOpposite.TabIndex = 49
        Me.lblOpposite.Text = "Opposite Slayers:"
        '
        'lblNote
        '
        Me.lblNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.Location = New System.Drawing.Point(12, 376)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(223, 66)
        Me.lblNote.TabIndex = 50
        Me.lblNote.Text = "NOTE:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Red Ones are Super Slayers." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "- Blue Ones are available only on talis" & _
            "mans."
        '
        'Slayers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(512, 451)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.lblOpposite)
        Me.Controls.Add(Me.txtOpposite)
        Me.Controls.Add(Me.lblAffected)
        Me.Controls.Add(Me.lblSlayers)
        Me.Controls.Add(Me.MonsterList)
        Me.Controls.Add(Me.SlayersList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Slayers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Slayers Table"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SlayersList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MonsterList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblSlayers As System.Windows.Forms.Label
    Friend WithEvents lblAffected As System.Windows.Forms.Label
    Friend WithEvents txtOpposite As System.Windows.Forms.TextBox
    Friend WithEvents lblOpposite As System.Windows.Forms.Label
    Friend WithEvents lblNote As System.Windows.Forms.Label
End Class
