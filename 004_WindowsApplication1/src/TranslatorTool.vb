' Loads localized XML text files into a two-column list of tag names and texts, and lets the user
' edit, merge, machine-translate and save them. readFile and MergeFiles share one reader loop:
' each element's trimmed text becomes a row, and the first nameless or WARNING node becomes a
' single red marker row, guarded by the warn field. The file name carries the file's type (first
' dot-separated part, parsed into SupportedTypes) and its language (second part), and save
' rebuilds a name in that same pattern. Translation sets the changed flag and save clears it, and
' the flag decides whether closing the form prompts to save.
Imports System.IO
Imports BaseTools.XMLOP
Imports System.Xml
Imports System.Net
Imports System.Web

Public Class TranslatorTool
    ''' <summary>
    ''' Member names must equal the lowercased first part of a file name, because Enum.Parse
    ''' receives that part. For example, "PropertyDesc.it.xml" becomes "propertydesc". ToString
    ''' turns the value back into the prefix when saving.
    ''' </summary>
    Public Enum SupportedTypes
        language = 0
        propertydesc = 1
        weaponspecialsdesc = 2
        bushidodesc = 3
        chivalrydesc = 4
        magerydesc = 5
        mysticismdesc = 6
        necromancydesc = 7
        ninjitsudesc = 8
        spellweavingdesc = 9
    End Enum
    ''' <summary>
    ''' Set when a file is opened or merged, and read by save to choose the output name and root
    ''' element.
    ''' </summary>
    Dim filetype As SupportedTypes
    ''' <summary>
    ''' Allows only one WARNING row per read pass; each reading method resets it at the end, so the
    ''' next load starts fresh.
    ''' </summary>
    Private warn As Boolean = False
    Public changed As Boolean = False

    ''' <summary>
    ''' Appends rows to taglist without clearing it, so callers clear the list first.
    ''' </summary>
    Public Sub readFile(ByVal file As String)
        Dim x As New XmlTextReader(file)
        ' With no resolver, external resources such as DTDs referenced by the file are not
        ' fetched.
        x.XmlResolver = Nothing
        Dim tagname As String
        Dim descr As String
        Dim newitm As ListViewItem
        Do While x.Read
            ' ReadString consumes the current element's text, so LocalName below names the element
            ' whose text descr now holds.
            descr = x.ReadString
            ' At the end of the file the name is empty too; it is not a comment.
            If x.EOF Then Exit Do

            tagname = x.LocalName
            newitm = New ListViewItem(tagname.Trim)

            ' The first nameless node or WARNING element becomes a red "WARNING" row with fixed
            ' text. Later WARNING elements are skipped. Later nameless nodes fall through with
            ' empty text and are dropped below.
            If (tagname = "" Or tagname.Trim = "WARNING") And Not warn Then
                warn = True
                newitm.ForeColor = Color.Red
                tagname = "WARNING"
                newitm.Text = tagname
                descr = "!!!EDIT THE PART BELOW AT YOUR OWN RISK!!!"
            ElseIf tagname.Trim = "WARNING" And warn Then
                Continue Do
            End If

            newitm.SubItems.Add(descr.Trim)
            ' Drops rows with an empty name or only whitespace as text, such as container
            ' elements.
            If newitm.Text = "" Or newitm.SubItems(1).Text = "" Then Continue Do
            taglist.Items.Add(newitm)
        Loop
        x.Close()
        warn = False
    End Sub

    ''' <summary>
    ''' Builds the list from the old file, then walks the new file with a cursor. A row whose name
    ''' matches the row at the cursor only advances it; any other row is inserted in red at the
    ''' cursor. Example: old A,C and new A,B,C. A matches at 0 and the cursor moves to 1; B differs
    ''' from C, so B is inserted at 1 and the cursor moves to 2; C matches at 2. The result is A, B
    ''' (red), C.
    ''' </summary>
    Public Sub MergeFiles(ByVal fileNew As String, ByVal fileOld As String)
        Dim x As New XmlTextReader(fileOld)
        x.XmlResolver = Nothing
        Dim tagname_old As String
        Dim descr As String
        Dim newitm As ListViewItem

        Do While x.Read
            descr = x.ReadString
            If x.EOF Then Exit Do

            tagname_old = x.LocalName
            newitm = New ListViewItem(tagname_old.Trim)

            If (tagname_old = "" Or tagname_old.Trim = "WARNING") And Not warn Then
                warn = True
                newitm.ForeColor = Color.Red
                tagname_old = "WARNING"
                newitm.Text = tagname_old
                descr = "!!!EDIT THE PART BELOW AT YOUR OWN RISK!!!"
            ElseIf tagname_old.Trim = "WARNING" And warn Then
                Continue Do
            End If

            newitm.SubItems.Add(descr.Trim)
            If newitm.Text = "" Or newitm.SubItems(1).Text = "" Then Continue Do
            taglist.Items.Add(newitm)
        Loop
        x.Close()
        ' Reset between the two passes so the new file also yields its WARNING row, which then
        ' matches the old one by name.
        warn = False
        x = New XmlTextReader(fileNew)
        x.XmlResolver = Nothing

        Dim index As Integer = 0

        Do While x.Read
            descr = x.ReadString
            If x.EOF Then Exit Do

            Dim tagname_new As String = x.LocalName
            newitm = New ListViewItem(tagname_new.Trim)

            If (tagname_new = "" Or tagname_new.Trim = "WARNING") And Not warn Then
                warn = True
                newitm.ForeColor = Color.Red
                tagname_new = "WARNING"
                newitm.Text = tagname_new
                descr = "!!!EDIT THE PART BELOW AT YOUR OWN RISK!!!"
            ElseIf tagname_new.Trim = "WARNING" And warn Then
                Continue Do
            End If

            newitm.SubItems.Add(descr.Trim)
            If newitm.Text = "" Or newitm.SubItems(1).Text = "" Then
                Continue Do
            ElseIf index < taglist.Items.Count AndAlso taglist.Items.Item(index).Text = tagname_new Then
                index += 1
            Else
                newitm.ForeColor = Color.Red
                taglist.Items.Insert(index, newitm)
                index += 1
            End If
        Loop
        x.Close()
        warn = False
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        ' Any failure in this handler jumps to the message block at fin.
        On Error GoTo fin
        ofd1.InitialDirectory = Application.StartupPath
        If ofd1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        Dim file As String = ofd1.FileName
        ' Expected name pattern is type.language.xml, for example "language.de.xml".
        Me.filetype = [Enum].Parse(GetType(SupportedTypes), IO.Path.GetFileName(file).Split(".")(0).ToLower)
        loadedlang.Text = IO.Path.GetFileName(file).Split(".")(1)

        If IO.Path.GetFileName(file).Split(".").Length < 3 Then
            MsgBox("This is not a valid UO Template Editor localized language file", MsgBoxStyle.Critical, "Invalid File")
            Exit Sub
        End If

        ' Cleared here because readFile only appends.
        taglist.Items.Clear()
        ComboBox1.Text = ""

        readFile(file)

        ' ComboBox1 and ComboBox2 are used index-aligned: the position of the language code in
        ' ComboBox2 is selected in ComboBox1, and the handler below mirrors it back.
        ComboBox1.SelectedIndex = ComboBox2.Items.IndexOf(IO.Path.GetFileName(file).Split(".")(1))
        ComboBox1.Enabled = True
        taglist.Enabled = True
        Exit Sub
fin:
        ' Enum.Parse rejecting an unknown prefix raises ArgumentException, which VB reports as
        ' error 5.
        If Err.Number = 5 Then
            MsgBox("This file actually is not supported by this tool. Check for updates.", MsgBoxStyle.Critical, "File Not Supported")
            Exit Sub
        Else
            MsgBox("An error occurred while opening the file. Restart the program and try again.", MsgBoxStyle.Critical, "Generic Exception")
        End If
    End Sub

    ''' <summary>
    ''' Passes the focused row's text, name and index to an Editbox.
    ''' </summary>
    Private Sub taglist_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles taglist.DoubleClick
        Dim op As ListViewItem = Me.taglist.FocusedItem
        If Not op Is Nothing Then
            Dim ed As New Editbox()
            ed.TextBox1.Text = op.SubItems(1).Text
            ed.Text = op.Text
            ed.idx = op.Index
            ed.Show()
        End If
    End Sub

    ''' <summary>
    ''' Keeps ComboBox2 on the same index, because its Text serves as the language code in save and
    ''' translation.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ComboBox2.SelectedIndex = ComboBox1.SelectedIndex
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        save()
    End Sub

    ''' <summary>
    ''' Returns True only after writing. Returns False for a missing language or a declined replace;
    ''' cancelling the folder dialog also leaves the default False. FormClosing relies on this
    ''' result.
    ''' </summary>
    Private Function save() As Boolean
        If ComboBox1.Text = "" Then
            MsgBox("Choose the language first!", MsgBoxStyle.Critical, "Missing Language")
            Return False
        End If

        ' Example: filetype language with ComboBox2 "it" gives "language.it.xml".
        Dim th As String = Me.filetype.ToString & "." & ComboBox2.Text & ".xml"

        Fbd1.SelectedPath = Application.StartupPath

        If Fbd1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Function

        Me.Cursor = Cursors.WaitCursor
        ' The form stays disabled while writing, so DoEvents below only repaints and accepts no
        ' input.
        Me.Enabled = False

        ' Only the propertydesc prefix gets its capitals restored in the saved name.
        th = IO.Path.Combine(Fbd1.SelectedPath, th.Replace("propertydesc", "PropertyDesc"))

        If IO.File.Exists(th) Then
            If MsgBox("Replace the current version?", MsgBoxStyle.YesNo, "Replace?") = MsgBoxResult.No Then
                Me.Enabled = True
                Me.Cursor = Cursors.Arrow
                Return False
            End If
            IO.File.Delete(th)
        End If

        ' The root element name depends on whether this is a language file or a descriptions file.
        If filetype = SupportedTypes.language Then
            CreaXML(th, "Language")
        Else
            CreaXML(th, "Descriptions")
        End If

        pb1.Maximum = taglist.Items.Count - 1
        pb1.Minimum = 0
        pb1.Visible = True
        For i As Integer = 0 To taglist.Items.Count - 1
            pb1.Value = i
            Application.DoEvents()
            ' Rows are written one element at a time in list order, so the saved order matches the
            ' list.
            AppendElement(th, taglist.Items.Item(i).Text, taglist.Items.Item(i).SubItems(1).Text)
        Next
        changed = False
        pb1.Visible = False
        Me.Enabled = True
        Me.Cursor = Cursors.Arrow
        Return True
    End Function

    ''' <summary>
    ''' Sends one blocking web request per row, translating from loadedlang into the ComboBox2
    ''' language.
    ''' </summary>
    Private Sub TranslateWithGoogleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TranslateWithGoogleToolStripMenuItem.Click
        If ComboBox1.Text = "" Then
            MsgBox("Choose the language first!", MsgBoxStyle.Exclamation, "Missing Language")
            Exit Sub
        ElseIf ComboBox2.Text = loadedlang.Text Then
            MsgBox("Is already translated in that language!", MsgBoxStyle.Critical, "Wrong Language")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        pb1.Maximum = taglist.Items.Count - 1
        pb1.Minimum = 0
        pb1.Visible = True
        For i As Integer = 0 To taglist.Items.Count - 1
            pb1.Value = i
            Application.DoEvents()

            ' The Version row is never translated.
            If taglist.Items.Item(i).Text = "Version" Then Continue For

            If taglist.Items.Item(i).Text = "Credits" Then 'due it would trow an index error
                taglist.Items.Item(i).SubItems(1).Text = "By Google"
                Continue For
            End If

            Dim url As String
            Dim line As String = HttpUtility.UrlEncode(taglist.Items.Item(i).SubItems(1).Text, System.Text.Encoding.UTF8)
            ' Example query: q is the UTF-8 URL-encoded row text and langpair is "en|it".
            url = My.Settings.TranslateService & "?v=1.0&q=" & line & "&langpair=" & loadedlang.Text & "|" & ComboBox2.Text
            Dim request As WebRequest = WebRequest.Create(url)
            Dim response As WebResponse = request.GetResponse()
            Dim reader As New StreamReader(response.GetResponseStream())
            TextBox1.Text = reader.ReadToEnd()
            response.Close()
            ' The reply is cut at braces rather than parsed. For {"responseData":
            ' {"translatedText":"Ciao"}, ...}, the third piece after splitting on "{" runs up to
            ' the next "}", giving "translatedText":"Ciao". Removing the prefix leaves Ciao", and
            ' the quote strip leaves Ciao.
            Dim t As Object = TextBox1.Text.Split("{")
            TextBox1.Text = t(2)
            TextBox1.Text = TextBox1.Text.Split("}")(0)
            TextBox1.Text = TextBox1.Text.Replace("""translatedText"":""", "").Trim
            If TextBox1.Text.EndsWith("""") Then
                ' When the text ends in a quote, every double quote in it is removed, so quotes
                ' that come back from the escaped form on a later line survive.
                TextBox1.Text = TextBox1.Text.Replace("""", "")
            End If
            TextBox1.Text = TextBox1.Text.Replace("\u0026#39;", "'")
            TextBox1.Text = TextBox1.Text.Replace("\u003c", "<")
            TextBox1.Text = TextBox1.Text.Replace("\u003e", ">")
            TextBox1.Text = TextBox1.Text.Replace("\u0026quot;", """")
            taglist.Items.Item(i).SubItems(1).Text = TextBox1.Text
            taglist.Items.Item(i).EnsureVisible()
        Next
        pb1.Visible = False
        ' Marks the list as unsaved, so closing the form prompts to save.
        changed = True
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' The first chosen file must be the newest English file and the second the older translation.
    ''' The second file's language becomes loadedlang and the combo selection.
    ''' </summary>
    Private Sub MergeFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MergeFilesToolStripMenuItem.Click
        On Error GoTo fin
        ofd1.InitialDirectory = Application.StartupPath
        ofd1.Title = "RECENT VERSION"
        If ofd1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        Dim file As String = ofd1.FileName
        Dim oldfile As String = ""
        Me.filetype = [Enum].Parse(GetType(SupportedTypes), IO.Path.GetFileName(file).Split(".")(0).ToLower)
        If IO.Path.GetFileName(file).Split(".").Length < 3 Then
            MsgBox("This is not a valid UO Template Editor localized language file", MsgBoxStyle.Critical, "Invalid File")
            Exit Sub
        End If
        ' The newer file must have "en" as its language part.
        If Not IO.Path.GetFileName(file).Split(".")(1) = "en" Then
            MsgBox("The first file must be the most recent english version", MsgBoxStyle.Critical, "Invalid File")
            Exit Sub
        End If

        taglist.Items.Clear()
        ComboBox1.Text = ""

        ofd1.InitialDirectory = Application.StartupPath
        ofd1.Title = "OLD VERSION"
        If ofd1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        oldfile = ofd1.FileName
        Me.filetype = [Enum].Parse(GetType(SupportedTypes), IO.Path.GetFileName(oldfile).Split(".")(0).ToLower)
        loadedlang.Text = IO.Path.GetFileName(oldfile).Split(".")(1)
        If IO.Path.GetFileName(oldfile).Split(".").Length < 3 Then
            MsgBox("This is not a valid UO Template Editor localized language file", MsgBoxStyle.Critical, "Invalid File")
            Exit Sub
        End If

        MergeFiles(file, oldfile)

        ComboBox1.SelectedIndex = ComboBox2.Items.IndexOf(IO.Path.GetFileName(oldfile).Split(".")(1))
        ComboBox1.Enabled = True
        taglist.Enabled = True
        Exit Sub
fin:
        If Err.Number = 5 Then
            MsgBox("This file actually is not supported by this tool. Check for updates.", MsgBoxStyle.Critical, "File Not Supported")
            Exit Sub
        Else
            MsgBox("An error occurred while opening the file. Restart the program and try again.", MsgBoxStyle.Critical, "Generic Exception")
        End If
    End Sub

    ''' <summary>
    ''' Yes closes only if save succeeds, Cancel keeps the form open, and No closes without saving.
    ''' </summary>
    Private Sub TranslatorTool_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not changed Then Exit Sub
        Select Case MsgBox("Would you like to save before exit?", MsgBoxStyle.YesNoCancel, "Save?")
            Case MsgBoxResult.Yes
                If Not save() Then e.Cancel = True
            Case MsgBoxResult.Cancel
                e.Cancel = True
        End Select
    End Sub

    Private Sub TranslatorTool_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
