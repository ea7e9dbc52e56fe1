Imports BaseTools
Imports System.Globalization
Imports System.Threading

''' <summary>
''' xUnit makes a new instance of the class for each test and disposes it afterwards, so each test
''' has its own file name and the file is deleted however the test ends.
''' </summary>
Public Class BaseToolsTests
    Implements IDisposable
    ''' <summary>
    ''' A new GUID for each instance keeps one test from reading a file another test wrote.
    ''' </summary>
    Private ReadOnly xmlFile As String = Path.Combine(Path.GetTempPath(), "xmlop_" & Guid.NewGuid.ToString("N") & ".xml")

    Public Sub Dispose() Implements IDisposable.Dispose
        If File.Exists(xmlFile) Then File.Delete(xmlFile)
    End Sub

    <Fact>
    Public Sub XMLOP_create_append_read_edit()
        ' The root name "Beast List" holds a space, and the last assertion shows it is stored as
        ' Beast_List.
        Assert.True(XMLOP.CreaXML(xmlFile, "Beast List"))
        Assert.True(XMLOP.AppendElement(xmlFile, "Name", "Dragon"))
        ' This name starts with a digit and the value is an Integer, which is read back as the
        ' text "5".
        Assert.True(XMLOP.AppendElement(xmlFile, "1max", 5))
        ' Spaces around the name asked for are ignored.
        Assert.Equal("Dragon", XMLOP.ReadElement(xmlFile, " Name "))
        Assert.Equal("5", XMLOP.ReadElement(xmlFile, "1max"))
        XMLOP.EditElement(xmlFile, "Name", "Wyrm")
        Assert.Equal("Wyrm", XMLOP.ReadElement(xmlFile, "Name"))
        ' Names with a space or a leading digit are found as AppendElement wrote them.
        Assert.True(XMLOP.AppendElement(xmlFile, "Hit Chance", 5))
        ' Edits reach the elements that were written under names with a leading digit or a space.
        XMLOP.EditElement(xmlFile, "1max", "6")
        XMLOP.EditElement(xmlFile, "Hit Chance", "7")
        Assert.Equal({"6", "7"}, {XMLOP.ReadElement(xmlFile, "1max"), XMLOP.ReadElement(xmlFile, "Hit Chance")})
        Assert.Contains("<Beast_List>", File.ReadAllText(xmlFile))
    End Sub

    <Fact>
    Public Sub XMLOP_attributes_and_elements()
        ' Two Slayer elements, and only the first has a bonus attribute.
        File.WriteAllText(xmlFile, "<?xml version=""1.0""?><Slayers><Slayer name=""Repond"" bonus=""2"" /><Slayer name=""Undead"" /></Slayers>")
        Assert.Equal("2", XMLOP.ReadAttribute(xmlFile, "Slayer", "bonus"))
        ' GetElements returns every Slayer in document order, so the second entry's first
        ' attribute is its name.
        Dim els As List(Of XMLOP.element) = XMLOP.GetElements(xmlFile, "Slayer")
        Assert.Equal(2, els.Count)
        Assert.Equal("Undead", els(1).attrib(0).value)
    End Sub

    <Fact>
    Public Sub XMLOP_missing_element_or_file()
        XMLOP.CreaXML(xmlFile, "Root")
        ' A missing element or attribute reads as an empty string.
        Assert.Equal("", XMLOP.ReadElement(xmlFile, "Nope"))
        Assert.Equal("", XMLOP.ReadAttribute(xmlFile, "Nope", "id"))
        ' Editing a name that is not in the file adds no element.
        XMLOP.EditElement(xmlFile, "Nope", "x")
        Assert.DoesNotContain("Nope", File.ReadAllText(xmlFile))
        ' Appending to a file that does not exist returns False.
        Assert.False(XMLOP.AppendElement(xmlFile & ".missing", "Name", "x"))
    End Sub

    <Fact>
    Public Sub Calendario_names_easter_julian_day()
        ' Month names come in Italian, and month 13 gives "none".
        Assert.Equal("marzo", Calendario.LetterMonth(3))
        Assert.Equal("none", Calendario.LetterMonth(13))
        ' 31 Mar 2024 is a Sunday, which Weekday numbers 1 under its default first day; LetterDay
        ' names that day in Italian.
        Assert.Equal("domenica", Calendario.LetterDay(Weekday(#3/31/2024#)))
        Assert.Equal(#3/31/2024#, Calendario.PasquaGregoriana(2024))
        Assert.Equal(#4/20/2025#, Calendario.PasquaGregoriana(2025))
        Assert.Equal(#4/18/1954#, Calendario.PasquaGregoriana(1954))
        ' Julian days begin at noon, so midnight ends in .5. The arguments go day, month, year,
        ' hour, minute, second.
        Assert.Equal(2451544.5, Calendario.GiornoGiuliano(1, 1, 2000, 0, 0, 0))
        ' Noon on 31 March 2024 is 8856 days after noon on 1 January 2000, and 2451545 + 8856 =
        ' 2460401.
        Assert.Equal(2460401.0, Calendario.GiornoGiuliano(31, 3, 2024, 12, 0, 0))
        ' Greenwich sidereal time on 1 January 2000 at 0h is 6h39m51s, 99.97 degrees.
        Assert.InRange(CDbl(Calendario.TempoSidereo1(1, 1, 2000, 0, 0, 0)), 99.9, 100.0)
        ' Six hours later it has turned by 6 × 15.04 degrees.
        Assert.InRange(CDbl(Calendario.TempoSidereo(1, 1, 2000, 6, 0, 0)), 190.1, 190.3)
    End Sub

    <Fact>
    Public Sub Calendario_moon_phase()
        ' New moon 11 Jan 2024, first quarter 18 Jan, full moon 25 Jan, last quarter 2 Feb.
        Assert.Equal(0, CInt(Calendario.FaseLunare(#1/11/2024#)))
        Assert.Equal(2, CInt(Calendario.FaseLunare(#1/18/2024#)))
        Assert.Equal(4, CInt(Calendario.FaseLunare(#1/25/2024#)))
        Assert.Equal(6, CInt(Calendario.FaseLunare(#2/2/2024#)))
    End Sub

    ''' <summary>
    ''' For "+6h13m2s" the + is trimmed, and splitting on h and m gives 6, 13 and 2s. The result is
    ''' 6 * 60 + 13 = 373, and the seconds are dropped.
    ''' </summary>
    Private Shared Function Minutes(hms As Object) As Integer
        ' "+6h13m2s" -> minutes of the day
        Dim p() As String = CStr(hms).TrimStart("+"c).Split("h"c, "m"c)
        Return CInt(p(0)) * 60 + CInt(p(1))
    End Function

    <Fact>
    Public Sub Calendario_sunrise_sunset_in_Rome()
        ' Rome (41.9 N, 12.5 E), zone +1: 20 Mar 2024 sunrise 6:13, sunset 18:23;
        ' 21 Jun 2024 under summer time 5:35 and 20:49.
        Assert.InRange(Minutes(Calendario.Alba(#3/20/2024#, 41.9, 12.5, 1)), 6 * 60 + 10, 6 * 60 + 16)
        Assert.InRange(Minutes(Calendario.Tramonto(#3/20/2024#, 41.9, 12.5, 1)), 18 * 60 + 20, 18 * 60 + 26)
        Assert.InRange(Minutes(Calendario.Alba(#6/21/2024#, 41.9, 12.5, 1)), 5 * 60 + 32, 5 * 60 + 38)
        Assert.InRange(Minutes(Calendario.Tramonto(#6/21/2024#, 41.9, 12.5, 1)), 20 * 60 + 46, 20 * 60 + 52)
    End Sub

    Private Shared Function Elenco(ParamArray nomi() As String) As ListView
        Dim lv As New ListView
        For Each n As String In nomi
            lv.Items.Add(n)
        Next
        Return lv
    End Function

    <Fact>
    Public Sub GrumoBinario_filters_by_prefix()
        Dim segreta As ListView = Elenco("Alpha", "Bear", "Beta", "Bison", "Cat")
        Dim lista As New ListView
        ' Items of segreta whose column 0 starts with "BE", ignoring case, go into lista; Bison
        ' does not.
        Utility.GrumoBinario(lista, segreta, 0, "BE")
        Assert.Equal({"Bear", "Beta"}, lista.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray)
        ' lista is reused, and this shows that each call replaces what the previous call put
        ' there.
        Utility.GrumoBinario(lista, segreta, 0, "zz")
        Assert.Empty(lista.Items)
        ' An empty filter shows every item.
        Utility.GrumoBinario(lista, segreta, 0, "")
        Assert.Equal(5, lista.Items.Count)
    End Sub

    <Fact>
    Public Sub LocalFix_reads_either_decimal_mark_in_any_culture()
        ' The culture belongs to the thread, so it is put back in Finally to keep it out of later
        ' tests.
        Dim old As CultureInfo = Thread.CurrentThread.CurrentCulture
        Try
            For Each c As String In {"en-US", "it-IT"}
                Thread.CurrentThread.CurrentCulture = New CultureInfo(c)
                Assert.Equal(12.5, Testo.LocalFix("12.5"))
                Assert.Equal(12.5, Testo.LocalFix("12,5"))
                ' Empty text gives 0.0, text that is no number comes back unchanged, and a Single
                ' comes back as a Double.
                Assert.Equal(0.0, Testo.LocalFix(""))
                Assert.Equal("abc", Testo.LocalFix("abc"))
                Assert.Equal(90.0, Testo.LocalFix(CSng(90)))
                ' Callers add two results: base plus bonus.
                Assert.Equal(15.0, Testo.LocalFix("12,5") + Testo.LocalFix("2.5"))
            Next
        Finally
            Thread.CurrentThread.CurrentCulture = old
        End Try
    End Sub

    <Fact>
    Public Sub ProperCase_capitalises_each_word()
        Assert.Equal("Ancient Wyrm", Testo.ProperCase("ancient wyrm", True))
        Assert.Equal("Head", Testo.ProperCase("HEAD", True))
        Assert.Equal("", Testo.ProperCase("", True))
    End Sub

    Private Shared Function Ordina(order As SortOrder, col As Integer, ParamArray righe()() As String) As String()
        Dim lv As New ListView
        ' The handle is created first, as a shown list would have it, before the items are sorted.
        lv.CreateControl()
        For Each r() As String In righe
            lv.Items.Add(New ListViewItem(r))
        Next
        lv.ListViewItemSorter = New ListViewComparer(col, order)
        lv.Sort()
        Return lv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray
    End Function

    <Fact>
    Public Sub ListViewComparer_sorts_numbers_percentages_text_and_missing_cells()
        ' As text, "100" would come before "9"; the order 9, 50.5, 100 shows that the cells are
        ' compared as numbers.
        Assert.Equal({"c", "a", "b"}, Ordina(SortOrder.Ascending, 1, {"a", "50.5"}, {"b", "100"}, {"c", "9"}))
        ' Cells with a percent sign are also compared by their numbers.
        Assert.Equal({"b", "a", "c"}, Ordina(SortOrder.Ascending, 1, {"a", "85%"}, {"b", "9%"}, {"c", "100%"}))
        Assert.Equal({"Wyrm", "Dragon", "Ant"}, Ordina(SortOrder.Descending, 0, {"Dragon"}, {"Ant"}, {"Wyrm"}))
        ' A row without the cell sorts as empty text, first.
        Assert.Equal({"b", "a"}, Ordina(SortOrder.Ascending, 1, {"a", "yes"}, {"b"}))
    End Sub

    ' Sends each character as WM_CHAR, the way a key typed into the combo arrives.
    Private Class TypedCombo
        Inherits AutoCompleteCombo
        ''' <summary>
        ''' WndProc is Protected, which is why a subclass is needed; calling it directly skips the
        ''' message queue.
        ''' </summary>
        Public Sub Digita(s As String)
            For Each ch As Char In s
                WndProc(Message.Create(Handle, &H102, New IntPtr(AscW(ch)), IntPtr.Zero))
            Next
        End Sub
    End Class

    <Fact>
    Public Sub AutoCompleteCombo_completes_typed_text_and_resets_on_clear()
        Using f As New Form
            Dim c As New TypedCombo With {.EnableAutoComplete = True}
            f.Controls.Add(c)
            c.Items.AddRange({"Daemon", "Dragon", "Drake"})
            ' "dra" matches Dragon, the first item with that start regardless of case. The text
            ' takes the item's case, and "gon" is left selected so the next key replaces it.
            c.Digita("dra")
            Assert.Equal("Dragon", c.Text)
            Assert.Equal("gon", c.SelectedText)
            ' "k" replaces the selected "gon", leaving "drak", which matches Drake at index 2.
            c.Digita("k")
            Assert.Equal("Drake", c.Text)
            Assert.Equal(2, c.SelectedIndex)
            ' Text set by code is not completed, nor is text no item starts with.
            c.Text = "Dr"
            Assert.Equal("Dr", c.Text)
            c.Text = ""
            c.Digita("x")
            Assert.Equal("x", c.Text)

            ' Emptying the text keeps the selection unless ResetOnClear is set.
            c.SelectedIndex = 0
            c.Text = ""
            Assert.Equal(0, c.SelectedIndex)
            c.ResetOnClear = True
            c.SelectedIndex = 1
            c.Text = ""
            Assert.Equal(-1, c.SelectedIndex)
        End Using
    End Sub
End Class
