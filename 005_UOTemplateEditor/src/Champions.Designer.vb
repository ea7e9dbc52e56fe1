<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Champions
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Champions))
        Me.lstChamps = New ListViewEx.ListViewEx()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lst1st = New ListViewEx.ListViewEx()
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lst3rd = New ListViewEx.ListViewEx()
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblChamps = New System.Windows.Forms.Label()
        Me.lst2nd = New ListViewEx.ListViewEx()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lst4th = New ListViewEx.ListViewEx()
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lstTitles = New ListViewEx.ListViewEx()
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.lbl1st = New System.Windows.Forms.Label()
        Me.lbl2nd = New System.Windows.Forms.Label()
        Me.lbl3rd = New System.Windows.Forms.Label()
        Me.lbl4th = New System.Windows.Forms.Label()
        Me.lbltitle = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.lstchampions = New ListViewEx.ListViewEx()
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblchampions = New System.Windows.Forms.Label()
        Me.txt = New System.Windows.Forms.TextBox()
        Me.creaturelist = New BaseTools.AutoCompleteCombo()
        Me.add = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnabeBeastsEditingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewChampionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveCurrentChampionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.SavedLbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstChamps
        '
        Me.lstChamps.AllowColumnReorder = True
        Me.lstChamps.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.lstChamps.DoubleClickActivation = False
        Me.lstChamps.FullRowSelect = True
        Me.lstChamps.GridLines = True
        Me.lstChamps.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstChamps.HideSelection = False
        Me.lstChamps.Location = New System.Drawing.Point(12, 69)
        Me.lstChamps.MultiSelect = False
        Me.lstChamps.Name = "lstChamps"
        Me.lstChamps.Size = New System.Drawing.Size(235, 565)
        Me.lstChamps.TabIndex = 0
        Me.lstChamps.UseCompatibleStateImageBehavior = False
        Me.lstChamps.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 200
        '
        'lst1st
        '
        Me.lst1st.AllowColumnReorder = True
        Me.lst1st.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2})
        Me.lst1st.DoubleClickActivation = False
        Me.lst1st.FullRowSelect = True
        Me.lst1st.GridLines = True
        Me.lst1st.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lst1st.Location = New System.Drawing.Point(275, 129)
        Me.lst1st.MultiSelect = False
        Me.lst1st.Name = "lst1st"
        Me.lst1st.Size = New System.Drawing.Size(224, 165)
        Me.lst1st.TabIndex = 1
        Me.lst1st.UseCompatibleStateImageBehavior = False
        Me.lst1st.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Width = 200
        '
        'lst3rd
        '
        Me.lst3rd.AllowColumnReorder = True
        Me.lst3rd.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader4})
        Me.lst3rd.DoubleClickActivation = False
        Me.lst3rd.FullRowSelect = True
        Me.lst3rd.GridLines = True
        Me.lst3rd.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lst3rd.Location = New System.Drawing.Point(275, 313)
        Me.lst3rd.MultiSelect = False
        Me.lst3rd.Name = "lst3rd"
        Me.lst3rd.Size = New System.Drawing.Size(224, 165)
        Me.lst3rd.TabIndex = 2
        Me.lst3rd.UseCompatibleStateImageBehavior = False
        Me.lst3rd.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Width = 200
        '
        'lblChamps
        '
        Me.lblChamps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChamps.Location = New System.Drawing.Point(12, 53)
        Me.lblChamps.Name = "lblChamps"
        Me.lblChamps.Size = New System.Drawing.Size(217, 13)
        Me.lblChamps.TabIndex = 41
        Me.lblChamps.Text = "Champions:"
        '
        'lst2nd
        '
        Me.lst2nd.AllowColumnReorder = True
        Me.lst2nd.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3})
        Me.lst2nd.DoubleClickActivation = False
        Me.lst2nd.FullRowSelect = True
        Me.lst2nd.GridLines = True
        Me.lst2nd.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lst2nd.Location = New System.Drawing.Point(515, 129)
        Me.lst2nd.MultiSelect = False
        Me.lst2nd.Name = "lst2nd"
        Me.lst2nd.Size = New System.Drawing.Size(224, 165)
        Me.lst2nd.TabIndex = 42
        Me.lst2nd.UseCompatibleStateImageBehavior = False
        Me.lst2nd.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Width = 200
        '
        'lst4th
        '
        Me.lst4th.AllowColumnReorder = True
        Me.lst4th.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5})
        Me.lst4th.DoubleClickActivation = False
        Me.lst4th.FullRowSelect = True
        Me.lst4th.GridLines = True
        Me.lst4th.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lst4th.Location = New System.Drawing.Point(515, 313)
        Me.lst4th.MultiSelect = False
        Me.lst4th.Name = "lst4th"
        Me.lst4th.Size = New System.Drawing.Size(224, 165)
        Me.lst4th.TabIndex = 43
        Me.lst4th.UseCompatibleStateImageBehavior = False
        Me.lst4th.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Width = 200
        '
        'lstTitles
        '
        Me.lstTitles.AllowColumnReorder = True
        Me.lstTitles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6})
        Me.lstTitles.DoubleClickActivation = False
        Me.lstTitles.FullRowSelect = True
        Me.lstTitles.GridLines = True
        Me.lstTitles.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstTitles.Location = New System.Drawing.Point(275, 574)
        Me.lstTitles.MultiSelect = False
        Me.lstTitles.Name = "lstTitles"
        Me.lstTitles.Size = New System.Drawing.Size(464, 60)
        Me.lstTitles.TabIndex = 44
        Me.lstTitles.UseCompatibleStateImageBehavior = False
        Me.lstTitles.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Width = 400
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(57, 6)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(57, 6)
        '
        'lbl1st
        '
        Me.lbl1st.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1st.Location = New System.Drawing.Point(272, 113)
        Me.lbl1st.Name = "lbl1st"
        Me.lbl1st.Size = New System.Drawing.Size(217, 13)
        Me.lbl1st.TabIndex = 46
        Me.lbl1st.Text = "1st Spawn"
        '
        'lbl2nd
        '
        Me.lbl2nd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2nd.Location = New System.Drawing.Point(512, 113)
        Me.lbl2nd.Name = "lbl2nd"
        Me.lbl2nd.Size = New System.Drawing.Size(217, 13)
        Me.lbl2nd.TabIndex = 47
        Me.lbl2nd.Text = "2nd Spawn"
        '
        'lbl3rd
        '
        Me.lbl3rd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3rd.Location = New System.Drawing.Point(272, 297)
        Me.lbl3rd.Name = "lbl3rd"
        Me.lbl3rd.Size = New System.Drawing.Size(217, 13)
        Me.lbl3rd.TabIndex = 48
        Me.lbl3rd.Text = "3rd Spawn"
        '
        'lbl4th
        '
        Me.lbl4th.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4th.Location = New System.Drawing.Point(512, 297)
        Me.lbl4th.Name = "lbl4th"
        Me.lbl4th.Size = New System.Drawing.Size(217, 13)
        Me.lbl4th.TabIndex = 49
        Me.lbl4th.Text = "4th Spawn"
        '
        'lbltitle
        '
        Me.lbltitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitle.Location = New System.Drawing.Point(272, 558)
        Me.lbltitle.Name = "lbltitle"
        Me.lbltitle.Size = New System.Drawing.Size(217, 13)
        Me.lbltitle.TabIndex = 50
        Me.lbltitle.Text = "Titles:"
        '
        'lblName
        '
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(292, 77)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(217, 13)
        Me.lblName.TabIndex = 51
        Me.lblName.Text = "Champion Spawn Name:"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtname
        '
        Me.txtname.Location = New System.Drawing.Point(515, 74)
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(224, 20)
        Me.txtname.TabIndex = 52
        '
        'lstchampions
        '
        Me.lstchampions.AllowColumnReorder = True
        Me.lstchampions.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader7})
        Me.lstchampions.DoubleClickActivation = False
        Me.lstchampions.FullRowSelect = True
        Me.lstchampions.GridLines = True
        Me.lstchampions.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstchampions.Location = New System.Drawing.Point(392, 503)
        Me.lstchampions.MultiSelect = False
        Me.lstchampions.Name = "lstchampions"
        Me.lstchampions.Size = New System.Drawing.Size(224, 55)
        Me.lstchampions.TabIndex = 53
        Me.lstchampions.UseCompatibleStateImageBehavior = False
        Me.lstchampions.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Width = 200
        '
        'lblchampions
        '
        Me.lblchampions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblchampions.Location = New System.Drawing.Point(389, 487)
        Me.lblchampions.Name = "lblchampions"
        Me.lblchampions.Size = New System.Drawing.Size(217, 13)
        Me.lblchampions.TabIndex = 54
        Me.lblchampions.Text = "Champions"
        '
        'txt
        '
        Me.txt.Location = New System.Drawing.Point(660, 499)
        Me.txt.Name = "txt"
        Me.txt.Size = New System.Drawing.Size(56, 20)
        Me.txt.TabIndex = 55
        Me.txt.Visible = False
        '
        'creaturelist
        '
        Me.creaturelist.EnableAutoComplete = True
        Me.creaturelist.FormattingEnabled = True
        Me.creaturelist.Location = New System.Drawing.Point(660, 525)
        Me.creaturelist.Name = "creaturelist"
        Me.creaturelist.ResetOnClear = True
        Me.creaturelist.Size = New System.Drawing.Size(56, 21)
        Me.creaturelist.TabIndex = 56
        Me.creaturelist.Visible = False
        '
        'add
        '
        Me.add.Location = New System.Drawing.Point(280, 74)
        Me.add.Name = "add"
        Me.add.Size = New System.Drawing.Size(15, 8)
        Me.add.TabIndex = 57
        Me.add.Text = "Button1"
        Me.add.UseVisualStyleBackColor = True
        Me.add.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(755, 40)
        Me.MenuStrip1.TabIndex = 45
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnabeBeastsEditingToolStripMenuItem, Me.ToolStripSeparator3, Me.NewChampionToolStripMenuItem, Me.SaveCurrentChampionToolStripMenuItem, Me.ToolStripSeparator4, Me.ExitToolStripMenuItem})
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
        Me.EnabeBeastsEditingToolStripMenuItem.Size = New System.Drawing.Size(265, 38)
        Me.EnabeBeastsEditingToolStripMenuItem.Text = "Enabe Beast Editing"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(262, 6)
        '
        'NewChampionToolStripMenuItem
        '
        Me.NewChampionToolStripMenuItem.Enabled = False
        Me.NewChampionToolStripMenuItem.Image = CType(resources.GetObject("NewChampionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewChampionToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NewChampionToolStripMenuItem.Name = "NewChampionToolStripMenuItem"
        Me.NewChampionToolStripMenuItem.Size = New System.Drawing.Size(265, 38)
        Me.NewChampionToolStripMenuItem.Text = "New Champion"
        '
        'SaveCurrentChampionToolStripMenuItem
        '
        Me.SaveCurrentChampionToolStripMenuItem.Enabled = False
        Me.SaveCurrentChampionToolStripMenuItem.Image = CType(resources.GetObject("SaveCurrentChampionToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveCurrentChampionToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SaveCurrentChampionToolStripMenuItem.Name = "SaveCurrentChampionToolStripMenuItem"
        Me.SaveCurrentChampionToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveCurrentChampionToolStripMenuItem.Size = New System.Drawing.Size(265, 38)
        Me.SaveCurrentChampionToolStripMenuItem.Text = "Save Current Champion"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(262, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = CType(resources.GetObject("ExitToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExitToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(265, 38)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SavedLbl})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 638)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(755, 22)
        Me.StatusStrip1.TabIndex = 87
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'SavedLbl
        '
        Me.SavedLbl.Name = "SavedLbl"
        Me.SavedLbl.Size = New System.Drawing.Size(54, 17)
        Me.SavedLbl.Text = "SavedLbl"
        '
        'Champions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(755, 660)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.add)
        Me.Controls.Add(Me.creaturelist)
        Me.Controls.Add(Me.txt)
        Me.Controls.Add(Me.lblchampions)
        Me.Controls.Add(Me.lstchampions)
        Me.Controls.Add(Me.txtname)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lbltitle)
        Me.Controls.Add(Me.lbl4th)
        Me.Controls.Add(Me.lbl3rd)
        Me.Controls.Add(Me.lbl2nd)
        Me.Controls.Add(Me.lbl1st)
        Me.Controls.Add(Me.lstTitles)
        Me.Controls.Add(Me.lst4th)
        Me.Controls.Add(Me.lst2nd)
        Me.Controls.Add(Me.lblChamps)
        Me.Controls.Add(Me.lst3rd)
        Me.Controls.Add(Me.lst1st)
        Me.Controls.Add(Me.lstChamps)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Champions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Champion Spawns Table"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstChamps As ListViewEx.ListViewEx
    Friend WithEvents lst1st As ListViewEx.ListViewEx
    Friend WithEvents lst3rd As ListViewEx.ListViewEx
    Friend WithEvents lblChamps As System.Windows.Forms.Label
    Friend WithEvents lst2nd As ListViewEx.ListViewEx
    Friend WithEvents lst4th As ListViewEx.ListViewEx
    Friend WithEvents lstTitles As ListViewEx.ListViewEx
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lbl1st As System.Windows.Forms.Label
    Friend WithEvents lbl2nd As System.Windows.Forms.Label
    Friend WithEvents lbl3rd As System.Windows.Forms.Label
    Friend WithEvents lbl4th As System.Windows.Forms.Label
    Friend WithEvents lbltitle As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lstchampions As ListViewEx.ListViewEx
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblchampions As System.Windows.Forms.Label
    Friend WithEvents txt As System.Windows.Forms.TextBox
    Friend WithEvents creaturelist As BaseTools.AutoCompleteCombo
    Friend WithEvents add As System.Windows.Forms.Button
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnabeBeastsEditingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewChampionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveCurrentChampionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SavedLbl As System.Windows.Forms.ToolStripStatusLabel
End Class
