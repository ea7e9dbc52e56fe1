Public Class FileOP

    ''' <summary>
    ''' Opens a document, a program or a URL with the program the system associates with it.
    ''' </summary>
    Public Shared Sub ShellDocument(ByVal path As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' Mono's shell execute does not reach the desktop's opener (xdg-open): it is called
            ' directly, and a local path gets "/" in place of the Windows "\".
            If Not path.Contains("://") Then path = path.Replace("\", "/")
            Process.Start(New ProcessStartInfo("xdg-open", """" & path & """") With {.UseShellExecute = False})
        Else
            Process.Start(New ProcessStartInfo(path) With {.UseShellExecute = True})
        End If
    End Sub

End Class
