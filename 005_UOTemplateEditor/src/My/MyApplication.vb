' Routes later launches of this single-instance application into the running one, and links the
' main form to the splash screen at first startup. A second launch hands its arguments to the
' running instance. An existing file opens in the form matching its extension; otherwise the first
' argument is read as a command. Item, set and bestiary editors opened this way are kept in
' MainFrm.loadfile.
Namespace My
    Partial Friend Class MyApplication

#Region "Single Instance Handler"
        Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            ' With no arguments, the only result is the warning and bringing the running window
            ' forward.
            If e.CommandLine.Count <= 0 Then
                MsgBox("You can't open another instance of this application.", MsgBoxStyle.Exclamation, "Already Open!")
                e.BringToForeground = True
            ElseIf System.IO.File.Exists(e.CommandLine(0)) Then
                ' Extensions are matched case-sensitively, so an existing file with any other
                ' extension opens nothing.
                If e.CommandLine(0).EndsWith(".uteChar") Then
                    MainFrm.FileCall(sender, e, e.CommandLine(0))
                ElseIf e.CommandLine(0).EndsWith(".utePack") Then
                    MainFrm.importChar(e.CommandLine(0))
                ElseIf e.CommandLine(0).EndsWith(".uteItem") Then
                    Dim T As New Item_Maker
                    T.Show()
                    T.FileCall(e.CommandLine(0))
                    MainFrm.loadfile = T
                ElseIf e.CommandLine(0).EndsWith(".uteSet") Then
                    Dim T As New Item_Set_Maker
                    T.Show()
                    T.FileCall(e.CommandLine(0))
                    MainFrm.loadfile = T
                ElseIf e.CommandLine(0).EndsWith(".utePet") Or e.CommandLine(0).EndsWith(".uteBeast") Then
                    Dim T As New Bestiary
                    T.Show()
                    T.FileCall(e.CommandLine(0))
                    MainFrm.loadfile = T
                End If
            Else
                ' "equip" matches in any case. An argument like "lang=x", or exactly
                ' "manualWriter", does nothing. Any other argument list goes whole to
                ' CreateEUOItem.
                If e.CommandLine(0).ToLower = "equip" Then
                    MainFrm.EquipItemCMD(e.CommandLine)
                ElseIf (e.CommandLine(0).ToLower.StartsWith("lang") And e.CommandLine(0).ToLower.Split("="c).Length > 1) Then
                Else
                    If e.CommandLine(0) = "manualWriter" Then
                    Else
                        MainFrm.CreateEUOItem(e.CommandLine)
                        MainFrm.loadfile = Item_Maker
                    End If
                End If
            End If
        End Sub

#End Region

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' Runs once, at first launch, so Splash.main is already set while PreLoad runs.
            Splash.main = MainFrm
            MainFrm.PreLoad()
        End Sub
    End Class

End Namespace
