''' <summary>
''' A form for deleting saved templates from folders under the application's startup directory:
''' items (grouped by layer), beasts and pets, and characters. Each internal selector is paired with
''' a language list filled from MainFrm: CleanType with LangCleanerType, and Layers with
''' LangLayersList. Each handler copies its SelectedIndex to its partner, so picking a translated
''' entry drives the list whose Text is used in file patterns and in the Select Case checks.
''' Choosing a type or a layer fills FileList from disk and cuts each path to a display name.
''' Deleting rebuilds the full path from that name, removes the template with its image (and, for
''' characters, linked pet files), then lists the folder again.
''' </summary>
Public Class Cleaner
    'Handles Me loading...
    Private Sub Cleaner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainFrm.applyLanguage(Me)
        'set the which file you want to see program icon
        Dim img As Bitmap = MainFrm.CleanerToolStripMenuItem.Image
        Me.Icon = MainFrm.IconOf(img)
        ' The language lists take the order of MainFrm.langLayers and MainFrm.CleanerTypes, so
        ' their indexes must match those of Layers and CleanType for the index mirroring to pick
        ' the right entry.
        Me.LangLayersList.Items.Clear()
        For I = 0 To MainFrm.langLayers.Count - 1
            LangLayersList.Items.Add(MainFrm.langLayers(I).ToString)
        Next
        LangLayersList = LangLayersList
        Me.LangCleanerType.Items.Clear()
        For I = 0 To MainFrm.CleanerTypes.Count - 1
            LangCleanerType.Items.Add(MainFrm.CleanerTypes(I).ToString)
        Next
        ' Selecting the first type raises CleanType_SelectedIndexChanged, which fills FileList for
        ' the first time.
        CleanType.SelectedIndex = 0
        FileList.Sorted = True
    End Sub


    ''' <summary>
    ''' Flips the layer label and language layer list between shown and hidden. Callers check
    ''' LangLayersList.Visible first, so each call acts as a plain show or hide.
    ''' </summary>
    Public Sub toggleLayer()
        Me.LayerLabel.Visible = Not LayerLabel.Visible
        Me.LangLayersList.Visible = Not LangLayersList.Visible
        If Layers.Visible Then Me.Layers.SelectedIndex = 0
    End Sub


    'Changes the files visible oin the list
    Private Sub CleanType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CleanType.SelectedIndexChanged
        ' Keeps the translated type list on the same entry. Setting an index the partner already
        ' has raises no further change event, so the two handlers do not loop.
        LangCleanerType.SelectedIndex = CleanType.SelectedIndex
        Dim path As String = Application.StartupPath & "\"
        FileList.Items.Clear()
        Dim i As Integer
        Select Case CleanType.Text
            Case "Item"
                If Not LangLayersList.Visible Then toggleLayer()
                ' This goes through LangModList_SelectedIndexChanged to Layers, whose handler also
                ' lists the items; the list is then cleared and filled again below with the same
                ' pattern.
                LangLayersList.SelectedIndex = 0
                FileList.Items.Clear()
                ' Item templates are stored as Layer_Name.uteItem, so the pattern keeps only files
                ' of the selected layer.
                FileList.Items.AddRange(IO.Directory.GetFiles(path & "Items\", Layers.Text & "_*.uteItem"))
            Case "Beast or Pet"
                ' Pets and beasts are merged into one list with no folder marker; Delete_Click
                ' works out the folder again from the name.
                FileList.Items.AddRange(IO.Directory.GetFiles(path & "Pets\", "*.utePet"))
                FileList.Items.AddRange(IO.Directory.GetFiles(path & "Bestiary\", "*.uteBeast"))
                If LangLayersList.Visible Then toggleLayer()
            Case "Character"
                FileList.Items.AddRange(IO.Directory.GetFiles(path & "Characters\", "*.uteChar"))
                If LangLayersList.Visible Then toggleLayer()
        End Select
        ' This reduces full paths to display names. For example, ...\Items\Head_Helm.uteItem
        ' becomes Head_Helm.uteItem, then Helm. Character names keep their underscores, so
        ' Bob_Smith.uteChar shows as Bob_Smith. The last segment is cut at either separator (Mono
        ' puts "/" before the file name). The list is unsorted meanwhile: Mono's sorted list moves an
        ' entry as soon as it is rewritten.
        FileList.Sorted = False
        For i = 0 To FileList.Items.Count - 1 'Cut file mamipulation, getting all * out except filename
            If FileList.Items(i).ToString.Contains("\") Then
                FileList.Items(i) = FileList.Items(i).ToString.Split("\"c, "/"c)(FileList.Items(i).ToString.Split("\"c, "/"c).Length - 1)
                If FileList.Items(i).ToString.Split("_").Length > 1 Then
                    If CleanType.Text <> "Item" Then
                        FileList.Items(i) = FileList.Items(i)
                    Else
                        ' Only the text up to the first underscore is dropped, so
                        ' Head_Iron_Helm.uteItem becomes Iron_Helm.uteItem.
                        FileList.Items(i) = FileList.Items(i).ToString.Substring(FileList.Items(i).ToString.IndexOf("_") + 1)
                    End If
                End If
                ' Drops the .uteItem, .utePet, .uteBeast or .uteChar ending.
                FileList.Items(i) = IO.Path.GetFileNameWithoutExtension(FileList.Items(i).ToString)
            End If
        Next
        FileList.Sorted = True
    End Sub


    'Changes visible layers....
    Private Sub Layers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Layers.SelectedIndexChanged
        LangLayersList.SelectedIndex = Layers.SelectedIndex
        FileList.Items.Clear()
        ' Only item templates are split by layer, so this always lists the Items folder.
        FileList.Items.AddRange(IO.Directory.GetFiles(Application.StartupPath & "\Items\", Layers.Text & "_*.uteItem"))
        Dim i As Integer
        FileList.Sorted = False
        For i = 0 To FileList.Items.Count - 1 'Cut file mamipulation, getting all * out except filename
            If FileList.Items(i).ToString.Contains("\") Then
                FileList.Items(i) = FileList.Items(i).ToString.Split("\"c, "/"c)(FileList.Items(i).ToString.Split("\"c, "/"c).Length - 1)
                If FileList.Items(i).ToString.Split("_").Length > 1 Then
                    ' Unlike the type handler, this always strips the layer prefix, since every
                    ' entry here is an item.
                    FileList.Items(i) = FileList.Items(i).ToString.Substring(FileList.Items(i).ToString.IndexOf("_") + 1)
                End If
                FileList.Items(i) = IO.Path.GetFileNameWithoutExtension(FileList.Items(i).ToString)
            End If
        Next
        FileList.Sorted = True
    End Sub


    'Deletes items from system....
    Private Sub Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete.Click
        ' Nothing selected gives index -1, so the handler returns before asking.
        If Not FileList.SelectedIndex >= 0 Then Exit Sub
        Dim path As String = Application.StartupPath & "\"
        Dim Item As String = Application.StartupPath & "\"
        Dim Gump As String = ""
        ' question13 holds the message and the title separated by "|". Yes falls through to the
        ' deletion; No returns with nothing changed.
        Select Case MsgBox(MainFrm.question13.Split("|")(0), MsgBoxStyle.YesNo, MainFrm.question13.Split("|")(1))
            Case MsgBoxResult.Yes

            Case MsgBoxResult.No
                Return
        End Select
        Me.Cursor = Cursors.WaitCursor
        Try
        Select Case CleanType.Text
            Case "Item"
                ' Reverses the display-name cut by putting back the layer prefix and extension,
                ' e.g. layer Head and entry Helm give Items\Head_Helm.uteItem.
                Item = Item & "Items\" & Layers.Text & "_" & FileList.SelectedItem.ToString & ".uteItem"
                Gump = Application.StartupPath & "\Items\Images\" & BaseTools.XMLOP.ReadElement(Item, "Image")
            Case "Beast or Pet"
                ' The Pets folder is tried first, so when a pet and a beast share a name, the pet
                ' file is the one deleted.
                If Not IO.File.Exists(Item & "Pets\" & FileList.SelectedItem.ToString & ".utePet") Then
                    Item = Item & "Bestiary\" & FileList.SelectedItem.ToString & ".uteBeast"
                Else
                    Item = Item & "Pets\" & FileList.SelectedItem.ToString & ".utePet"
                End If
                ' Pets and beasts both keep their images under Bestiary\Images.
                Gump = Application.StartupPath & "\Bestiary\Images\" & BaseTools.XMLOP.ReadElement(Item, "ImagePath")
            Case "Character"
                Item = Item & "Characters\" & FileList.SelectedItem.ToString & ".uteChar"
                Gump = Application.StartupPath & "\Characters\" & BaseTools.XMLOP.ReadElement(Item, "Avatar")
                Dim i As Integer
                Dim sPath As String
                ' A character keeps up to 16 slot entries. Only slot paths containing "PlayerPet"
                ' are deleted with it, so linked pet files go but shared item templates stay. A
                ' slot holds the pet's file name in PlayerPets (older files a full path).
                For i = 1 To 16 'Cleans the Characters template Items
                    sPath = BaseTools.XMLOP.ReadElement(Item, "Slot" & i)
                    ' Only the last backslash segment is kept, so "...\PlayerPets\Rex.utePet" and
                    ' "Rex.utePet" both resolve to PlayerPets\Rex.utePet.
                    If sPath.Contains("PlayerPet") Then IO.File.Delete(Application.StartupPath & "\PlayerPets\" & sPath.Split("\")(sPath.Split("\").Length - 1))
                Next
        End Select
        ' The template is deleted only after its Image, ImagePath, Avatar and Slot elements have
        ' been read, since those come from this file.
        IO.File.Delete(Item)
        If IO.File.Exists(Gump) Then IO.File.Delete(Gump)
        Catch ex As Exception
            ' A failure skips every later deletion in the block, so the template or its image may
            ' still be on disk; the list below is refreshed either way.
            MsgBox(ex.Message)
        End Try
        ' Same listing as CleanType_SelectedIndexChanged, but without touching layer visibility or
        ' selection, so the current layer stays selected.
        FileList.Items.Clear()
        Dim k As Integer
        Select Case CleanType.Text
            Case "Item"
                FileList.Items.AddRange(IO.Directory.GetFiles(path & "Items\", Layers.Text & "_*.uteItem"))
            Case "Beast or Pet"
                FileList.Items.AddRange(IO.Directory.GetFiles(path & "Pets\", "*.utePet"))
                FileList.Items.AddRange(IO.Directory.GetFiles(path & "Bestiary\", "*.uteBeast"))
            Case "Character"
                FileList.Items.AddRange(IO.Directory.GetFiles(path & "Characters\", "*.uteChar"))
        End Select
        ' Same reduction to display names as in CleanType_SelectedIndexChanged, with the list
        ' unsorted while its entries are rewritten.
        FileList.Sorted = False
        For k = 0 To FileList.Items.Count - 1 'Cut file mamipulation, getting all * out except filename
            If FileList.Items(k).ToString.Contains("\") Then
                FileList.Items(k) = FileList.Items(k).ToString.Split("\"c, "/"c)(FileList.Items(k).ToString.Split("\"c, "/"c).Length - 1)
                If FileList.Items(k).ToString.Split("_").Length > 1 Then
                    If CleanType.Text <> "Item" Then
                        FileList.Items(k) = FileList.Items(k)
                    Else
                        FileList.Items(k) = FileList.Items(k).ToString.Substring(FileList.Items(k).ToString.IndexOf("_") + 1)
                    End If
                End If
                FileList.Items(k) = IO.Path.GetFileNameWithoutExtension(FileList.Items(k).ToString)
            End If
        Next
        FileList.Sorted = True
        ' Restored only here, after the refresh, so the wait cursor covers both the deletion and
        ' the new listing.
        Me.Cursor = Cursors.Arrow
    End Sub
    'Delets with thek ey delete
    Private Sub FileList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FileList.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Reuses the button handler, so the Delete key also asks for confirmation first.
            Delete_Click(sender, e)
        End If
    End Sub
    'Exits
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ' Changes normal mod list into language mod list
    Private Sub LangModList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LangLayersList.SelectedIndexChanged
        ' Copies the translated layer choice to Layers, whose handler then lists that layer's
        ' items.
        Layers.SelectedIndex = LangLayersList.SelectedIndex
    End Sub

    ' Changes normal cleaner list into language cleaner list
    Private Sub LangCleanerType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LangCleanerType.SelectedIndexChanged
        ' Copies the translated type choice to CleanType, whose handler lists the matching files.
        CleanType.SelectedIndex = LangCleanerType.SelectedIndex
    End Sub
End Class
