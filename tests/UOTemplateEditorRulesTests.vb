Imports System.Reflection
Imports UO_Template_Editor

''' <summary>
''' Joining the "UOTemplateEditor" collection runs the shared fixture first, so
''' Application.StartupPath is the program's folder and the shipped data (Mods.ute, the Items
''' folder) is found beside it.
''' </summary>
<Collection("UOTemplateEditor")>
Public Class UOTemplateEditorRulesTests
    ''' <summary>
    ''' Reads My.MyProject.Forms.MainFrm, which is the form's default instance, through the static
    ''' Forms property. The sort test fills ModList on this instance and expects SortByMod to follow
    ''' that order.
    ''' </summary>
    Private Shared Function DefaultMainFrm() As MainFrm
        Return CType(Member(Member(GetType(MainFrm).Assembly.GetType("UO_Template_Editor.My.MyProject"), "Forms"), "MainFrm"), MainFrm)
    End Function

    <Fact>
    Public Sub DataTypeLimitsClampValues()
        ' Each case shows how a dataType limit applies. "150" against a maximum of "120" is cut to
        ' 120. With (-10, -1), "-50" rises to the minimum -10, and -1 as the maximum leaves no
        ' upper cap. With (-1, -1), 500 passes unchanged. Text that is not a number gives 0.
        Dim f As New MainFrm
        Assert.Equal(120.0, f.CheckTextbox("150", New dataType(0, "120")))
        Assert.Equal(-10.0, f.CheckTextbox("-50", New dataType(-10, -1)))
        Assert.Equal(500.0, f.CheckTextbox("500", New dataType(-1, -1)))
        Assert.Equal(0.0, f.CheckTextbox("abc", New dataType(0, 100)))
        ' The default skill range.
        Assert.Equal(100.0, f.CheckTextbox("130", f.skillBase))
    End Sub

    <Fact>
    Public Sub RecentFilesComeMostRecentlyUsedFirst()
        ' A fresh folder holds exactly the three files to sort, with nothing left over from other
        ' runs.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "h5-recent-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Try
            ' c0 was last accessed 2 days ago, c1 now and c2 1 day ago. Newest first, the order is
            ' c1, c2, c0.
            Dim days As Integer() = {2, 0, 1}
            For i As Integer = 0 To 2
                Dim p As String = Path.Combine(dir, "c" & i & ".uteChar")
                File.WriteAllText(p, "")
                ' The access time is set after the write so that the write cannot disturb it.
                File.SetLastAccessTime(p, Date.Now.AddDays(-days(i)))
            Next
            Dim infos As FileInfo() = New DirectoryInfo(dir).GetFiles()
            Array.Sort(infos, New clsCompareFileInfo)
            Assert.Equal({"c1.uteChar", "c2.uteChar", "c0.uteChar"}, infos.Select(Function(x) x.Name).ToArray())
        Finally
            Directory.Delete(dir, True)
        End Try
    End Sub

    <Fact>
    Public Sub PropertiesSortInModListOrderUnknownLast()
        Dim modList As ComboBox = CType(Member(DefaultMainFrm(), "ModList"), ComboBox)
        modList.Items.Clear()
        ' Rows sort by their position in this list: Luck, Strength Bonus, Lower Mana Cost. A name
        ' not in the list, such as "Unknown", goes after all of them. The blank entry does not
        ' disturb the order.
        modList.Items.AddRange({"Luck", "", "Strength Bonus", "Lower Mana Cost"})
        Dim rows As ListViewItem() = {New ListViewItem("Lower Mana Cost"), New ListViewItem("Unknown"), New ListViewItem("Luck"), New ListViewItem("Strength Bonus")}
        Array.Sort(rows, New SortByMod(0, SortOrder.Ascending))
        Assert.Equal({"Luck", "Strength Bonus", "Lower Mana Cost", "Unknown"}, rows.Select(Function(x) x.Text).ToArray())
    End Sub

    <Fact>
    Public Sub ItemMakerLoadsWhatItSaved()
        ' PreLoad on the default MainFrm loads the shipped data before any Item_Maker is made.
        DefaultMainFrm().PreLoad()
        ' The saved file is named from the layer and the item name under Items. A file left by an
        ' earlier failed run is removed first.
        Dim file As String = Application.StartupPath & "\Items\Decorative_h5 round trip.uteItem"
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Dim maker As New Item_Maker
        maker.Show()
        Dim layers As ComboBox = CType(Member(maker, "Layers"), ComboBox)
        ' LangLayersList is set by the index of "Decorative" in Layers, so the two lists must stay
        ' in step.
        CType(Member(maker, "LangLayersList"), ComboBox).SelectedIndex = layers.Items.IndexOf("Decorative")
        CType(Member(maker, "ItemName"), TextBox).Text = "h5 round trip"
        CType(Member(maker, "txtDesc"), TextBox).Text = "a test item"
        CType(Member(maker, "chkStealable"), CheckBox).Checked = True
        Dim list As ListView = CType(Member(maker, "PropertyList"), ListView)
        For Each p As String() In {New String() {"Lower Mana Cost", "8"}, New String() {"Luck", "100"}, New String() {"Elf Only", ""}}
            list.Items.Add(p(0)).SubItems.AddRange({p(1), ""})
        Next
        ' Row 1 is Luck. After sorting, Luck sits at index 2 and keeps its check there.
        list.Items(1).Checked = True
        Dim loaded As New Item_Maker
        Try
            Assert.True(maker.Save(True))

            loaded.Show()
            loaded.FileCall(file)
            Assert.Equal("h5 round trip", CType(Member(loaded, "ItemName"), TextBox).Text)
            Assert.Equal("Decorative", CType(Member(loaded, "Layers"), ComboBox).Text)
            Assert.Equal("a test item", CType(Member(loaded, "txtDesc"), TextBox).Text)
            Assert.True(CType(Member(loaded, "chkStealable"), CheckBox).Checked)
            ' Save sorted the rows in Mods.ute order.
            Dim rows As ListView = CType(Member(loaded, "PropertyList"), ListView)
            Assert.Equal({"Elf Only|", "Lower Mana Cost|8", "Luck|100"}, rows.Items.Cast(Of ListViewItem).Select(Function(x) x.Text & "|" & x.SubItems(1).Text).ToArray())
            Assert.True(rows.Items(2).Checked)
            Assert.False(rows.Items(1).Checked)
            ' A property already on the item is no longer offered in ModList.
            Assert.DoesNotContain("Luck", CType(Member(loaded, "ModList"), ComboBox).Items.Cast(Of String))
        Finally
            If IO.File.Exists(file) Then IO.File.Delete(file)
            maker.Dispose()
            loaded.Dispose()
        End Try
    End Sub

End Class
