' Shows named settings in a list view and stores them in Settings.XML beside the executable, one
' element per row, named after the row text with spaces turned into underscores. Loading fills
' each row's second column from its element, and saving rebuilds the whole file.
Imports ListViewEx
Imports System.IO.Path
Imports System.Windows.Forms.Application
Imports BaseTools
Imports BaseTools.XMLOP
Imports System.IO

Public Class Settings

    Private Sub Sets_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sets.SelectedIndexChanged

    End Sub

    Private Sub Sets_SubItemClicked(ByVal sender As Object, ByVal e As SubItemEventArgs) Handles Sets.SubItemClicked

        ' Only the second column of the first row opens the folder picker.
        If e.SubItem = 1 And e.Item.Index = 0 Then
            Dim path As String = StartupPath
            ' This and the next three lines drop the last two path segments, so
            ' "C:\Tools\Editor\bin" becomes "C:\Tools\Editor" and then "C:\Tools".
            path = path.Replace(path.Split("\"c, "/"c)(path.Split("\"c, "/"c).Length - 1), "")
            path = path.Remove(path.Length - 1, 1)
            path = path.Replace(path.Split("\"c, "/"c)(path.Split("\"c, "/"c).Length - 1), "")
            path = path.Remove(path.Length - 1, 1)
            FBD.SelectedPath = path
            FBD.Description = "Select the UO Template Editor Folder"
            If FBD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                e.Item.SubItems(e.SubItem).Text = FBD.SelectedPath
            End If
        End If
    End Sub

    Private Sub SaveSettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveSettingsToolStripMenuItem.Click

        ' The old file is deleted first, so the new Settings root holds only the current rows.
        If File.Exists(Combine(Windows.Forms.Application.StartupPath, "Settings.XML")) Then
            File.Delete(Combine(Windows.Forms.Application.StartupPath, "Settings.XML"))
        End If
        CreaXML(Combine(Windows.Forms.Application.StartupPath, "Settings.XML"), "Settings")

        Dim Item As ListViewItem
        For Each Item In Sets.Items
            AppendElement(Combine(StartupPath, "Settings.XML"), Item.Text.Replace(" ", "_"), Item.SubItems(1).Text)
        Next

        MsgBox("Saved!", MsgBoxStyle.Information, "Saved")
    End Sub

    Private Sub Settings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With no saved file, the rows keep their default values.
        If File.Exists(Combine(StartupPath, "Settings.XML")) = False Then
            Exit Sub
        End If

        Dim Item As ListViewItem
        For Each Item In Sets.Items
            Item.SubItems(1).Text = ReadElement(Path.Combine(StartupPath, "Settings.XML"), Item.Text.Replace(" ", "_"))
        Next

    End Sub

End Class
