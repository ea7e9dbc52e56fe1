Partial Public Class AutoSuitMaker
    ' The last search's findings, shown under the Props and Values captions.
    Private results As ListView

    ''' <summary>
    ''' Lists the items of the slot the main window's picker is open for that suit its race, have
    ''' the chosen properties at their minimums and the resists at theirs (one by one and in
    ''' total).
    ''' </summary>
    Private Sub Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Search.Click
        Dim race As Races = Races.human
        If MainFrm.elf.Checked Then race = Races.elf
        If MainFrm.gargoyle.Checked Then race = Races.gargoyle
        Dim layer As String = CType(MainFrm.ItemBox.Tag, Button).Name.Replace("Item", "")
        If results IsNot Nothing Then Controls.Remove(results)
        results = FindByProps(race, layer, New modifier(Mod1.Text, Val(ModVal1.Text)), New modifier(Mod2.Text, Val(ModVal2.Text)), New modifier(Mod3.Text, Val(ModVal3.Text)), New modifier(Mod4.Text, Val(ModVal4.Text)), New modifier(Mod5.Text, Val(ModVal5.Text)))
        Dim resists As String() = {MainFrm.PhR, MainFrm.FiR, MainFrm.CoR, MainFrm.PoR, MainFrm.EnR}
        Dim minimums As TextBox() = {PhR, FiR, CoR, PoR, EnR}
        For Each found As ListViewItem In results.Items.Cast(Of ListViewItem).ToArray()
            Dim file As String = Application.StartupPath & "\Items\" & layer & "_" & found.Text & ".uteItem"
            Dim total As Double = 0
            Dim keep As Boolean = True
            For x As Integer = 0 To 4
                Dim value As Double = Val(BaseTools.XMLOP.ReadElement(file, resists(x).Replace(" ", "_")).Split("|"c)(0))
                total += value
                If value < Val(minimums(x).Text) Then keep = False
            Next
            If Not keep Or total < Val(ToR.Text) Then results.Items.Remove(found)
        Next
        results.View = View.Details
        results.FullRowSelect = True
        results.MultiSelect = False
        results.Columns.Add(Item)
        For Each m As ComboBox In {Mod1, Mod2, Mod3, Mod4, Mod5}
            If m.Text <> "" AndAlso Not MainFrm.CheckIsNoValueProps(m.Text.Replace(" ", "_")) Then results.Columns.Add(m.Text)
        Next
        results.Location = New Point(Props.Left, Props.Bottom + 3)
        results.Size = New Size(ClientSize.Width - 2 * Props.Left, ClientSize.Height - results.Top - 8)
        Controls.Add(results)
    End Sub

    ''' <summary>
    ''' Equips the chosen item in the picker's slot as the equip command does.
    ''' </summary>
    Private Sub Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok.Click
        If results IsNot Nothing AndAlso results.SelectedItems.Count > 0 Then
            Dim slot As Button = CType(MainFrm.ItemBox.Tag, Button)
            MainFrm.RemoveItem(slot)
            MainFrm.LoadItem(slot, slot.Name.Replace("Item", "") & "_" & results.SelectedItems(0).Text & ".uteItem", True)
            MainFrm.changed = True
        End If
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each X empties its property and minimum (X1 beside Mod1 and ModVal1).
    ''' </summary>
    Private Sub X_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X1.Click, X2.Click, X3.Click, X4.Click, X5.Click
        Dim n As String = CType(sender, Button).Name.Substring(1)
        Controls("Mod" & n).Text = ""
        Controls("ModVal" & n).Text = "0"
    End Sub

    ''' <summary>
    ''' A minimum (and its >=) can be typed only beside a property that takes a value.
    ''' </summary>
    Private Sub Mod_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mod1.TextChanged, Mod2.TextChanged, Mod3.TextChanged, Mod4.TextChanged, Mod5.TextChanged
        Dim n As String = CType(sender, ComboBox).Name.Substring(3)
        Dim takesValue As Boolean = CType(sender, ComboBox).Text <> "" AndAlso Not MainFrm.CheckIsNoValueProps(CType(sender, ComboBox).Text.Replace(" ", "_"))
        Controls("ModVal" & n).Enabled = takesValue
        Controls("mjeq" & n).Enabled = takesValue
    End Sub
End Class
