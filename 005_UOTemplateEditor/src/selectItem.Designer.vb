<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class selectItem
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
        Me.itemlist = New BaseTools.AutoCompleteCombo
        Me.btnOK = New System.Windows.Forms.Button
        Me.LangLayersList = New BaseTools.AutoCompleteCombo
        Me.LayerLbl = New System.Windows.Forms.Label
        Me.ItemNamelbl = New System.Windows.Forms.Label
        Me.Layers = New BaseTools.AutoCompleteCombo
        Me.SuspendLayout()
        '
        'itemlist
        '
        Me.itemlist.EnableAutoComplete = True
        Me.itemlist.FormattingEnabled = True
        Me.itemlist.Location = New System.Drawing.Point(125, 37)
        Me.itemlist.Name = "itemlist"
        Me.itemlist.ResetOnClear = False
        Me.itemlist.Size = New System.Drawing.Size(214, 21)
        Me.itemlist.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(157, 64)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(62, 25)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'LangLayersList
        '
        Me.LangLayersList.EnableAutoComplete = True
        Me.LangLayersList.FormattingEnabled = True
        Me.LangLayersList.Location = New System.Drawing.Point(125, 11)
        Me.LangLayersList.Name = "LangLayersList"
        Me.LangLayersList.ResetOnClear = False
        Me.LangLayersList.Size = New System.Drawing.Size(214, 21)
        Me.LangLayersList.TabIndex = 0
        '
        'LayerLbl
        '
        Me.LayerLbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayerLbl.Location = New System.Drawing.Point(29, 14)
        Me.LayerLbl.Name = "LayerLbl"
        Me.LayerLbl.Size = New System.Drawing.Size(90, 13)
        Me.LayerLbl.TabIndex = 29
        Me.LayerLbl.Text = "Layer"
        Me.LayerLbl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ItemNamelbl
        '
        Me.ItemNamelbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ItemNamelbl.Location = New System.Drawing.Point(10, 40)
        Me.ItemNamelbl.Name = "ItemNamelbl"
        Me.ItemNamelbl.Size = New System.Drawing.Size(109, 13)
        Me.ItemNamelbl.TabIndex = 30
        Me.ItemNamelbl.Text = "Item Name"
        Me.ItemNamelbl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Layers
        '
        Me.Layers.EnableAutoComplete = True
        Me.Layers.FormattingEnabled = True
        Me.Layers.Items.AddRange(New Object() {"Head", "Ears", "Neck", "Talisman", "Shirt", "Sash", "Armor", "Robe", "Cloak", "Belt", "Arms", "Gloves", "Ring", "Bracelet", "Weapon", "Shield", "Pants", "Skirt", "Shoes", "Instrument", "Decorative"})
        Me.Layers.Location = New System.Drawing.Point(225, 67)
        Me.Layers.Name = "Layers"
        Me.Layers.ResetOnClear = False
        Me.Layers.Size = New System.Drawing.Size(155, 21)
        Me.Layers.TabIndex = 31
        Me.Layers.Visible = False
        '
        'selectItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(377, 98)
        Me.Controls.Add(Me.Layers)
        Me.Controls.Add(Me.ItemNamelbl)
        Me.Controls.Add(Me.LangLayersList)
        Me.Controls.Add(Me.LayerLbl)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.itemlist)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "selectItem"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "selectItem"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents itemlist As BaseTools.AutoCompleteCombo
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents LangLayersList As BaseTools.AutoCompleteCombo
    Friend WithEvents LayerLbl As System.Windows.Forms.Label
    Friend WithEvents ItemNamelbl As System.Windows.Forms.Label
    Friend WithEvents Layers As BaseTools.AutoCompleteCombo
End Class
