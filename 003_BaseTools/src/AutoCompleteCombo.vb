Public Class AutoCompleteCombo
    Inherits ComboBox

    ''' <summary>
    ''' While the user types, the text completes to the first item that starts with it.
    ''' </summary>
    Public Property EnableAutoComplete As Boolean

    ''' <summary>
    ''' When the text is emptied, the selection is dropped (clearing the items drops it too).
    ''' </summary>
    Public Property ResetOnClear As Boolean

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
        MyBase.OnKeyPress(e)
        If Not EnableAutoComplete Or e.Handled Or Char.IsControl(e.KeyChar) Then Exit Sub
        ' What stands before the selection is what was typed; the selection is the completion.
        Dim typed As String = Text.Substring(0, Math.Min(SelectionStart, Text.Length)) & e.KeyChar
        Dim index As Integer = FindString(typed)
        If index >= 0 Then
            e.Handled = True
            SelectedIndex = index
            SelectionStart = typed.Length
            SelectionLength = Text.Length - typed.Length
        End If
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        If ResetOnClear And Text = "" And SelectedIndex <> -1 Then SelectedIndex = -1
        MyBase.OnTextChanged(e)
    End Sub

End Class
