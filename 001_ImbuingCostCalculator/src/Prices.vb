''' <summary>
''' Loads reagent prices from Reagents.XML in the program folder into a two-column list, lets the
''' user edit only the price column, and writes the whole list back to that file. Each child of the
''' document's second top-level node becomes a row; underscores in element names are shown as
''' spaces, and saving turns them back into underscores.
''' </summary>
Public Class Prices

    Private Sub Prices_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim xmlConfig As New Xml.XmlDocument
        xmlConfig.Load(IO.Path.Combine(Application.StartupPath, "Reagents.XML"))

        For I As Integer = 0 To xmlConfig.ChildNodes(1).ChildNodes.Count - 1
            ' Blank or "0" text shows as 0. Any other text goes through LocalFix and is formatted
            ' with group separators, so 12500 shows as "12,500" under an English culture.
            PriceLIst.Items.Add(xmlConfig.ChildNodes(1).ChildNodes(I).Name.Replace("_", " ")).SubItems.Add(IIf(xmlConfig.ChildNodes(1).ChildNodes(I).InnerText = "" Or xmlConfig.ChildNodes(1).ChildNodes(I).InnerText = "0", 0, Format(BaseTools.Testo.LocalFix(xmlConfig.ChildNodes(1).ChildNodes(I).InnerText), "0,0")))
        Next
    End Sub

    Private Sub SaveSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSettingsToolStripMenuItem.Click
        ' The file is deleted and rebuilt with a "Reagents" root, so the saved file holds exactly
        ' the rows now in the list.
        IO.File.Delete(IO.Path.Combine(Application.StartupPath, "Reagents.XML"))
        If Not IO.File.Exists(IO.Path.Combine(Application.StartupPath, "Reagents.XML")) Then
            BaseTools.XMLOP.CreaXML(IO.Path.Combine(Application.StartupPath, "Reagents.XML"), "Reagents")
        End If
        For Each it As ListViewItem In PriceLIst.Items
            BaseTools.XMLOP.AppendElement(IO.Path.Combine(Application.StartupPath, "Reagents.XML"), it.Text.Replace(" ", "_"), Format(it.SubItems(1).Text, "General Number"))
        Next
        MsgBox("Saved!", MsgBoxStyle.Information, "Saved")


    End Sub

    Private Sub PriceLIst_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PriceLIst.SelectedIndexChanged

    End Sub

    Private Sub PriceLIst_SubItemClicked(ByVal sender As Object, ByVal e As ListViewEx.SubItemEventArgs) Handles PriceLIst.SubItemClicked
        ' Only column 1, the price, can be edited; the name column stays fixed.
        If e.SubItem = 1 Then
            PriceLIst.StartEditing(txt, e.Item, e.SubItem)
        End If
    End Sub

    Private Sub PriceLIst_SubItemEndEditing(ByVal sender As Object, ByVal e As ListViewEx.SubItemEndEditingEventArgs) Handles PriceLIst.SubItemEndEditing
        If e.SubItem = 1 Then
            ' Blank, zero or non-numeric input becomes 0. Numeric input is rounded to a whole
            ' number before grouping, so the save step always gets a number.
            If e.DisplayText.Trim = "0" Or e.DisplayText.Trim = "" Then
                e.DisplayText = 0
            Else
                If IsNumeric(e.DisplayText) Then
                    e.DisplayText = Format(Math.Round(BaseTools.Testo.LocalFix(e.DisplayText)), "0,0")
                Else
                    e.DisplayText = 0
                End If
            End If
        End If
    End Sub


End Class
