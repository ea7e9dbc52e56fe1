<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Item_Maker
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even when disposing the component list throws, so the
        ' form's own handle is still released.
        Try
            ' When disposing is False the call comes from the finalizer, and other managed objects
            ' must not be touched there, so the component list is skipped.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents sfd2 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents noImage As System.Windows.Forms.CheckBox
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents lbldescription As System.Windows.Forms.Label
    Friend WithEvents chkStealable As System.Windows.Forms.CheckBox
    Friend WithEvents creatureImage As BaseTools.AdvancedPictureBox
    Friend WithEvents lblShieldType As System.Windows.Forms.Label
    Friend WithEvents ImgPanel As System.Windows.Forms.Panel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SavedLbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ECItemImportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ECItemImportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportItemFromAListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Newlayer is not declared WithEvents, so Handles clauses cannot bind to it and any handlers
    ''' must be attached with AddHandler.
    ''' </summary>
    Public Newlayer As Button
    Private m_Saved As Boolean = True
    Dim edit As Boolean = False ' Edit Mode?
    Dim curr As ListViewItem 'Current Item

    ' ***** Weapon, Shield, and Throwable weapon Vars *****
    Private elfRemoved As Boolean = False
    Private gargRemoved As Boolean = False
    ''' <summary>
    ''' Starts True, unlike the other two removal flags, which start False.
    ''' </summary>
    Private strreqremoved As Boolean = True
    Private removedItem As String
    ' **************************************************
    Public isLoading As Boolean = False
    'imbuing and weight control for object creation

    Private hg As Integer = 826 'control height
    ''' <summary>
    ''' The two widths differ by 488 pixels (1062 - 574), which is the room the preview image takes
    ''' when it is shown.
    ''' </summary>
    Private wtSmall As Integer = 574 'small width with no preview image shown
    Private wtLarge As Integer = 1062 'width with preview image shown
    Private customweight As Boolean = False
    Private customstr As Boolean = False

    ''' <summary>
    ''' Every control field stays Nothing until InitializeComponent returns, so nothing may touch
    ''' the controls before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
