Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the Bestiary; its tables (Taming, Champions, Slayers, Peerless) open from its Advanced menu.
    ''' </summary>
    Private Sub BestiaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BestiaryToolStripMenuItem.Click
        Bestiary.Show()
    End Sub
End Class
