Imports System.Collections.ObjectModel
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.ApplicationServices
Imports UO_Template_Editor

' 005's tool windows, menus and command line (Cleaner, Passwords, Info, Collector's Library,
' Advanced search, third-party tools, languages, splash), driven from the program's start on files
' the tests write (named "h13 ...", removed afterwards).
<Collection("UOTemplateEditor")>
Public Class ToolWindowsTests
    Implements IDisposable

    ''' <summary>
    ''' Mono's runtime function, found in the running process through "__Internal", sets the
    ''' arguments the runtime reports as the program's command line.
    ''' </summary>
    <DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(ByVal argc As Integer, ByVal argv As String()) As Integer
    End Function

    ''' <summary>
    ''' Answers the modal boxes shown during a test. Tests queue a button with Answer and check the
    ''' boxes met through Seen. Dispose stops it.
    ''' </summary>
    Private ReadOnly modal As New ModalAnswers
    ''' <summary>
    ''' The fake desktop opener in OpenedBy writes its argument here. The name contains "h13" like
    ''' the other test files.
    ''' </summary>
    Private ReadOnly opened As String = Path.Combine(Path.GetTempPath(), "h13 opened.txt")

    ''' <summary>
    ''' xUnit builds a new instance for each test, so before every test the command line is set to
    ''' the assembly path alone, with no options.
    ''' </summary>
    Public Sub New()
        mono_runtime_set_main_args(1, New String() {GetType(MainFrm).Assembly.Location})
    End Sub

    ''' <summary>
    ''' Runs after each test. It stops answering boxes, clears the arguments and deletes every file
    ''' with "h13" in its name from the data folders and the startup folder itself ("."). It then
    ''' deletes the library file, the test language file and the opener's output. File.Delete does
    ''' nothing for a file that isn't there.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        modal.Stop()
        CommandLine()
        For Each folder In {"Characters", "Items", "PlayerPets", "ExternalTools", "Pets", "Bestiary", "."}
            If Directory.Exists(Dir(folder)) Then
                For Each f In Directory.GetFiles(Dir(folder), "*h13*")
                    File.Delete(f)
                Next
            End If
        Next
        For Each f In {Dir("CollectorLibrary.xml"), Dir("language.zz.xml"), opened}
            File.Delete(f)
        Next
    End Sub

    ''' <summary>
    ''' Joins a name to the startup folder. It is used for files as well as folders.
    ''' </summary>
    Private Shared Function Dir(ByVal folder As String) As String
        Return Path.Combine(Application.StartupPath, folder)
    End Function

    ''' <summary>
    ''' Returns the program's application object from My.MyProject, found by type name. It holds the
    ''' command line and the next-instance handler.
    ''' </summary>
    Private Shared Function App() As Object
        Return Member(GetType(MainFrm).Assembly.GetType("UO_Template_Editor.My.MyProject"), "Application")
    End Function

    ''' <summary>
    ''' Returns the default form instance with this name, the one the program's own code refers to.
    ''' </summary>
    Private Shared Function DefaultForm(ByVal name As String) As Object
        Return Member(Member(GetType(MainFrm).Assembly.GetType("UO_Template_Editor.My.MyProject"), "Forms"), name)
    End Function

    ''' <summary>
    ''' DoEvents first lets the form a click has just shown finish opening. Last takes the newest
    ''' open form of that type.
    ''' </summary>
    Private Shared Function Open(Of T As Form)() As T
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ' The arguments the program is started with.
    Private Shared Sub CommandLine(ByVal ParamArray args As String())
        ' Writes the private InternalCommandLine property of the application object, which is what
        ' the program reads as its arguments. With no arguments it clears them, as Dispose does.
        Dim a As Object = App()
        a.GetType().GetProperty("InternalCommandLine", Flags).SetValue(a, New ReadOnlyCollection(Of String)(args))
    End Sub

    ' PreLoad as My.MyApplication's Startup runs it: the splash (which PreLoad lets close) shows
    ' the main window.
    Private Shared Function Preloaded(ByVal m As MainFrm) As MainFrm
        ' The splash is always given the default MainFrm, even when m is a new window as in the
        ' language and tool tests.
        DefaultForm("Splash").main = DefaultForm("MainFrm")
        m.PreLoad()
        Return m
    End Function

    ''' <summary>The main window after the program's start, emptied for a new character.</summary>
    Private Shared Function Started() As MainFrm
        Dim main As MainFrm = CType(DefaultForm("MainFrm"), MainFrm)
        ' Only the first test preloads and shows the window. Later tests reuse it, and clear()
        ' empties the character each time.
        If Not main.Visible Then Preloaded(main) : main.Show() : Application.DoEvents()
        main.clear()
        Return main
    End Function

    ' What the desktop's opener (a host program, here a script in PATH) is given by the action.
    Private Function OpenedBy(ByVal action As Action) As String
        ' A shell script named xdg-open is put first on PATH. Whatever the action hands to the
        ' desktop opener is then written into "opened". The opener runs as a separate process, so
        ' the result is polled for up to 10 s. If no file appears, ReadAllText throws and the test
        ' fails.
        Dim bin As String = Path.Combine(Path.GetTempPath(), "h13bin")
        Directory.CreateDirectory(bin)
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > """ & opened & """" & vbLf)
        ' The script must be executable before the action runs. WaitForExit makes sure chmod has
        ' finished.
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        ' A result from an earlier call is removed, so the poll only sees this action's output.
        File.Delete(opened)
        Dim oldPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
        Try
            action()
            Dim sw = Stopwatch.StartNew()
            While Not File.Exists(opened) AndAlso sw.ElapsedMilliseconds < 10000
                Threading.Thread.Sleep(100)
            End While
            Return File.ReadAllText(opened).Trim()
        Finally
            ' PATH is restored even if the action throws, so later tests reach the system's own
            ' opener.
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
    End Function

    ''' <summary>
    ''' Creates the folder when needed and writes a one-line XML document with the given root and
    ''' body.
    ''' </summary>
    Private Shared Sub Xml(ByVal file As String, ByVal root As String, ByVal body As String)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, "<?xml version=""1.0"" encoding=""utf-8""?><" & root & ">" & body & "</" & root & ">")
    End Sub

    ''' <summary>
    ''' Takes a ListViewItem's text and any other entry's ToString, so ListBox, ComboBox and
    ''' ListView contents compare the same way.
    ''' </summary>
    Private Shared Function Names(ByVal items As IEnumerable) As List(Of String)
        Return items.Cast(Of Object)().Select(Function(x) If(TypeOf x Is ListViewItem, CType(x, ListViewItem).Text, x.ToString())).ToList()
    End Function

    <Fact>
    Public Sub CleanerListsByKindAndDeletesTheChosenCharacterWithAvatarAndStablePets()
        Dim main As MainFrm = Started()
        Xml(Path.Combine(Dir("Items"), "Head_h13 Cap.uteItem"), "Item", "<Description>x</Description>")
        Xml(Path.Combine(Dir("Items"), "Head_h13 Aegis.uteItem"), "Item", "<Description>x</Description>")
        Xml(Path.Combine(Dir("Pets"), "h13 Wolf.utePet"), "Pet", "")
        Xml(Path.Combine(Dir("Pets"), "h13 Sea_Horse.utePet"), "Pet", "")
        Xml(Path.Combine(Dir("Bestiary"), "h13 Imp.uteBeast"), "Beast", "")
        ' Bob names an avatar and a stable pet. Deleting him must remove both, while Al has
        ' neither.
        Xml(Path.Combine(Dir("Characters"), "h13 Bob.uteChar"), "Character", "<Avatar>h13 Bob.png</Avatar><Slot1>PlayerPet_h13 Rex.xml</Slot1>")
        Xml(Path.Combine(Dir("Characters"), "h13 Al.uteChar"), "Character", "")
        File.WriteAllText(Path.Combine(Dir("Characters"), "h13 Bob.png"), "")
        Xml(Path.Combine(Dir("PlayerPets"), "PlayerPet_h13 Rex.xml"), "Pet", "")
        Click(main, "CleanerToolStripMenuItem")
        Dim cl As Cleaner = DefaultForm("Cleaner")
        Dim list As ListBox = Member(cl, "FileList")
        ' Each list shows the file names alone, sorted.
        CType(Member(cl, "LangLayersList"), ComboBox).SelectedIndex = 0
        ' Only "h13" names are compared, since the folders can hold other files. Layer 0 lists the
        ' Head_ items with prefix and extension left out.
        Assert.Equal({"h13 Aegis", "h13 Cap"}, Names(list.Items).Where(Function(n) n.Contains("h13")))
        CType(Member(cl, "LangCleanerType"), ComboBox).SelectedIndex = 1
        ' Kind 1 lists the Pets and the Bestiary together, so Imp appears among the pets.
        Assert.Equal({"h13 Imp", "h13 Sea_Horse", "h13 Wolf"}, Names(list.Items).Where(Function(n) n.Contains("h13")))
        CType(Member(cl, "LangCleanerType"), ComboBox).SelectedIndex = 2
        Assert.Equal({"h13 Al", "h13 Bob"}, Names(list.Items).Where(Function(n) n.Contains("h13")))
        ' Nothing chosen: nothing is asked or deleted.
        list.SelectedIndex = -1
        Click(cl, "Delete")
        Assert.True(File.Exists(Path.Combine(Dir("Characters"), "h13 Bob.uteChar")))
        list.SelectedIndex = list.Items.IndexOf("h13 Bob")
        ' The queued "Yes" answers the "Delete" box. The assertion below checks that exactly one
        ' box was met.
        modal.Answer("Yes")
        Click(cl, "Delete")
        Assert.Equal({"Delete"}, modal.Seen)
        Assert.Equal({"h13 Al"}, Names(list.Items).Where(Function(n) n.Contains("h13")))
        Assert.False(File.Exists(Path.Combine(Dir("Characters"), "h13 Bob.uteChar")))
        Assert.False(File.Exists(Path.Combine(Dir("Characters"), "h13 Bob.png")))
        Assert.False(File.Exists(Path.Combine(Dir("PlayerPets"), "PlayerPet_h13 Rex.xml")))
        cl.Close()
    End Sub

    <Fact>
    Public Sub PasswordsGeneratesRatesShowsAndOpensTheAccountLink()
        Dim main As MainFrm = Started()
        Click(main, "PasswordsGeneratorToolStripMenuItem")
        Dim pw As Passwords = Open(Of Passwords)()
        Dim length As MaskedTextBox = Member(pw, "CharNum")
        Dim text As TextBox = Member(pw, "txtPassword")
        ' An empty length is taken as the least, 4.
        length.Text = ""
        Assert.Equal(4, CInt(Val(length.Text)))
        ' 12 characters with lower case, upper case and digits are rated excellent, shown by the
        ' bold label.
        length.Text = "12"
        Click(pw, "btnGenerate")
        Assert.Equal(12, text.Text.Length)
        Assert.True(text.Text.Any(AddressOf Char.IsLower) And text.Text.Any(AddressOf Char.IsUpper) And text.Text.Any(AddressOf Char.IsDigit))
        Assert.True(CType(Member(pw, "excellentlbl"), Label).Font.Bold)
        ' At the least length too, no fix overwrites the only character of another class.
        length.Text = "4"
        ' The characters are random, so the rule is checked 300 times. A failing password becomes
        ' the assertion's message.
        For i As Integer = 1 To 300
            Click(pw, "btnGenerate")
            Assert.True(text.Text.Any(AddressOf Char.IsLower) And text.Text.Any(AddressOf Char.IsUpper) And text.Text.Any(AddressOf Char.IsDigit), text.Text)
        Next
        ' Rating follows any change of the text, not only generating: "abc" is rated bad.
        text.Text = "abc"
        Assert.True(CType(Member(pw, "badlbl"), Label).Font.Bold)
        ' Checked shows the text with no mask character. Unchecked goes back to the system's
        ' password mask.
        CType(Member(pw, "chkPassword"), CheckBox).Checked = True
        Assert.Equal(ChrW(0), text.PasswordChar)
        CType(Member(pw, "chkPassword"), CheckBox).Checked = False
        Assert.True(text.UseSystemPasswordChar)
        Dim link As String = CType(Member(pw, "lblHome"), Label).Text
        ' The opener receives exactly the text of the account label.
        Assert.Equal(link, OpenedBy(Sub() Click(pw, "lblHome")))
        pw.Close()
    End Sub

    <Fact>
    Public Sub InfoShowsVersionCreditsAndTheDonateLink()
        Dim main As MainFrm = Started()
        Click(main, "InfoToolStripMenuItem")
        Dim inf As Info = DefaultForm("Info")
        Assert.True(inf.Visible)
        ' The core version label follows main.version, and the credits name the current language.
        Assert.Equal("Core Version " & main.version, CType(Member(inf, "CoreVersion"), Label).Text)
        Assert.Equal("English", CType(Member(inf, "LangCredits"), Label).Text)
        ' The donate link first asks in a "Donate" box. "Yes" lets it open the link.
        modal.Answer("Yes")
        Assert.Contains("paypal.com", OpenedBy(Sub() Raise(inf, "DonateLbl_LinkClicked", Nothing, New LinkLabelLinkClickedEventArgs(Nothing))))
        Assert.Equal({"Donate"}, modal.Seen)
        Click(inf, "ExitBt")
        Assert.False(inf.Visible)
    End Sub

    <Fact>
    Public Sub CollectorsLibraryKeepsCategoriesAndLinkedItemsWithMyCollectionInItsFile()
        Dim main As MainFrm = Started()
        Xml(Path.Combine(Dir("Items"), "Head_h13 Cap.uteItem"), "Item", "<Description>A red cap</Description><Stealable>True</Stealable>")
        Click(main, "CollectorsLibraryToolStripMenuItem")
        Dim lib1 As collectorlibrary = DefaultForm("collectorlibrary")
        ' DoEvents lets the library finish filling its tree before it is read.
        Application.DoEvents()
        Dim tree As TreeView = Member(lib1, "Library")
        Assert.Equal("Collections", tree.Nodes(0).Text)
        tree.SelectedNode = tree.Nodes(0)
        Click(lib1, "NewCategoryToolStripMenuItem")
        Dim category As TreeNode = tree.SelectedNode
        ' Raised as a finished rename would raise it, naming the new category.
        Raise(lib1, "Library_AfterLabelEdit", tree, New NodeLabelEditEventArgs(category, "h13 Hats"))
        ' Linking disables the library while the picker is open. OK in the picker enables it
        ' again.
        Click(lib1, "LinkAnItemToolStripMenuItem")
        Assert.False(lib1.Enabled)
        Dim pick As selectItem = Open(Of selectItem)()
        CType(Member(pick, "LangLayersList"), ComboBox).SelectedIndex = 0
        Assert.Contains("h13 Cap", Names(CType(Member(pick, "itemlist"), ComboBox).Items))
        CType(Member(pick, "itemlist"), ComboBox).Text = "h13 Cap"
        Click(pick, "btnOK")
        Assert.True(lib1.Enabled)
        Dim item As TreeNode = tree.SelectedNode
        ' The item node's Name is the file name without its extension, with spaces made
        ' underscores: "Head_h13 Cap" becomes "Head_h13_Cap".
        Assert.Equal({"h13 Hats", "h13 Cap", "Head_h13_Cap"}, {item.Parent.Text, item.Text, item.Name})
        Assert.Equal("Description: A red cap", CType(Member(lib1, "lbldescription"), Label).Text)
        ' main.yes is the program's own word for yes.
        Assert.Equal("Stealable: " & main.yes, CType(Member(lib1, "lblstealableinfo"), Label).Text)
        ' Marks the linked item as owned. This shows as the "Owned" state image once the library
        ' is reopened.
        Click(lib1, "PutInMyCollectionToolStripMenuItem")
        ' A right click on the category opens the category's menu, whichever node is selected.
        Cursor.Position = tree.PointToScreen(item.Parent.Bounds.Location + New Size(2, 2))
        Raise(lib1, "TreeMenu_Opening", Nothing, New System.ComponentModel.CancelEventArgs())
        Assert.True(CType(Member(lib1, "NewItemToolStripMenuItem"), ToolStripMenuItem).Enabled)
        lib1.Close()

        ' Opened again, the tree comes from the file; my collection can be shown alone or hidden.
        Click(main, "CollectorsLibraryToolStripMenuItem")
        Dim lib2 As collectorlibrary = DefaultForm("collectorlibrary")
        Application.DoEvents()
        tree = Member(lib2, "Library")
        item = tree.Nodes.Find("Head_h13_Cap", True).Single()
        ' The owned mark was kept in the file along with the category and the link.
        Assert.Equal("Owned", item.StateImageKey)
        ' Three clicks go through the item's visibility: found, gone, then found again. It is
        ' looked up afresh each time rather than reusing the old node.
        Raise(lib2, "ShowMyCollectionToolStripMenuItem_Click")
        Assert.NotEmpty(tree.Nodes.Find("Head_h13_Cap", True))
        Raise(lib2, "ShowMyCollectionToolStripMenuItem_Click")
        Assert.Empty(tree.Nodes.Find("Head_h13_Cap", True))
        Raise(lib2, "ShowMyCollectionToolStripMenuItem_Click")
        item = tree.Nodes.Find("Head_h13_Cap", True).Single()
        ' Reset clears the owned mark from the node.
        Click(lib2, "ResetMyCollectionToolStripMenuItem")
        Assert.Equal("", item.StateImageKey)
        tree.SelectedNode = item
        ' Removing the item rewrites the file at once: its node name is gone, but the category
        ' stays.
        Click(lib2, "RemoveItemToolStripMenuItem")
        Assert.DoesNotContain("Head_h13_Cap", File.ReadAllText(Dir("CollectorLibrary.xml")))
        Assert.Contains("h13 Hats", File.ReadAllText(Dir("CollectorLibrary.xml")))
        lib2.Close()
    End Sub

    <Fact>
    Public Sub AdvancedSearchFindsTheSlotsItemsByPropertiesAndResistsAndEquipsTheChosenOne()
        Dim main As MainFrm = Started()
        ' Of the four hats, only Cap has both Luck of at least 50 and Fire of at least 10 without
        ' Elf_Only. Hat fails on luck 40, Hood on fire 5, and Elf Cap on Elf_Only.
        Xml(Path.Combine(Dir("Items"), "Head_h13 Cap.uteItem"), "Item", "<Luck>100|False</Luck><Fire_Resist>12|False</Fire_Resist>")
        Xml(Path.Combine(Dir("Items"), "Head_h13 Hat.uteItem"), "Item", "<Luck>40|False</Luck><Fire_Resist>12|False</Fire_Resist>")
        Xml(Path.Combine(Dir("Items"), "Head_h13 Hood.uteItem"), "Item", "<Luck>100|False</Luck><Fire_Resist>5|False</Fire_Resist>")
        Xml(Path.Combine(Dir("Items"), "Head_h13 Elf Cap.uteItem"), "Item", "<Luck>100|False</Luck><Fire_Resist>12|False</Fire_Resist><Elf_Only>|False</Elf_Only>")
        ' Choosing the head slot first makes the search cover that slot's items.
        Click(main, "HeadItem")
        Click(main, "AdvancedSearch")
        Dim asm As AutoSuitMaker = DefaultForm("AutoSuitMaker")
        Assert.True(asm.Visible)
        ' A property that takes a value opens its minimum; one that takes none, or none, closes it.
        Member(asm, "Mod1").Text = "Luck"
        Assert.True(Member(asm, "ModVal1").Enabled)
        Member(asm, "Mod2").Text = "Night Sight"
        Assert.False(Member(asm, "ModVal2").Enabled)
        ' X2 clears the second property so only Luck and the fire minimum remain.
        Click(asm, "X2")
        Member(asm, "ModVal1").Text = "50"
        Member(asm, "FiR").Text = "10"
        Click(asm, "Search")
        ' The results are the form's only ListView. Column 1 shows the first property's value, 100
        ' luck for Cap.
        Dim results As ListView = asm.Controls.OfType(Of ListView)().Single()
        Dim found As List(Of String) = Names(results.Items).Where(Function(n) n.StartsWith("h13")).ToList()
        Assert.Equal({"h13 Cap"}, found)
        Dim cap As ListViewItem = results.Items.Cast(Of ListViewItem)().First(Function(r) r.Text = "h13 Cap")
        Assert.Equal("100", cap.SubItems(1).Text)
        ' X1 resets the first property to "" with value "0" and closes its box. The results stay,
        ' so Cap can still be chosen.
        Click(asm, "X1")
        Assert.Equal({"", "0"}, {Member(asm, "Mod1").Text, Member(asm, "ModVal1").Text})
        Assert.False(Member(asm, "ModVal1").Enabled)
        cap.Selected = True
        ' Ok equips the chosen item into the head slot and hides the search.
        Click(asm, "Ok")
        Assert.Equal("h13 Cap", Member(main, "HeadItem").Text)
        Assert.False(asm.Visible)
    End Sub

    <Fact>
    Public Sub ThirdPartyToolsComeFromExternalToolsAndLinksAndHelpOpenWithTheDesktop()
        ' EXEPath points at the tool's own XML, so the opener is given a file that exists. The
        ' menu entry reads "Name (By Credits)".
        Xml(Path.Combine(Dir("ExternalTools"), "h13 tool.xml"), "Tool", "<Name>h13 Tool</Name><Credits>h13</Credits><ICONPath>ExternalTools\h13 none.png</ICONPath><EXEPath>ExternalTools\h13 tool.xml</EXEPath>")
        CommandLine()
        ' A new window is built after the tool file is written, with no arguments, so its menus
        ' come from the folders as they are now.
        Dim m As MainFrm = Preloaded(New MainFrm)
        Try
            Dim tool As ToolStripItem = CType(Member(m, "ThirdPartyToolsToolStripMenuItem"), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "h13 Tool (By h13)")
            ' The backslashes in EXEPath come out as "/" joined to the startup folder.
            Assert.Equal(Application.StartupPath & "/ExternalTools/h13 tool.xml", OpenedBy(Sub() tool.PerformClick()))
            Assert.Equal("http://www.uoherald.com", OpenedBy(Sub() Click(m, "UOHeraldToolStripMenuItem")))
            Assert.Equal("http://ultimaonline.jp/", OpenedBy(Sub() Click(m, "UOJapanToolStripMenuItem")))
            ' F1 as the message loop hands it to the focused control.
            Dim box As TextBox = Member(m, "CharName")
            ' &H100 is the Windows key-down message, posted with F1 to the name box.
            Dim manual As String = OpenedBy(Sub() box.PreProcessMessage(Message.Create(box.Handle, &H100, New IntPtr(Keys.F1), IntPtr.Zero)))
            ' F1 opens Manual.pdf from the startup folder, and that file must exist there.
            Assert.Equal(Application.StartupPath & "/Manual.pdf", manual)
            Assert.True(File.Exists(Dir("Manual.pdf")))
        Finally
            ' Disposed in Finally so the extra window doesn't outlive the test.
            m.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub CommandLineOpensFilesAtFirstLaunchAndEquipsOrRefusesAtLaterOnes()
        Dim main As MainFrm = Started()
        Dim file As String = Path.Combine(Dir("Items"), "Head_h13 Cap.uteItem")
        Xml(file, "Item", "<Description>x</Description>")
        ' A file path alone as the argument. Form1_Load, raised as at first launch, opens it in an
        ' Item_Maker kept in main.loadfile.
        CommandLine(file)
        Raise(main, "Form1_Load")
        Dim im As Item_Maker = main.loadfile
        Assert.Equal("h13 Cap", Member(im, "ItemName").Text)
        im.Close()
        ' Cleared so a later load doesn't find this Item_Maker.
        main.loadfile = Nothing

        ' Calls the application's StartupNextInstance handler as a second launch would, with the
        ' given arguments.
        Dim later = Sub(args As String()) App().GetType().GetMethod("MyApplication_StartupNextInstance", Flags).Invoke(App(), New Object() {App(), New StartupNextInstanceEventArgs(New ReadOnlyCollection(Of String)(args), False)})
        ' "equip" followed by "slot|file" puts the item straight into that slot.
        later({"equip", "head|Head_h13 Cap.uteItem"})
        Assert.Equal("h13 Cap", Member(main, "HeadItem").Text)
        modal.Answer("OK")
        ' A later launch with no arguments only shows the "Already Open!" box, answered with OK.
        later({})
        Assert.Equal({"Already Open!"}, modal.Seen)
    End Sub

    <Fact>
    Public Sub LangArgumentSwitchesTheCaptionsOnlyToALanguageFileOfThisVersion()
        ' The English file with one caption changed to "Pulitore" shows which file each window
        ' took its captions from.
        Dim en As String = File.ReadAllText(Dir("language.en.xml")).Replace("<CleanerToolStripMenuItem>Cleaner<", "<CleanerToolStripMenuItem>Pulitore<")
        ' The running window's languageVersion is the version a language file must carry to be
        ' used.
        Dim ver As String = Started().languageVersion
        ' lang=zz makes the next window read language.zz.xml.
        CommandLine("lang=zz")
        ' A refused file (another version) leaves every window in English again.
        For Each v In {ver, "9.9"}
            File.WriteAllText(Dir("language.zz.xml"), en.Replace("<Version>0.0</Version>", "<Version>" & v & "</Version>"))
            Dim m As MainFrm = Preloaded(New MainFrm)
            Dim expected As String = If(v = ver, "Pulitore", "Cleaner")
            Assert.Equal(expected, CType(Member(m, "CleanerToolStripMenuItem"), ToolStripMenuItem).Text)
            ' The default Cleaner form's title follows the same file as the menu.
            Assert.Equal(expected, CType(DefaultForm("Cleaner"), Form).Text)
            m.Dispose()
        Next
        ' manualWriter: English, and no version in the title.
        CommandLine("manualWriter")
        Dim mw As MainFrm = Preloaded(New MainFrm)
        ' With manualWriter the title has no version and the language is "en".
        Assert.Equal({"UO Template Editor", "en"}, {mw.Text, mw.systemLanguage})
        mw.Dispose()
    End Sub

    <Fact>
    Public Sub TrySplashShowsTheSplashWhoseDonateButtonAsksAndOpensItsLink()
        Dim main As MainFrm = Started()
        Click(main, "TrySplashToolStripMenuItem")
        Dim sp As Splash = Open(Of Splash)()
        Assert.True(sp.Visible)
        ' The splash keeps the window it came from.
        Assert.Same(main, sp.main)
        modal.Answer("Yes")
        ' Button24 is the splash's donate button. It asks in a "Donate" box before opening.
        Assert.Contains("paypal.com", OpenedBy(Sub() Click(sp, "Button24")))
        Assert.Equal({"Donate"}, modal.Seen)
        Assert.True(sp.allowShow)
        ' The splash swaps its logo after 1.8 s; it is closed once that is done.
        Dim sw = Stopwatch.StartNew()
        ' DoEvents lets the splash's timer run on this thread during the wait.
        While sw.ElapsedMilliseconds < 2500
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        sp.Close()
    End Sub
End Class
