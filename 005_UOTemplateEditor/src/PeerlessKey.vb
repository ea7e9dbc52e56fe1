Imports System.IO
Imports BaseTools
''' <summary>
''' Window for listing, editing and saving Peerless guides as RTF files, and for listing the
''' creature names found in the current guide.
''' </summary>
Public Class PeerlessKey

    'Public functions and variable
    Public enableEdit As String = "Enable Editing"
    Public disableEdit As String = "Disable Editing"
    Private m_beastEdit As Boolean = False
    Private m_Saved As Boolean = False

    Public Property BeastEdit() As Boolean
        Get
            Return m_beastEdit
        End Get
        Set(ByVal value As Boolean)
            m_beastEdit = value
            editEnable()
        End Set
    End Property

    Public Sub editEnable()
        NewPeerlessToolStripMenuItem.Enabled = BeastEdit
        SaveCurrentPeerlessToolStripMenuItem.Enabled = BeastEdit
        rtfGuide.ReadOnly = Not BeastEdit
        ' Setting ReadOnly greys the RichTextBox background, so white is set again to keep the
        ' look the same in both modes.
        rtfGuide.BackColor = Color.White
    End Sub
    Private Sub rtfMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles rtfMenu.Opening
        ' The context menu only opens in edit mode.
        If Not BeastEdit Then
            e.Cancel = True
        End If
    End Sub
    Private Sub PeerlessKey_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If changed Then
            ' question4 holds the message and the title separated by "|".
            Dim risp As MsgBoxResult = MsgBox(MainFrm.question4.Split("|")(0), MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|")(1))
            If risp = MsgBoxResult.Yes Then
                ' A failed or abandoned save keeps the window open.
                If save() = False Then
                    e.Cancel = True
                End If
            ElseIf risp = MsgBoxResult.Cancel Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The argument is inverted: False marks the form busy and disables it. Calls are not counted,
    ''' so a nested wait(True) re-enables the form while the outer caller is still working.
    ''' </summary>
    Public Sub wait(ByVal enable As Boolean)
        'Cursore mouse di attesa
        If enable = False Then
            Me.Cursor = Cursors.WaitCursor
            Me.Enabled = False
        Else
            Me.Cursor = Cursors.Arrow
            Me.Enabled = True
        End If
    End Sub

    Private Sub PeerlessKey_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Cursore mouse di attesa
        wait(False)

        'Lingua
        MainFrm.applyLanguage(Me)

        'Icona e titolo
        Dim bmp As Bitmap = Bestiary.PeerlessKeyGuideToolStripMenuItem.Image
        Me.Icon = MainFrm.IconOf(bmp)
        Me.Text = Bestiary.PeerlessKeyGuideToolStripMenuItem.Text

        'Menu
        EnabeBeastsEditingToolStripMenuItem.Text = enableEdit
        ' The saved/unsaved status strip is shown only while editing is enabled.
        StatusStrip1.Visible = BeastEdit

        'Abilitazione pulsanti
        editEnable()

        'Lista peerless can be seen
        loadFiles()

        'Carica la lista mostri
        CreatureList.Items.Clear()
        'Fa la lista delle mostruosità
        Dim ent As String = Path.Combine(Application.StartupPath, "Bestiary")
        ' The Bestiary and Pets folders must exist under the startup path, otherwise GetFiles
        ' throws.
        Dim fileList() As String = Directory.GetFiles(ent, "*.uteBeast")
        Dim i As Integer
        ' Names are cut at the first dot, so any dot inside a file name truncates the creature
        ' name.
        For i = 0 To fileList.Length - 1
            Dim a As String = fileList(i)
            'Legge solo il nome del file
            fileList(i) = Path.GetFileName(fileList(i))
            'Toglie l'estensione
            fileList(i) = fileList(i).Split(".")(0)
            'Carica ogni mostro nel mostriario
            CreatureList.Items.Add(Testo.ProperCase(fileList(i), True))
        Next

        'Fa la lista dei pets
        ent = Path.Combine(Application.StartupPath, "Pets")
        fileList = Directory.GetFiles(ent, "*.utePet")
        For i = 0 To fileList.Length - 1
            Dim a As String = fileList(i)
            'Legge solo il nome del file
            fileList(i) = Path.GetFileName(fileList(i))
            'Toglie l'estensione
            fileList(i) = fileList(i).Split(".")(0)
            'Carica tutti i pets nel mostriario
            CreatureList.Items.Add(Testo.ProperCase(fileList(i), True))
        Next

        CreatureList.Sorted = True

        'Manda in auto complete il primo risultato
        If CreatureList.Items.Count > 0 Then CreatureList.SelectedIndex = 0

        ' Sets the status label to the saved caption and starts the form with no pending changes.
        changed = False

        'Cursore mouse di normale
        wait(True)
    End Sub

    Private Sub loadFiles()
        'Cursore mouse di attesa
        wait(False)

        PeerlessList.Items.Clear()

        'Fa la lista
        Dim ent As String = Path.Combine(Application.StartupPath, "Peerless\")
        Dim fileList() As String = Directory.GetFiles(ent, "*.utePrls")
        For i As Integer = 0 To fileList.Length - 1
            Dim strPath As String = fileList(i)
            'Legge solo il nome del file
            fileList(i) = Path.GetFileName(fileList(i))
            'Toglie l'estensione
            fileList(i) = fileList(i).Split(".")(0)
            'Carica il mostro
            PeerlessList.Items.Add(Testo.ProperCase(fileList(i), True)).Tag = strPath
        Next
        'Size first column
        PeerlessList.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
        'Sort
        PeerlessList_ColumnClick(PeerlessList, New ColumnClickEventArgs(0))

        'Cursore mouse di normale
        wait(True)
    End Sub

    Private Sub EnabeBeastsEditingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnabeBeastsEditingToolStripMenuItem.Click
        BeastEdit = Not BeastEdit
        StatusStrip1.Visible = BeastEdit
        If BeastEdit Then
            EnabeBeastsEditingToolStripMenuItem.Text = disableEdit
        Else
            EnabeBeastsEditingToolStripMenuItem.Text = enableEdit
        End If
    End Sub

    'Saving Checking
    Public Property changed() As Boolean
        Get
            ' True means there are unsaved edits, despite the field's name.
            Return m_Saved
        End Get
        Set(ByVal value As Boolean)
            If value = False Then
                SavedLbl.Text = MainFrm.SavedName
            Else
                SavedLbl.Text = MainFrm.NotSavedName
            End If
            m_Saved = value
        End Set
    End Property

    Public Function checkSaved() As Boolean
        If changed Then
            Dim risp As MsgBoxResult = MsgBox(MainFrm.question4.Split("|")(0), MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|")(1))
            If risp = MsgBoxResult.Yes Then
                If save() = False Then Return False
            ElseIf risp = MsgBoxResult.Cancel Then
                Return False
            End If
        End If
        Return True
    End Function

    Public Function save() As Boolean
        Try
            Dim entryBeast, ricerca As String

            '~#1 richiede il nome senza estensione
            ricerca = InputBox(MainFrm.question22.Split("|")(0), MainFrm.question22.Split("|")(1))
            ' Forbidden characters are removed rather than rejected. A name made only of them, or
            ' a cancelled InputBox, ends up empty and is refused below.
            For i As Integer = 0 To MainFrm.notAllowedChar.Length - 1
                If ricerca.Contains(MainFrm.notAllowedChar(i)) Then
                    ricerca = ricerca.Replace(MainFrm.notAllowedChar(i), "")
                End If
            Next
            '~#2 non ammette valori vuoti
            If ricerca = "" Then
                MsgBox(MainFrm.error11.Split("|")(0), MsgBoxStyle.Exclamation, MainFrm.error11.Split("|")(1))
                Return False
            End If

            'Crea la entry del peerless
            entryBeast = Application.StartupPath & "\Peerless\" & ricerca & ".utePrls"

            'Se il file esiste chiede se sovrascrivere, poi salva.
            If File.Exists(entryBeast) Then
                ' Anything but OK leaves the existing file untouched.
                Dim risp As MsgBoxResult = MsgBox(MainFrm.question5.Split("|")(0), MsgBoxStyle.OkCancel, MainFrm.question5.Split("|")(1))
                If risp = MsgBoxResult.Ok Then
                    File.Delete(entryBeast)
                Else
                    Return False
                End If
            End If

            wait(False)

            rtfGuide.SaveFile(entryBeast, RichTextBoxStreamType.RichText)

            wait(True)

            changed = False

            ' Reloading the list shows a newly named file. The list is cleared, so no item stays
            ' selected.
            loadFiles()

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub clear()
        rtfGuide.Text = ""
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        'Chiude la finestra
        If checkSaved() Then Me.Close()
    End Sub

    Private Sub NewPeerlessToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewPeerlessToolStripMenuItem.Click
        If checkSaved() Then
            PeerlessList.SelectedIndices.Clear()
            PeerlessList.FocusedItem = Nothing
            clear()
        End If
    End Sub

    Private Sub rtfGuide_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtfGuide.TextChanged
        changed = True

        Dim temp As String
        ' The whole text is rescanned on every change, with up to five passes over all creature
        ' names per word.
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        'Pulisce la lista
        lstmostri.Items.Clear()

        'Prima fase rimuove caratteri strani dalle parole chiave.

        Dim testoPulito As String = rtfGuide.Text.Replace("'", " ")
        ' Commas, periods, colons and semicolons are dropped, but apostrophes become spaces, so
        ' "Horn's" splits into "Horn" and "s".
        testoPulito = testoPulito.Replace(",", "")
        testoPulito = testoPulito.Replace(".", "")
        testoPulito = testoPulito.Replace(vbCrLf, " ")
        testoPulito = testoPulito.Replace(vbCr, " ")
        testoPulito = testoPulito.Replace(vbLf, " ")
        testoPulito = testoPulito.Replace(":", "")
        testoPulito = testoPulito.Replace(";", "")
        Dim contiene As Boolean
        Dim strArr() As String = testoPulito.Split(" ")
        ' temp is not reset for each word, so it keeps the most recent match. The duplicate check
        ' below stops that name being added again.
        temp = ""
        For i As Integer = 0 To strArr.Length - 1
            contiene = False

            'Cerca stringa semplice
            For h As Integer = 0 To CreatureList.Items.Count - 1
                ' Matching is case-insensitive and whole-word, against the proper-cased file names
                ' loaded into CreatureList.
                If CreatureList.Items(h).ToString.ToLower = strArr(i).ToLower.Trim Then
                    temp = CreatureList.Items(h)
                    contiene = True
                    Exit For
                End If
            Next

            'Cerca in stringa composta
            Dim inventedWord, preWord As String
            Dim ir As Integer = i + 1
            inventedWord = strArr(i)
            ' Compound names are built from this word plus up to four following words (ir runs
            ' from i+1 to i+4). Words joined with a double space never match, because Split leaves
            ' an empty word between them.
            While ir <= strArr.Length - 1 And ir < i + 5
                inventedWord = inventedWord & " " & strArr(ir)
                'Rileva la riga
                For k As Integer = 0 To CreatureList.Items.Count - 1
                    If CreatureList.Items(k).ToString.ToLower = inventedWord.ToLower.Trim Then
                        temp = CreatureList.Items(k)
                        contiene = True
                        Exit For
                    End If
                Next
                ' Once a compound matches, only one more word is tried before the search stops. So
                ' "Dread Horn" can grow to "Dread Horn X" but not to a name two words longer.
                If contiene Then

                    'Cerca in stringa composta da una parola in più
                    If ir + 1 > strArr.Length - 1 Then Exit While
                    preWord = inventedWord & " " & strArr(ir + 1)

                    'Rileva la riga
                    For k As Integer = 0 To CreatureList.Items.Count - 1
                        If CreatureList.Items(k).ToString.ToLower = preWord.ToLower.Trim Then
                            temp = CreatureList.Items(k)
                            contiene = True
                            Exit For
                        End If
                    Next
                    Exit While
                End If
                ir += 1
            End While

            Dim sfound As Boolean = False
            If lstmostri.Items.Count > 0 Then
                For ultima As Integer = 0 To lstmostri.Items.Count - 1
                    If lstmostri.Items(ultima).Text = temp Then
                        sfound = True
                        Exit For
                    End If
                Next
            End If
            If temp <> "" And sfound = False Then

                Dim newItem As ListViewItem = lstmostri.Items.Add(temp)

                'Order List
                PeerlessList_ColumnClick(lstmostri, New ColumnClickEventArgs(0))

                'Size first column
                lstmostri.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)

            End If
        Next

        Me.Cursor = Windows.Forms.Cursors.Arrow
    End Sub

    Private Sub PeerlessList_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles PeerlessList.ColumnClick, lstmostri.ColumnClick
        wait(False)
        ' Get the new sorting column.
        Dim lst As ListView = CType(sender, ListView)
        Dim new_sorting_column As ColumnHeader = lst.Columns(e.Column)

        ' Figure out the new sorting order.
        Dim sort_order As System.Windows.Forms.SortOrder
        If m_SortingColumn Is Nothing Then
            ' New column. Sort ascending.
            sort_order = SortOrder.Ascending
        Else
            ' See if this is the same column.
            If new_sorting_column.Equals(m_SortingColumn) Then
                ' Same column. Switch the sort order.
                If m_SortingColumn.Text.EndsWith(" ▼") Then
                    sort_order = SortOrder.Descending
                Else
                    sort_order = SortOrder.Ascending
                End If
            Else
                ' New column. Sort ascending.
                sort_order = SortOrder.Ascending
            End If
        End If

        ' Save the new sorting column.
        m_SortingColumn = new_sorting_column

        ' Sort.
        lst.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)
        lst.Sort()

        If lst.Columns.IndexOf(m_SortingColumn) > 0 Then
            lst.AutoResizeColumn(lst.Columns.IndexOf(m_SortingColumn), ColumnHeaderAutoResizeStyle.HeaderSize)
        End If
        wait(True)
    End Sub

    'Variables to order list 
    Private m_SortingColumn As ColumnHeader

    Private Sub PeerlessList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PeerlessList.SelectedIndexChanged
        'Carica il peerless selezionato
        If PeerlessList.SelectedItems.Count > 0 Then
            ' Unsaved edits are offered for saving first; a save reloads the list, so the chosen
            ' guide's path is kept.
            Dim guide As String = PeerlessList.SelectedItems.Item(0).Tag
            If Not checkSaved() Then Exit Sub
            wait(False)
            clear()
            ' Tag holds the full path set in loadFiles. LoadFile with only a path expects RTF
            ' content, matching SaveFile in save().
            rtfGuide.LoadFile(guide)
            ' Mono's LoadFile raises no TextChanged, so the creature list is refreshed here. That
            ' and clear() set changed to True. It has to be reset after loading.
            rtfGuide_TextChanged(rtfGuide, EventArgs.Empty)
            changed = False
            wait(True)
        End If
    End Sub
    Private Sub SaveCurrentPeerlessToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCurrentPeerlessToolStripMenuItem.Click
        save()
    End Sub
    Private Sub lstmostri_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lstmostri.MouseDoubleClick
        Dim livi As ListViewItem = lstmostri.GetItemAt(e.X, e.Y)
        If livi IsNot Nothing Then
            Dim isFound As Boolean = False
            'Search for mostri form
            Dim luogo As Bestiary = Nothing
            ' An already open Bestiary is reused, otherwise a new one is shown.
            For Each fr As Form In My.Application.OpenForms
                If TypeOf fr Is Bestiary Then
                    luogo = fr
                    Exit For
                End If
            Next

            If luogo Is Nothing Then
                'Apro un primo Form Mostro per far vedere lo stesso foglio
                luogo = New Bestiary
                luogo.Show()
            End If
            For j As Integer = 0 To luogo.FileList.Items.Count - 1
                'Se lo trova lo seleziona e esce
                If luogo.FileList.Items(j).Text = livi.Text Then
                    luogo.FileList.SelectedIndices.Clear()
                    luogo.FileList.SelectedIndices.Add(j)
                    luogo.FileList.Items(j).EnsureVisible()
                    isFound = True
                    Exit For
                End If
            Next
            If isFound Then
                luogo.Focus()
            Else
                ' The Bestiary is closed when the name is not in its list, including one that was
                ' already open.
                luogo.Close()
            End If
        End If
    End Sub

    Private Sub lstmostri_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstmostri.SelectedIndexChanged

    End Sub

End Class
