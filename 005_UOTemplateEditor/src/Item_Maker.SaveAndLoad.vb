' Saves the item being edited as an XML .uteItem file in the Items folder beside the executable,
' and loads another item file from the menu. Save checks the name, layer and property list, then
' picks a file name by overwriting, numbering or cancelling. It writes an optional picture to
' Items\Images, builds the file with CreaXML followed by AppendElement calls, and reloads the item
' into any MainFrm slot that shows it. The load handler can call Save first and goes on only if
' that save succeeds. The saved flag, which Save sets, decides whether the load handler asks
' first.
Imports BaseTools
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Public Class Item_Maker
    Inherits System.Windows.Forms.Form

#Region "File Options"
    Public Function Save(Optional ByVal autosave As Boolean = False) As Boolean
        ' Backticks become apostrophes and spaces are trimmed before the empty check, because the
        ' name becomes part of the file name.
        ItemName.Text = Trim(ItemName.Text.Replace("`", "'"))
        If ItemName.Text = "" Then
            ' Each message string holds the text and the title, split on "|".
            MsgBox(MainFrm.error15.Split("|")(0), MsgBoxStyle.Exclamation, MainFrm.error15.Split("|")(1))
            ItemName.Focus()
            Return False
        End If
        If Layers.Text = "" Then
            MsgBox(MainFrm.error16.Split("|")(0), MsgBoxStyle.Exclamation, MainFrm.error16.Split("|")(1))
            Layers.Focus()
            Return False
        End If
        If PropertyList.Items.Count <= 0 Then
            MsgBox(MainFrm.error17.Split("|")(0), MsgBoxStyle.Exclamation, MainFrm.error17.Split("|")(1))
            Return False
        End If
        Dim FilePath As String = Application.StartupPath & "\Items\"
        If Not Directory.Exists(FilePath) Then
            Directory.CreateDirectory(FilePath)
        End If
        ' The name is Layer_Name.uteItem, so layer "Weapon" with name "Axe" gives
        ' "Weapon_Axe.uteItem".
        Dim EndName As String = Layers.Text & "_" & ItemName.Text & ".uteItem"
        Dim i As Integer = 0
        If File.Exists(FilePath & EndName) Then
            'File name already exists, ask them if they want to save over it
            Dim resp As MsgBoxResult = MsgBoxResult.No
            ' Yes keeps the name and writes over the file. An autosave never asks and leaves resp at No, so it never overwrites.
            If Not autosave Then resp = MsgBox(MainFrm.question5.Split("|")(0), MsgBoxStyle.YesNoCancel, MainFrm.question5.Split("|")(1))
            ' No picks the first free numbered name: if "Weapon_Axe.uteItem" and "Weapon_Axe
            ' (1).uteItem" exist, i ends at 2. The item is renamed "Axe (2)" so that the image
            ' name and the reload below match the file.
            If resp = MsgBoxResult.No Then
                While File.Exists(FilePath & EndName)
                    i += 1
                    EndName = Layers.Text & "_" & ItemName.Text & " (" & i & ").uteItem"
                End While
                ItemName.Text = ItemName.Text & " (" & i & ")"
            ElseIf resp = MsgBoxResult.Cancel Then
                Return False
            End If
        End If
        ' wait(False) and the wait(True) after writing bracket the whole write.
        wait(False)
        'sort listview by mod name
        PropertyList.ListViewItemSorter = New SortByMod(0, SortOrder.Ascending)
        PropertyList.Sort()
        Dim formImagePath As String = ""
        ' The picture is skipped only when noImage is checked and the box is still 118 by 99.
        If (Not noImage.Checked) Or (Not (creatureImage.Width = 118 And creatureImage.Height = 99)) Then
            ' Any format other than JPEG, GIF or PNG keeps the jpg extension.
            Dim ImageType As String = "jpg"
            If creatureImage.Image.RawFormat.Equals(Drawing.Imaging.ImageFormat.Jpeg) Then
                ImageType = "jpg"
            ElseIf creatureImage.Image.RawFormat.Equals(Drawing.Imaging.ImageFormat.Gif) Then
                ImageType = "gif"
            ElseIf creatureImage.Image.RawFormat.Equals(Drawing.Imaging.ImageFormat.Png) Then
                ImageType = "png"
            End If
            If Not Directory.Exists(FilePath & "Images\") Then Directory.CreateDirectory(FilePath & "Images\")
            formImagePath = Path.Combine(Application.StartupPath, "Items", "Images", Layers.Text & "_" & ItemName.Text & "." & ImageType)
            ' If the delete fails, pictures held by open collectorlibrary forms are disposed and
            ' the delete is tried once more. A second failure is ignored, and the old file is then
            ' kept because the save below runs only when no file is there.
            Try
                If File.Exists(formImagePath) Then File.Delete(formImagePath)
            Catch ex As Exception
                'something has the file open. try to close it...
                For Each creatureForm As Form In My.Application.OpenForms
                    If TypeOf creatureForm Is collectorlibrary Then
                        Dim castform As collectorlibrary = creatureForm
                        If castform.creatureImage.Image IsNot Nothing Then
                            castform.creatureImage.Image.Dispose()
                            castform.creatureImage.Image = Nothing
                        End If
                    End If
                Next
                Try
                    If File.Exists(formImagePath) Then File.Delete(formImagePath)
                Catch ex2 As Exception
                End Try
            End Try
            If Not File.Exists(formImagePath) Then creatureImage.Image.Save(formImagePath)
            ' Only the bare file name is stored in the item, not the full path.
            formImagePath = Layers.Text & "_" & ItemName.Text & "." & ImageType
        End If
        Dim OriginalEndName As String = EndName
        EndName = FilePath & EndName
        CreaXML(EndName, "Item")
        If Not formImagePath = "" Then
            AppendElement(EndName, "Image", formImagePath)
        End If
        AppendElement(EndName, "Description", txtDesc.Text)
        AppendElement(EndName, "Stealable", chkStealable.Checked)
        If cmbArmorType.Visible Then
            AppendElement(EndName, "Armor_Type", cmbArmorType.Text)
        End If
        ' Damage is stored as "min-max", for example "5-10".
        If Layers.Items(Layers.SelectedIndex) = "Weapon" Then
            AppendElement(EndName, "Weapon_Type", cmbWeaponsType.Text)
            AppendElement(EndName, "Weapon_Speed", SpeedList.Text)
            AppendElement(EndName, "Range_Weapon", ranged.Checked)
            AppendElement(EndName, "Weapon_Damage", cmbMin.Text & "-" & cmbMax.Text)
        End If
        ' These flags are written only when true.
        If elfRemoved Then
            AppendElement(EndName, "elfRemoved", elfRemoved)
        End If
        If strreqremoved Then
            AppendElement(EndName, "strreqremoved", strreqremoved)
        End If
        If gargRemoved Then
            AppendElement(EndName, "gargRemoved", gargRemoved)
        End If
        For x As Integer = 0 To PropertyList.Items.Count - 1
            ' Each property becomes an element named by its row text, with the value
            ' "subitem|checked", for example "3|True".
            AppendElement(EndName, PropertyList.Items(x).Text, PropertyList.Items(x).SubItems(1).Text & "|" & PropertyList.Items(x).Checked)
        Next
        Dim f As New System.IO.FileInfo(EndName)
        f.LastWriteTime = DateTime.Now
        wait(True)
        ' For other layers, MainFrm's control named layer plus "Item" is reloaded from the new
        ' file when it shows this item's name.
        If Not Layers.Text = "Decorative" And Not Layers.Text = "Instrument" Then
            If MainFrm.Controls.Find(Layers.Text & "Item", True)(0).Text = ItemName.Text Then
                MainFrm.RemoveItem(MainFrm.Controls.Find(Layers.Text & "Item", True)(0))
                MainFrm.LoadItem(MainFrm.Controls.Find(Layers.Text & "Item", True)(0), Layers.Text & "_" & ItemName.Text & ".uteItem", True)
            End If
        End If
        ' Newlayer is reloaded with the file name it was saved under and then cleared, so that it
        ' is refreshed only once.
        If Not Newlayer Is Nothing Then
            If Newlayer.Name.Replace("Item", "") = Layers.Text Then
                MainFrm.RemoveItem(Newlayer)
                MainFrm.LoadItem(Newlayer, OriginalEndName, True)
            End If
            Newlayer = Nothing
        End If
        saved = True
        Return True
    End Function
    Private Sub LoadItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadItemToolStripMenuItem.Click
        ' The question is asked only when there are unsaved edits and the form has a name or at
        ' least one property.
        If Not saved Then
            If Not ItemName.Text = "" Or PropertyList.Items.Count > 0 Then
                Dim q As MsgBoxResult = MsgBox(MainFrm.question4.Split("|")(0), MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|")(1))
                If q = MsgBoxResult.Yes Then
                    If Save() = False Then Exit Sub
                ElseIf q = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        OFD.InitialDirectory = Application.StartupPath & "\Items\"
        If OFD.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        FileCall(OFD.FileName)
    End Sub
#End Region

End Class
