Partial Public Class Info

    ''' <summary>
    ''' Asks as the splash's donate button does (question14) and opens the same donation page.
    ''' </summary>
    Private Sub DonateLbl_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles DonateLbl.LinkClicked
        If MsgBox(MainFrm.question14.Split("|")(0), MsgBoxStyle.YesNo, MainFrm.question14.Split("|")(1)) = MsgBoxResult.Yes Then
            BaseTools.FileOP.ShellDocument("https://www.paypal.com/cgi-bin/webscr?cmd=_xclick&business=donate%40templates%2eexample&item_name=Donation%20for%20UO%20Template%20Editor&buyer_credit_promo_code=&buyer_credit_product_category=&buyer_credit_shipping_method=&buyer_credit_user_address_change=&no_shipping=0&no_note=1&tax=0&currency_code=EUR&lc=US&bn=PP%2dDonationsBF&charset=UTF%2d8")
        End If
    End Sub
End Class
