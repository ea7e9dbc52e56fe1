Public Class SmokeTests
    <Fact>
    Public Sub Sleep_returns_after_the_wait()
        Dim sw = Stopwatch.StartNew()
        System.Threading.Thread.Sleep(10)
        Assert.True(sw.ElapsedMilliseconds >= 9)
    End Sub
End Class
