Imports System.Reflection
Imports WindowsApplication1

' TranslatorTool (004) driven through its menus and forms on files written here, with the
' translation stand-in (stubs/TranslateService) on 127.0.0.1 in place of the web service.
Public Class TranslatorToolTests
    Implements IDisposable

    Private Shared ReadOnly Service As Net.HttpListener = StartService()
    ''' <summary>
    ''' Each test has its own random temp folder, deleted in Dispose together with everything
    ''' written to it.
    ''' </summary>
    Private ReadOnly dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    ''' <summary>
    ''' The program's My.MyProject.Forms, read by reflection. t is its default TranslatorTool, and
    ''' setting it to Nothing in Dispose gives the next test a new window.
    ''' </summary>
    Private ReadOnly forms As Object = GetType(TranslatorTool).Assembly.GetType("WindowsApplication1.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
    Private ReadOnly t As TranslatorTool = forms.TranslatorTool
    ''' <summary>
    ''' Controls(name) looks up a direct child of the form by name.
    ''' </summary>
    Private ReadOnly list As ListView = t.Controls("taglist")
    Private ReadOnly lang As ComboBox = t.Controls("ComboBox1")

    Private Shared Function StartService() As Net.HttpListener
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Dim port As Integer = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        Dim settings As Object = GetType(TranslatorTool).Assembly.GetType("WindowsApplication1.My.MySettings").GetProperty("Default").GetValue(Nothing)
        settings("TranslateService") = "http://127.0.0.1:" & port & "/"
        Return TranslateService.Server.Start(port)
    End Function

    Public Sub New()
        t.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Edit windows left open are disposed first, then the tool window itself.
        For Each ed In Application.OpenForms.OfType(Of Editbox).ToList()
            ed.Dispose()
        Next
        forms.TranslatorTool = Nothing
        Directory.Delete(dir, True)
    End Sub

    ' Runs act while answering the boxes it shows, in turn: a file dialog gets the path typed in,
    ' the folder dialog gets the folder, a message box gets the button named; any further box is
    ' closed. Returns the boxes' captions.
    Private Function Answer(ByVal act As Action, ByVal ParamArray answers() As String) As String
        ' The timer ticks on this thread every 100 ms. Its ticks still run inside the modal loop
        ' that act enters when it shows a box. Each answer is used once, in order.
        Dim seen As String = "", n As Integer = 0
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick,
            Sub()
                ' Only modal forms of this thread are answered, the newest first.
                Dim box = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso Not f.InvokeRequired)
                If box Is Nothing Then Return
                seen &= box.Text & ";"
                ' Boxes beyond the given answers are closed, so act can return.
                If n >= answers.Length Then box.Close() : Return
                Dim ans As String = answers(n)
                n += 1
                Dim controls = box.Controls.Cast(Of Control)()
                ' For a message box the answer is a button's text. Otherwise it is a path for the
                ' file or folder dialog, confirmed with Open or OK.
                Dim button = controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = ans)
                If button Is Nothing Then
                    If box.Text = "Browse For Folder" Then
                        ' The folder is set directly on the tool's Fbd1 dialog, which is the
                        ' dialog being shown.
                        CType(GetType(TranslatorTool).GetProperty("Fbd1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(t), FolderBrowserDialog).SelectedPath = ans
                    Else
                        controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = ans
                    End If
                    button = controls.OfType(Of Button).First(Function(b) b.Text = "Open" OrElse b.Text = "OK")
                End If
                button.PerformClick()
            End Sub
        tm.Start()
        Try
            act()
        Finally
            ' Disposed in Finally so no tick answers boxes belonging to a later step.
            tm.Dispose()
        End Try
        Return seen
    End Function

    Private Sub Menu(ByVal name As String)
        ' Looks for the named item in every top menu's drop-down list, since DropDownItems(name)
        ' is Nothing where it is absent, and clicks the first one found.
        t.MainMenuStrip.Items.Cast(Of ToolStripMenuItem).Select(Function(m) m.DropDownItems(name)).First(Function(i) i IsNot Nothing).PerformClick()
    End Sub

    Private Function Rows() As String
        ' Each row becomes "tag=text", with "(red)" added for red rows, so the whole list compares
        ' as one string.
        Return String.Join(" ", list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & "=" & i.SubItems(1).Text & If(i.ForeColor = Color.Red, "(red)", "")))
    End Function

    ' Ends with a line break, as the shipped files do.
    Private Function Write(ByVal name As String, ByVal xml As XElement) As String
        xml.Save(Path.Combine(dir, name))
        File.AppendAllText(Path.Combine(dir, name), vbLf)
        Return Path.Combine(dir, name)
    End Function

    Private Function Edit(ByVal row As Integer) As Editbox
        ' Focuses the row, then calls the ListView's protected OnDoubleClick as a double click
        ' would, and returns the newest Editbox.
        list.FocusedItem = list.Items(row)
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {EventArgs.Empty})
        Return Application.OpenForms.OfType(Of Editbox).Last()
    End Function

    <Fact>
    Public Sub Open_lists_the_tags_with_a_comment_as_the_red_warning_row()
        Dim it = Write("language.it.xml", <Language><Version>1.0</Version><Hello>Ciao</Hello><!-- x --><Bye>Addio</Bye></Language>)
        Assert.Equal("Open;", Answer(Sub() Menu("OpenToolStripMenuItem"), it))
        Assert.Equal("Version=1.0 Hello=Ciao WARNING=!!!EDIT THE PART BELOW AT YOUR OWN RISK!!!(red) Bye=Addio", Rows())
        ' The code "it" in the file name chooses Italian in the language box.
        Assert.Equal("Italian", lang.Text)
        Dim other = Write("skills.it.xml", <Skills><A>b</A></Skills>)
        ' A skills file is refused as not supported, and its OK is answered.
        Assert.Equal("Open;File Not Supported;", Answer(Sub() Menu("OpenToolStripMenuItem"), other, "OK"))
        ' The dots are counted in the file's name, not in its folder's (this one has a dot).
        Assert.Equal("Open;Invalid File;", Answer(Sub() Menu("OpenToolStripMenuItem"), Write("language.xml", <Language><A>b</A></Language>), "OK"))
    End Sub

    <Fact>
    Public Sub Merge_keeps_the_old_translation_and_inserts_the_new_tags_in_red()
        Dim en = Write("language.en.xml", <Language><Version>2.0</Version><Hello>Hello</Hello><Added>New</Added><Bye>Goodbye</Bye></Language>)
        Dim it = Write("language.it.xml", <Language><Version>1.0</Version><Hello>Ciao</Hello><Bye>Addio</Bye></Language>)
        ' An Italian file as the recent version is refused. So is a name without a language code
        ' as the old version.
        Assert.Equal("RECENT VERSION;Invalid File;", Answer(Sub() Menu("MergeFilesToolStripMenuItem"), it, "OK"))
        Assert.Equal("RECENT VERSION;OLD VERSION;Invalid File;", Answer(Sub() Menu("MergeFilesToolStripMenuItem"), en, Write("language.xml", <Language/>), "OK"))
        Assert.Equal("RECENT VERSION;OLD VERSION;", Answer(Sub() Menu("MergeFilesToolStripMenuItem"), en, it))
        ' Version, Hello and Bye keep the old translation. Added is inserted in red at its English
        ' position with its English text.
        Assert.Equal("Version=1.0 Hello=Ciao Added=New(red) Bye=Addio", Rows())
        Assert.Equal("Italian", lang.Text)
    End Sub

    <Fact>
    Public Sub Double_click_edits_the_row_OK_writes_it_back_Cancel_leaves_it()
        Answer(Sub() Menu("OpenToolStripMenuItem"), Write("language.it.xml", <Language><Hello>Ciao</Hello><Bye>Addio</Bye></Language>))
        Dim ed = Edit(0)
        Assert.Equal("Ciao", ed.Controls("TextBox1").Text)
        ed.Controls("TextBox1").Text = "Salve"
        ' Button2 is OK and writes "Salve" back into row 0.
        CType(ed.Controls("Button2"), Button).PerformClick()
        ed = Edit(1)
        ed.Controls("TextBox1").Text = "Arrivederci"
        ' Button1 is Cancel. It asks "Cancel?", and "Yes" leaves "Addio" as it was.
        Assert.Equal("Cancel?;", Answer(Sub() CType(ed.Controls("Button1"), Button).PerformClick(), "Yes"))
        Assert.Equal("Hello=Salve Bye=Addio", Rows())
        Assert.True(t.changed)
    End Sub

    <Fact>
    Public Sub Language_combo_chooses_the_target_code()
        lang.SelectedItem = "French"
        ' The target code box follows the chosen language.
        Assert.Equal("fr", t.Controls("ComboBox2").Text)
    End Sub

    <Fact>
    Public Sub Save_writes_the_type_and_code_file_in_the_chosen_folder()
        ' Saving before any file is open reports a missing language.
        Assert.Equal("Missing Language;", Answer(Sub() Menu("SaveToolStripMenuItem"), "OK"))
        Answer(Sub() Menu("OpenToolStripMenuItem"), Write("bushidodesc.it.xml", <Descriptions><Honor>Onore</Honor></Descriptions>))
        lang.SelectedItem = "French"
        ' Saved in the chosen folder under the file's type and the target code:
        ' bushidodesc.fr.xml.
        Assert.Equal("Browse For Folder;", Answer(Sub() Menu("SaveToolStripMenuItem"), dir))
        Assert.Equal("Onore", XElement.Load(Path.Combine(dir, "bushidodesc.fr.xml")).<Honor>.Value)
        t.changed = True
        ' Closing with changes asks "Save?", and "Cancel" keeps the window open.
        Assert.Equal("Save?;", Answer(Sub() t.Close(), "Cancel"))
        Assert.True(t.Visible)
    End Sub

    <Fact>
    Public Sub Translate_fills_the_rows_through_the_service_keeping_Version_and_crediting_Google()
        ' Ten rows: more requests than the two connections one server is allowed at a time.
        Dim more = Enumerable.Range(1, 7).Select(Function(n) New XElement("Row" & n, "Text " & n))
        Answer(Sub() Menu("OpenToolStripMenuItem"), Write("language.en.xml", <Language><Version>1.0</Version><Credits>Me</Credits><Hello>Don't "stop"</Hello><%= more %></Language>))
        Assert.Equal("Wrong Language;", Answer(Sub() Menu("TranslateWithGoogleToolStripMenuItem"), "OK"))
        lang.SelectedItem = "Italian"
        Menu("TranslateWithGoogleToolStripMenuItem")
        Assert.Equal("Version=1.0 Credits=By Google Hello=[it] Don't ""stop""" & String.Concat(more.Select(Function(r) " " & r.Name.LocalName & "=[it] " & r.Value)), Rows())
        Dim ed = Edit(0)
        ' Button3 translates the edit box's current text, so three clicks on the Version row stack
        ' three prefixes onto "1.0".
        For i As Integer = 1 To 3
            CType(ed.Controls("Button3"), Button).PerformClick()
        Next
        Assert.Equal("[it] [it] [it] 1.0", ed.Controls("TextBox1").Text)
        ' A request that fails leaves the window usable.
        Dim settings As Object = GetType(TranslatorTool).Assembly.GetType("WindowsApplication1.My.MySettings").GetProperty("Default").GetValue(Nothing)
        Dim address As String = settings("TranslateService")
        ' An address where the request fails. The WebException reaches PerformClick, and the real
        ' address is restored in Finally for the other tests.
        settings("TranslateService") = "http://127.0.0.1:1/"
        Try
            Assert.ThrowsAny(Of Net.WebException)(Sub() CType(ed.Controls("Button3"), Button).PerformClick())
        Finally
            settings("TranslateService") = address
        End Try
        Assert.True(ed.Enabled)
    End Sub
End Class
