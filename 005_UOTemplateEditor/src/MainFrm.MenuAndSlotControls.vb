' Holds the main form's menu items, equipment-slot labels and buttons, and two extended list
' views. These fields only hold control references: nothing in this part of the class creates,
' places or fills the controls, so each stays Nothing until it is assigned. Each field is declared
' WithEvents, so any Handles clause that names it follows whatever control the field currently
' holds, and assigning a new control moves the event hookup to that control.
Option Explicit On
Imports ListViewEx
Imports BaseTools.BaseClasses
Imports BaseTools.FileTools
Imports System.Drawing
Imports Zennodex.Data.SaveFile
Imports Zennodex.Data.SaveFile.Notation
Imports System.Drawing.Drawing2D


Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form


#Region "Form Menu Contents"
    ''' <summary>
    ''' The File and Tools menu entries; ExitToolStripMenuItem and ItemMakerToolStripMenuItem sit
    ''' alongside the character new, save and load items.
    ''' </summary>
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewCharMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveCurrentCharacterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadCharacterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemMakerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region

    ''' <summary>
    ''' The property-total list, whose two columns are Prop2 and Tot2; the columns show only if they
    ''' are added to this list view's column collection.
    ''' </summary>
    Friend WithEvents PropertyTotal As ListViewEx.ListViewEx
    Friend WithEvents Prop2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Tot2 As System.Windows.Forms.ColumnHeader
    ''' <summary>
    ''' One caption label per equipment slot; sixteen slot names are covered, from head through
    ''' ears.
    ''' </summary>
    Friend WithEvents HeadLbl As System.Windows.Forms.Label
    Friend WithEvents TalismanLbl As System.Windows.Forms.Label
    Friend WithEvents ShoesLbl As System.Windows.Forms.Label
    Friend WithEvents PantsLbl As System.Windows.Forms.Label
    Friend WithEvents BraceletLbl As System.Windows.Forms.Label
    Friend WithEvents RingLbl As System.Windows.Forms.Label
    Friend WithEvents GlovesLbl As System.Windows.Forms.Label
    Friend WithEvents ArmsLbl As System.Windows.Forms.Label
    Friend WithEvents BeltLbl As System.Windows.Forms.Label
    Friend WithEvents CloakLbl As System.Windows.Forms.Label
    Friend WithEvents RobeLbl As System.Windows.Forms.Label
    Friend WithEvents ArmorLbl As System.Windows.Forms.Label
    Friend WithEvents SashLbl As System.Windows.Forms.Label
    Friend WithEvents ShirtLbl As System.Windows.Forms.Label
    Friend WithEvents NeckLbl As System.Windows.Forms.Label
    Friend WithEvents EarsLbl As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' A second extended list view with its own pair of columns, separate from PropertyTotal.
    ''' </summary>
    Friend WithEvents ListViewEx2 As ListViewEx.ListViewEx
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader

#Region "Form Armor Items for Equipping..."
    ''' <summary>
    ''' One button per equipable armor or clothing slot, twelve in all.
    ''' </summary>
    Friend WithEvents ShoesItem As System.Windows.Forms.Button
    Friend WithEvents PantsItem As System.Windows.Forms.Button
    Friend WithEvents BraceletItem As System.Windows.Forms.Button
    Friend WithEvents RingItem As System.Windows.Forms.Button
    Friend WithEvents GlovesItem As System.Windows.Forms.Button
    Friend WithEvents ArmsItem As System.Windows.Forms.Button
    Friend WithEvents BeltItem As System.Windows.Forms.Button
    Friend WithEvents CloakItem As System.Windows.Forms.Button
    Friend WithEvents RobeItem As System.Windows.Forms.Button
    Friend WithEvents ArmorItem As System.Windows.Forms.Button
    Friend WithEvents SashItem As System.Windows.Forms.Button
    Friend WithEvents ShirtItem As System.Windows.Forms.Button
#End Region

End Class
