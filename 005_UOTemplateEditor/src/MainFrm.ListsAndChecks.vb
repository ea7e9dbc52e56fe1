' Loads the editor's reference lists (skills, skills in the second skill file, mods, property
' lists, pet attributes, shards) from ".ute" text files in the application folder, answers
' membership questions against them, and keeps the form's saved/unsaved and import-lock state in
' sync. The skill lists feed the skill picker and the removal checks, which compare rows of a
' tagged ListView against the selected row in SkillListView or SoulstoneView. sommaStat derives
' the displayed stats, HP, stamina, mana and weight from values kept in the controls' Tag. The
' Load routines must run before any Check function, because the lists are Nothing until then.
Imports System.IO
Imports BaseTools.Testo

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region
    ''' <summary>
    ''' Holds skill names with underscores in place of spaces, sorted by LoadSkills. CheckIsSkill
    ''' and LoadSkillList both read this form.
    ''' </summary>
    Public SkillsList As List(Of String)
    Public SopSkills As List(Of String)
    Public Mods As List(Of String)
    Public NoValueProps As List(Of String)
    Public NoSumProps As List(Of String)
    Public PetAttributes As List(Of String)
    Public StablePetAttributes As List(Of String)
    Private m_changed As Boolean
    Public ECInstalled As Boolean
    Private m_LockImport As Boolean
    ''' <summary>
    ''' Caption that a button shows when nothing is chosen. The removal checks skip all work while a
    ''' button shows this text.
    ''' </summary>
    Public NONEtext As String
    Private magery As String
    Public mageweapon As String

    ''' <summary>
    ''' Text shown in SavedLbl when the changed property is set to False.
    ''' </summary>
    Public SavedName As String
    Public NotSavedName As String
    ''' <summary>
    ''' The question and error strings hold "message|title". The part before the first "|" goes to
    ''' the message box body and the part after it goes to the title.
    ''' </summary>
    Public question3 As String
    Public question10 As String
    Public error14 As String

    ''' <summary>
    ''' Reads exactly two lines. The first becomes PetAttributes and the second becomes
    ''' StablePetAttributes, each split on "|".
    ''' </summary>
    Public Sub LoadPetAttributes()
        PetAttributes = New List(Of String)
        StablePetAttributes = New List(Of String)
        Dim free As Integer = FreeFile()
        Dim line As String
        FileOpen(free, Path.Combine(Application.StartupPath, "Pets\PetAttributes.ute"), OpenMode.Input)
        line = Trim(LineInput(free))
        PetAttributes.AddRange(line.Split("|"c))
        line = Trim(LineInput(free))
        StablePetAttributes.AddRange(line.Split("|"c))
        FileClose(free)
    End Sub

    ''' <summary>
    ''' Each loader here takes a free file handle, adds one trimmed entry per line until EOF, and
    ''' then closes the handle.
    ''' </summary>
    Public Sub LoadShards()
        ShardList.Items.Clear()
        Dim free As Integer = FreeFile()
        Dim line As String
        FileOpen(free, Path.Combine(Application.StartupPath, "Shards.ute"), OpenMode.Input)
        While Not EOF(free)
            line = Trim(LineInput(free))
            ShardList.Items.Add(line)
        End While
        FileClose(free)
    End Sub

    Public Sub LoadSkills()
        SkillsList = New List(Of String)
        Dim free As Integer = FreeFile()
        Dim line As String
        FileOpen(free, Path.Combine(Application.StartupPath, "Skills.ute"), OpenMode.Input)
        While Not EOF(free)
            line = Trim(LineInput(free))
            SkillsList.Add(line)
        End While
        FileClose(free)
        ' Sorting happens after the whole file is read, so the file's own order does not matter.
        SkillsList.Sort()
    End Sub

    Public Sub LoadSopSkills()
        SopSkills = New List(Of String)
        Dim free As Integer = FreeFile()
        Dim line As String
        FileOpen(free, Path.Combine(Application.StartupPath, "SopSkills.ute"), OpenMode.Input)
        While Not EOF(free)
            line = Trim(LineInput(free))
            SopSkills.Add(line)
        End While
        FileClose(free)
    End Sub

    Public Sub LoadNoValueProps()
        NoValueProps = New List(Of String)
        Dim free As Integer = FreeFile()
        Dim line As String
        FileOpen(free, Path.Combine(Application.StartupPath, "NoValueProps.ute"), OpenMode.Input)
        While Not EOF(free)
            line = Trim(LineInput(free))
            NoValueProps.Add(line)
        End While
        FileClose(free)
    End Sub

    Public Sub LoadNoSumProps()
        NoSumProps = New List(Of String)
        Dim free As Integer = FreeFile()
        Dim line As String
        FileOpen(free, Path.Combine(Application.StartupPath, "NoSumProps.ute"), OpenMode.Input)
        While Not EOF(free)
            line = Trim(LineInput(free))
            NoSumProps.Add(line)
        End While
        FileClose(free)
    End Sub

    Public Sub LoadMods()
        ModList.Items.Clear()
        Mods = New List(Of String)
        Dim free As Integer = FreeFile()
        Dim line As String
        FileOpen(free, Path.Combine(Application.StartupPath, "Mods.ute"), OpenMode.Input)
        While Not EOF(free)
            line = Trim(LineInput(free))
            Mods.Add(line)
            ModList.Items.Add(line)
        End While
        FileClose(free)
    End Sub

    ''' <summary>
    ''' An empty name gives False without searching. A match is exact and case-sensitive.
    ''' </summary>
    Public Function CheckIsNoValueProps(ByVal prop As String) As Boolean
        If prop = "" Then Return False
        Return (NoValueProps.Contains(prop))
    End Function

    Public Function CheckIsNoSumProp(ByVal prop As String) As Boolean
        If prop = "" Then Return False
        Return (NoSumProps.Contains(prop))
    End Function

    Public Function CheckIsSkill(ByVal skill As String) As Boolean
        If skill = "" Then Return False
        Return (SkillsList.Contains(skill))
    End Function

    ''' <summary>
    ''' SopSkills entries are stored with underscores, so spaces in the argument are converted
    ''' before the lookup.
    ''' </summary>
    Public Function checkSop(ByVal txt As String)
        txt = txt.Replace(" ", "_")
        If SopSkills.Contains(txt) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Setting this to True also locks the import buttons. Setting it to False only changes the
    ''' label and leaves the lock as it was.
    ''' </summary>
    Public Property changed() As Boolean
        Get
            Return m_changed
        End Get
        Set(ByVal Value As Boolean)
            m_changed = Value
            If Value Then
                SavedLbl.Text = NotSavedName
                LockImport = True
            Else
                SavedLbl.Text = SavedName
            End If
        End Set
    End Property

    Public Property LockImport() As Boolean
        Get
            Return m_LockImport
        End Get
        Set(ByVal value As Boolean)
            UOAImport.Enabled = Not (value)
            If ECInstalled Then
                ECImport.Enabled = Not (value)
            Else
                ECImport.Enabled = False
            End If
            m_LockImport = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the rendered size of the text through the ByRef Width and Height arguments.
    ''' </summary>
    Public Sub Measure(ByVal BannerText As String, _
       ByVal FontName As String, _
       ByVal FontSize As Single, _
       ByRef Width As Single, _
       ByRef Height As Single)
        ' Create objects for measuring.
        Dim fnt As New Font(FontName, FontSize)
        ' A 1x1 bitmap is enough here, because it only supplies a Graphics object for measuring
        ' and nothing is drawn on it.
        Dim bm As New Bitmap(1, 1, _
            System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim gr As Graphics = Graphics.FromImage(bm)

        ' Measure the string.
        Dim size As SizeF = gr.MeasureString(BannerText, fnt)
        Width = size.Width
        Height = size.Height

        ' Clean up.
        gr.Dispose()
        bm.Dispose()
        fnt.Dispose()
    End Sub

    ''' <summary>
    ''' Fills the SkillList picker from SkillsList with underscores shown as spaces. It leaves out
    ''' skills already present in SkillListView, or in column 1 of SoulstoneView.
    ''' </summary>
    Private Sub LoadSkillList()
        SkillList.Items.Clear()
        Dim strarr As String() = SkillsList.ToArray
        For x As Integer = 0 To strarr.Length - 1
            Dim y As String = strarr(x).ToString.Replace("_", " ")
            ' The "vuoto" entry becomes a blank item placed at index 0, so the picker offers an
            ' empty choice first.
            If y = "vuoto" Then
                y = ""
                SkillList.Items.Insert(0, y)
            Else
                Dim nun As Boolean = False
                Dim i As Integer
                For i = 0 To SkillListView.Items.Count - 1
                    If SkillListView.Items(i).Text = y Then
                        nun = True
                        Exit For
                    End If
                Next i
                For i = 0 To SoulstoneView.Items.Count - 1
                    If SoulstoneView.Items(i).SubItems(1).Text = y Then
                        nun = True
                        Exit For
                    End If
                Next
                If nun = False Then SkillList.Items.Add(y)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Turns the text into a number bounded by dT. A valueMax or valueMin of -1 means that side has
    ''' no bound. The lower bound applies only to negative values. For example, with min 5 and max
    ''' 100, "150" gives 100, "-3" gives 5, and "abc" gives 5.
    ''' </summary>
    Public Function CheckTextbox(ByVal text As String, ByVal dT As dataType) As Double
        text = LocalFix(text)
        If IsNumeric(text) Then
            If text > dT.valueMax And Not dT.valueMax = -1 Then
                text = dT.valueMax
            ElseIf text < 0 And text < dT.valueMin And Not dT.valueMin = -1 Then
                text = dT.valueMin
            End If
        Else
            text = dT.valueMin
        End If
        Return text
    End Function

    ''' <summary>
    ''' Runs when a skill button is pressed. It scans the ListView held in the button's Tag and
    ''' expects a row to be selected in SkillListView. It returns True when the selected skill
    ''' matched a row and the prompt handled it, and False when the Tag is not a ListView.
    ''' </summary>
    Function checkremove(ByVal item As Button) As Boolean
        If Not TypeOf item.Tag Is System.Windows.Forms.ListView Then Exit Function
        Dim SkillTable As ListView = CType(item.Tag, System.Windows.Forms.ListView)
        If item.Text <> NONEtext Then
            Dim cont As Boolean
            For i As Integer = 0 To SkillTable.Items.Count - 1
                Dim replaced As Boolean = False
                ' A row showing mageweapon is renamed to magery for the skill lookup and
                ' comparison, then restored before the method returns or moves to the next row.
                If SkillTable.Items(i).Text = mageweapon Then
                    SkillTable.Items(i).Text = magery
                    replaced = True
                End If
                cont = CheckIsSkill(SkillTable.Items(i).Text.Replace(" ", "_"))
                If cont Then
                    ' If the selected skill's value is 0, the error is shown and True is returned.
                    ' If the value is above 0, the user is asked whether to reset it to 0. On No,
                    ' the scan continues.
                    If SkillTable.Items(i).Text = SkillListView.SelectedItems(0).Text And SkillListView.SelectedItems(0).SubItems(1).Text = 0 Then
                        MsgBox(error14.Split("|"c)(0), MsgBoxStyle.Exclamation, error14.Split("|"c)(1))
                        If replaced Then SkillTable.Items(i).Text = mageweapon
                        Return True
                    ElseIf SkillTable.Items(i).Text = SkillListView.SelectedItems(0).Text And SkillListView.SelectedItems(0).SubItems(1).Text > 0 Then
                        If MsgBox(question10.Split("|"c)(0), MsgBoxStyle.YesNo, question10.Split("|"c)(1)) = MsgBoxResult.Yes Then
                            SkillListView.SelectedItems(0).SubItems(1).Text = 0
                            sommatutto(-1, -1, 0, ShowReal.Checked, -1)
                            If replaced Then SkillTable.Items(i).Text = mageweapon
                            Return True
                        End If
                    End If
                End If
                If replaced Then
                    SkillTable.Items(i).Text = mageweapon
                End If
            Next i
        End If
        Return False
    End Function

    ''' <summary>
    ''' Works like checkremove, but compares against the skill in column 1 of the selected
    ''' SoulstoneView row.
    ''' </summary>
    Function checkremoveSoulstone(ByVal item As Button) As Boolean
        If Not TypeOf item.Tag Is ListView Then Return False
        Dim SkillTable As ListView = CType(item.Tag, ListView)
        If item.Text <> NONEtext Then
            Dim cont, replaced As Boolean
            Dim listviewitem As ListViewItem
            For i As Integer = 0 To SkillTable.Items.Count - 1
                replaced = False
                If SkillTable.Items(i).Text = mageweapon Then
                    SkillTable.Items(i).Text = magery
                    replaced = True
                End If
                ' After the rename above, a mageweapon row reads as magery, so the skill lookup
                ' decides the match.
                cont = CheckIsSkill(SkillTable.Items(i).Text.Replace(" ", "_")) Or SkillTable.Items(i).Text = mageweapon
                ' On a match, True is returned whether the user answers Yes or No.
                If cont AndAlso SkillTable.Items(i).Text = SoulstoneView.SelectedItems(0).SubItems(1).Text Then
                    If MsgBox(question3.Split("|"c)(0), MsgBoxStyle.YesNo, question3.Split("|"c)(1)) = MsgBoxResult.Yes Then
                        ' Moves the skill out of the soulstone. The new SkillListView row takes
                        ' the name, "0", the soulstone row's column 3, "100" and "0".
                        listviewitem = New ListViewItem(SoulstoneView.SelectedItems(0).SubItems(1).Text)
                        listviewitem.SubItems.Add("0")
                        listviewitem.SubItems.Add(SoulstoneView.SelectedItems(0).SubItems(3).Text)
                        listviewitem.SubItems.Add("100")
                        listviewitem.SubItems.Add("0")
                        listviewitem.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
                        SkillListView.Items.Add(listviewitem)
                        SoulstoneView.SelectedItems(0).Remove()
                        sommatutto(-1, -1, 0, ShowReal.Checked, -1)
                    End If
                    If replaced Then SkillTable.Items(i).Text = mageweapon
                    Return True
                End If
                If replaced Then
                    SkillTable.Items(i).Text = mageweapon
                End If
            Next i
        End If
        Return False
    End Function

    ''' <summary>
    ''' The Tag of each stat holds the base value, while Text holds what is shown. This method
    ''' derives all the displayed totals from those values.
    ''' </summary>
    Public Sub sommaStat()

        Dim value As Single

        ' Any amount over the cap is taken entirely from the largest stat, and ties go to str
        ' first, then dex. For example, str 100, dex 80, int 50 with a cap of 225 gives an excess
        ' of 5, so str becomes 95.
        If CDbl(str.Tag) + CDbl(dex.Tag) + CDbl(int.Tag) > CDbl(StatCap.Text) Then
            Dim d As Integer = CInt(CDbl(str.Tag + dex.Tag + int.Tag) - CDbl(StatCap.Text))
            If Math.Max(CDbl(str.Tag), CDbl(dex.Tag)) = CDbl(str.Tag) Then
                If Math.Max(CDbl(str.Tag), CDbl(int.Tag)) = CDbl(str.Tag) Then
                    str.Tag -= d
                Else
                    int.Tag -= d
                End If
            ElseIf Math.Max(CDbl(dex.Tag), CDbl(int.Tag)) = CDbl(dex.Tag) Then
                dex.Tag -= d
            Else
                int.Tag -= d
            End If
        End If

        ' The shown value is the base plus the bonus, capped at 150 for display. The Tag keeps the
        ' uncapped base.
        Dim str1 As Integer = CInt(CDbl(str.Tag) + CDbl(strBonus.Tag))
        If str1 > 150 Then
            str.Text = 150
        Else
            str.Text = str1
        End If

        Dim dex1 As Integer = CInt(CDbl(dex.Tag) + CDbl(dexBonus.Tag))
        If dex1 > 150 Then
            dex.Text = 150
        Else
            dex.Text = dex1
        End If

        Dim int1 As Integer = CInt(CDbl(int.Tag) + CDbl(intBonus.Tag))
        If int1 > 150 Then
            int.Text = 150
        Else
            int.Text = int1
        End If

        ' HP is floor(str / 2 + 50) plus the HP bonus, limited to 25. For example, str 100 with a
        ' bonus of 30 gives 50 + 50 + 25 = 125.
        Dim GetHP As Integer = (Math.Floor(str.Text / 2 + 50) + IIf(CDbl(HP.Tag) > 25, 25, CDbl(HP.Tag)))
        Dim GetStamina As Integer = (CDbl(dex.Text) + CDbl(Stam.Tag))
        Dim GetMana As Integer = (CDbl(int.Text) + CDbl(Mana.Tag))

        ' For example, str 100 gives a carry limit of 390, or 450 when human is checked.
        Dim MaxWeight As Double = (Math.Floor(str.Text * 3.5 + 40))
        If human.Checked Then
            MaxWeight = (Math.Floor(str.Text * 3.5 + 100))
        End If

        If elf.Checked Then
            GetMana = GetMana + 20
        End If

        HP.Text = GetHP
        Stam.Text = GetStamina
        Mana.Text = GetMana

        ' The current weight comes from the "Weight" row of PropertyTotal and stays 0 if there is
        ' no such row.
        value = 0
        For a As Integer = 0 To PropertyTotal.Items.Count - 1
            If PropertyTotal.Items.Item(a).Text = "Weight" Then
                value = PropertyTotal.Items.Item(a).SubItems(1).Text
                Exit For
            End If
        Next

        If value > MaxWeight Then
            Weight.ForeColor = Color.Red
        Else
            Weight.ForeColor = Color.Black
        End If

        Weight.Text = value & " / " & MaxWeight

        ' The mana thresholds apply only to human. Below 17 mana, WraithForm is disabled and
        ' unchecked. Below 14 mana, MagicReflection is disabled and unchecked. For other races
        ' these controls are left as they are.
        If human.Checked Then
            If Mana.Text >= 17 Then
                WraithForm.Enabled = True
            Else
                WraithForm.Enabled = False
                WraithForm.Checked = False
            End If

            If Mana.Text >= 14 Then
                MagicReflection.Enabled = True
            Else
                MagicReflection.Enabled = False
                MagicReflection.Checked = False
            End If
        End If
    End Sub

End Class
