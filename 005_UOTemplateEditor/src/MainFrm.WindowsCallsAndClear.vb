Imports System.IO
Imports System.Text

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Texts that applyLanguage fills from the language file. The question and error texts hold
    ''' "message|title".
    ''' </summary>
    Public question5, question6, question7, question8, question9, question11, question12, question13, question14, question15, question16, question17, question18, question19, question20, question22, question23, question24 As String
    Public error4, error6, error7, error8, error9, error11, error12, error13, error15, error16, error17, error18, error19, error20, error21, error22, error23, error24 As String
    Public NEWtext, petJudice, resDiff, petDamage, breathDamage, petVal, EnableCaps, DisableCaps, ICQFeedbk As String
    Public SDI, SSI, HLL, HML, exceptional, resist, imbued, PhR, FiR, CoR, PoR, EnR As String
    Public ResSpell, Mining, Blacksmith, weaponSkill, nocircle, Level, castingfocus, FC, WeightName, spellweaving, poisoning, meditatio As String
    Public languageVersion As String
    Public LangPetAttributes As List(Of String)
    Public CleanerTypes As List(Of String)

    ''' <summary>
    ''' Characters a name may not hold, because names become file names: the ones Windows refuses
    ''' in a file name ("|" is also the separator of the data files).
    ''' </summary>
    Public notAllowedChar() As Char = {"\"c, "/"c, ":"c, "*"c, "?"c, """"c, "<"c, ">"c, "|"c}

    Private ActualInscription As Double
    ''' <summary>
    ''' How many items a "prepare|N" command line still expects.
    ''' </summary>
    Private ItemPrepared As Double
    ''' <summary>
    ''' The race radio checked last; Nothing while no race is chosen.
    ''' </summary>
    Private myrace As RadioButton
    Private ishuman As Boolean

#Region " Windows "
    Public Declare Sub SHAddToRecentDocs Lib "shell32.dll" (ByVal uFlags As Integer, ByVal pv As String)
    Private Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    Private Declare Function GetWindowTextLength Lib "user32.dll" (ByVal hWnd As IntPtr) As Integer
    Private Declare Function GetWindowText Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal lpString As StringBuilder, ByVal nMaxCount As Integer) As Integer
    ' Frees the icon handle that Bitmap.GetHicon makes; an Icon taken from a handle does not own it.
    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean

    ''' <summary>
    ''' A window icon made from a menu image. The icon is a copy, so the handle made for it is freed at once.
    ''' </summary>
    Public Shared Function IconOf(ByVal image As Bitmap) As System.Drawing.Icon
        Dim hIcon As IntPtr = image.GetHicon
        IconOf = CType(System.Drawing.Icon.FromHandle(hIcon).Clone(), System.Drawing.Icon)
        DestroyIcon(hIcon)
    End Function

    ' Messages of the UOAssist helper window ("UOASSIST-TP-MSG-WND"), numbered as UOAssist
    ' publishes them: register a window, get the game client's window, get a stat (0 str, 1 int,
    ' 2 dex) and get a skill by its id (the value in tenths).
    Private Const WM_USER As Integer = &H400
    Private Const ATTIVA As Integer = WM_USER + 200
    Private Const GetSkill As Integer = WM_USER + 203
    Private Const GetStat As Integer = WM_USER + 204
    Private Const GetUOWindowHandle As Integer = WM_USER + 213
#End Region

    ''' <summary>
    ''' Empties the form for a new character: name, shard, race, stats and caps, skills and
    ''' soulstones, spells, equipment and sets, stable slots, avatar and notes. The property totals
    ''' get one row per Mods entry (skills aside) at 0.
    ''' </summary>
    Public Sub clear()
        CharName.Text = ""
        ShardList.SelectedIndex = -1
        ShardList.Text = ""
        myrace = Nothing
        ishuman = False
        ActualInscription = 0
        human.Checked = False
        elf.Checked = False
        gargoyle.Checked = False

        str.Tag = 10
        dex.Tag = 10
        [int].Tag = 10
        strBonus.Tag = 0 : strBonus.Text = "(+0)"
        dexBonus.Tag = 0 : dexBonus.Text = "(+0)"
        intBonus.Tag = 0 : intBonus.Text = "(+0)"
        HP.Tag = 0 : hpBonus.Text = "(+0)"
        Stam.Tag = 0 : stamBonus.Text = "(+0)"
        Mana.Tag = 0 : manaBonus.Text = "(+0)"
        SkillListView.Items.Clear()
        SoulstoneView.Items.Clear()
        StatCap.SelectedIndex = 0
        Skillcap.SelectedIndex = 0
        Protection.Tag = 0
        Protection.Checked = False
        ReactiveArmor.Checked = False
        MagicReflection.Checked = False
        WraithForm.Checked = False
        LichForm.Checked = False
        VampiricEmbrace.Checked = False
        HorrificBeast.Checked = False
        DivineFury.Checked = False
        StoneForm.Checked = False
        ' With no skills the spells that need one are closed; a human's mana opens Wraith Form and
        ' Magic Reflection again.
        For Each spell As CheckBox In New CheckBox() {MagicReflection, WraithForm, LichForm, VampiricEmbrace, HorrificBeast, DivineFury, StoneForm}
            spell.Enabled = False
        Next

        ItemBox.Visible = False
        PropsPanel.Visible = False
        For i As Integer = 0 To Layers.Items.Count - 1
            Dim bt As Button = CType(Controls.Find(Layers.Items(i).ToString & "Item", True)(0), Button)
            bt.Text = NONEtext
            bt.Tag = ""
            bt.ForeColor = Color.Black
            bt.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
        Next
        txtweaponSpeed.Text = 1.25
        txtweapondamage.Text = "1-4"
        Sets.Items.Clear()
        PropertyTotal.Items.Clear()
        For i As Integer = 0 To Mods.Count - 1
            If CheckIsSkill(Mods(i).Replace(" ", "_")) Then Continue For
            Dim row As ListViewItem = PropertyTotal.Items.Add(Mods(i))
            ' Blank entries stay as separator rows, without values.
            If Mods(i) <> "" Then
                row.SubItems.Add("0")
                row.SubItems.Add("")
                row.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
            End If
        Next

        ' Empty slots show "<" & SLOTtext & n & ">", the text Slot1_Click recognises.
        For i As Integer = 1 To 16
            Dim slot As Button = CType(Controls.Find(SLOTtext & i, True)(0), Button)
            slot.Text = "<" & SLOTtext & i & ">"
            slot.Tag = ""
            slot.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
        Next
        PetBox.Visible = False
        PetBox.Tag = Nothing
        petmod = False

        avatar.Image = Nothing
        imageFile.Text = ""
        Notepad.Clear()

        LoadSkillList()
        sommaStat()
        sommatutto(-1, -1, "0", False, -1)
        UpdateVisibleMods()
        changed = False
        LockImport = False
    End Sub

    ''' <summary>
    ''' Pet files written since the character was last saved belong to no saved character: they
    ''' are deleted and the list is emptied.
    ''' </summary>
    Private Sub clearPetBuffer()
        For Each petFile As String In PetFilesBuffer
            Try
                File.Delete(Path.Combine(Application.StartupPath & "\PlayerPets\", petFile))
            Catch ex As Exception
            End Try
        Next
        PetFilesBuffer.Clear()
    End Sub

    ''' <summary>
    ''' Stone Form is a transformation, so it cannot stay on together with the other forms:
    ''' checking it drops Lich, Wraith, Vampiric Embrace, Horrific Beast and Reaper Form.
    ''' </summary>
    Private Sub StoneForm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles StoneForm.CheckedChanged
        If Not StoneForm.Checked Then Exit Sub
        LichForm.Checked = False
        WraithForm.Checked = False
        VampiricEmbrace.Checked = False
        HorrificBeast.Checked = False
        chkReaperform.Checked = False
    End Sub

    ''' <summary>
    ''' Taming success and control chance for the pet type chosen in the stable, with the formulas
    ''' of the Bestiary (calcSuccessTM): taming.Text holds its Taming_Required as "min|max", the
    ''' skills come from column 4 of the skill list (at least 20 for humans).
    ''' </summary>
    Public Sub calcControl()
        If taming.Text.Split("|"c).Length < 2 Then
            lbltame.Text = "0%"
            lblControl.Text = "0%"
            Exit Sub
        End If
        Dim tameSkill, lore, tameMin, tameMax, success, controlChance As Single
        Dim forcon, forlore As Integer
        For i As Integer = 0 To SkillListView.Items.Count - 1
            If SkillListView.Items(i).Text = animaltaming Then tameSkill = CSng(SkillListView.Items(i).SubItems(4).Text)
            If SkillListView.Items(i).Text = animallore Then lore = CSng(SkillListView.Items(i).SubItems(4).Text)
        Next
        If human.Checked Then
            If tameSkill < 20 Then tameSkill = 20
            If lore < 20 Then lore = 20
        End If
        tameMin = BaseTools.Testo.LocalFix(taming.Text.Split("|"c)(0))
        tameMax = BaseTools.Testo.LocalFix(taming.Text.Split("|"c)(1))

        ' The skill's place between min and max, as a percentage; below min 0, at max 100.
        success = Math.Abs(tameSkill - tameMin) / (Math.Abs(tameMax - tameMin) / 100)
        If tameSkill < tameMin Or success <= 0 Then success = 0
        If tameSkill >= tameMax Or success >= 100 Then success = 100
        lbltame.Text = Math.Round(success, 1) & "%"

        ' 70% plus 6 a point above the minimum, less 28 (taming) or 14 (lore) a point below it,
        ' averaged over the two skills and kept within 0 to 99.
        Dim aggroA As Double = Math.Round(tameSkill - tameMin, 1)
        Dim aggroB As Double = Math.Round(lore - tameMin, 1)
        If aggroA >= 0 Then forcon = 6 Else forcon = 28
        If aggroB >= 0 Then forlore = 6 Else forlore = 14
        controlChance = 70 + (forcon * aggroA + forlore * aggroB) / 2
        If controlChance < 0 Then controlChance = 0
        If controlChance > 99 Then controlChance = 99
        lblControl.Text = Math.Round(controlChance, 1) & "%"
    End Sub

    ''' <summary>
    ''' Fills the resDiff row of Mypet: how many resistance points the pet has above the minimums
    ''' of its type, summed over the resistance rows (those right above the resDiff row, up to the
    ''' blank separator). text and index give a value being typed into row index that is not in the
    ''' list yet; "" and -1 when there is none.
    ''' </summary>
    Public Sub calcdiff(ByVal text As String, ByVal index As Integer)
        Dim diffRow As Integer = -1
        For i As Integer = 0 To Mypet.Items.Count - 1
            If Mypet.Items(i).Text = resDiff Then
                diffRow = i
                Exit For
            End If
        Next
        If diffRow < 1 Then Exit Sub
        Dim diff As Double = 0
        Dim r As Integer = diffRow - 1
        Do While r >= 0 AndAlso Mypet.Items(r).Text <> ""
            If r = index Then
                diff += BaseTools.Testo.LocalFix(text) - BaseTools.Testo.LocalFix(Mypet.Items(r).SubItems(1).Text)
            Else
                diff += BaseTools.Testo.LocalFix(Mypet.Items(r).SubItems(2).Text) - BaseTools.Testo.LocalFix(Mypet.Items(r).SubItems(1).Text)
            End If
            r -= 1
        Loop
        Mypet.Items(diffRow).SubItems(1).Text = diff
    End Sub

    ''' <summary>
    ''' Fills the petVal row of Mypet: every row with a numeric range (MinValue below MaxValue)
    ''' scores where YourValue lies in it, and the average gives "n/100" with the petJudice piece
    ''' for that band (five pieces: 0-19, 20-39, ... 80-100). obj is an edit of Mypet that is not in
    ''' the list yet (its SubItemEndEditingEventArgs), or Nothing.
    ''' </summary>
    Public Sub JudgePet(ByVal obj As Object)
        Dim valRow As ListViewItem = Nothing
        Dim total As Double = 0
        Dim rows As Integer = 0
        For Each row As ListViewItem In Mypet.Items
            If row.Text = petVal Then valRow = row : Continue For
            If row.SubItems.Count < 4 Then Continue For
            Dim yours As String = row.SubItems(2).Text
            If obj IsNot Nothing AndAlso obj.Item Is row AndAlso obj.SubItem = 2 Then yours = obj.DisplayText
            If Not (IsNumeric(BaseTools.Testo.LocalFix(row.SubItems(1).Text)) And IsNumeric(BaseTools.Testo.LocalFix(yours)) And IsNumeric(BaseTools.Testo.LocalFix(row.SubItems(3).Text))) Then Continue For
            Dim min As Double = BaseTools.Testo.LocalFix(row.SubItems(1).Text)
            Dim max As Double = BaseTools.Testo.LocalFix(row.SubItems(3).Text)
            If max <= min Then Continue For
            Dim part As Double = (BaseTools.Testo.LocalFix(yours) - min) / (max - min)
            If part < 0 Then part = 0
            If part > 1 Then part = 1
            total += part
            rows += 1
        Next
        If valRow Is Nothing Then Exit Sub
        Dim score As Integer = 0
        If rows > 0 Then score = CInt(Math.Round(total / rows * 100))
        Dim pieces() As String = petJudice.Split("|"c)
        Dim band As Integer = Math.Min(score \ 20, pieces.Length - 1)
        valRow.SubItems(1).Text = score & "/100"
        valRow.SubItems(2).Text = pieces(band)
    End Sub

    ''' <summary>
    ''' Fills the Spell Damage tab: lbltotalSDI shows the Spell Damage Increase (the items', plus 10
    ''' in Reaper Form, plus Spellweaving / 12 and the Arcane Circle's focus level under Arcane
    ''' Empowerment), and each school's list shows its spells (the Spell_ entries of
    ''' Magic\school.xml, which the Advanced Info spell list reads) with the damage they deal in
    ''' percent of their base damage: the passive bonus CalcTotalSDI worked out (Magery from
    ''' passiveSDI, Mysticism from passiveSDIMyst; Spellweaving has none, so 100) plus that SDI,
    ''' tripled by a slayer spellbook, doubled by a super slayer one.
    ''' </summary>
    Public Sub calcSDI()
        Dim itemSDI As Single = 0
        For i As Integer = 0 To PropertyTotal.Items.Count - 1
            If PropertyTotal.Items(i).Text = SDI Then
                itemSDI = CSng(PropertyTotal.Items(i).SubItems(1).Text)
                Exit For
            End If
        Next
        If chkReaperform.Checked Then itemSDI += 10
        If chkArcaneempowerment.Checked Then
            For i As Integer = 0 To SkillListView.Items.Count - 1
                If SkillListView.Items(i).Text = spellweaving Then itemSDI += Math.Floor(CSng(SkillListView.Items(i).SubItems(4).Text) / 12)
            Next
            itemSDI += CInt(lblCircleLevel.Text)
        End If
        lbltotalSDI.Text = itemSDI & " %"
        Dim slayer As Single = IIf(rdbSlayer.Checked, 3, IIf(rdbSuperslayer.Checked, 2, 1))

        Dim lists() As ListView = {MagerySDI, SpellweavingSDI, MysticismSDI}
        Dim schools() As String = {magery, spellweaving, mysticism}
        Dim damage() As Single = {CSng(passiveSDI.Tag) + itemSDI, 100 + itemSDI, CSng(passiveSDIMyst.Tag) + itemSDI}
        For s As Integer = 0 To lists.Length - 1
            lists(s).Items.Clear()
            Dim schoolFile As String = Path.Combine(Path.Combine(Application.StartupPath, "Magic"), schools(s) & ".xml")
            If Not File.Exists(schoolFile) Then Continue For
            Dim xmldocument As New Xml.XmlDocument
            xmldocument.XmlResolver = Nothing
            xmldocument.Load(schoolFile)
            ' Spell names are decoded as cmbskill_SelectedIndexChanged does.
            For Each XNode As Xml.XmlNode In xmldocument.ChildNodes(1).ChildNodes
                If XNode.Name.StartsWith("Spell_") = False Then Continue For
                Dim row As ListViewItem = lists(s).Items.Add(XNode.Name.Trim.Replace("Spell_", "").Replace("Spel_", "Spell_").Replace("_", " ").Replace("--", "'").Replace("-", " - "))
                row.SubItems.Add(Math.Floor(damage(s) * slayer) & " %")
                row.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Sorts a property list by each row's place in ModList (the order of Mods.ute), as
    ''' Item_Maker.Save sorts its list; rows ModList lacks go last.
    ''' </summary>
    Private Sub List_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs)
        Dim SortList As ListView = CType(sender, ListView)
        SortList.ListViewItemSorter = New SortByMod(e.Column, SortOrder.Ascending)
        SortList.Sort()
    End Sub

End Class
