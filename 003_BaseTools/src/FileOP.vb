Public Class FileOP

    ''' <summary>
    ''' Opens a document, a program or a URL with the program the system associates with it.
    ''' </summary>
    Public Shared Sub ShellDocument(ByVal path As String)
        Process.Start(New ProcessStartInfo(path) With {.UseShellExecute = True})
    End Sub

End Class
