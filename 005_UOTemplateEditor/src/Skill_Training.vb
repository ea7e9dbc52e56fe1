''' <summary>
''' A form for viewing and editing a rich-text guide kept as the "Guide" element of the XML file at
''' skillFile. Load reads the guide into guidetxt, and the editing toggle makes the text box
''' writable and enables the save item. Any text change sets changed, and save rebuilds the file
''' from scratch. The closing handler and checkSaved share the same unsaved-changes prompt.
''' skillFile must be set before the form loads, or nothing is read.
''' </summary>
Public Class Skill_Training
    Public enableEdit As String = "Enable Editing"
    Public disableEdit As String = "Disable Editing"
    Private m_beastEdit As Boolean = False
    Public skillFile As String = ""

    Public Property BeastEdit() As Boolean
        Get
            Return m_beastEdit
        End Get
        Set(ByVal value As Boolean)
            m_beastEdit = value
            ' Setting the property also refreshes the menu text, save availability and read-only
            ' state, so the UI stays in step with the flag.
            editEnable()
        End Set
    End Property

    Sub editEnable()
        If BeastEdit = True Then
            EnabeBeastsEditingToolStripMenuItem.Text = disableEdit
        Else
            EnabeBeastsEditingToolStripMenuItem.Text = enableEdit
        End If

        SaveCurrentBeastToolStripMenuItem.Enabled = BeastEdit
        guidetxt.ReadOnly = Not BeastEdit
    End Sub

    Private Sub Skill_Training_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If changed Then
            ' question4 holds the text and caption separated by "|". Yes saves and keeps the form
            ' open if saving fails, No closes without saving, and Cancel keeps it open.
            Dim result As MsgBoxResult = MsgBox(MainFrm.question4.Split("|"c)(0), MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|"c)(1))
            If result = vbYes Then
                If Not save() Then
                    e.Cancel = True
                End If
            ElseIf result = vbCancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the caller may go on: nothing changed, the user chose No, or the save
    ''' succeeded. Cancel or a failed save gives False.
    ''' </summary>
    Public Function checkSaved() As Boolean
        If changed Then
            Dim result As MsgBoxResult = MsgBox(MainFrm.question4.Split("|"c)(0), MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|"c)(1))
            If result = vbYes Then
                If Not save() Then
                    Return False
                End If
            ElseIf result = vbCancel Then
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' The meaning is inverted: False puts the form into a busy state and True restores it.
    ''' </summary>
    Public Sub wait(enable As Boolean)
        If Not enable Then
            Me.Cursor = Cursors.WaitCursor
            Me.Enabled = False

        Else
            Me.Cursor = Cursors.Arrow
            Me.Enabled = True
        End If
    End Sub

    Private Sub Skill_Training_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        MainFrm.applyLanguage(Me)
        EnabeBeastsEditingToolStripMenuItem.Text = enableEdit
        StatusStrip1.Visible = BeastEdit
        Dim temp As Bitmap = MainFrm.TabImages.Images(MainFrm.Notes.ImageIndex)
        Me.Icon = MainFrm.IconOf(temp)
        WHToolStripMenuItem.Visible = MainFrm.DebugMode

        ' An empty path skips the read, so the guide starts blank.
        If skillFile <> "" And IO.File.Exists(skillFile) Then
            guidetxt.Rtf = BaseTools.XMLOP.ReadElement(skillFile, "Guide")
        End If

        ' Assigning Rtf fires TextChanged, which sets changed to True. Resetting it here keeps a
        ' freshly loaded guide from counting as unsaved.
        changed = False
    End Sub

    Private Sub Skill_Training_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        WHToolStripMenuItem.Text = "w: " & Width & " h: " & Height
    End Sub

    Function save() As Boolean
        Try
            ' Confirming deletes the existing file so it can be rebuilt. Declining leaves the file
            ' alone and returns False, which also cancels a pending close.
            If IO.File.Exists(skillFile) Then
                Dim result As MsgBoxResult = MsgBox(MainFrm.question5.Split("|"c)(0), MsgBoxStyle.OkCancel, MainFrm.question5.Split("|"c)(1))
                If result = vbOK Then
                    IO.File.Delete(skillFile)
                Else
                    SavedLbl.Text = MainFrm.NotSavedName
                    Return False
                End If
            End If

            wait(False)
            ' Both return False on failure (an empty path among them): then nothing is reported saved.
            Dim saved As Boolean = BaseTools.XMLOP.CreaXML(skillFile, "Training") AndAlso BaseTools.XMLOP.AppendElement(skillFile, "Guide", Guidetxt.Rtf)
            ' If either step fails, changed stays True, so the label keeps showing the unsaved
            ' state.
            changed = Not saved
            wait(True)
            Return saved
        Catch ex As Exception
            ' Re-enables the form on an exception so it doesn't stay disabled.
            wait(True)
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Private Sub SaveCurrentBeastToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SaveCurrentBeastToolStripMenuItem.Click
        save()
    End Sub

    Private Sub EnabeBeastsEditingToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EnabeBeastsEditingToolStripMenuItem.Click
        BeastEdit = Not BeastEdit
        ' The status strip is shown here and in Load only, since the BeastEdit setter leaves it
        ' unchanged.
        StatusStrip1.Visible = BeastEdit
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private m_Saved As Boolean = False

    ''' <summary>
    ''' True means there are unsaved edits, held in m_Saved. The setter also updates SavedLbl to
    ''' match.
    ''' </summary>
    Public Property changed() As Boolean
        Get
            Return m_Saved
        End Get   'm_Saved is the member variable '
        Set(ByVal value As Boolean)
            If value = False Then
                SavedLbl.Text = MainFrm.SavedName
            Else
                SavedLbl.Text = MainFrm.NotSavedName
            End If
            m_Saved = value
        End Set
    End Property

    Private Sub guidetxt_TextChanged(sender As System.Object, e As System.EventArgs) Handles guidetxt.TextChanged
        ' This fires for programmatic Rtf assignment as well as typing.
        changed = True
    End Sub

End Class
