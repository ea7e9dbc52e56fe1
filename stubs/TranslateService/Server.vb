' Stand-in for the retired web translation service that TranslatorTool calls (not its code).
' A small local HTTP server on 127.0.0.1: it answers "?q=TEXT&langpair=FROM|TO" with the reply
' shape TranslatorTool parses, {"responseData": {"translatedText":"..."}, ...}, where the
' "translation" is the text marked with the target code, e.g. "[it] Hello".
' Start: mono TranslateService.exe PORT, then set TranslateService to http://127.0.0.1:PORT/
Imports System.Net
Imports System.Text
Imports System.Web

Public Module Server
    Sub Main(ByVal args() As String)
        Start(CInt(args(0)))
        Console.WriteLine("Translation stand-in on http://127.0.0.1:" & args(0) & "/")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>Listens on 127.0.0.1:port and answers requests on a background thread.</summary>
    Public Function Start(ByVal port As Integer) As HttpListener
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Dim t As New Threading.Thread(Sub() Serve(listener))
        t.IsBackground = True
        t.Start()
        Return listener
    End Function

    Private Sub Serve(ByVal listener As HttpListener)
        Do While listener.IsListening
            Dim ctx As HttpListenerContext
            Try
                ctx = listener.GetContext()
            Catch ex As Exception
                Exit Do
            End Try
            Dim query = HttpUtility.ParseQueryString(ctx.Request.Url.Query, Encoding.UTF8)
            Dim text As String = query("q")
            Dim target As String = query("langpair").Split("|"c)(1)
            ' The characters the client decodes are sent escaped as the old service did.
            Dim translated As String = ("[" & target & "] " & text).Replace("""", "\u0026quot;").Replace("'", "\u0026#39;").Replace("<", "\u003c").Replace(">", "\u003e")
            Dim reply As Byte() = Encoding.UTF8.GetBytes("{""responseData"": {""translatedText"":""" & translated & """}, ""responseDetails"": null, ""responseStatus"": 200}")
            ctx.Response.ContentType = "text/javascript; charset=utf-8"
            ctx.Response.ContentLength64 = reply.Length
            ctx.Response.OutputStream.Write(reply, 0, reply.Length)
            ctx.Response.Close()
        Loop
    End Sub
End Module
