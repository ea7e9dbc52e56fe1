Imports System.Collections.ObjectModel
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices
Imports UO_Template_Editor

<Collection("UOTemplateEditor")>
Public Class UOTemplateEditorStartTests
    Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    Private Shared Function Member(ByVal owner As Object, ByVal name As String) As Object
        Dim t As Type = If(TypeOf owner Is Type, CType(owner, Type), owner.GetType())
        Dim p As PropertyInfo = t.GetProperty(name, Flags)
        Return p.GetValue(If(TypeOf owner Is Type, Nothing, owner))
    End Function

    ''' <summary>
    ''' The steps follow My.MyApplication's start with no arguments.
    ''' </summary>
    <Fact>
    Public Sub StartupPreLoadAndMainWindowShowTheShippedDataInEnglish()
        ' What My.MyApplication runs with no arguments, from the program's folder (the collection's
        ' fixture): Startup (PreLoad), then the main form it creates, shown (Form1_Load).
        Dim app As Object = Member(GetType(MainFrm).Assembly.GetType("UO_Template_Editor.My.MyProject"), "Application")
        ' An empty command line stops the startup from seeing the test host's arguments.
        app.GetType().GetProperty("InternalCommandLine", Flags).SetValue(app, New ReadOnlyCollection(Of String)(New String() {}))
        ' Invoking the Startup handler directly runs PreLoad.
        app.GetType().GetMethod("MyApplication_Startup", Flags).Invoke(app, New Object() {app, New StartupEventArgs(New ReadOnlyCollection(Of String)(New String() {}))})
        ' OnCreateMainForm builds the main form and stores it in MainForm.
        app.GetType().GetMethod("OnCreateMainForm", Flags).Invoke(app, Nothing)
        Dim main As MainFrm = CType(Member(app, "MainForm"), MainFrm)
        main.Show()
        ' DoEvents lets Form1_Load and the layout run before anything is checked.
        Application.DoEvents()
        Try
            Assert.Equal("UO Template Editor (" & main.version & ")", main.Text)
            Assert.False(String.IsNullOrEmpty(main.version))
            Assert.True(main.Width > 0 AndAlso main.Height > 0)
            Dim tabs As TabControl = CType(Member(main, "TabControl1"), TabControl)
            Dim captions As New List(Of String)
            For Each page As TabPage In tabs.TabPages
                captions.Add(page.Name & "=" & page.Text)
            Next
            ' Contains is used, so the order of the tabs and any extra tabs do not matter.
            For Each expected In {"StatSkills=Stats and Skills", "Equipment=Equipment", "MyStable=My Stable", "AdvancedInfo=Advanced Info", "Notes=Notes", "SpellDamage=Spell Damage", "CraftingInfo=Crafting"}
                Assert.Contains(expected, captions)
            Next
            Assert.Equal("File", CType(Member(main, "FileToolStripMenuItem"), ToolStripMenuItem).Text)
            ' Skills.ute holds one skill per line, so its line count is the number of skills.
            Assert.Equal(File.ReadAllLines(Path.Combine(Application.StartupPath, "Skills.ute")).Length, main.SkillsList.Count)
            Assert.Contains("Animal_Taming", main.SkillsList)
            Dim shards As ComboBox = CType(Member(main, "ShardList"), ComboBox)
            Assert.Contains("Atlantic", shards.Items.Cast(Of String)())
            ' The 16 pet slots keep the names the code finds them by.
            Assert.Equal("Slot", main.SLOTtext)
            Assert.NotEmpty(main.Controls.Find("Slot16", True))
            ' Mypet must hold exactly 27 rows once the form has loaded.
            Assert.Equal(27, CType(Member(main, "Mypet"), ListView).Items.Count)
        Finally
            ' Closing the main window ends the process (MainFrm_FormClosed calls End).
            main.Hide()
        End Try
    End Sub
End Class
