''' <summary>
''' The about window: version, language credits and the links; its texts come from the language
''' file (MainFrm.applyLanguage).
''' </summary>
Public Class Info

    Private Sub Info_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        MainFrm.applyLanguage(Me)
        CoreVersion.Text &= " " & MainFrm.version
    End Sub

    Private Sub ExitBt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitBt.Click
        Me.Close()
    End Sub
End Class
