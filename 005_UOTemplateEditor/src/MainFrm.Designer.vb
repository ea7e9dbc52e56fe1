Partial Class MainFrm
    Inherits System.Windows.Forms.Form

    Friend WithEvents TalismanItem As System.Windows.Forms.Button
    Friend WithEvents NeckItem As System.Windows.Forms.Button
    Friend WithEvents EarsItem As System.Windows.Forms.Button
    Friend WithEvents HeadItem As System.Windows.Forms.Button
    Friend WithEvents ItemBox As System.Windows.Forms.GroupBox
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents ItemList As System.Windows.Forms.ListBox
    Friend WithEvents PropertyList As ListViewEx.ListViewEx
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ModList As BaseTools.AutoCompleteCombo
    Friend WithEvents StableSlots As System.Windows.Forms.Label
    Friend WithEvents Slots As System.Windows.Forms.GroupBox
    Friend WithEvents Slot14 As System.Windows.Forms.Button
    Friend WithEvents Slot13 As System.Windows.Forms.Button
    Friend WithEvents Slot12 As System.Windows.Forms.Button
    Friend WithEvents Slot11 As System.Windows.Forms.Button
    Friend WithEvents Slot10 As System.Windows.Forms.Button
    Friend WithEvents Slot9 As System.Windows.Forms.Button
    Friend WithEvents Slot8 As System.Windows.Forms.Button
    Friend WithEvents Slot7 As System.Windows.Forms.Button
    Friend WithEvents Slot6 As System.Windows.Forms.Button
    Friend WithEvents Slot5 As System.Windows.Forms.Button
    Friend WithEvents Slot4 As System.Windows.Forms.Button
    Friend WithEvents Slot3 As System.Windows.Forms.Button
    Friend WithEvents Slot2 As System.Windows.Forms.Button
    Friend WithEvents Slot1 As System.Windows.Forms.Button
    Friend WithEvents PetMakerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PetBox As System.Windows.Forms.GroupBox
    Friend WithEvents PetName As System.Windows.Forms.TextBox
    Friend WithEvents yourpetnamelbl As System.Windows.Forms.Label
    Friend WithEvents PetTypelbl As System.Windows.Forms.Label
    Friend WithEvents PetType As BaseTools.AutoCompleteCombo
    Friend WithEvents Mypet As ListViewEx.ListViewEx
    Friend WithEvents Attribute As System.Windows.Forms.ColumnHeader
    Friend WithEvents MinValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents YourValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents OKpet As System.Windows.Forms.Button
    Friend WithEvents PetRemove As System.Windows.Forms.Button
    Friend WithEvents tb As System.Windows.Forms.TextBox
    Friend WithEvents CancelPet As System.Windows.Forms.Button
    Friend WithEvents SkillTableLbl As System.Windows.Forms.Label
    Friend WithEvents OFD As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ShieldItem As System.Windows.Forms.Button
    Friend WithEvents WeaponItem As System.Windows.Forms.Button
    Friend WithEvents ShieldLbl As System.Windows.Forms.Label
    Friend WithEvents WeaponLbl As System.Windows.Forms.Label
    Friend WithEvents Cp2 As System.Windows.Forms.ColumnHeader

End Class
