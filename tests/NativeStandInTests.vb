' BaseTools.Utility's Windows calls, answered under Mono by the native stand-in (stubs/native).
Public Class NativeStandInTests

    <Fact>
    Public Sub SleepReturnsAfterTheWait()
        Dim watch As Stopwatch = Stopwatch.StartNew()
        BaseTools.Utility.Sleep(200)
        Assert.InRange(watch.ElapsedMilliseconds, 190, 5000)
    End Sub

    <Fact>
    Public Sub WindowsSignInIsRefused()
        Assert.False(BaseTools.Utility.IsNTPasswordValid("user", "password"))
    End Sub

End Class
