Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets methods attach to these controls through Handles clauses. Assigning a
    ''' different control to one of these fields moves those handlers to the new instance and
    ''' detaches them from the old one.
    ''' </summary>
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Declares controls and components for the main form as Friend WithEvents fields: menu items
    ''' and separators, check boxes, text boxes, labels, auto-complete combo boxes, a tab page, an
    ''' extended list view with column headers, context menus, a picture box, file dialogs and a
    ''' group box. Each field holds Nothing until some code assigns it an instance. Handles clauses
    ''' bound to a field take effect only from that assignment. Friend access lets any code in the
    ''' same assembly read or replace these controls.
    ''' </summary>
    Friend WithEvents PasswordsGeneratorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UOHeraldToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UOJapanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Handles clause on this field can catch the check box's CheckedChanged event.
    ''' </summary>
    Friend WithEvents chkbreath As System.Windows.Forms.CheckBox
    Friend WithEvents petdamg As System.Windows.Forms.TextBox
    Friend WithEvents lblskill As System.Windows.Forms.Label
    Friend WithEvents lblspell As System.Windows.Forms.Label
    ''' <summary>
    ''' This type is written with its qualifier, so the declaration does not need the project-level
    ''' System.Windows.Forms import that the short CheckBox name at the end of the class needs.
    ''' </summary>
    Friend WithEvents cmbskill As BaseTools.AutoCompleteCombo
    Friend WithEvents lblspellsuccesstitle As System.Windows.Forms.Label
    Friend WithEvents lblsuccesschance As System.Windows.Forms.Label
    Friend WithEvents lblsuccess As System.Windows.Forms.Label
    Friend WithEvents cmbspell As BaseTools.AutoCompleteCombo
    Friend WithEvents lblmanacost As System.Windows.Forms.Label
    Friend WithEvents lblmana As System.Windows.Forms.Label
    Friend WithEvents CraftingInfo As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The namespace and the type are both named ListViewEx, so the qualified form keeps the
    ''' reference unambiguous.
    ''' </summary>
    Friend WithEvents lstcraftitems As ListViewEx.ListViewEx
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cmbCraftSkills As BaseTools.AutoCompleteCombo
    Friend WithEvents lblChooseSkill As System.Windows.Forms.Label
    Friend WithEvents lblrequirements As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CollectorsLibraryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' WithEvents lets a handler for this strip's Opening event adjust its items before the menu is
    ''' shown.
    ''' </summary>
    Friend WithEvents ContextSkill As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents learnskillmenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ThirdPartyToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BestiaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DEBUGTOOLSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtremain As System.Windows.Forms.TextBox
    Friend WithEvents lblremaining As System.Windows.Forms.Label
    Friend WithEvents avatar As System.Windows.Forms.PictureBox
    Friend WithEvents avatarmenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ChangeAvatarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Dialog components are not Controls. WithEvents still lets Handles clauses bind to their
    ''' events, such as FileOk.
    ''' </summary>
    Friend WithEvents ofdimg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents RemoveToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imageFile As System.Windows.Forms.TextBox
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sfd2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents UOUTILITYIMPORTTOOLSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UOUtilityBeastsImportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This identifier contains a non-ASCII letter, which Visual Basic accepts. Every Handles
    ''' clause or reference must repeat it character for character.
    ''' </summary>
    Friend WithEvents UOUtilityBeastsFixùToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents halfStat As System.Windows.Forms.CheckBox
    Friend WithEvents grpFireHorn As System.Windows.Forms.GroupBox
    Friend WithEvents fhPVM As System.Windows.Forms.Label
    Friend WithEvents lblPVM As System.Windows.Forms.Label
    Friend WithEvents fhPVP As System.Windows.Forms.Label
    Friend WithEvents lblPVP As System.Windows.Forms.Label
    ''' <summary>
    ''' The short type name CheckBox only resolves through a project-level import of
    ''' System.Windows.Forms. This file's own Imports cover only the System.Drawing namespaces, so
    ''' dropping that project import would break this declaration.
    ''' </summary>
    Friend WithEvents FreeControl As CheckBox
End Class
