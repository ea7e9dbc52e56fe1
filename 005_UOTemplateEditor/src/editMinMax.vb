''' <summary>
''' Small editor for a "min - max" cell of the Bestiary grids. The caller sets main, current,
''' subItem and (optionally) variation, shows it and disables the Bestiary until it closes.
''' </summary>
Public Class editMinMax
    Public main As Bestiary = Nothing
    Public current As ListViewItem = Nothing
    Public subItem As Integer
    ''' <summary>
    ''' Usual distance between min and max (18 for taming, 10 for resistances and damage). When it
    ''' is above 0, typing a min fills max with min + variation; 0 leaves max to the user.
    ''' </summary>
    Public variation As Integer = 0

    Private Sub editMinMax_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        MainFrm.applyLanguage(Me)
        ' The cell holds "min - max"; a cell without "-" gives its text as min and an empty max.
        ' Max is set after min, so the stored max wins over the one min's TextChanged fills in.
        Dim pair() As String = current.SubItems(subItem).Text.Split("-"c)
        MinValue.Text = pair(0).Trim
        MaxValue.Text = IIf(pair.Length > 1, pair(pair.Length - 1).Trim, "")
        MinValue.SelectAll()
    End Sub

    Private Sub MinValue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MinValue.TextChanged
        Dim min As Object = BaseTools.Testo.LocalFix(MinValue.Text)
        If variation > 0 AndAlso MinValue.Text.Trim <> "" AndAlso TypeOf min Is Double Then
            MaxValue.Text = min + variation
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        current.SubItems(subItem).Text = MinValue.Text.Trim & " - " & MaxValue.Text.Trim
        main.changed = True
        Me.Close()
    End Sub

    Private Sub editMinMax_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        main.Enabled = True
    End Sub
End Class
