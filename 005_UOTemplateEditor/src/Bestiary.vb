' Partial half of a Windows form that keeps caption strings, editing, loading and saved flags, a
' sort column and a selection index, and frees its component container on disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Bestiary
    Inherits System.Windows.Forms.Form

#Region "Variables"
    Public enableEdit As String = "Enable Editing"
    Public disableEdit As String = "Disable Editing"
    Private m_beastEdit As Boolean = False
    Private isloading As Boolean = False
    Private m_Saved As Boolean = False
    Private m_SortingColumn As ColumnHeader
    ''' <summary>
    ''' Starts at -1, which lies outside any zero-based index.
    ''' </summary>
    Dim selected As Integer = -1

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is still disposed even if disposing the component
        ' container throws.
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

    Friend WithEvents lblSpecial As System.Windows.Forms.Label
    Friend WithEvents CreatureList As BaseTools.AutoCompleteCombo
    Friend WithEvents trueyesNo As BaseTools.AutoCompleteCombo
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents SavedLbl As ToolStripStatusLabel
End Class
