Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The tool windows of the Tools menu and of the item picker; the full language pass already
    ''' works on their default instances.
    ''' </summary>
    Private Sub CleanerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CleanerToolStripMenuItem.Click
        Cleaner.Show()
    End Sub

    Private Sub InfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoToolStripMenuItem.Click
        Info.Show()
    End Sub

    Private Sub CollectorsLibraryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollectorsLibraryToolStripMenuItem.Click
        collectorlibrary.Show()
    End Sub

    ''' <summary>
    ''' Searches the items of the slot the picker is open for (ItemBox.Tag).
    ''' </summary>
    Private Sub AdvancedSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdvancedSearch.Click
        AutoSuitMaker.Show()
    End Sub

    ''' <summary>
    ''' Shows the splash as at start; allowShow lets its timer close it again.
    ''' </summary>
    Private Sub TrySplashToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrySplashToolStripMenuItem.Click
        Dim s As New Splash
        s.main = Me
        s.allowShow = True
        s.Show()
    End Sub

    ''' <summary>
    ''' "Links" only holds the UO Herald and UO Japan links (the language file has no key of its
    ''' own for it): a click opens them.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ToolStripMenuItem1.ShowDropDown()
    End Sub

End Class
