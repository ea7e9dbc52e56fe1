' Holds the form-level logic of the item maker: save-state tracking, window setup, the close
' prompt and how editing starts on property rows. The saved flag is mirrored in a status label,
' and FormClosing checks it to decide whether to prompt. Activated reads the client install folder
' from the registry and enables the import menu items according to which log files exist. Adding a
' row or starting a label edit sets edit to True around a direct call to
' PropertyList_SubItemClicked, which is the only way the name column opens its ModList editor.
' That handler also stores the edited row in curr.
Imports BaseTools
Partial Public Class Item_Maker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The setter updates the status label before storing the value, so the label always matches
    ''' the flag.
    ''' </summary>
    Public Property saved() As Boolean
        Get
            Return Me.m_Saved
        End Get
        Set(ByVal value As Boolean)
            If value = True Then
                Me.SavedLbl.Text = MainFrm.SavedName
            Else
                Me.SavedLbl.Text = MainFrm.NotSavedName
            End If
            Me.m_Saved = value
        End Set
    End Property


    Private Sub Item_Maker_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If MainFrm.ECInstalled = True Then
            Dim logFileItem As String = ""
            Dim logFileItemList As String = ""
            ' IntPtr size times 8 gives the bitness of the running process: 4 bytes gives 32 and 8
            ' bytes gives 64.
            Dim OSBit As Integer = Runtime.InteropServices.Marshal.SizeOf(GetType(IntPtr)) * 8
            If OSBit = 32 Then
                Dim regKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Electronic Arts\EA Games\Ultima Online Stygian Abyss")
                ' Falls back to the Enhanced key when the Stygian Abyss key is absent.
                If regKey Is Nothing Then regKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Electronic Arts\EA Games\Ultima Online Enhanced")
                logFileItem = IO.Path.Combine(regKey.GetValue("InstallDir").ToString,"Logs") + "\Item.log"
                logFileItemList = IO.Path.Combine(regKey.GetValue("InstallDir").ToString,"Logs") + "\ItemList.log"
                regKey.Close()
            ElseIf OSBit = 64 Then
                ' In a 64-bit process the Wow6432Node branch is read explicitly.
                Dim regKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Electronic Arts\EA Games\Ultima Online Stygian Abyss")
                If regKey Is Nothing Then regKey = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Electronic Arts\EA Games\Ultima Online Enhanced")
                logFileItem = IO.Path.Combine(regKey.GetValue("InstallDir").ToString,"Logs") + "\Item.log"
                logFileItemList = IO.Path.Combine(regKey.GetValue("InstallDir").ToString,"Logs") + "\ItemList.log"
                regKey.Close()
            End If
            ' The parent menu item is enabled when either log exists, and each child item follows
            ' its own file.
            Me.ECItemImportToolStripMenuItem1.Enabled = IO.File.Exists(logFileItem) Or IO.File.Exists(logFileItemList)
            Me.ECItemImportToolStripMenuItem.Enabled = IO.File.Exists(logFileItem)
            Me.ImportItemFromAListToolStripMenuItem.Enabled = IO.File.Exists(logFileItemList)
        End If
    End Sub

    Private Sub Item_Maker_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Prompts only when unsaved and there is something to lose, meaning a non-empty name or at
        ' least one property row.
        If Not Me.saved AndAlso (Not Me.ItemName.Text = "" Or Me.PropertyList.Items.Count > 0) Then
            ' question4 holds the prompt and the caption separated by "|". Yes saves and cancels
            ' closing if the save fails, No closes without saving, and Cancel keeps the form open.
            Select Case MsgBox(MainFrm.question4.Split("|")(0), MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|")(1))
                Case MsgBoxResult.Yes
                    If Not Me.Save(False) Then
                        e.Cancel = True
                    End If

                Case MsgBoxResult.Cancel
                    e.Cancel = True

            End Select
        End If


    End Sub
    ''' <summary>
    ''' The argument is inverted: False shows the wait cursor and disables the form, and True
    ''' restores both.
    ''' </summary>
    Public Sub wait(ByVal enable As Boolean)
        If enable = False Then
            Me.Cursor = Cursors.WaitCursor
            Me.Enabled = False
        Else
            Me.Cursor = Cursors.Arrow
            Me.Enabled = True
        End If
    End Sub
    Private Sub Item_Maker_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainFrm.applyLanguage(Me)
        Dim b As System.Drawing.Bitmap = MainFrm.ItemMakerToolStripMenuItem.Image
        Me.Icon = MainFrm.IconOf(b)

        ' Clamps the stored size to the working area, so a height of 900 on a 768-pixel area
        ' becomes 768.
        If hg > My.Computer.Screen.WorkingArea.Height Then hg = My.Computer.Screen.WorkingArea.Height
        If wtSmall > My.Computer.Screen.WorkingArea.Width Then wtSmall = My.Computer.Screen.WorkingArea.Width
        Me.Size = New Size(wtSmall, hg)

        Me.LangLayersList.Items.Clear()
        For i As Integer = 0 To MainFrm.langLayers.Count - 1
            Me.LangLayersList.Items.Add(MainFrm.langLayers(i).ToString)
        Next
        Me.noImage.Checked = True
        Me.Layers.SelectedIndex = 0
        calcWeight(-1, -1, "")
        ' Set after the setup steps, so the form starts in the saved state.
        Me.saved = True
        Me.StatusStrip1.Width = 10
        ' Centers the form on the primary screen; for example, a 1920-pixel screen and a
        ' 1000-pixel form give a left edge of 460.
        Left = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        Top = (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2
        Me.ECItemImportToolStripMenuItem1.Enabled = MainFrm.ECInstalled
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Add.Click
        Me.saved = False
        loadModList()
        Dim a As New ListViewItem("")
        ' A new row starts with an empty name and "0" in both value columns.
        a.SubItems.Add("0")
        a.SubItems.Add("0")
        a.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
        Me.PropertyList.Items.Add(a)
        ' edit lets the name-column call pass the guard in SubItemClicked. It is reset afterwards
        ' so that ordinary clicks on names do not open the editor.
        Me.edit = True
        a.EnsureVisible()
        PropertyList_SubItemClicked(sender, New ListViewEx.SubItemEndEditingEventArgs(a, 0, "", False))
        Me.edit = False
    End Sub
    Private Sub PropertyList_AfterLabelEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles PropertyList.AfterLabelEdit
    End Sub
    Private Sub PropertyList_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles PropertyList.BeforeLabelEdit
        loadModList()
        Me.edit = True
        ' Adds the current name so the editor can show it.
        Me.ModList.Items.Add(Me.PropertyList.Items(e.Item).Text)
        PropertyList_SubItemClicked(sender, New ListViewEx.SubItemEndEditingEventArgs(Me.PropertyList.Items(e.Item), 0, Me.PropertyList.Items(e.Item).Text, False))
        Me.edit = False
    End Sub
    Private Sub PropertyList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PropertyList.KeyDown
        If e.KeyCode = Keys.Delete Then
            Button2_Click(sender, e)
        End If
    End Sub
    Private Sub PropertyList_SubItemClicked(ByVal sender As Object, ByVal e As ListViewEx.SubItemEventArgs) Handles PropertyList.SubItemClicked
        ' Value columns are skipped while the row has no name. The name column is skipped unless
        ' edit is True.
        If ((e.Item.Text = "" And e.SubItem <> 0) Or (e.SubItem = 0 And Me.edit = False)) Then Exit Sub
        If e.SubItem = 2 Then Exit Sub
        Me.lblMaterials.Text = ""

        If e.SubItem = 0 Then
            Me.PropertyList.StartEditing(Me.ModList, e.Item, e.SubItem)
            If Not Me.ModList.Items.Contains(e.Item.Text) Then Me.ModList.Items.Add(e.Item.Text)
        Else
            ' Spaces become underscores before the lookup. Properties flagged as taking no value
            ' get no text editor, except the HLD and HLA names.
            Dim chk As Boolean = MainFrm.CheckIsNoValueProps(e.Item.Text.Replace(" ", "_"))
            If Not chk Or (e.Item.Text = MainFrm.HLD Or e.Item.Text = MainFrm.HLA) Then
                Me.PropertyList.StartEditing(Me.TextBox, e.Item, e.SubItem)
            End If
        End If
        ' curr records the row whose editor was last opened.
        Me.curr = e.Item
    End Sub
End Class
