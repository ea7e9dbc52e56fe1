' Holds part of the main form: control fields for the spell damage tabs, picture boxes, status
' strip and creature and file lists, plus two helpers. A shared function returns a fixed Long, and
' LoadImage decodes an image file from an in-memory copy of its bytes. The file is closed before
' decoding, so the returned Image does not keep the file on disk open.
Imports BaseTools.modCommon.uoCreatureAttributes
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Math
Imports BaseTools
Imports BaseTools.modCommon
Imports ADODB

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents means any method on this class with a Handles clause naming one of these fields
    ''' is attached when a control is assigned to the field, and detached from the previous control.
    ''' </summary>
    Friend WithEvents TrySplashToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpellDamage As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents mago2 As System.Windows.Forms.PictureBox
    Friend WithEvents mago1 As System.Windows.Forms.PictureBox
    Friend WithEvents mago5 As System.Windows.Forms.PictureBox
    Friend WithEvents mago4 As System.Windows.Forms.PictureBox
    Friend WithEvents mago3 As System.Windows.Forms.PictureBox
    Friend WithEvents mago6 As System.Windows.Forms.PictureBox
    Friend WithEvents StoneForm As System.Windows.Forms.CheckBox
    Friend WithEvents ProprsPic As BaseTools.AdvancedPictureBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SavedLbl As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnResetCircle As System.Windows.Forms.Button
    Friend WithEvents lblCircleLevel As System.Windows.Forms.Label
    Friend WithEvents lblArcaneCircle As System.Windows.Forms.Label
    Friend WithEvents SpellDamageTab As System.Windows.Forms.TabControl
    Friend WithEvents MageryTab As System.Windows.Forms.TabPage
    Friend WithEvents btnSpellHelp As System.Windows.Forms.Button
    Friend WithEvents infospell As System.Windows.Forms.ToolTip
    Friend WithEvents MagicImages As System.Windows.Forms.ImageList
    Friend WithEvents SpellweavingTab As System.Windows.Forms.TabPage
    Friend WithEvents MysticismTab As System.Windows.Forms.TabPage
    Friend WithEvents lbltotalSDI As System.Windows.Forms.Label
    Friend WithEvents lbltotalspelldamage As System.Windows.Forms.Label
    Friend WithEvents chkReaperform As System.Windows.Forms.CheckBox
    Friend WithEvents chkArcaneempowerment As System.Windows.Forms.CheckBox
    Friend WithEvents passiveSDI As System.Windows.Forms.Label
    Friend WithEvents passiveMagerySpelldamagelbl As System.Windows.Forms.Label
    Friend WithEvents MagerySDI As ListViewEx.ListViewEx
    Friend WithEvents ColumnHeader18 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader19 As System.Windows.Forms.ColumnHeader
    Friend WithEvents passiveSDIMyst As System.Windows.Forms.Label
    Friend WithEvents passiveMysticismpelldamagelbl As System.Windows.Forms.Label
    Friend WithEvents SpellweavingSDI As ListViewEx.ListViewEx
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents MysticismSDI As ListViewEx.ListViewEx
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CreatureList As BaseTools.AutoCompleteCombo
    Friend WithEvents FileList As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader14 As System.Windows.Forms.ColumnHeader
    Friend WithEvents empty2 As System.Windows.Forms.PictureBox
    Friend WithEvents empty1 As System.Windows.Forms.PictureBox
    Friend WithEvents empty5 As System.Windows.Forms.PictureBox
    Friend WithEvents empty4 As System.Windows.Forms.PictureBox
    Friend WithEvents empty3 As System.Windows.Forms.PictureBox
    Friend WithEvents empty6 As System.Windows.Forms.PictureBox
    Friend WithEvents ECImport As System.Windows.Forms.Button
    Friend WithEvents rdbSuperslayer As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSlayer As System.Windows.Forms.RadioButton
    Friend WithEvents grpSpellbook As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents srcalc As System.Windows.Forms.Label
    Friend WithEvents LblSR As System.Windows.Forms.Label
    Friend WithEvents hprcalc As System.Windows.Forms.Label
    Friend WithEvents lblHPR As System.Windows.Forms.Label

#Region " Properties "

    ''' <summary>
    ''' No return type is declared, so under implicit typing callers get an Object that holds the
    ''' Long value 2 rather than a typed Long.
    ''' </summary>
    Public Shared Function SHARD_PATH()
        Return 2L
    End Function

#End Region

    ''' <summary>
    ''' Reads the whole file into a byte array, wraps it in a MemoryStream and decodes from that. It
    ''' returns Nothing when the path does not exist, and decoding errors from Image.FromStream,
    ''' such as non-image data, propagate to the caller.
    ''' </summary>
    Public Function LoadImage(ByVal fileName As String) As Image
        Dim returnImage As Image = Nothing
        If File.Exists(fileName) Then
            ' FileShare.ReadWrite allows the open to succeed even while another process has the
            ' file open for reading or writing.
            Dim fs As New FileStream(fileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Dim reader As New BinaryReader(fs)
            ' CInt throws an OverflowException for files larger than Int32.MaxValue bytes. For a
            ' 4,096-byte file, all 4,096 bytes are copied into the memory stream.
            Dim mstream As New MemoryStream(reader.ReadBytes(CInt(fs.Length)))
            ' The file handle is released here, before decoding, because only the in-memory copy
            ' is needed from this point on.
            fs.Close()
            ' The MemoryStream is deliberately left open, because an Image created by FromStream
            ' may read from its stream for as long as the image is in use.
            returnImage = Image.FromStream(mstream)
        End If
        ' Callers must check for Nothing, which signals a missing file.
        Return returnImage
    End Function

End Class
