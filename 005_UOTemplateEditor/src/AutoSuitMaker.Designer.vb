<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AutoSuitMaker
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
        Me.ToR = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ToLBL = New System.Windows.Forms.Label
        Me.X5 = New System.Windows.Forms.Button
        Me.X4 = New System.Windows.Forms.Button
        Me.X3 = New System.Windows.Forms.Button
        Me.X2 = New System.Windows.Forms.Button
        Me.X1 = New System.Windows.Forms.Button
        Me.Cancel = New System.Windows.Forms.Button
        Me.Search = New System.Windows.Forms.Button
        Me.EnR = New System.Windows.Forms.TextBox
        Me.PoR = New System.Windows.Forms.TextBox
        Me.CoR = New System.Windows.Forms.TextBox
        Me.FiR = New System.Windows.Forms.TextBox
        Me.PhR = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.EnLBL = New System.Windows.Forms.Label
        Me.PoLBL = New System.Windows.Forms.Label
        Me.CoLBL = New System.Windows.Forms.Label
        Me.FiLBL = New System.Windows.Forms.Label
        Me.PhLBL = New System.Windows.Forms.Label
        Me.ModVal5 = New System.Windows.Forms.TextBox
        Me.ModVal4 = New System.Windows.Forms.TextBox
        Me.ModVal3 = New System.Windows.Forms.TextBox
        Me.ModVal2 = New System.Windows.Forms.TextBox
        Me.ModVal1 = New System.Windows.Forms.TextBox
        Me.mjeq5 = New System.Windows.Forms.Label
        Me.mjeq4 = New System.Windows.Forms.Label
        Me.mjeq3 = New System.Windows.Forms.Label
        Me.mjeq2 = New System.Windows.Forms.Label
        Me.mjeq1 = New System.Windows.Forms.Label
        Me.Mod5 = New BaseTools.AutoCompleteCombo
        Me.Mod4 = New BaseTools.AutoCompleteCombo
        Me.Mod3 = New BaseTools.AutoCompleteCombo
        Me.Mod2 = New BaseTools.AutoCompleteCombo
        Me.Mod1 = New BaseTools.AutoCompleteCombo
        Me.Ok = New System.Windows.Forms.Button
        Me.Props = New System.Windows.Forms.Label
        Me.Values = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'ToR
        '
        Me.ToR.Location = New System.Drawing.Point(472, 147)
        Me.ToR.MaxLength = 3
        Me.ToR.Name = "ToR"
        Me.ToR.Size = New System.Drawing.Size(37, 20)
        Me.ToR.TabIndex = 77
        Me.ToR.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Enabled = False
        Me.Label6.Location = New System.Drawing.Point(447, 150)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(19, 13)
        Me.Label6.TabIndex = 79
        Me.Label6.Text = ">="
        '
        'ToLBL
        '
        Me.ToLBL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToLBL.Location = New System.Drawing.Point(298, 150)
        Me.ToLBL.Name = "ToLBL"
        Me.ToLBL.Size = New System.Drawing.Size(149, 13)
        Me.ToLBL.TabIndex = 78
        Me.ToLBL.Text = "Total Resistance"
        Me.ToLBL.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'X5
        '
        Me.X5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.X5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.X5.Location = New System.Drawing.Point(5, 120)
        Me.X5.Name = "X5"
        Me.X5.Size = New System.Drawing.Size(23, 21)
        Me.X5.TabIndex = 76
        Me.X5.Text = "X"
        Me.X5.UseVisualStyleBackColor = True
        '
        'X4
        '
        Me.X4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.X4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.X4.Location = New System.Drawing.Point(5, 93)
        Me.X4.Name = "X4"
        Me.X4.Size = New System.Drawing.Size(23, 21)
        Me.X4.TabIndex = 75
        Me.X4.Text = "X"
        Me.X4.UseVisualStyleBackColor = True
        '
        'X3
        '
        Me.X3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.X3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.X3.Location = New System.Drawing.Point(5, 66)
        Me.X3.Name = "X3"
        Me.X3.Size = New System.Drawing.Size(23, 21)
        Me.X3.TabIndex = 74
        Me.X3.Text = "X"
        Me.X3.UseVisualStyleBackColor = True
        '
        'X2
        '
        Me.X2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.X2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.X2.Location = New System.Drawing.Point(5, 39)
        Me.X2.Name = "X2"
        Me.X2.Size = New System.Drawing.Size(23, 21)
        Me.X2.TabIndex = 73
        Me.X2.Text = "X"
        Me.X2.UseVisualStyleBackColor = True
        '
        'X1
        '
        Me.X1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.X1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.X1.Location = New System.Drawing.Point(5, 12)
        Me.X1.Name = "X1"
        Me.X1.Size = New System.Drawing.Size(23, 21)
        Me.X1.TabIndex = 72
        Me.X1.Text = "X"
        Me.X1.UseVisualStyleBackColor = True
        '
        'Cancel
        '
        Me.Cancel.Location = New System.Drawing.Point(302, 193)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(91, 23)
        Me.Cancel.TabIndex = 71
        Me.Cancel.Text = "Cancel"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'Ok
        '
        Me.Ok.Location = New System.Drawing.Point(213, 193)
        Me.Ok.Name = "Ok"
        Me.Ok.Size = New System.Drawing.Size(86, 23)
        Me.Ok.TabIndex = 78
        Me.Ok.Text = "OK"
        Me.Ok.UseVisualStyleBackColor = True
        '
        'Props
        '
        Me.Props.AutoSize = True
        Me.Props.Location = New System.Drawing.Point(31, 226)
        Me.Props.Name = "Props"
        Me.Props.Size = New System.Drawing.Size(54, 13)
        Me.Props.TabIndex = 79
        Me.Props.Text = "Properties"
        '
        'Values
        '
        Me.Values.AutoSize = True
        Me.Values.Location = New System.Drawing.Point(220, 226)
        Me.Values.Name = "Values"
        Me.Values.Size = New System.Drawing.Size(39, 13)
        Me.Values.TabIndex = 80
        Me.Values.Text = "Values"
        '
        'Search
        '
        Me.Search.Location = New System.Drawing.Point(121, 193)
        Me.Search.Name = "Search"
        Me.Search.Size = New System.Drawing.Size(91, 23)
        Me.Search.TabIndex = 70
        Me.Search.Text = "Search"
        Me.Search.UseVisualStyleBackColor = True
        '
        'EnR
        '
        Me.EnR.Location = New System.Drawing.Point(472, 120)
        Me.EnR.MaxLength = 3
        Me.EnR.Name = "EnR"
        Me.EnR.Size = New System.Drawing.Size(37, 20)
        Me.EnR.TabIndex = 59
        Me.EnR.Text = "0"
        '
        'PoR
        '
        Me.PoR.Location = New System.Drawing.Point(472, 93)
        Me.PoR.MaxLength = 3
        Me.PoR.Name = "PoR"
        Me.PoR.Size = New System.Drawing.Size(37, 20)
        Me.PoR.TabIndex = 58
        Me.PoR.Text = "0"
        '
        'CoR
        '
        Me.CoR.Location = New System.Drawing.Point(472, 66)
        Me.CoR.MaxLength = 3
        Me.CoR.Name = "CoR"
        Me.CoR.Size = New System.Drawing.Size(37, 20)
        Me.CoR.TabIndex = 57
        Me.CoR.Text = "0"
        '
        'FiR
        '
        Me.FiR.Location = New System.Drawing.Point(472, 39)
        Me.FiR.MaxLength = 3
        Me.FiR.Name = "FiR"
        Me.FiR.Size = New System.Drawing.Size(37, 20)
        Me.FiR.TabIndex = 56
        Me.FiR.Text = "0"
        '
        'PhR
        '
        Me.PhR.Location = New System.Drawing.Point(472, 12)
        Me.PhR.MaxLength = 3
        Me.PhR.Name = "PhR"
        Me.PhR.Size = New System.Drawing.Size(37, 20)
        Me.PhR.TabIndex = 55
        Me.PhR.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Enabled = False
        Me.Label1.Location = New System.Drawing.Point(447, 123)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 69
        Me.Label1.Text = ">="
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Enabled = False
        Me.Label2.Location = New System.Drawing.Point(447, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 13)
        Me.Label2.TabIndex = 68
        Me.Label2.Text = ">="
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Enabled = False
        Me.Label3.Location = New System.Drawing.Point(447, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 13)
        Me.Label3.TabIndex = 67
        Me.Label3.Text = ">="
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Enabled = False
        Me.Label4.Location = New System.Drawing.Point(447, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 13)
        Me.Label4.TabIndex = 66
        Me.Label4.Text = ">="
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Enabled = False
        Me.Label5.Location = New System.Drawing.Point(447, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(19, 13)
        Me.Label5.TabIndex = 65
        Me.Label5.Text = ">="
        '
        'EnLBL
        '
        Me.EnLBL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnLBL.Location = New System.Drawing.Point(298, 123)
        Me.EnLBL.Name = "EnLBL"
        Me.EnLBL.Size = New System.Drawing.Size(149, 13)
        Me.EnLBL.TabIndex = 64
        Me.EnLBL.Text = "Energy Resistance"
        Me.EnLBL.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PoLBL
        '
        Me.PoLBL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PoLBL.Location = New System.Drawing.Point(298, 96)
        Me.PoLBL.Name = "PoLBL"
        Me.PoLBL.Size = New System.Drawing.Size(149, 13)
        Me.PoLBL.TabIndex = 63
        Me.PoLBL.Text = "Poison Resistance"
        Me.PoLBL.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CoLBL
        '
        Me.CoLBL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CoLBL.Location = New System.Drawing.Point(298, 69)
        Me.CoLBL.Name = "CoLBL"
        Me.CoLBL.Size = New System.Drawing.Size(149, 13)
        Me.CoLBL.TabIndex = 62
        Me.CoLBL.Text = "Cold Resistance"
        Me.CoLBL.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FiLBL
        '
        Me.FiLBL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FiLBL.Location = New System.Drawing.Point(298, 42)
        Me.FiLBL.Name = "FiLBL"
        Me.FiLBL.Size = New System.Drawing.Size(149, 13)
        Me.FiLBL.TabIndex = 61
        Me.FiLBL.Text = "Fire Resistance"
        Me.FiLBL.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PhLBL
        '
        Me.PhLBL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PhLBL.Location = New System.Drawing.Point(298, 15)
        Me.PhLBL.Name = "PhLBL"
        Me.PhLBL.Size = New System.Drawing.Size(149, 13)
        Me.PhLBL.TabIndex = 60
        Me.PhLBL.Text = "Physical Resistance"
        Me.PhLBL.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ModVal5
        '
        Me.ModVal5.Enabled = False
        Me.ModVal5.Location = New System.Drawing.Point(223, 120)
        Me.ModVal5.MaxLength = 3
        Me.ModVal5.Name = "ModVal5"
        Me.ModVal5.Size = New System.Drawing.Size(37, 20)
        Me.ModVal5.TabIndex = 53
        Me.ModVal5.Text = "0"
        '
        'ModVal4
        '
        Me.ModVal4.Enabled = False
        Me.ModVal4.Location = New System.Drawing.Point(223, 93)
        Me.ModVal4.MaxLength = 3
        Me.ModVal4.Name = "ModVal4"
        Me.ModVal4.Size = New System.Drawing.Size(37, 20)
        Me.ModVal4.TabIndex = 48
        Me.ModVal4.Text = "0"
        '
        'ModVal3
        '
        Me.ModVal3.Enabled = False
        Me.ModVal3.Location = New System.Drawing.Point(223, 66)
        Me.ModVal3.MaxLength = 3
        Me.ModVal3.Name = "ModVal3"
        Me.ModVal3.Size = New System.Drawing.Size(37, 20)
        Me.ModVal3.TabIndex = 45
        Me.ModVal3.Text = "0"
        '
        'ModVal2
        '
        Me.ModVal2.Enabled = False
        Me.ModVal2.Location = New System.Drawing.Point(223, 39)
        Me.ModVal2.MaxLength = 3
        Me.ModVal2.Name = "ModVal2"
        Me.ModVal2.Size = New System.Drawing.Size(37, 20)
        Me.ModVal2.TabIndex = 43
        Me.ModVal2.Text = "0"
        '
        'ModVal1
        '
        Me.ModVal1.Enabled = False
        Me.ModVal1.Location = New System.Drawing.Point(223, 12)
        Me.ModVal1.MaxLength = 3
        Me.ModVal1.Name = "ModVal1"
        Me.ModVal1.Size = New System.Drawing.Size(37, 20)
        Me.ModVal1.TabIndex = 41
        Me.ModVal1.Text = "0"
        '
        'mjeq5
        '
        Me.mjeq5.AutoSize = True
        Me.mjeq5.Enabled = False
        Me.mjeq5.Location = New System.Drawing.Point(198, 123)
        Me.mjeq5.Name = "mjeq5"
        Me.mjeq5.Size = New System.Drawing.Size(19, 13)
        Me.mjeq5.TabIndex = 54
        Me.mjeq5.Text = ">="
        '
        'mjeq4
        '
        Me.mjeq4.AutoSize = True
        Me.mjeq4.Enabled = False
        Me.mjeq4.Location = New System.Drawing.Point(198, 96)
        Me.mjeq4.Name = "mjeq4"
        Me.mjeq4.Size = New System.Drawing.Size(19, 13)
        Me.mjeq4.TabIndex = 52
        Me.mjeq4.Text = ">="
        '
        'mjeq3
        '
        Me.mjeq3.AutoSize = True
        Me.mjeq3.Enabled = False
        Me.mjeq3.Location = New System.Drawing.Point(198, 69)
        Me.mjeq3.Name = "mjeq3"
        Me.mjeq3.Size = New System.Drawing.Size(19, 13)
        Me.mjeq3.TabIndex = 50
        Me.mjeq3.Text = ">="
        '
        'mjeq2
        '
        Me.mjeq2.AutoSize = True
        Me.mjeq2.Enabled = False
        Me.mjeq2.Location = New System.Drawing.Point(198, 42)
        Me.mjeq2.Name = "mjeq2"
        Me.mjeq2.Size = New System.Drawing.Size(19, 13)
        Me.mjeq2.TabIndex = 49
        Me.mjeq2.Text = ">="
        '
        'mjeq1
        '
        Me.mjeq1.AutoSize = True
        Me.mjeq1.Enabled = False
        Me.mjeq1.Location = New System.Drawing.Point(198, 15)
        Me.mjeq1.Name = "mjeq1"
        Me.mjeq1.Size = New System.Drawing.Size(19, 13)
        Me.mjeq1.TabIndex = 47
        Me.mjeq1.Text = ">="
        '
        'Mod5
        '
        Me.Mod5.FormattingEnabled = True
        Me.Mod5.Location = New System.Drawing.Point(34, 120)
        Me.Mod5.Name = "Mod5"
        Me.Mod5.Size = New System.Drawing.Size(158, 21)
        Me.Mod5.TabIndex = 51
        '
        'Mod4
        '
        Me.Mod4.FormattingEnabled = True
        Me.Mod4.Location = New System.Drawing.Point(34, 93)
        Me.Mod4.Name = "Mod4"
        Me.Mod4.Size = New System.Drawing.Size(158, 21)
        Me.Mod4.TabIndex = 46
        '
        'Mod3
        '
        Me.Mod3.FormattingEnabled = True
        Me.Mod3.Location = New System.Drawing.Point(34, 66)
        Me.Mod3.Name = "Mod3"
        Me.Mod3.Size = New System.Drawing.Size(158, 21)
        Me.Mod3.TabIndex = 44
        '
        'Mod2
        '
        Me.Mod2.FormattingEnabled = True
        Me.Mod2.Location = New System.Drawing.Point(34, 39)
        Me.Mod2.Name = "Mod2"
        Me.Mod2.Size = New System.Drawing.Size(158, 21)
        Me.Mod2.TabIndex = 42
        '
        'Mod1
        '
        Me.Mod1.FormattingEnabled = True
        Me.Mod1.Location = New System.Drawing.Point(34, 12)
        Me.Mod1.Name = "Mod1"
        Me.Mod1.Size = New System.Drawing.Size(158, 21)
        Me.Mod1.TabIndex = 40
        '
        'AutoSuitMaker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(519, 423)
        Me.Controls.Add(Me.ToR)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ToLBL)
        Me.Controls.Add(Me.X5)
        Me.Controls.Add(Me.X4)
        Me.Controls.Add(Me.X3)
        Me.Controls.Add(Me.X2)
        Me.Controls.Add(Me.X1)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.Search)
        Me.Controls.Add(Me.EnR)
        Me.Controls.Add(Me.PoR)
        Me.Controls.Add(Me.CoR)
        Me.Controls.Add(Me.FiR)
        Me.Controls.Add(Me.PhR)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.EnLBL)
        Me.Controls.Add(Me.PoLBL)
        Me.Controls.Add(Me.CoLBL)
        Me.Controls.Add(Me.FiLBL)
        Me.Controls.Add(Me.PhLBL)
        Me.Controls.Add(Me.ModVal5)
        Me.Controls.Add(Me.ModVal4)
        Me.Controls.Add(Me.ModVal3)
        Me.Controls.Add(Me.ModVal2)
        Me.Controls.Add(Me.ModVal1)
        Me.Controls.Add(Me.mjeq5)
        Me.Controls.Add(Me.mjeq4)
        Me.Controls.Add(Me.mjeq3)
        Me.Controls.Add(Me.mjeq2)
        Me.Controls.Add(Me.mjeq1)
        Me.Controls.Add(Me.Mod5)
        Me.Controls.Add(Me.Mod4)
        Me.Controls.Add(Me.Mod3)
        Me.Controls.Add(Me.Mod2)
        Me.Controls.Add(Me.Mod1)
        Me.Controls.Add(Me.Ok)
        Me.Controls.Add(Me.Props)
        Me.Controls.Add(Me.Values)
        Me.MaximizeBox = False
        Me.Name = "AutoSuitMaker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToR As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToLBL As System.Windows.Forms.Label
    Friend WithEvents X5 As System.Windows.Forms.Button
    Friend WithEvents X4 As System.Windows.Forms.Button
    Friend WithEvents X3 As System.Windows.Forms.Button
    Friend WithEvents X2 As System.Windows.Forms.Button
    Friend WithEvents X1 As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents Search As System.Windows.Forms.Button
    Friend WithEvents EnR As System.Windows.Forms.TextBox
    Friend WithEvents PoR As System.Windows.Forms.TextBox
    Friend WithEvents CoR As System.Windows.Forms.TextBox
    Friend WithEvents FiR As System.Windows.Forms.TextBox
    Friend WithEvents PhR As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents EnLBL As System.Windows.Forms.Label
    Friend WithEvents PoLBL As System.Windows.Forms.Label
    Friend WithEvents CoLBL As System.Windows.Forms.Label
    Friend WithEvents FiLBL As System.Windows.Forms.Label
    Friend WithEvents PhLBL As System.Windows.Forms.Label
    Friend WithEvents ModVal5 As System.Windows.Forms.TextBox
    Friend WithEvents ModVal4 As System.Windows.Forms.TextBox
    Friend WithEvents ModVal3 As System.Windows.Forms.TextBox
    Friend WithEvents ModVal2 As System.Windows.Forms.TextBox
    Friend WithEvents ModVal1 As System.Windows.Forms.TextBox
    Friend WithEvents mjeq5 As System.Windows.Forms.Label
    Friend WithEvents mjeq4 As System.Windows.Forms.Label
    Friend WithEvents mjeq3 As System.Windows.Forms.Label
    Friend WithEvents mjeq2 As System.Windows.Forms.Label
    Friend WithEvents mjeq1 As System.Windows.Forms.Label
    Friend WithEvents Mod5 As BaseTools.AutoCompleteCombo
    Friend WithEvents Mod4 As BaseTools.AutoCompleteCombo
    Friend WithEvents Mod3 As BaseTools.AutoCompleteCombo
    Friend WithEvents Mod2 As BaseTools.AutoCompleteCombo
    Friend WithEvents Mod1 As BaseTools.AutoCompleteCombo
    Friend WithEvents Ok As System.Windows.Forms.Button
    Friend WithEvents Props As System.Windows.Forms.Label
    Friend WithEvents Values As System.Windows.Forms.Label
End Class
