''' <summary>
''' Editbox edits the text of one row of TranslatorTool's taglist, the row chosen by idx. Typing
''' sets the changed flag, and closing the form or pressing Button1 then asks for confirmation.
''' Button2 saves the text into the row's second column and marks TranslatorTool as changed. Button3
''' sends the text to the translation service and pulls the translated string out of the reply.
''' </summary>
Public Class Editbox
    ''' <summary>
    ''' Index into TranslatorTool.taglist.Items, used by Button2; it must be a valid row when
    ''' saving, or the indexing throws.
    ''' </summary>
    Public idx As Integer
    Private changed As Boolean = False

    Private Sub Editbox_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If changed Then
            If MsgBox("The text has been changed, are you sure to cancel?", MsgBoxStyle.YesNo, "Cancel?") = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub Editbox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clears any flag set by TextChanged before loading, so text placed in TextBox1 beforehand
        ' does not count as an edit.
        changed = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If changed Then
            If MsgBox("The text has been changed, are you sure to cancel?", MsgBoxStyle.YesNo, "Cancel?") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        ' Cleared so the FormClosing handler does not ask a second time.
        changed = False
        Me.Close()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        changed = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TranslatorTool.taglist.Items(idx).SubItems(1).Text = TextBox1.Text
        If TranslatorTool.taglist.Items(idx).ForeColor = Color.Red Then
            TranslatorTool.taglist.Items(idx).ForeColor = Color.Black
        End If
        TranslatorTool.changed = True
        ' Saved text needs no cancel prompt on close.
        changed = False
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If TranslatorTool.ComboBox1.Text = "" Then
            MsgBox("Choose the language first!", MsgBoxStyle.Exclamation, "Missing Language")
            Exit Sub
        End If

        ' loadedlang is the source language, so translating into that same language is refused.
        If TranslatorTool.ComboBox2.Text = TranslatorTool.loadedlang.Text Then
            MsgBox("Is already translated in that language!", MsgBoxStyle.Critical, "Wrong Language")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        ' The request blocks, so the form is locked until the Finally block restores it, even when
        ' the request or parsing throws.
        Me.Enabled = False
        Try

        Dim oQuery As String = System.Web.HttpUtility.UrlEncode(Me.TextBox1.Text, System.Text.Encoding.UTF8)
        Dim aURL As String = My.Settings.TranslateService & "?v=1.0&q=" & oQuery & "&langpair=" & TranslatorTool.loadedlang.Text & "|" & TranslatorTool.ComboBox2.Text
        Dim oWReq As System.Net.WebRequest = System.Net.WebRequest.Create(aURL)
        Using oWResp As System.Net.WebResponse = oWReq.GetResponse

        Using oSR As New System.IO.StreamReader(oWResp.GetResponseStream)
        ' Replacing the text also fires TextChanged, so the reply counts as an edit.
        Me.TextBox1.Text = oSR.ReadToEnd()
        End Using
        End Using
        ' For a reply like {"responseData": {"translatedText":"Hola"}}, piece 2 after splitting on
        ' "{" is "translatedText":"Hola"}}. Cutting at "}" and removing the key leaves Hola". A
        ' reply with fewer than two "{" makes oTmp(2) throw.
        Dim oTmp As Object = TextBox1.Text.Split("{")
        TextBox1.Text = oTmp(2)
        TextBox1.Text = Me.TextBox1.Text.Split("}")(0)
        TextBox1.Text = Me.TextBox1.Text.Replace("""translatedText"":""", "").Trim()
        ' Removes every double quote in the text, not only the trailing one.
        If Me.TextBox1.Text.EndsWith("""") Then
            Me.TextBox1.Text = Me.TextBox1.Text.Replace("""", "")
        End If
        ' Turns the escaped sequences in the reply back into their characters.
        Me.TextBox1.Text = Me.TextBox1.Text.Replace("\u0026#39;", "'") 'odd apostrophe thing
        Me.TextBox1.Text = Me.TextBox1.Text.Replace("\u003c", "<") 'odd left-bracket thing
        Me.TextBox1.Text = Me.TextBox1.Text.Replace("\u003e", ">") 'odd right-bracket thing
        Me.TextBox1.Text = Me.TextBox1.Text.Replace("\u0026quot;", """") 'odd quotes thing

        Finally
        Me.Cursor = Cursors.Arrow
        Me.Enabled = True
        End Try
    End Sub
End Class
