Imports System.Reflection
Imports System.Runtime.InteropServices
Imports Imbuing_Cost_Calculator

' 001 reads Settings.XML and Reagents.XML beside its executable and keeps its windows in default
' instances (My.Forms). The executable's folder is process-wide: these tests run in the 005 tests'
' collection, each as if started from a folder of its own, and give the folder back.
<Collection("UOTemplateEditor")>
Public Class ImbuingCostCalculatorTests
    Implements IDisposable
    ''' <summary>
    ''' Reaches both instance and shared members, public or not, so the helpers below can read the
    ''' forms' designer controls and the generated My.MyProject members that are not public.
    ''' </summary>
    Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    ' Mono takes Application.StartupPath from the process's first argument, here the test host's.
    <DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(ByVal argc As Integer, ByVal argv As String()) As Integer
    End Function

    ' A folder whose name has a dot, as a checkout may be.
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "icc." & Guid.NewGuid().ToString("N"))
    ' The program's folder (Settings.XML, Reagents.XML) and the editor's folder (UOTE_Path).
    Private ReadOnly exeDir As String = Path.Combine(dir, "Other", "Tools", "Calc")
    Private ReadOnly editor As String = Path.Combine(dir, "Editor")
    ''' <summary>
    ''' Not ReadOnly: TemplateWithoutAGroupInItsNameIsNotAdded renames the template and points this
    ''' field at the new path, and AddChest reads it at each call.
    ''' </summary>
    Private chest As String = Path.Combine(editor, "Items", "Armor_Chest.uteItem")
    ''' <summary>
    ''' Fetched from the tested program's own assembly, so each default instance read through this
    ''' object (MainFrm, Prices, Settings) is the same one the program's own code uses. The
    ''' late-bound reads such as forms.MainFrm need Option Strict Off.
    ''' </summary>
    Private ReadOnly forms As Object = GetType(MainFrm).Assembly.GetType("Imbuing_Cost_Calculator.My.MyProject").GetProperty("Forms", Flags).GetValue(Nothing)
    ''' <summary>
    ''' Kept in a field so Dispose can stop a timer that is still running when a test ends before
    ''' every expected button was clicked.
    ''' </summary>
    Private presser As Timer
    ''' <summary>
    ''' Field initializers run before the body of Sub New, so this captures the host's real
    ''' arguments before the constructor replaces them.
    ''' </summary>
    Private ReadOnly startArgs As String() = Environment.GetCommandLineArgs()

    Public Sub New()
        Directory.CreateDirectory(exeDir)
        Directory.CreateDirectory(Path.Combine(editor, "Items"))
        ' The executable itself is never written. Only its path matters, so that StartupPath
        ' resolves to exeDir and the program finds the two XML files written below.
        mono_runtime_set_main_args(1, New String() {Path.Combine(exeDir, "ImbuingCostCalculator.exe")})
        Xml(Path.Combine(exeDir, "Settings.XML"), "Settings", "<UO_Template_Editor_Path>" & editor & "</UO_Template_Editor_Path>")
        ' Element names use underscores where the displayed names have spaces. The prices editor
        ' test reads these back as "Magical Residue=10" and so on, in this same order.
        Xml(Path.Combine(exeDir, "Reagents.XML"), "Reagents", "<Magical_Residue>10</Magical_Residue><Citrine>20</Citrine><Ruby>30</Ruby><Chaga_Mushroom>500</Chaga_Mushroom><Boura_Pelt>500</Boura_Pelt><Powder_of_Fortifying>100</Powder_of_Fortifying>")
        ' One skill per line. A later test expects them back sorted, Animal_Lore before Magery.
        File.WriteAllText(Path.Combine(editor, "Skills.ute"), "Magery" & vbLf & "Animal_Lore" & vbLf)
        Xml(Path.Combine(editor, "PropertyWeight.xml"), "PropertyWeight", "<Luck>1</Luck><Fire_Resist>1</Fire_Resist><Skill>1.4</Skill>")
        Xml(Path.Combine(editor, "PropertyItemCap.xml"), "PropertyItemCap", "<Luck>100</Luck><Skill>15</Skill>")
        Xml(Path.Combine(editor, "PropertyResources.xml"), "PropertyResources", "<Luck>Magical Residue|Citrine|Chaga Mushroom</Luck><Fire_Resist>Magical Residue|Ruby|Boura Pelt</Fire_Resist><Skill>Enchanted Essence|Ruby|Boura Pelt</Skill>")
        Xml(Path.Combine(editor, "BaseArmors.xml"), "BaseArmors", "<Platemail>5|3|2|3|2</Platemail>")
        ' As 005's Item Maker saves it: Luck 50 of cap 100, Fire Resist 10 of cap 3 + 15.
        Xml(chest, "Item", "<Description /><Stealable>False</Stealable><Armor_Type>Platemail</Armor_Type><Luck>50|False</Luck><Fire_Resist>10|False</Fire_Resist><Magery>5|True</Magery>")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Stopped first, so no tick clicks or closes a window while the windows are being torn
        ' down.
        If presser IsNot Nothing Then presser.Stop()
        ' Setting a default instance to Nothing disposes the window.
        For Each name In {"MainFrm", "Prices", "Settings"}
            ' Once the instance is cleared, the next test's Start reads a new MainFrm from the
            ' default-instance getter.
            forms.GetType().GetProperty(name, Flags).SetValue(forms, Nothing)
        Next
        ' Gives the host's StartupPath back, so later tests in the shared collection resolve their
        ' own folder.
        mono_runtime_set_main_args(startArgs.Length, startArgs)
        Directory.Delete(dir, True)
    End Sub

    Private Shared Sub Xml(ByVal file As String, ByVal root As String, ByVal body As String)
        ' The body is inserted verbatim without escaping, so any text passed in must already be
        ' well-formed XML.
        IO.File.WriteAllText(file, "<?xml version=""1.0"" encoding=""utf-8""?><" & root & ">" & body & "</" & root & ">")
    End Sub

    Private Shared Function Ctl(Of T)(ByVal owner As Object, ByVal name As String) As T
        ' A WithEvents control in Visual Basic is exposed as a property, which is why GetProperty
        ' finds designer controls. A wrong name makes GetProperty return Nothing, so the call
        ' fails with a NullReferenceException.
        Return CType(owner.GetType().GetProperty(name, Flags).GetValue(owner), T)
    End Function

    ' Raises a control's own event method (OnMouseUp, OnKeyDown ...), as Windows does for the user.
    Private Shared Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        ' The On... methods are protected, so they need the non-public flag. Any exception the
        ' handler throws arrives wrapped in a TargetInvocationException.
        c.GetType().GetMethod(method, Flags).Invoke(c, New Object() {e})
    End Sub

    ' Clicks, in turn, a button of each modal window that opens (message box, file or folder
    ' dialog), as the user would; one that never offers the button is closed after a few seconds.
    Private Sub Press(ByVal ParamArray buttons As String())
        ' Must be called before the action that shows the dialog. ShowDialog blocks this thread,
        ' so the ticks run inside the dialog's own message loop.
        Dim queue As New Queue(Of String)(buttons)
        ' Never reset between windows, so the roughly five-second limit (50 ticks of 100 ms)
        ' counts from the call to Press, not from each dialog.
        Dim ticks As Integer = 0
        presser = New Timer With {.Interval = 100}
        AddHandler presser.Tick, Sub()
                                     ticks += 1
                                     For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                         ' Only the first modal window found is handled on each
                                         ' tick, because of the Return below. The non-modal main
                                         ' window is skipped.
                                         If Not f.Modal Then Continue For
                                         ' Ampersands are removed so that "&Open" matches "Open".
                                         Dim b = f.Controls.OfType(Of Button)().FirstOrDefault(Function(x) x.Text.Replace("&", "") = queue.Peek())
                                         If b IsNot Nothing Then
                                             ' The button text is dequeued before the click, so a
                                             ' dialog opened by that click in a nested loop
                                             ' already sees the next button. Stopping at zero
                                             ' keeps Peek from running on an empty queue.
                                             queue.Dequeue()
                                             If queue.Count = 0 Then presser.Stop()
                                             b.PerformClick()
                                         ElseIf ticks > 50 Then
                                             f.Close()
                                         End If
                                         Return
                                     Next
                                 End Sub
        presser.Start()
    End Sub

    Private Function Start() As MainFrm
        Dim main As MainFrm = forms.MainFrm
        ' Show runs the form's Load handler, and DoEvents lets the messages it queued run before
        ' the test asserts anything.
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    Private Sub AddChest(ByVal main As MainFrm)
        Ctl(Of OpenFileDialog)(main, "OFD").FileName = chest
        ' Queued before the click, because the click opens the file dialog modally and blocks
        ' until "Open" is pressed.
        Press("Open")
        Ctl(Of Button)(main, "Button1").PerformClick()
    End Sub

    ' "name=amount=cost" for each material row, in list order, then the total.
    Private Shared Function Materials(ByVal main As MainFrm) As String
        ' Produces, for example, "Ruby=5=150" for a row. An empty list gives " total 0".
        Dim rows As New List(Of String)
        For Each it As ListViewItem In Ctl(Of ListView)(main, "reagents").Items
            rows.Add(String.Join("=", it.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text)))
        Next
        Return String.Join(";", rows) & " total " & Ctl(Of Label)(main, "totalCost").Text
    End Function

    Private Shared Sub ClickCell(ByVal list As ListView, ByVal row As Integer, ByVal column As Integer)
        Dim b As Rectangle = list.Items(row).Bounds
        ' The point is 5 px into the row, plus the widths of all earlier columns. For column 1,
        ' with column 0 100 px wide and the row at Left 0, x = 105, which falls inside column 1.
        Dim x As Integer = b.Left + 5
        For c As Integer = 0 To column - 1
            x += list.Columns(c).Width
        Next
        Raise(list, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, x, b.Top + 2, 0))
    End Sub

    ''' <summary>
    ''' 4 × 10 = 40, 5 × 20 = 100 and 5 × 30 = 150 at the Reagents.XML prices, for 290 in all.
    ''' </summary>
    Const Chest255 As String = "Magical Residue=4=40;Citrine=5=100;Ruby=5=150"
    ''' <summary>
    ''' Three powders at 100 each add 300, so the total is 290 + 300 = 590.
    ''' </summary>
    Const ChestWithPowders As String = Chest255 & ";Powder of Fortifying=3=300 total 590"

    <Fact>
    Public Sub AddItemListsItsMaterialsAndCost()
        Dim main = Start()
        AddChest(main)
        Dim row As ListViewItem = Ctl(Of ListView)(main, "Items").Items(0)
        Assert.Equal("Chest", row.Text)
        Assert.InRange(CInt(row.SubItems(1).Text), 38, 45)
        ' Luck 50/100 and Fire Resist 10/18 of weight 1; the checked Magery row adds nothing;
        ' 3 powders take 38-45 to 255. Rows follow Reagents.XML's order.
        Assert.Equal(ChestWithPowders, Materials(main))
    End Sub

    <Fact>
    Public Sub DeleteKeyRemovesTheItemAndItsMaterials()
        Dim main = Start()
        AddChest(main)
        Dim items = Ctl(Of ListView)(main, "Items")
        items.Items(0).Selected = True
        ' Going through OnKeyDown runs the list's KeyDown handlers, as a real key press would.
        Raise(items, "OnKeyDown", New KeyEventArgs(Keys.Delete))
        Assert.Empty(items.Items)
        Assert.Equal(" total 0", Materials(main))
    End Sub

    <Fact>
    Public Sub DurabilityEditedInPlaceIsClampedAndRecosted()
        Dim main = Start()
        AddChest(main)
        Dim items = Ctl(Of ListViewEx.ListViewEx)(main, "Items")
        ClickCell(items, 0, 1)
        Dim txt = Ctl(Of TextBox)(main, "txt")
        Assert.True(txt.Visible)
        txt.Text = "300"
        ' True commits the typed text; 300 is then shown as 255, the highest durability.
        items.EndEditing(True)
        Assert.Equal("255", items.Items(0).SubItems(1).Text)
        Assert.Equal(Chest255 & " total 290", Materials(main))
        ClickCell(items, 0, 1)
        txt.Text = "100"
        ' 255 − 100 = 155 points left to raise. Two powders give 2 × 100 = 200, for a total of 290
        ' + 200 = 490.
        items.EndEditing(True)
        ' 155 points to go: 2 powders.
        Assert.Equal(Chest255 & ";Powder of Fortifying=2=200 total 490", Materials(main))
    End Sub

    <Fact>
    Public Sub PowderCheckboxRemovesAndRestoresThePowders()
        Dim main = Start()
        AddChest(main)
        Dim pof = Ctl(Of CheckBox)(main, "chkPOF")
        ' Setting Checked in code raises CheckedChanged, so the list is recalculated without a
        ' click.
        pof.Checked = False
        Assert.Equal(Chest255 & " total 290", Materials(main))
        pof.Checked = True
        Assert.Equal(ChestWithPowders, Materials(main))
    End Sub

    <Fact>
    Public Sub DoubleClickOpensTheTemplateWithTheSystemsProgram()
        ' The desktop's opener is a host program: a script in PATH records what it is given.
        Dim bin As String = Path.Combine(dir, "bin")
        Directory.CreateDirectory(bin)
        ' The script writes its first argument to opened.txt. The path is joined into the script
        ' unquoted, so it relies on the temp folder having no spaces.
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > " & Path.Combine(dir, "opened.txt") & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        ' The script's folder goes first, so it is found before any real opener. The ":" separator
        ' is the Unix form.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Try
            Dim main = Start()
            AddChest(main)
            Dim items = Ctl(Of ListView)(main, "Items")
            Dim b As Rectangle = items.Items(0).Bounds
            Raise(items, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, b.Left + 5, b.Top + 2, 0))
            Dim opened As String = Path.Combine(dir, "opened.txt")
            Dim sw = Stopwatch.StartNew()
            ' Polled for up to 10 s, because the opener runs as a separate process that may not
            ' have finished when the event returns.
            While Not File.Exists(opened) AndAlso sw.ElapsedMilliseconds < 10000
                Threading.Thread.Sleep(100)
            End While
            ' Trim drops the newline that echo appends.
            Assert.Equal(chest, File.ReadAllText(opened).Trim())
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
    End Sub

    <Fact>
    Public Sub ProjectIsSavedClearedLoadedAndClosingAsksToSave()
        Dim main = Start()
        AddChest(main)
        Dim durability As String = Ctl(Of ListView)(main, "Items").Items(0).SubItems(1).Text
        Dim project As String = Path.Combine(dir, "p.ICCp")
        Ctl(Of SaveFileDialog)(main, "SFD1").FileName = project
        ' "Save" answers the save dialog, and "OK" answers the message box that follows it.
        Press("Save", "OK")
        Ctl(Of ToolStripMenuItem)(main, "SaveProjectToolStripMenuItem").PerformClick()
        ' Only the file name is kept: it is found again under the editor's Items folder.
        Assert.Equal("Armor_Chest.uteItem|", BaseTools.XMLOP.ReadElement(project, "FILES"))
        ' Each entry ends in "|", in the same order as FILES.
        Assert.Equal(durability & "|", BaseTools.XMLOP.ReadElement(project, "DURABILITIES"))
        Assert.Equal("True", BaseTools.XMLOP.ReadElement(project, "AUTOPOF"))

        Ctl(Of ToolStripMenuItem)(main, "NewProjectToolStripMenuItem").PerformClick()
        Assert.Empty(Ctl(Of ListView)(main, "Items").Items)
        Assert.Equal(" total 0", Materials(main))

        Ctl(Of OpenFileDialog)(main, "OFD1").FileName = project
        Press("Open")
        Ctl(Of ToolStripMenuItem)(main, "LoadProjectToolStripMenuItem").PerformClick()
        Assert.Equal(durability, Ctl(Of ListView)(main, "Items").Items(0).SubItems(1).Text)
        Assert.Equal(ChestWithPowders, Materials(main))
        ' A template gone from the Items folder takes its own durability with it.
        BaseTools.XMLOP.EditElement(project, "FILES", "Armor_Gone.uteItem|Armor_Chest.uteItem|")
        BaseTools.XMLOP.EditElement(project, "DURABILITIES", "200|" & durability & "|")
        ' OFD1 still holds the project path from the first load. The missing template and its 200
        ' are dropped together, so the chest keeps its own saved durability.
        Press("Open")
        Ctl(Of ToolStripMenuItem)(main, "LoadProjectToolStripMenuItem").PerformClick()
        Assert.Equal(durability, Ctl(Of ListView)(main, "Items").Items(0).SubItems(1).Text)

        AddChest(main)
        ' The newly added chest leaves unsaved changes. Cancel answers the prompt to save, so the
        ' window stays open.
        Press("Cancel")
        main.Close()
        Assert.True(main.Visible)
    End Sub

    <Fact>
    Public Sub PricesEditorEditsAPriceInPlaceAndSavesTheFile()
        Dim main = Start()
        Ctl(Of ToolStripMenuItem)(main, "PricesEditorToolStripMenuItem").PerformClick()
        Dim editorWindow As Prices = forms.Prices
        Dim list = Ctl(Of ListViewEx.ListViewEx)(editorWindow, "PriceLIst")
        Assert.Equal("Magical Residue=10;Citrine=20;Ruby=30;Chaga Mushroom=500;Boura Pelt=500;Powder of Fortifying=100",
                     String.Join(";", list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "=" & i.SubItems(1).Text)))
        ClickCell(list, 2, 1)
        Ctl(Of TextBox)(editorWindow, "txt").Text = "1234.6"
        list.EndEditing(True)
        ' 1234.6 is rounded to 1235 and shown with a group separator. This expectation assumes a
        ' culture whose separator is a comma.
        Assert.Equal("1,235", list.Items(2).SubItems(1).Text)
        Press("OK")
        Ctl(Of ToolStripMenuItem)(editorWindow, "SaveSettingsToolStripMenuItem").PerformClick()
        Dim reagents As String = Path.Combine(exeDir, "Reagents.XML")
        Assert.Equal(1235, CSng(BaseTools.XMLOP.ReadElement(reagents, "Ruby")))
        ' The untouched price is written back unchanged.
        Assert.Equal("10", BaseTools.XMLOP.ReadElement(reagents, "Magical_Residue"))
    End Sub

    <Fact>
    Public Sub ChangeSettingsPicksTheEditorFolderAndSavesIt()
        Dim main = Start()
        Ctl(Of ToolStripMenuItem)(main, "ChangeSettingsToolStripMenuItem").PerformClick()
        Dim settingsWindow As Imbuing_Cost_Calculator.Settings = forms.Settings
        Dim sets = Ctl(Of ListViewEx.ListViewEx)(settingsWindow, "Sets")
        Assert.Equal(editor, sets.Items(0).SubItems(1).Text)
        ' The folder browser opens two levels above the program's folder.
        Press("OK")
        ClickCell(sets, 0, 1)
        Assert.Equal(Path.Combine(dir, "Other"), sets.Items(0).SubItems(1).Text)
        Press("OK")
        Ctl(Of ToolStripMenuItem)(settingsWindow, "SaveSettingsToolStripMenuItem").PerformClick()
        Assert.Equal(Path.Combine(dir, "Other"), BaseTools.XMLOP.ReadElement(Path.Combine(exeDir, "Settings.XML"), "UO_Template_Editor_Path"))
    End Sub

    <Fact>
    Public Sub WithoutSettingsTheRegistryOrElseTheSettingsWindowGivesTheEditorFolder()
        File.Delete(Path.Combine(exeDir, "Settings.XML"))
        ' Answers the message box shown when Settings.XML is missing.
        Press("OK")
        Dim main = Start()
        Assert.True(CType(forms.Settings, Imbuing_Cost_Calculator.Settings).Visible)
        Assert.Null(main.SkillsList)
        ' Clearing both default instances lets the second Start build new windows from the
        ' rewritten settings.
        forms.MainFrm = Nothing
        forms.Settings = Nothing

        ' A Settings.XML with no path, and the editor's file association as its installer writes
        ' it, here with a Unix path: the file is rebuilt with the folder.
        Xml(Path.Combine(exeDir, "Settings.XML"), "Settings", "<UO_Template_Editor_Path />")
        Dim key = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey("uteChar\DefaultIcon")
        key.SetValue("", Path.Combine(editor, "UOTemplateEditor.exe"))
        Try
            main = Start()
            Assert.Equal({"Animal_Lore", "Magery"}, main.SkillsList.ToArray())
            ' The folder is that of the registered executable, stored with a trailing separator.
            Assert.Equal(editor & "/", BaseTools.XMLOP.ReadElement(Path.Combine(exeDir, "Settings.XML"), "UO_Template_Editor_Path"))
        Finally
            ' Removed even on failure, so no later test finds the association.
            Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree("uteChar")
        End Try
    End Sub

    <Fact>
    Public Sub TemplateWithoutAGroupInItsNameIsNotAdded()
        Dim main = Start()
        File.Move(chest, Path.Combine(editor, "Items", "Chest.uteItem"))
        chest = Path.Combine(editor, "Items", "Chest.uteItem")
        ' A name with no group before an underscore makes the add throw, and the list stays empty.
        Assert.Throws(Of IndexOutOfRangeException)(Sub() AddChest(main))
        Assert.Empty(Ctl(Of ListView)(main, "Items").Items)
    End Sub
End Class
