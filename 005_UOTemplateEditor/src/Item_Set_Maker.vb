' Lets the user build an item set: each equipment layer gets one saved item, and a list of
' properties gets a value and an apply-to mode, all stored as one .uteSet XML file under the Sets
' folder next to the program. Two ListViewEx grids are edited in place: ItemsList holds one row
' per layer and PropertyTotal one row per property, with ModList, ItemList, TextBox and ApplyTO as
' the editors the grids open. Save writes both grids through XMLOP, and FileCall rebuilds them
' from a file after clear and loadModList have reset them. The saved flag is cleared by edits, set
' again by clear, Save and FileCall, and the exit, load and checkSaved paths consult it.
Imports BaseTools

Public Class Item_Set_Maker

    Private Sub Item_Set_Maker_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

    End Sub

    ''' <summary>
    ''' The parameter means "enabled", not "waiting": False shows the wait cursor and disables the
    ''' whole form during file work, and True restores the arrow and re-enables it, so every
    ''' wait(False) needs a matching wait(True).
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

    Private Sub Item_Set_Maker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        MainFrm.applyLanguage(Me)

        Me.Icon = MainFrm.IconOf(CType(MainFrm.ItemSetMakerToolStripMenuItem.Image, Bitmap))
        ' The designed size is shrunk to the screen's working area so the window never opens
        ' taller or wider than the usable desktop.
        If Me.Height > My.Computer.Screen.WorkingArea.Height Then
            Me.Height = My.Computer.Screen.WorkingArea.Height
        End If
        If Me.Width > My.Computer.Screen.WorkingArea.Width Then
            Me.Width = My.Computer.Screen.WorkingArea.Width
        End If


        ' LangLayersList holds the display names of the layers, in the same order as the internal
        ' names in Layers, so an index found in one list picks the matching entry in the other.
        LangLayersList.Items.Clear()


        For i As Integer = 0 To MainFrm.langLayers.Count - 1
            LangLayersList.Items.Add(MainFrm.langLayers(i).ToString)
        Next

        clear()
        saved = True
    End Sub

    ''' <summary>
    ''' Refills the property picker from the main form's list and then takes out every property
    ''' already present in PropertyTotal, so a property can be chosen only once per set.
    ''' </summary>
    Public Sub loadModList()
        ModList.Items.Clear()
        For i As Integer = 0 To MainFrm.ModList.Items.Count - 1
            ModList.Items.Add(MainFrm.ModList.Items(i).ToString)
        Next

        'Delete mods which have already been listed
        Dim y As Integer
        For i As Integer = 0 To PropertyTotal.Items.Count - 1
            y = ModList.Items.IndexOf(PropertyTotal.Items(i).Text)
            ModList.Items.RemoveAt(y)
        Next
    End Sub

    Dim m_Saved As Boolean = True
    ''' <summary>
    ''' Setting the flag also switches SavedLbl between the main form's saved and not-saved texts,
    ''' so the label always shows the current state.
    ''' </summary>
    Public Property saved() As Boolean
        Get
            Return m_Saved
        End Get
        Set(ByVal Value As Boolean)
            If Value = True Then
                SavedLbl.Text = MainFrm.SavedName
            Else
                SavedLbl.Text = MainFrm.NotSavedName
            End If
            m_Saved = Value
        End Set
    End Property

    ''' <summary>
    ''' Resets the editor to an empty set: no name, no properties, and one row per layer with its
    ''' item set to the main form's none text.
    ''' </summary>
    Public Sub clear()
        SetName.Text = ""

        ItemsList.Items.Clear()
        ItemsList.EndEditing(False)
        PropertyTotal.Items.Clear()
        PropertyTotal.EndEditing(False)
        Dim link As ListViewItem
        ' Rows are created by position, so Layers and MainFrm.langLayers must have the same order
        ' and at least the same length.
        For i As Integer = 0 To Layers.Items.Count - 1
            link = ItemsList.Items.Add(MainFrm.langLayers(i))
            link.SubItems.Add(MainFrm.NONEtext)
            link.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)


        Next
        ItemsList.AutoResizeColumn(0, ColumnHeaderAutoResizeStyle.HeaderSize)

        For i As Integer = 0 To MainFrm.ModList.Items.Count - 1
            ModList.Items.Add(MainFrm.ModList.Items(i).ToString)
        Next

        Me.PropertyTotal.AutoResizeColumn(1, ColumnHeaderAutoResizeStyle.HeaderSize)
        PropertyTotal.AutoResizeColumn(2, ColumnHeaderAutoResizeStyle.HeaderSize)

        saved = True
    End Sub


    ''' <summary>
    ''' Any in-place edit still open when a grid loses focus is ended and accepted, so typed values
    ''' are not lost when the user clicks elsewhere.
    ''' </summary>
    Private Sub ItemsList_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemsList.LostFocus, PropertyTotal.LostFocus
        Dim list As ListViewEx.ListViewEx = CType(sender, ListViewEx.ListViewEx)
        list.EndEditing(True)
    End Sub

    ''' <summary>
    ''' Only the item column (index 1) of a layer row opens an editor; rows without a name are
    ''' ignored.
    ''' </summary>
    Private Sub ItemsList_SubItemClicked(ByVal sender As Object, ByVal e As ListViewEx.SubItemEventArgs) Handles ItemsList.SubItemClicked
        If e.Item.Text = "" Then
            Return
        End If

        If e.SubItem = 1 Then
            'Read .uteItem Files for the itemList combo box
            Dim dir As String = Application.StartupPath & "\Items\"
            If IO.Directory.Exists(dir) = False Then
                IO.Directory.CreateDirectory(dir)
            End If
            ' The row shows the translated layer name, so it is mapped back through LangLayersList
            ' to the internal layer name that prefixes the item files.
            Dim layer As String = Layers.Items(LangLayersList.Items.IndexOf(e.Item.Text))
            ' Item files are named layer_item.uteItem, so only the items saved for this layer are
            ' offered.
            Dim files As String() = IO.Directory.GetFiles(dir, layer & "_*.uteItem")
            For i As Integer = 0 To files.Length - 1
                ' Cuts the path to the item name, e.g. "...\Items\Ring_Gold.uteItem" becomes
                ' "Ring_Gold.uteItem", then "Gold.uteItem", then "Gold" once the last extension is
                ' removed.
                files(i) = files(i).Split("\")(files(i).Split("\").Length - 1)
                files(i) = files(i).Split("_")(1)
                files(i) = files(i).Replace("." & files(i).Split(".")(files(i).Split(".").Length - 1), "")
            Next
            ItemList.Items.Clear()
            ItemList.Items.Add(MainFrm.NONEtext) '<NONE>"
            ItemList.Items.AddRange(files)
            ItemList.SelectedIndex = ItemList.Items.IndexOf(e.Item.Text)

            ' The combo box, with the none entry first, is shown as the in-place editor over the
            ' clicked cell.
            ItemsList.StartEditing(ItemList, e.Item, e.SubItem)
        End If
    End Sub

    ''' <summary>
    ''' Any finished edit marks the set unsaved, even when the value did not change.
    ''' </summary>
    Private Sub ItemsList_SubItemEndEditing(ByVal sender As Object, ByVal e As ListViewEx.SubItemEndEditingEventArgs) Handles ItemsList.SubItemEndEditing
        saved = False

        ' A typed item name that is not in the combo box falls back to its first entry, the none
        ' text.
        If e.SubItem = 1 And ItemList.Items.Contains(e.DisplayText) = False Then
            e.DisplayText = ItemList.Items(0)
        End If

        e.DisplayText = Trim(e.DisplayText)

        ' A layer name typed into the first column that already exists on another row removes the
        ' edited row, so each layer appears only once.
        If e.DisplayText <> "" And e.SubItem = 0 Then
            For i As Integer = 0 To ItemsList.Items.Count - 1
                If ItemsList.Items(i).Text = e.DisplayText And i <> e.Item.Index Then
                    e.Item.Remove()
                    Exit Sub
                End If
            Next
        End If

      
    End Sub


    Private Sub NewSetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewSetToolStripMenuItem.Click
        clear()
    End Sub

    ''' <summary>
    ''' Asks only when there are unsaved changes and the set has a name or properties: Yes saves and
    ''' stays open if saving fails, No discards, Cancel keeps the window open.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        If saved = False AndAlso (SetName.Text <> "" Or PropertyTotal.Items.Count > 0) Then
            Dim ans As MsgBoxResult = MsgBox(MainFrm.question4.Split("|")(0), MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|")(1))
            If ans = vbYes Then
                If Save() = False Then
                    Exit Sub
                End If
            ElseIf ans = vbCancel Then
                Exit Sub
            End If
        End If
        saved = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs the same save prompt as closing, but returns the outcome: True when the caller may go
    ''' on, False when the user cancelled or the save failed.
    ''' </summary>
    Public Function checkSaved() As Boolean
        If saved = False AndAlso (SetName.Text <> "" Or PropertyTotal.Items.Count > 0) Then
            Dim ans As MsgBoxResult = MsgBox(MainFrm.question4.Split("|")(0), MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|")(1))
            If ans = vbYes Then
                If Save() = False Then
                    Return False
                End If
            ElseIf ans = vbCancel Then
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Checks the name, the layers and the properties first, then writes the file; it returns True
    ''' only when the file was written, and only then marks the set saved.
    ''' </summary>
    Public Function Save() As Boolean
        ' The trimmed name becomes the file name, so surrounding spaces never reach the file
        ' system.
        SetName.Text = Trim(SetName.Text)
        If SetName.Text = "" Then
            MsgBox(MainFrm.error15.Split("|")(0), MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, MainFrm.error15.Split("|")(1))
            SetName.Focus()
            Return False
        End If

        'Pruefen ob alle Layer vergeben worden sind
        Dim AllowLayers As Integer = 0
        For i As Integer = 0 To ItemsList.Items.Count - 1
            If ItemsList.Items(i).SubItems(1).Text = MainFrm.NONEtext Or ItemsList.Items(i).SubItems(1).Text = "<NONE>" Then
                AllowLayers += 1
            End If
        Next

        If AllowLayers <= 1 Then
            MsgBox(MainFrm.error18.Split("|")(0), MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, MainFrm.error18.Split("|")(1))
            Return False
        End If

        If PropertyTotal.Items.Count <= 0 Then
            MsgBox(MainFrm.error17.Split("|")(0), MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, MainFrm.error17.Split("|")(1))
            Return False
        End If

        ' Sets live in a Sets folder next to the program, created on first save.
        Dim MainDir As String = Application.StartupPath & "\Sets\"
        If IO.Directory.Exists(MainDir) = False Then
            IO.Directory.CreateDirectory(MainDir)
        End If

        ' The set name becomes the file name, e.g. "Mage" is saved as "Sets\Mage.uteSet".
        Dim FileName As String = MainDir & SetName.Text & ".uteSet"
        Dim ans As MsgBoxResult
        Dim x As Integer = 0
        ' For an existing file, Yes overwrites it, No picks a free numbered name, and Cancel stops
        ' the save.
        If IO.File.Exists(FileName) Then
            ans = MsgBox(MainFrm.question5.Split("|")(0), MsgBoxStyle.ApplicationModal + MsgBoxStyle.YesNoCancel, MainFrm.question5.Split("|")(1))
            ' Counts up until the name is free, e.g. with "Mage.uteSet" and "Mage (1).uteSet"
            ' present, x ends at 2, the file becomes "Mage (2).uteSet" and the name box shows
            ' "Mage (2)".
            If ans = vbNo Then
                'Rename File
                Do While IO.File.Exists(FileName) = True
                    x += 1
                    FileName = MainDir & SetName.Text & " (" & x.ToString & ").uteSet"
                Loop
                SetName.Text = SetName.Text & " (" & x.ToString & ")"
            ElseIf ans = vbCancel Then
                Return False
            End If
        End If

        ' The form is disabled while writing; the Finally below enables it again on every path out
        ' of the Try.
        wait(False)
        ' A file that cannot be written is reported as a failed save, and the window is given
        ' back in every case.
        Try
            ' A new file is created first and then filled with one appended element per layer and
            ' one per property.
            XMLOP.CreaXML(FileName, "Set")

            'Save Items
            For i As Integer = 0 To ItemsList.Items.Count - 1
                ' The element name is the internal layer name and its value is the item file name
                ' in the pattern layer_item.uteItem, the same pattern that FileCall takes apart on
                ' load.
                Dim name As String = Layers.Items(LangLayersList.Items.IndexOf(ItemsList.Items(i).Text))
                ' The translated none text is stored as the fixed "<NONE>", so the file does not
                ' depend on the display language.
                If ItemsList.Items(i).SubItems(1).Text = MainFrm.NONEtext Then
                    XMLOP.AppendElement(FileName, name, name & "_<NONE>.uteItem")
                Else
                    XMLOP.AppendElement(FileName, name, name & "_" & ItemsList.Items(i).SubItems(1).Text & ".uteItem")
                End If
            Next


            Dim isStringVal As Boolean
            Dim applyValue As String
            'Save Properties
            For i As Integer = 0 To PropertyTotal.Items.Count - 1
                ' Properties that take no value are saved with only their apply-to setting; HLD and
                ' HLA keep their value.
                isStringVal = MainFrm.CheckIsNoValueProps(PropertyTotal.Items(i).Text.Replace(" ", "_")) And PropertyTotal.Items(i).Text <> MainFrm.HLD And PropertyTotal.Items(i).Text <> MainFrm.HLA
                applyValue = PropertyTotal.Items(i).SubItems(2).Text
                ' The apply-to choice is stored in English by its position, not its shown text:
                ' index 0 becomes "Per Piece" and any other index becomes "Total", which keeps
                ' files readable under any interface language.
                If ApplyTO.Items.IndexOf(applyValue) = 0 Then '"Per Piece"
                    applyValue = "Per Piece"
                Else
                    applyValue = "Total"
                End If

                If isStringVal Then
                    XMLOP.AppendElement(FileName, PropertyTotal.Items(i).Text, applyValue)
                Else
                    ' Properties that take a value are stored as value and apply-to joined by a
                    ' bar, e.g. "5|Total"; FileCall splits this form apart again.
                    XMLOP.AppendElement(FileName, PropertyTotal.Items(i).Text, PropertyTotal.Items(i).SubItems(1).Text & "|" & applyValue)
                End If
            Next

            ' The file's write time is set to the moment the save finished.
            Dim Finfo As New IO.FileInfo(FileName)
            Finfo.LastWriteTime = Date.Now
        Catch ex As Exception
            MsgBox(MainFrm.error6.Split("|")(0), MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, MainFrm.error6.Split("|")(1))
            Return False
        Finally
            wait(True)
        End Try
        saved = True

        Return True
    End Function

    Private Sub LoadSetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadSetToolStripMenuItem.Click
        If saved = False AndAlso (SetName.Text <> "" Or PropertyTotal.Items.Count > 0) Then
            Dim ans As MsgBoxResult = MsgBox(MainFrm.question4.Split("|")(0), MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|")(1))
            If ans = vbYes Then
                If Save() = False Then
                    Exit Sub
                End If
            ElseIf ans = vbCancel Then
                Exit Sub
            End If
        End If

        OFD.InitialDirectory = Application.StartupPath & "\Sets\"
        If OFD.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            FileCall(OFD.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Loads a set file into the editor: the form is busy meanwhile, both grids are reset, and only
    ''' files ending in .uteSet or .xml are read, others raising an error message.
    ''' </summary>
    Public Sub FileCall(ByVal fil As String)
        wait(False)
        OFD.FileName = fil
        clear()
        ' After clear the property grid is empty, so the picker holds every property, and the
        ' lookups below can match any property name found in the file.
        loadModList()
        Dim patch As String = OFD.FileName
        If patch.Contains(".uteSet") Or patch.EndsWith(".xml") Then
            Dim Finfo As New IO.FileInfo(patch)
            Finfo.LastAccessTime = Date.Now

            ' The opened file is added to the shell's list of recent documents.
            MainFrm.SHAddToRecentDocs(MainFrm.SHARD_PATH, patch)

            ' The file name without its extension, e.g. "C:\Sets\Mage.uteSet" gives "Mage".
            patch = IO.Path.GetFileNameWithoutExtension(patch)
            patch = patch.Split("\")(patch.Split("\").Length - 1) 'Nur Cutten wenn es eine Datei ist

            ' For .xml files the set name is the part after the first underscore, e.g.
            ' "Set_Mage.xml" gives "Mage".
            If OFD.FileName.EndsWith(".xml") Then
                SetName.Text = patch.Split("_")(1)
            Else
                SetName.Text = patch
            End If


            Dim doc As New Xml.XmlDocument
            ' With no resolver the document cannot load external DTDs or entities while it is
            ' read.
            doc.XmlResolver = Nothing
            doc.Load(OFD.FileName)

            Dim modselectString As String
            Dim ReadModValue As String
            'Load Properties
            For y As Integer = 0 To doc.ChildNodes(1).ChildNodes.Count - 1
                If ModList.Items.IndexOf(doc.ChildNodes(1).ChildNodes(y).Name.Replace("_", " ")) <> -1 Then
                    modselectString = ModList.Items(ModList.Items.IndexOf(doc.ChildNodes(1).ChildNodes(y).Name.Replace("_", " "))).ToString
                    ' Each element is read on its own inside a Try, so one unreadable property is
                    ' dropped without stopping the others.
                    ReadModValue = 0
                    If modselectString = "" Then Continue For
                    Try
                        ReadModValue = XMLOP.ReadElement(OFD.FileName, modselectString.Replace(" ", "_"))

                        Dim ischeckString As Boolean = MainFrm.CheckIsNoValueProps(modselectString.Replace(" ", "_"))

                        If ReadModValue <> "" Then
                            Dim ReadModValue_Int As Integer = 0
                            Dim ReadModValue_text As String = ""
                            ' Values holding a bar are split into number and apply-to, e.g.
                            ' "5|Total" gives 5 and "Total"; no-value properties stored without a
                            ' bar keep the whole text as apply-to.
                            If ischeckString = False Or ReadModValue.Contains("|") Then
                                ReadModValue_Int = ReadModValue.Split("|")(0)
                                ReadModValue_text = ReadModValue.Split("|")(1)
                            Else
                                ReadModValue_text = ReadModValue
                            End If
                            Dim ItemsToAdd As New ListViewItem(modselectString)
                            ' No-value properties, except HLD and HLA, show an empty value column,
                            ' as in the grid editor.
                            If ischeckString = True And modselectString <> MainFrm.HLD And modselectString <> MainFrm.HLA Then
                                ItemsToAdd.SubItems.Add("")
                            Else
                                ItemsToAdd.SubItems.Add(ReadModValue_Int)
                            End If
                            ' The English apply-to words from the file are swapped for the
                            ' translated entries of ApplyTO at the same positions Save uses.
                            If ReadModValue_text.ToLower = "per piece" Then
                                ReadModValue_text = ApplyTO.Items(0) '"Per Piece"
                            ElseIf ReadModValue_text.ToLower = "total" Then
                                ReadModValue_text = ApplyTO.Items(1) '"Total"
                            End If

                            ItemsToAdd.SubItems.Add(ReadModValue_text)
                            Dim copyofmodselectString As String = modselectString
                            modselectString = modselectString.Replace(" ", "_")
                            ' All skill properties share the single SkillBonus description, whose
                            ' %skill% marker is then replaced by the skill's own name.
                            If MainFrm.CheckIsSkill(modselectString) Then
                                modselectString = "SkillBonus"
                            End If

                            Dim CultureDescFile As String
                            CultureDescFile = My.Computer.Info.InstalledUICulture.TwoLetterISOLanguageName
                            ' The tooltip comes from the description file for the installed
                            ' interface language, with the English file used when that one is
                            ' missing.
                            If IO.File.Exists(IO.Path.Combine(Application.StartupPath, "PropertyDesc." & CultureDescFile & ".xml")) Then
                                ItemsToAdd.ToolTipText = XMLOP.ReadElement(IO.Path.Combine(Application.StartupPath, "PropertyDesc." & CultureDescFile & ".xml"), modselectString)
                            Else
                                ItemsToAdd.ToolTipText = XMLOP.ReadElement(IO.Path.Combine(Application.StartupPath, "PropertyDesc.en.xml"), modselectString)
                            End If

                            If modselectString = "SkillBonus" Then
                                ItemsToAdd.ToolTipText = ItemsToAdd.ToolTipText.Replace("%skill%", copyofmodselectString)
                            End If

                            ItemsToAdd.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
                            PropertyTotal.Items.Add(ItemsToAdd)
                        End If
                    Catch ex As Exception

                    End Try

                End If

            Next

            Dim layerName As String
            Dim selPropText As String
            'Load Items in the list
            ItemsList.Items.Clear()
            ' Layer rows are rebuilt from the file; a layer with no element, or an empty one, gets
            ' no row.
            For x As Integer = 0 To Layers.Items.Count - 1
                layerName = Layers.Items(x).ToString
                selPropText = 0
                If layerName = "" Then Continue For
                Try
                    selPropText = XMLOP.ReadElement(OFD.FileName, Layers.Items(x).ToString.Replace(" ", "_"))

                    If Trim(selPropText) <> "" Then
                        ' Reduces a stored item file name to the item, e.g. "Ring_Gold.uteItem"
                        ' becomes "Ring_Gold" and then "Gold"; the stored "<NONE>" is shown as the
                        ' translated none text.
                        selPropText = selPropText.Split(".")(0)
                        selPropText = selPropText.Split("_")(1)
                        If selPropText = "<NONE>" Then
                            selPropText = MainFrm.NONEtext
                        End If
                        Dim ItemsToAdd As New ListViewItem(MainFrm.langLayers(x))
                        ItemsToAdd.SubItems.Add(selPropText)
                        ItemsToAdd.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
                        ItemsList.Items.Add(ItemsToAdd)

                    End If
                Catch ex As Exception

                End Try

            Next
        Else
            ' Unsupported file types are reported, and the form is enabled again before returning.
            MsgBox(MainFrm.error10.Split("|")(0), MsgBoxStyle.ApplicationModal + MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, MainFrm.error10.Split("|")(1))
            wait(True)
            Exit Sub
        End If

        ' A freshly loaded set counts as saved, and the dialog's file name is emptied for its next
        ' use.
        saved = True
        OFD.FileName = ""
        wait(True)
    End Sub

    Private Sub SaveCurrentSetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveCurrentSetToolStripMenuItem.Click
        Save()
    End Sub

    ''' <summary>
    ''' Characters listed in notAllowedChar are stripped as they are typed, because the name becomes
    ''' a file name; the caret is moved to the end after each removal.
    ''' </summary>
    Private Sub SetName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetName.TextChanged
        Dim i As Integer
        For i = 0 To MainFrm.notAllowedChar.Length - 1
            If SetName.Text.Contains(MainFrm.notAllowedChar(i)) Then
                SetName.Text = SetName.Text.Replace(MainFrm.notAllowedChar(i), "")
                SetName.SelectionStart = SetName.Text.Length
            End If
        Next
    End Sub

    ''' <summary>
    ''' True only while the code itself opens the property picker, from BeforeLabelEdit or
    ''' Add_Click; ordinary clicks on the name column leave it False and open nothing.
    ''' </summary>
    Dim edit As Boolean = False
    ''' <summary>
    ''' A label edit is redirected to the property picker; the row's own name is added back because
    ''' loadModList removed it. Mono asks during the mouse-down, and its ListView throws if its own
    ''' edit ends there: the picker opens once the click is handled, as on Windows (unless that
    ''' click opened the value or apply-to editor), and the list's own edit ends when the list
    ''' takes the focus back (here or in MouseUp).
    ''' </summary>
    Private Sub PropertyTotal_BeforeLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles PropertyTotal.BeforeLabelEdit
        BeginInvoke(New MethodInvoker(Sub()
                                          PropertyTotal.Focus()
                                          If TextBox.Visible Or ApplyTO.Visible Then Exit Sub
                                          loadModList()
                                          edit = True
                                          ModList.Items.Add(PropertyTotal.Items(e.Item).Text)
                                          PropertyTotal_SubItemClicked(sender, New ListViewEx.SubItemEndEditingEventArgs(PropertyTotal.Items(e.Item), 0, PropertyTotal.Items(e.Item).Text, False))
                                          edit = False
                                      End Sub))
    End Sub

    Private Sub PropertyTotal_SubItemClicked(ByVal sender As Object, ByVal e As ListViewEx.SubItemEventArgs) Handles PropertyTotal.SubItemClicked
        ' And binds before Or here: rows without a name cannot open the value or apply-to editor,
        ' and the name column opens only when edit is True.
        If e.Item.Text = "" And e.SubItem <> 0 Or (e.SubItem = 0 And edit = False) Then
            Exit Sub
        Else
            If e.SubItem = 0 Then
                PropertyTotal.StartEditing(ModList, e.Item, e.SubItem)
                ' The row's current name is put back into the picker so it can stay selected,
                ' since loadModList removed it.
                If ModList.Items.Contains(e.Item.Text) = False Then
                    ModList.Items.Add(e.Item.Text)
                End If
                'Ha kliknes uz otras kollonas
            ElseIf e.SubItem = 1 Then
                ' The value editor opens only for properties that take a value, plus HLD and HLA,
                ' which keep one.
                Dim isCheckString = MainFrm.CheckIsNoValueProps(e.Item.Text.Replace(" ", "_"))
                If isCheckString = False Or (e.Item.Text = MainFrm.HLD Or e.Item.Text = MainFrm.HLA) Then
                    PropertyTotal.StartEditing(TextBox, e.Item, e.SubItem)
                End If
            ElseIf e.SubItem = 2 Then
                PropertyTotal.StartEditing(ApplyTO, e.Item, e.SubItem)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends an edit on a property row: names are checked for being known and unique, the value
    ''' column is adapted to the property, the tooltip is refreshed, and a bad apply-to choice is
    ''' reset.
    ''' </summary>
    Private Sub PropertyTotal_SubItemEndEditing(ByVal sender As Object, ByVal e As ListViewEx.SubItemEndEditingEventArgs) Handles PropertyTotal.SubItemEndEditing
        saved = False
        ' A blank name, or one not offered by the picker, removes the row, which is also how an
        ' added row is dropped when the picker is left empty.
        If (e.DisplayText = "" Or ModList.Items.Contains(e.DisplayText) = False) And e.SubItem = 0 Then
            e.Item.Remove()
        End If

        'Search if the Property has already been entered
        If e.DisplayText <> "" And e.SubItem = 0 Then
            ' A name already used on another row removes the edited row, keeping each property
            ' once.
            For i As Integer = 0 To PropertyTotal.Items.Count - 1
                If PropertyTotal.Items(i).Text = e.DisplayText And i <> e.Item.Index Then
                    e.Item.Remove()
                    Exit Sub
                End If
            Next
        End If

        ' Uses the new name when the name itself was edited, and the row's current name for the
        ' other columns.
        Dim DisplayText As String = IIf(e.SubItem = 0, e.DisplayText, e.Item.Text)
        Dim isCheckString = MainFrm.CheckIsNoValueProps(DisplayText.Replace(" ", "_"))
        ' A no-value property always has an empty value (except HLD and HLA), and a valued
        ' property left blank gets 0.
        If isCheckString And DisplayText <> MainFrm.HLD And DisplayText <> MainFrm.HLA Then
            e.Item.SubItems(1).Text = ""
        Else
            If e.Item.SubItems(1).Text = "" And isCheckString = False Then
                e.Item.SubItems(1).Text = 0
            End If
        End If

        ' Only a name change needs a new tooltip; the lookup matches the one in FileCall,
        ' including the shared SkillBonus text.
        If e.SubItem = 0 Then
            Dim selName As String = DisplayText.Replace(" ", "_")
            Dim item As ListViewItem = e.Item
            If MainFrm.CheckIsSkill(selName) Then
                selName = "SkillBonus"
            End If
            Dim CultureDescFile As String
            CultureDescFile = My.Computer.Info.InstalledUICulture.TwoLetterISOLanguageName
            If IO.File.Exists(IO.Path.Combine(Application.StartupPath, "PropertyDesc." & CultureDescFile & ".xml")) Then
                item.ToolTipText = XMLOP.ReadElement(IO.Path.Combine(Application.StartupPath, "PropertyDesc." & CultureDescFile & ".xml"), selName)
            Else
                item.ToolTipText = XMLOP.ReadElement(IO.Path.Combine(Application.StartupPath, "PropertyDesc.en.xml"), selName)
            End If

            If selName = "SkillBonus" Then
                item.ToolTipText = item.ToolTipText.Replace("%skill%", DisplayText)
            End If

        End If

        ' An apply-to choice outside the combo box falls back to its first entry, which Save
        ' stores as "Per Piece".
        If e.SubItem = 2 Then
            If e.DisplayText = "" Or (e.DisplayText = "" Or ApplyTO.Items.Contains(e.DisplayText) = False) Then
                e.DisplayText = ApplyTO.Items(0).ToString
            End If
        End If


    End Sub

    ''' <summary>
    ''' Adds a row with value 0 and the first apply-to entry, then opens the name picker at once,
    ''' limited by loadModList to unused properties.
    ''' </summary>
    Private Sub Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Add.Click
        loadModList()
        Dim ItemsToAdd As New ListViewItem("")
        ItemsToAdd.SubItems.Add("0")
        ItemsToAdd.SubItems.Add(ApplyTO.Items(0).ToString)
        ItemsToAdd.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
        PropertyTotal.Items.Add(ItemsToAdd)
        ' edit is raised only around the direct call so the picker opens just for this new row.
        edit = True
        ItemsToAdd.EnsureVisible()
        PropertyTotal_SubItemClicked(sender, New ListViewEx.SubItemEndEditingEventArgs(ItemsToAdd, 0, "", False))
        edit = False
    End Sub

    ''' <summary>
    ''' The set is marked unsaved even when nothing is selected or the user declines, and only the
    ''' first selected row is removed after confirmation.
    ''' </summary>
    Private Sub Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Remove.Click
        saved = False
        If PropertyTotal.SelectedItems.Count <= 0 Then
            Exit Sub
        End If
        If MsgBox(MainFrm.question11.Split("|")(0), MsgBoxStyle.ApplicationModal + MsgBoxStyle.YesNo, MainFrm.question11.Split("|")(1)) = MsgBoxResult.Yes Then
            PropertyTotal.SelectedItems(0).Remove()
        End If
    End Sub

    ''' <summary>
    ''' The Delete key goes through the same confirmation as the Remove button.
    ''' </summary>
    Private Sub PropertyTotal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PropertyTotal.KeyDown
        If e.KeyCode = Keys.Delete Then
            Remove_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Layer rows are never removed; Delete resets the selected layer's item to the none text after
    ''' confirmation, so every layer keeps its row.
    ''' </summary>
    Private Sub ItemsList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ItemsList.KeyDown
        saved = False
        If ItemsList.SelectedItems.Count <= 0 Then
            Exit Sub
        End If

        If e.KeyCode = Keys.Delete Then
            If MsgBox(MainFrm.question12.Split("|")(0), MsgBoxStyle.ApplicationModal + MsgBoxStyle.YesNo, MainFrm.question12.Split("|")(1)) = MsgBoxResult.Yes Then
                ItemsList.SelectedItems(0).SubItems(1).Text = MainFrm.NONEtext
            End If
        End If

    End Sub

    ''' <summary>
    ''' A click in the empty area of the property grid adds a property when it lands where the next
    ''' row would appear.
    ''' </summary>
    Private Sub PropertyTotal_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PropertyTotal.MouseUp
        If PropertyTotal.Contains(ActiveControl) Then PropertyTotal.Focus()
        Dim sender2 As ListView = CType(sender, ListView)
        ' A blank row is added briefly to test whether the click point falls on it; it is removed
        ' at once, and Add_Click runs only if it was hit.
        If sender2.GetItemAt(e.Location.X, e.Location.Y) Is Nothing Then
            Dim li As ListViewItem = sender2.Items.Add("")
            Dim ni As Boolean = sender2.GetItemAt(e.Location.X, e.Location.Y) Is li
            li.Remove()
            If ni = True Then
                Add_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub PropertyTotal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropertyTotal.SelectedIndexChanged

    End Sub

    Private Sub ItemsList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemsList.SelectedIndexChanged

    End Sub
End Class
