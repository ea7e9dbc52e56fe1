' A splash form that, on its first activation, shows a start logo and queues a pool-thread wait of
' 1800 ms, after which the logo switches to a looping image on the UI thread. A timer closes the
' splash and shows the main form once allowShow is true. The donation button clears allowShow
' while its dialog is open, so a tick cannot close the splash during the dialog, and sets it back
' afterwards.
Imports System.Threading
Public Class Splash
    Public allowShow As Boolean = False
    Public main As MainFrm
    Private started As Boolean = False
    Private Sub Splash_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus, so started keeps the animation from
        ' being queued more than once.
        If Not started Then
            Me.logo.Image = My.Resources.logo_start
            ThreadPool.QueueUserWorkItem(AddressOf waitcallback)
            started = True
        End If
    End Sub

    Private Sub Splash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblVer.Text = "Version: " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
    End Sub
    Private Sub t1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t1.Tick
        If allowShow Then
            ' Show is posted to the main form's thread without waiting, so the splash can close
            ' straight after.
            main.BeginInvoke(New MethodInvoker(AddressOf main.Show))
            Me.Close()
        End If
    End Sub
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        allowShow = False
        ' question14 holds the message and title separated by "|": part 0 is the text and part 1
        ' the caption.
        If MsgBox(main.question14.Split("|")(0), MsgBoxStyle.YesNo, main.question14.Split("|")(1)) = MsgBoxResult.Yes Then
            BaseTools.FileOP.ShellDocument("https://www.paypal.com/cgi-bin/webscr?cmd=_xclick&business=donate%40templates%2eexample&item_name=Donation%20for%20UO%20Template%20Editor&buyer_credit_promo_code=&buyer_credit_product_category=&buyer_credit_shipping_method=&buyer_credit_user_address_change=&no_shipping=0&no_note=1&tax=0&currency_code=EUR&lc=US&bn=PP%2dDonationsBF&charset=UTF%2d8")
        End If
        allowShow = True
    End Sub
    Sub waitcallback(ByVal state As Object)
        BaseTools.Utility.Sleep(1800)
        ' The callback runs on a pool thread, so the image change is marshalled back with Invoke.
        Me.Invoke(New MethodInvoker(Sub() Me.logo.Image = My.Resources.logo_loop))
    End Sub
End Class
