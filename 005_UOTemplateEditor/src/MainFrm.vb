Partial Public Class MainFrm
  Inherits System.Windows.Forms.Form


  ''' <summary>
  ''' Each field is WithEvents, so any Handles clause in this partial class attaches to whatever
  ''' control the field currently holds. Assigning a new control to one of these fields moves those
  ''' handlers to the new instance and detaches them from the old one. Friend access lets any code
  ''' in the same assembly reach these controls, not only this form.
  ''' </summary>
  Friend WithEvents SkillList As BaseTools.AutoCompleteCombo
  Friend WithEvents SkillListView As ListViewEx.ListViewEx
  ''' <summary>
  ''' The five ColumnHeader fields from here to Total are separate objects, so their left-to-right
  ''' order in a list view is set by the order they are added to its Columns collection, not by the
  ''' order declared here.
  ''' </summary>
  Friend WithEvents Skills As System.Windows.Forms.ColumnHeader
  Friend WithEvents Value As System.Windows.Forms.ColumnHeader
  Friend WithEvents Bonus As System.Windows.Forms.ColumnHeader
  Friend WithEvents Cap As System.Windows.Forms.ColumnHeader
  Friend WithEvents Total As System.Windows.Forms.ColumnHeader
  Friend WithEvents ShowOvercap As System.Windows.Forms.CheckBox
  Friend WithEvents ShowReal As System.Windows.Forms.CheckBox
  Friend WithEvents SkillTotal As System.Windows.Forms.TextBox
  Friend WithEvents SkillLabel As System.Windows.Forms.Label
  Friend WithEvents Skillcap As BaseTools.AutoCompleteCombo
  ''' <summary>
  ''' TextBox1 is the only designer-default name among these controls, so search for it by that name
  ''' when tracing its use.
  ''' </summary>
  Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
  Friend WithEvents SopCaps As BaseTools.AutoCompleteCombo
  Friend WithEvents AddSkill As System.Windows.Forms.Button
  Friend WithEvents SkillBox As System.Windows.Forms.GroupBox
  Friend WithEvents SoulstonesLBL As System.Windows.Forms.Label
  ''' <summary>
  ''' SoulstoneView is a standard ListView, unlike SkillListView, so only the stock ListView members
  ''' and events apply to it.
  ''' </summary>
  Friend WithEvents SoulstoneView As System.Windows.Forms.ListView
  ''' <summary>
  ''' An ImageList is a component rather than a control, so it never appears on the form itself and
  ''' only supplies images to controls that reference it.
  ''' </summary>
  Friend WithEvents Images As System.Windows.Forms.ImageList
  Friend WithEvents soulstoneSkill As System.Windows.Forms.Button
  Friend WithEvents Removeskill As System.Windows.Forms.Button
  Friend WithEvents Destroy As System.Windows.Forms.Button
  Friend WithEvents Absorb As System.Windows.Forms.Button
  Friend WithEvents StrLBL As System.Windows.Forms.Label
  ''' <summary>
  ''' VB names are case-insensitive, so inside this class the fields str and int take precedence
  ''' over the Microsoft.VisualBasic functions Str and Int; a call written as Str(x) or Int(x) here
  ''' resolves to these TextBox fields.
  ''' </summary>
  Friend WithEvents str As System.Windows.Forms.TextBox
  Friend WithEvents StatCap As BaseTools.AutoCompleteCombo
  Friend WithEvents StatLabel As System.Windows.Forms.Label
  Friend WithEvents IntLBL As System.Windows.Forms.Label
  Friend WithEvents int As System.Windows.Forms.TextBox
  Friend WithEvents DexLBL As System.Windows.Forms.Label
  Friend WithEvents dex As System.Windows.Forms.TextBox
  ''' <summary>
  ''' Weight, Mana, Stam and HP are Labels, so the values they show are text and must be parsed
  ''' before any arithmetic.
  ''' </summary>
  Friend WithEvents Weight As System.Windows.Forms.Label
  Friend WithEvents WeightLBL As System.Windows.Forms.Label
  Friend WithEvents Mana As System.Windows.Forms.Label
  Friend WithEvents Stam As System.Windows.Forms.Label
  Friend WithEvents HP As System.Windows.Forms.Label
  Friend WithEvents ManaLbl As System.Windows.Forms.Label
  Friend WithEvents staminaLbl As System.Windows.Forms.Label
  Friend WithEvents HPlbl As System.Windows.Forms.Label
  Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
  Friend WithEvents StatSkills As System.Windows.Forms.TabPage
  Friend WithEvents Equipment As System.Windows.Forms.TabPage
  Friend WithEvents CharName As System.Windows.Forms.TextBox
  Friend WithEvents CharNameLbl As System.Windows.Forms.Label
  ''' <summary>
  ''' WinForms makes RadioButtons that share one parent mutually exclusive, so checking one race
  ''' clears the others when all three sit in the same container, such as RaceBox.
  ''' </summary>
  Friend WithEvents human As System.Windows.Forms.RadioButton
  Friend WithEvents elf As System.Windows.Forms.RadioButton
  Friend WithEvents gargoyle As System.Windows.Forms.RadioButton
  Friend WithEvents RaceBox As System.Windows.Forms.GroupBox
  Friend WithEvents intBonus As System.Windows.Forms.Label
  Friend WithEvents dexBonus As System.Windows.Forms.Label
  Friend WithEvents strBonus As System.Windows.Forms.Label
  Friend WithEvents manaBonus As System.Windows.Forms.Label
  Friend WithEvents stamBonus As System.Windows.Forms.Label
  Friend WithEvents hpBonus As System.Windows.Forms.Label
  ''' <summary>
  ''' A TrackBar's Value stays between its Minimum and Maximum, so any stat derived from StatScroll
  ''' is limited by those bounds.
  ''' </summary>
  Friend WithEvents StatScroll As System.Windows.Forms.TrackBar
  Friend WithEvents MyStable As System.Windows.Forms.TabPage
  Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
End Class
