' Fills the crafting list for the skill chosen in the combo box. It reads each XML template in
' that skill's Crafting folder and combines the template's required skill, variation and modifier
' flags with the character's skill values and bonus totals, giving each item a success chance and
' an exceptional chance. Each row keeps its requirements text in Tag, which the list's selection
' handler shows in the requirements label. Column clicks sort the list through a ListViewComparer
' and mark the sorted header with an arrow, and m_SortingColumn remembers that header between
' clicks. Choosing a skill also sets the path and caption that the training menu later passes to a
' Skill_Training window.
Option Explicit On
Imports BaseTools
Imports System.IO
Imports System.Xml
Imports System.Drawing


Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form
#Region "Varaibles"
    ''' <summary>
    ''' Heading text placed before the materials in each item's requirements text.
    ''' </summary>
    Public Requirements As String 'stores language in case the user wants to change it
    ''' <summary>
    ''' Text shown in the Recipe column for templates whose Recipe element is blank.
    ''' </summary>
    Public no As String


    ''' <summary>
    ''' While set, this header's text always ends with a two-character arrow, which the click
    ''' handler trims off before moving to another column.
    ''' </summary>
    Private m_SortingColumn As ColumnHeader ' holds which collumn has most recently been used for sorting
    ''' <summary>
    ''' One shared font instance, assigned to every row the crafting list gets.
    ''' </summary>
    Private Shared ReadOnly m_CraftItemFont As New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
#End Region
#Region "Component Designer generated code"

#End Region

#Region "Crafting Combobox SelectedIndexChanged"
    Private Sub cmbCraftSkills_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCraftSkills.SelectedIndexChanged

        ' Any failure while reading a template, such as a number that cannot be converted, jumps
        ' to OOPS and ends the whole listing; rows already added stay, and helper names the file
        ' being read.
        On Error GoTo OOPS
        If cmbCraftSkills.Text = "" Then Exit Sub
        ' The list's context menu opens the training guide of this skill, Crafting\skill.xml.
        learnskillmenu.Tag = Application.StartupPath & "\Crafting\" & cmbCraftSkills.Text & ".xml"
        ' Only the part before "<" is kept and the new skill is appended, so the suffix is
        ' replaced rather than stacked: "Learn <Tailoring>" becomes "Learn <Smithing>" when
        ' Smithing is picked.
        learnskillmenu.Text = learnskillmenu.Text.Split("<"c)(0).Trim & " <" & cmbCraftSkills.Text & ">"
        wait(False)
        Me.lstcraftitems.Items.Clear()
        Me.lblrequirements.Text = ""
        Dim d As New DirectoryInfo(Application.StartupPath & "\Crafting\" & cmbCraftSkills.Text)
        Dim helper As String = ""
        If d.Exists Then
            Dim templatefiles() As IO.FileInfo = d.GetFiles("*.xml")
            If templatefiles.Length > 0 Then
                Dim i As Integer
                Dim Path As String
                For i = 0 To templatefiles.Length - 1
                    Path = templatefiles(i).FullName
                    helper = Path

                    Dim MainSkill As String = XMLOP.ReadElement(Path, "MainSkill").Trim 'skill used for skill check
                    Dim SecondarySkill As String = XMLOP.ReadElement(Path, "SecondarySkill").Trim 'second skill used for the skill check
                    Dim Modifier As String = XMLOP.ReadElement(Path, "TalismanSkill").Trim 'talisman skill

                    'Calculate what skill is needed to craft the item
                    Dim Skill2 As Single = Convert.ToSingle(Testo.LocalFix(XMLOP.ReadElement(Path, "Skill2").Trim))
                    Dim NeededSkill As Single = Convert.ToSingle(Testo.LocalFix(XMLOP.ReadElement(Path, "Skill").Trim))
                    Dim Detract As Single = Convert.ToSingle(Testo.LocalFix(XMLOP.ReadElement(Path, "Detract").Trim))
                    Dim Variance As Single = Convert.ToSingle(Testo.LocalFix(XMLOP.ReadElement(Path, "Variation").Trim))
                    Dim Reqs As String = Requirements & vbCrLf & XMLOP.ReadElement(Path, "Materials").Trim
                    'if nessesary, add the second skill to the required skills text
                    If SecondarySkill <> "" Then
                        Reqs = Reqs & vbCrLf & Me.lblskill.Text & SecondarySkill & " " & Skill2
                    End If
                    ' A flag element counts as set whenever it holds any non-blank text.
                    Dim isRecipe As Boolean = IIf(XMLOP.ReadElement(Path, "Recipe").Trim = "", False, True)
                    Dim noExceptional As Boolean = IIf(XMLOP.ReadElement(Path, "noExceptional").Trim = "", False, True)
                    Dim startTen As Boolean = IIf(XMLOP.ReadElement(Path, "StartTen").Trim = "", False, True)
                    Dim startNinety As Boolean = IIf(XMLOP.ReadElement(Path, "StartTwenty").Trim = "", False, True)
                    Dim startEighty As Boolean = IIf(XMLOP.ReadElement(Path, "StartThirty").Trim = "", False, True)
                    Dim startSeventy As Boolean = IIf(XMLOP.ReadElement(Path, "StartFourty").Trim = "", False, True)
                    Dim startSixty As Boolean = IIf(XMLOP.ReadElement(Path, "StartFifty").Trim = "", False, True)
                    Dim startPlusTen As Boolean = IIf(XMLOP.ReadElement(Path, "MalusTen").Trim = "", False, True)

                    'check player skill for MainSkill and the Talisman skill if one is used
                    Dim CurrentSkill As Single = 0
                    Dim SecSkill As Single = 0
                    Dim j As Integer
                    ' Skill values come from column 4 of the character's skill list; a skill that
                    ' is not listed stays 0, and if a name repeats, the last match wins.
                    For j = 0 To Me.SkillListView.Items.Count - 1
                        If Me.SkillListView.Items(j).Text = MainSkill Then
                            CurrentSkill = Convert.ToSingle(SkillListView.Items(j).SubItems(4).Text)
                        End If
                        If SecondarySkill <> "" Then
                            If Me.SkillListView.Items(j).Text = SecondarySkill Then
                                SecSkill = Convert.ToSingle(SkillListView.Items(j).SubItems(4).Text)
                            End If
                        End If
                    Next
                    'calculate the Bonus into the skill check
                    Dim SkillBonus As Single = 0
                    Dim ExceptBonus As Single = 0
                    ' Bonus rows in the property totals are named after the talisman skill when
                    ' the template gives one, otherwise after the main skill.
                    Dim BonusHelper As String = IIf(Not Modifier = "", Modifier, MainSkill)
                    Dim l As Integer
                    For l = 0 To Me.PropertyTotal.Items.Count - 1
                        If PropertyTotal.Items(l).Text = BonusHelper & " Bonus" Then SkillBonus = PropertyTotal.Items(l).SubItems(1).Text
                        If PropertyTotal.Items(l).Text = BonusHelper & " Exceptional Bonus" Then ExceptBonus = PropertyTotal.Items(l).SubItems(1).Text
                    Next
                    ' For humans, both skills count as at least 20.
                    If human.Checked = True Then
                        If CurrentSkill < 20 Then CurrentSkill = 20
                        If SecSkill < 20 Then SecSkill = 20
                    End If
                    'calculate the needed skill from modifiers
                    Dim ModSkill As Single = NeededSkill
                    ' Only the first set flag in this chain applies; for example Skill 50,
                    ' Variation 50 and StartTen give 50 - 50*10/100 = 45, while MalusTen raises
                    ' the need by 10.
                    If startTen = True Then
                        ModSkill = NeededSkill - Variance * 10 / 100
                    ElseIf startNinety = True Then
                        ModSkill = NeededSkill - Variance * 20 / 100
                    ElseIf startEighty = True Then
                        ModSkill = NeededSkill - Variance * 30 / 100
                    ElseIf startSeventy = True Then
                        ModSkill = NeededSkill - Variance * 40 / 100
                    ElseIf startSixty = True Then
                        ModSkill = NeededSkill - Variance * 50 / 100
                    ElseIf startPlusTen = True Then
                        ModSkill = NeededSkill + 10
                    End If

                    If Detract <> 0 Then
                        ModSkill = ModSkill - Detract
                    End If
                    'Calculate the normal crafting skill chance
                    Dim Num As Single = Math.Round(((CurrentSkill - ModSkill) * 100 / Variance) + SkillBonus, 1)
                    If Num < 0 Then Num = 0
                    If Num > 100 Then Num = 100
                    'Now calculate the exceptional skill chance
                    'First add the exceptional malus if any to decide how high it is
                    Dim ExpMalus As Single = (CurrentSkill - 95) * 3
                    If ExpMalus > 15 Then ExpMalus = 15
                    If ExpMalus < 0 Then ExpMalus = 0
                    ' The same ratio less Variation and 10, so the example above gives 50 - 50 -
                    ' 10 = -10, which is clamped to 0 before the exceptional bonus is added.
                    Dim Exn As Single = Math.Round(((CurrentSkill - ModSkill) * 100 / Variance) - Variance - 10 + ExpMalus, 1)
                    If Exn < 0 Then Exn = 0
                    Exn = Exn + ExceptBonus
                    ' No exceptional chance is shown when the normal chance is zero, whatever the
                    ' bonus.
                    If Num <= 0 Then Exn = 0
                    If Exn > 100 Then Exn = 100

                    ' Falling short on the second skill zeroes both chances; without a second
                    ' skill, SecSkill stays 0 (20 for humans) and is still compared to Skill2.
                    If SecSkill < Skill2 Then
                        Num = 0
                        Exn = 0
                    End If
                    Dim G() As String = templatefiles(i).FullName.Split("\")
                    Dim ListItem As New ListViewItem(templatefiles(i).Name.Replace(".xml", ""))
                    If isRecipe Then
                        ListItem.SubItems.Add(yes)
                    Else
                        ListItem.SubItems.Add(no)
                    End If
                    ListItem.SubItems.Add(NeededSkill)
                    ListItem.SubItems.Add(Num & "%")
                    If noExceptional Then
                        ListItem.SubItems.Add("N/A")
                    Else
                        ListItem.SubItems.Add(Exn & "%")
                    End If
                    ' The requirements text travels with the row so the selection handler can show
                    ' it without rereading the file.
                    ListItem.Tag = Reqs
                    ListItem.Font = m_CraftItemFont
                    Me.lstcraftitems.Items.Add(ListItem)
                Next
            End If
        End If

        ' The name column is fitted to its content once all rows are in.
        Me.lstcraftitems.AutoResizeColumn(0, ColumnHeaderAutoResizeStyle.ColumnContent)
        Me.lstcraftitems.Focus()
        wait(True)
        ' Prevents the successful path from falling through into the error handler.
        Exit Sub
OOPS:
        MsgBox("ERROR " & Err.Number & " :" & Err.Description & vbCrLf & "ON FILE: " & helper, MsgBoxStyle.Critical, "ERROR")
        wait(True)
        Exit Sub

    End Sub

#End Region

#Region "Sorters Crafting"
    ''' <summary>
    ''' Clicking a column sorts by it, ascending on first click and toggling on repeat clicks, and
    ''' moves the arrow marker to that header.
    ''' </summary>
    Private Sub lstcraftitems_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstcraftitems.ColumnClick
        wait(False)

        Dim SortList As ListView = CType(sender, ListView)

        ' Get the new sorting column.
        Dim new_sorting_column As ColumnHeader = SortList.Columns(e.Column)

        ' Figure out the new sorting order.
        Dim sort_order As System.Windows.Forms.SortOrder
        If m_SortingColumn Is Nothing Then
            ' New column. Sort ascending.
            sort_order = SortOrder.Ascending
        Else ' See if this is the same column.
            ' For the same column, the arrow shows the current order (" ▼" means ascending), so
            ' the opposite order is chosen; in every case the old header then loses its last two
            ' characters, the arrow and its space.
            If new_sorting_column.Equals(m_SortingColumn) Then
                ' Same column. Switch the sort order.
                If m_SortingColumn.Text.EndsWith(" ▼") Then
                    sort_order = SortOrder.Descending
                Else
                    sort_order = SortOrder.Ascending
                End If
            Else
                ' New column. Sort ascending.
                sort_order = SortOrder.Ascending
            End If
            ' Remove the old sort indicator.
            m_SortingColumn.Text = _
                m_SortingColumn.Text.Substring(0, _
                Len(m_SortingColumn.Text) - 2)
        End If

        ' Display the new sort order.
        m_SortingColumn = new_sorting_column
        If sort_order = SortOrder.Ascending Then
            m_SortingColumn.Text &= " ▼"
        Else
            m_SortingColumn.Text &= " ▲"

        End If

        ' Create a comparer.
        SortList.ListViewItemSorter = New ListViewComparer(e.Column, sort_order)

        ' Sort.
        SortList.Sort()

        ' Column 0 keeps the content width set when the list was filled; other columns widen to
        ' fit the header with its arrow.
        If SortList.Columns.IndexOf(m_SortingColumn) > 0 Then
            SortList.AutoResizeColumn(SortList.Columns.IndexOf(m_SortingColumn), ColumnHeaderAutoResizeStyle.HeaderSize)
        End If

        wait(True)

    End Sub
#End Region

    Private Sub lstcraftitems_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstcraftitems.SelectedIndexChanged
        ' With no focused row the label is cleared; otherwise it shows the requirements text
        ' stored in that row's Tag.
        If Me.lstcraftitems.FocusedItem Is Nothing Then
            Me.lblrequirements.Text = ""
        Else
            Me.lblrequirements.Text = Me.lstcraftitems.FocusedItem.Tag
        End If
    End Sub

    ''' <summary>
    ''' Expects sender to be a ToolStripMenuItem whose Tag holds a file path; the file is opened
    ''' only if it exists.
    ''' </summary>
    Private Sub SUBMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim item As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        If File.Exists(item.Tag) = True Then
            FileOP.ShellDocument(item.Tag)
        End If
    End Sub


#Region "Learn Crafting Skill"
    ''' <summary>
    ''' Opens the training window for the skill picked last, whose guide path is kept in Tag; the
    ''' title drops the angle brackets, so "Learn &lt;Smithing&gt;" becomes "Learn Smithing".
    ''' </summary>
    Private Sub learnskillmenu_Click(sender As Object, ByVal e As System.EventArgs) Handles learnskillmenu.Click
        Dim XF As New Skill_Training
        XF.skillFile = Me.learnskillmenu.Tag
        XF.Text = Me.learnskillmenu.Text.Replace("<", "").Replace(">", "")
        XF.Show()
    End Sub


#End Region

End Class
