<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Passwords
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
        Me.btnGenerate = New System.Windows.Forms.Button()
        Me.CharNum = New System.Windows.Forms.MaskedTextBox()
        Me.charNumLbl = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblEAaccountMan = New System.Windows.Forms.Label()
        Me.lblHome = New System.Windows.Forms.Label()
        Me.otpionalLBL = New System.Windows.Forms.Label()
        Me.passwordLBL = New System.Windows.Forms.Label()
        Me.userlbl = New System.Windows.Forms.Label()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.chkPassword = New System.Windows.Forms.CheckBox()
        Me.excellentlbl = New System.Windows.Forms.Label()
        Me.goodlbl = New System.Windows.Forms.Label()
        Me.badlbl = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnGenerate
        '
        Me.btnGenerate.Location = New System.Drawing.Point(80, 143)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.Size = New System.Drawing.Size(213, 36)
        Me.btnGenerate.TabIndex = 0
        Me.btnGenerate.Text = "Generate New Password"
        Me.btnGenerate.UseVisualStyleBackColor = True
        '
        'CharNum
        '
        Me.CharNum.Location = New System.Drawing.Point(216, 118)
        Me.CharNum.Mask = "99"
        Me.CharNum.Name = "CharNum"
        Me.CharNum.Size = New System.Drawing.Size(25, 20)
        Me.CharNum.TabIndex = 15
        Me.CharNum.Text = "10"
        '
        'charNumLbl
        '
        Me.charNumLbl.Location = New System.Drawing.Point(16, 121)
        Me.charNumLbl.Name = "charNumLbl"
        Me.charNumLbl.Size = New System.Drawing.Size(201, 13)
        Me.charNumLbl.TabIndex = 14
        Me.charNumLbl.Text = "Number of characters:"
        Me.charNumLbl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel1
        '
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.lblEAaccountMan)
        Me.Panel1.Controls.Add(Me.lblHome)
        Me.Panel1.Controls.Add(Me.otpionalLBL)
        Me.Panel1.Controls.Add(Me.CharNum)
        Me.Panel1.Controls.Add(Me.passwordLBL)
        Me.Panel1.Controls.Add(Me.charNumLbl)
        Me.Panel1.Controls.Add(Me.userlbl)
        Me.Panel1.Controls.Add(Me.btnGenerate)
        Me.Panel1.Controls.Add(Me.txtUser)
        Me.Panel1.Controls.Add(Me.txtPassword)
        Me.Panel1.Controls.Add(Me.chkPassword)
        Me.Panel1.Controls.Add(Me.excellentlbl)
        Me.Panel1.Controls.Add(Me.goodlbl)
        Me.Panel1.Controls.Add(Me.badlbl)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(373, 228)
        Me.Panel1.TabIndex = 67
        '
        'lblEAaccountMan
        '
        Me.lblEAaccountMan.Location = New System.Drawing.Point(6, 186)
        Me.lblEAaccountMan.Name = "lblEAaccountMan"
        Me.lblEAaccountMan.Size = New System.Drawing.Size(363, 13)
        Me.lblEAaccountMan.TabIndex = 68
        Me.lblEAaccountMan.Text = "EA Account Management"
        Me.lblEAaccountMan.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblHome
        '
        Me.lblHome.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblHome.Font = New System.Drawing.Font("Comic Sans MS", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHome.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lblHome.Location = New System.Drawing.Point(3, 201)
        Me.lblHome.Name = "lblHome"
        Me.lblHome.Size = New System.Drawing.Size(366, 19)
        Me.lblHome.TabIndex = 67
        Me.lblHome.Text = "https://account.ea.com/myacct/uo/uo-hub.jsp?skin=uo"
        Me.lblHome.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'otpionalLBL
        '
        Me.otpionalLBL.Location = New System.Drawing.Point(229, 65)
        Me.otpionalLBL.Name = "otpionalLBL"
        Me.otpionalLBL.Size = New System.Drawing.Size(125, 13)
        Me.otpionalLBL.TabIndex = 66
        Me.otpionalLBL.Text = "(Optional)"
        '
        'passwordLBL
        '
        Me.passwordLBL.Location = New System.Drawing.Point(13, 90)
        Me.passwordLBL.Name = "passwordLBL"
        Me.passwordLBL.Size = New System.Drawing.Size(81, 13)
        Me.passwordLBL.TabIndex = 15
        Me.passwordLBL.Text = "Password:"
        Me.passwordLBL.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'userlbl
        '
        Me.userlbl.Location = New System.Drawing.Point(13, 65)
        Me.userlbl.Name = "userlbl"
        Me.userlbl.Size = New System.Drawing.Size(83, 13)
        Me.userlbl.TabIndex = 14
        Me.userlbl.Text = "Username:"
        Me.userlbl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(97, 61)
        Me.txtUser.MaxLength = 16
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(126, 20)
        Me.txtUser.TabIndex = 13
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(97, 87)
        Me.txtPassword.MaxLength = 16
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(125, 20)
        Me.txtPassword.TabIndex = 8
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'chkPassword
        '
        Me.chkPassword.Location = New System.Drawing.Point(229, 90)
        Me.chkPassword.Name = "chkPassword"
        Me.chkPassword.Size = New System.Drawing.Size(140, 17)
        Me.chkPassword.TabIndex = 12
        Me.chkPassword.Text = "Show Password"
        Me.chkPassword.UseVisualStyleBackColor = True
        '
        'excellentlbl
        '
        Me.excellentlbl.BackColor = System.Drawing.Color.PaleGreen
        Me.excellentlbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.excellentlbl.Location = New System.Drawing.Point(239, 15)
        Me.excellentlbl.Name = "excellentlbl"
        Me.excellentlbl.Size = New System.Drawing.Size(115, 20)
        Me.excellentlbl.TabIndex = 11
        Me.excellentlbl.Text = "EXCELLENT"
        Me.excellentlbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'goodlbl
        '
        Me.goodlbl.BackColor = System.Drawing.Color.Gold
        Me.goodlbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.goodlbl.Location = New System.Drawing.Point(124, 15)
        Me.goodlbl.Name = "goodlbl"
        Me.goodlbl.Size = New System.Drawing.Size(115, 20)
        Me.goodlbl.TabIndex = 10
        Me.goodlbl.Text = "GOOD"
        Me.goodlbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'badlbl
        '
        Me.badlbl.BackColor = System.Drawing.Color.Red
        Me.badlbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.badlbl.Location = New System.Drawing.Point(9, 15)
        Me.badlbl.Name = "badlbl"
        Me.badlbl.Size = New System.Drawing.Size(115, 20)
        Me.badlbl.TabIndex = 9
        Me.badlbl.Text = "BAD"
        Me.badlbl.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Passwords
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(393, 242)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Passwords"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Passwords"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnGenerate As System.Windows.Forms.Button
    Friend WithEvents CharNum As System.Windows.Forms.MaskedTextBox
    Friend WithEvents charNumLbl As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents passwordLBL As System.Windows.Forms.Label
    Friend WithEvents userlbl As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents chkPassword As System.Windows.Forms.CheckBox
    Friend WithEvents excellentlbl As System.Windows.Forms.Label
    Friend WithEvents goodlbl As System.Windows.Forms.Label
    Friend WithEvents badlbl As System.Windows.Forms.Label
    Friend WithEvents otpionalLBL As System.Windows.Forms.Label
    Friend WithEvents lblHome As System.Windows.Forms.Label
    Friend WithEvents lblEAaccountMan As System.Windows.Forms.Label
End Class
