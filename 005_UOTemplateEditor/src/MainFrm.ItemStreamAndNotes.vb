' Gives the main form a clipboard import of item properties, a rich-text notes editor and two
' character imports. Each clipboard line that yields at least one ModList mod becomes one item:
' the leading name and each found mod with its value are joined with "$" and handed to
' CreateUOAItem. The notes toolbar shows the selection font through Notepad_SelectionChanged and
' writes family, size, style, color and alignment back to the selection. UOAImport_Click asks the
' UOAssist message window for the client title, stats and skills, while ECImport_Click reads them
' from a log file. Both pass them to ImportCharacter, which sets name, shard, stats and caps,
' rebuilds the skill list from Skills.ute and calls sommatutto last.
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports BaseTools

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reports error20 in two places: before parsing, for clipboard text it cannot use, and after
    ''' the loop, when no line produced an item.
    ''' </summary>
    Private Sub ImportUOAssistItemStreamToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportUOAssistItemStreamToolStripMenuItem.Click
        Dim scanned As String
        Dim flag As Boolean

        ' Hides the popup, and the object held in its Tag gets the default 8.25 pt font back.
        If ItemBox.Visible Then ItemBox.Visible = False : ItemBox.Tag.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)

        ' Line breaks become "|" so the lines can be split, and "a\r\nb\r\n" turns into "a|b|".
        scanned = Clipboard.GetText.Replace(vbCrLf, "|")

        ' CNT counts separators. "a|b|" splits into three parts, so CNT = 2, and the loop below
        ' visits indexes 0 to 2, with the empty last part skipped by its Trim test.
        Dim CNT As Integer = scanned.Split("|").Length - 1

        ' Text whose last line has no line break is refused as a whole.
        If Not scanned.EndsWith("|") Then CNT = 0

        Dim modCount As Integer = 0

        ' This pre-check is case-sensitive on the raw text, while the search for each line works
        ' on lowered text.
        For i = 0 To ModList.Items.Count - 1
            If scanned.Contains((ModList.Items(i).ToString)) Then modCount += 1
        Next

        If CNT = 0 Or modCount = 0 Then
            MsgBox(error20.Split("|"c)(0), MsgBoxStyle.Exclamation, error20.Split("|"c)(1))
            Exit Sub
        End If

        Dim itemCNT As Integer = 0

        flag = False

        ' The Yes/No answer is passed to every created item and decides whether the
        ' closing notice is shown.
        If MsgBox(question17.Split("|"c)(0), MsgBoxStyle.YesNo, question17.Split("|"c)(1)) = vbYes Then
            flag = True
        End If

        ' wait(False) here and wait(True) after the loop bracket the import, and the form stays
        ' disabled in between.
        wait(False)

        Me.Enabled = False

        For k = 0 To CNT Step 1
            If Trim(scanned.Split("|"c)(k)) = "" Then Continue For
            Dim mods As String = ""

            Dim PosBegin As Integer
            Dim PosBegin2 As Integer
            Dim PosBegin3 As Integer
            Dim PosBegin4 As Integer
            Dim PosBegin5 As Integer
            Dim PosBegin6 As Integer

            ' Parsing works on the uoaStream text box, which holds one line at a time.
            uoaStream.Text = scanned.Split("|"c)(k)

            ' The item name is the text before the first keyword found in this order: "crafted
            ' by", "exceptional", "insured", "cursed", "blessed", "weight". Each later test runs
            ' only while mods is empty, so the order of the tests decides, not the position in the
            ' line. In "Fancy Sword Crafted by X", InStr gives 13 and Substring(0, 12) yields
            ' "Fancy Sword$". If none of them is found, no name is written.
            If InStr(uoaStream.Text.ToLower, "crafted by", CompareMethod.Binary) > 0 Then _
                PosBegin2 = InStr(uoaStream.Text.ToLower, "crafted by", CompareMethod.Binary) : mods = Trim(uoaStream.Text.Substring(0, PosBegin2 - 1)) & "$"
            If InStr(uoaStream.Text.ToLower, "exceptional", CompareMethod.Binary) > 0 And mods = "" Then _
                PosBegin3 = InStr(uoaStream.Text.ToLower, "exceptional", CompareMethod.Binary) : mods = Trim(uoaStream.Text.Substring(0, PosBegin3 - 1)) & "$"
            ' Here three more characters before the keyword are cut, such as the "<b>" in front of
            ' a bold "Insured".
            If InStr(uoaStream.Text.ToLower, "insured", CompareMethod.Binary) > 0 And mods = "" Then _
                PosBegin4 = InStr(uoaStream.Text.ToLower, "insured", CompareMethod.Binary) : mods = Trim(uoaStream.Text.Substring(0, PosBegin4 - 4)) & "$" _
            Else If InStr(uoaStream.Text.ToLower, "cursed", CompareMethod.Binary) > 0 And mods = "" Then _
                PosBegin5 = InStr(uoaStream.Text.ToLower, "cursed", CompareMethod.Binary) : mods = Trim(uoaStream.Text.Substring(0, PosBegin5 - 1)) & "$"
            If InStr(uoaStream.Text.ToLower, "blessed", CompareMethod.Binary) > 0 And mods = "" Then _
                PosBegin6 = InStr(uoaStream.Text.ToLower, "blessed", CompareMethod.Binary) : mods = Trim(uoaStream.Text.Substring(0, PosBegin6 - 1)) & "$"

            If InStr(uoaStream.Text.ToLower, "weight", CompareMethod.Binary) > 0 And mods = "" Then _
                PosBegin = InStr(uoaStream.Text.ToLower, "weight", CompareMethod.Binary) : mods = Trim(uoaStream.Text.Substring(0, PosBegin - 1)) & "$"

            ' From here on the whole line is lower case, so every later match and every value read
            ' comes from lowered text.
            uoaStream.Text = uoaStream.Text.ToLower.Replace("<B>Insured</B>", "")
            uoaStream.Text = uoaStream.Text.Replace("<b>", "")
            uoaStream.Text = uoaStream.Text.Replace("</b>", "")
            uoaStream.Text = uoaStream.Text.Replace(",", "")
            uoaStream.Text = uoaStream.Text.Replace("two-handed", TwoHanded)

            Dim tMod As Integer = 0

            ' Each non-blank ModList entry is searched once, and only its first occurrence in the
            ' line is read.
            For i = 0 To ModList.Items.Count - 1
                If Trim(ModList.Items(i).ToString) = "" Then Continue For
                Dim xPos As Integer = 0
                Dim appo As String
                Dim ValLen As Integer = 0

                xPos = InStr(uoaStream.Text.ToLower, ModList.Items(i).ToString.ToLower, CompareMethod.Binary)

                ' A name contained in a longer mod name would match inside it. When the line holds
                ' "reflect physical damage", "physical damage" is skipped for that line, even if
                ' it also appears on its own.
                If InStr(uoaStream.Text.ToLower, "physical damage", CompareMethod.Binary) > 0 AndAlso _
                   InStr(uoaStream.Text.ToLower, "reflect physical damage", CompareMethod.Binary) > 0 AndAlso _
                (ModList.Items(i).ToString.ToLower) = "physical damage" Then
                    Continue For
                End If

                If InStr(uoaStream.Text.ToLower, "damage increase", CompareMethod.Binary) > 0 AndAlso _
                   InStr(uoaStream.Text.ToLower, "spell damage increase", CompareMethod.Binary) > 0 AndAlso _
                (ModList.Items(i).ToString.ToLower) = "damage increase" Then
                    Continue For
                End If

                If xPos > 0 Then
                    ' InStr is 1-based, so adding the name length gives the 0-based index one
                    ' character past the separator. In "anatomy +10", xPos lands on "+". Mid
                    ' reads nothing past the end, where a name ends the line.
                    xPos = xPos + ModList.Items(i).ToString.Length
                    ' A skill name counts only when "+" follows its separator, so "anatomy +10" is
                    ' read and a bare mention of the skill is not.
                    If CheckIsSkill(ModList.Items(i).ToString) Then
                        If Mid(uoaStream.Text, xPos + 1, 1) <> "+" Then
                            Continue For
                        End If
                    End If

                    ' The value runs from xPos to the next space or the line end. In "anatomy +10
                    ' x", ValLen becomes 3.
                    For sml = xPos To uoaStream.Text.Length - 1 Step 1
                        If uoaStream.Text(sml) = " " Then Exit For
                        ValLen += 1
                    Next

                    ' Mid is 1-based, hence xPos + 1, which gives "+10" and then "10". The name
                    ' keeps ModList's own case, so a list entry "Anatomy" gives "Anatomy 10".
                    appo = Trim(ModList.Items(i) & " " & Mid(uoaStream.Text, xPos + 1, ValLen).Replace("+", ""))

                    mods &= appo & "$"

                    tMod += 1

                End If
            Next

            ' Underscores become spaces in every entry, the item name included.
            mods = mods.Replace("_", " ")

            ' This test uses the original line, so it is case-sensitive, and "weapon" is appended
            ' without a trailing "$".
            If scanned.Split("|"c)(k).Contains("weapon") Then mods &= "weapon"

            ' A line with no mod found creates no item, even if a name was found.
            If tMod > 0 Then CreateUOAItem(mods, flag) : itemCNT += 1

        Next

        wait(True)

        Me.Enabled = True

        ' Runs only after the form is enabled again, so the form is usable when no item was made.
        If itemCNT <= 0 Then MsgBox(error20.Split("|"c)(0), MsgBoxStyle.Exclamation, error20.Split("|"c)(1)) : Exit Sub

        If flag Then MsgBox(question18.Split("|"c)(0), MsgBoxStyle.Information, question18.Split("|"c)(1))

    End Sub

    ''' <summary>
    ''' Setting SelectedIndex to -1 and back raises the combo box's change event even when the
    ''' selection is unchanged, so the tab's view is refreshed on every visit.
    ''' </summary>
    Private Sub TabControl1_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If ItemBox.Visible Then ItemBox.Visible = False : ItemBox.Tag.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
        If TabControl1.SelectedTab Is AdvancedInfo Then Dim myIndex As Integer = cmbspell.SelectedIndex : cmbspell.SelectedIndex = -1 : cmbspell.SelectedIndex = myIndex
        If TabControl1.SelectedTab Is CraftingInfo Then Dim mySIndex As Integer = cmbCraftSkills.SelectedIndex : cmbCraftSkills.SelectedIndex = -1 : cmbCraftSkills.SelectedIndex = mySIndex
        If TabControl1.SelectedTab Is SpellDamage Then calcSDI()
    End Sub

    Private Sub ItemList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemList.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Notepad_SelectionChanged looks up the selection's family by name in this list, and a family
    ''' missing from it gives index -1.
    ''' </summary>
    Private Sub AddFonts()
        Dim installedFonts As New Drawing.Text.InstalledFontCollection
        Dim MyFont As FontFamily

        For Each MyFont In installedFonts.Families
            FontSelect.Items.Add(MyFont.Name)
        Next
    End Sub
    Private Sub Bold_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Bold.Click
        ' A selection in several fonts has no SelectionFont and is left as it is, here and below.
        If Notepad.SelectionFont Is Nothing OrElse Not Notepad.SelectionFont.FontFamily.IsStyleAvailable(FontStyle.Bold) Then Exit Sub
        Dim theFont As Font = Notepad.SelectionFont
        Dim style As New FontStyle
        With theFont
            ' -CInt(True) is 1 in VB, so each term adds its flag exactly when its condition holds.
            ' Only Bold uses Not, which toggles it while the other three flags are kept: a bold
            ' italic selection becomes plain italic.
            style = -CInt(Not .Bold) * FontStyle.Bold
            style += -CInt(.Italic) * FontStyle.Italic
            style += -CInt(.Underline) * FontStyle.Underline
            style += -CInt(.Strikeout) * FontStyle.Strikeout
            Notepad.SelectionFont = New Font(theFont, style)
        End With
        ' Focus goes back to Notepad after the toolbar click, so typing continues in the notes.
        Notepad.Focus()
    End Sub
    Private Sub Italic_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Italic.Click
        If Notepad.SelectionFont Is Nothing OrElse Not Notepad.SelectionFont.FontFamily.IsStyleAvailable(FontStyle.Italic) Then Exit Sub
        Dim theFont As Font = Notepad.SelectionFont
        Dim style As New FontStyle
        With theFont
            ' Same sum as in Bold_Click, with Not toggling Italic.
            style = -CInt(.Bold) * FontStyle.Bold
            style += -CInt(Not .Italic) * FontStyle.Italic
            style += -CInt(.Underline) * FontStyle.Underline
            style += -CInt(.Strikeout) * FontStyle.Strikeout
            Notepad.SelectionFont = New Font(theFont, style)
        End With
        Notepad.Focus()
    End Sub
    Private Sub Underline_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Underline.Click
        If Notepad.SelectionFont Is Nothing OrElse Not Notepad.SelectionFont.FontFamily.IsStyleAvailable(FontStyle.Underline) Then Exit Sub
        Dim theFont As Font = Notepad.SelectionFont
        Dim style As New FontStyle
        With theFont
            style = -CInt(.Bold) * FontStyle.Bold
            style += -CInt(.Italic) * FontStyle.Italic
            ' Same sum as in Bold_Click, with Not toggling Underline.
            style += -CInt(Not .Underline) * FontStyle.Underline
            style += -CInt(.Strikeout) * FontStyle.Strikeout
            Notepad.SelectionFont = New Font(theFont, style)
        End With
        Notepad.Focus()
    End Sub
    Private Sub Strikeout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Strikeout.Click
        If Notepad.SelectionFont Is Nothing OrElse Not Notepad.SelectionFont.FontFamily.IsStyleAvailable(FontStyle.Strikeout) Then Exit Sub
        Dim theFont As Font = Notepad.SelectionFont
        Dim style As New FontStyle
        With theFont
            style = -CInt(.Bold) * FontStyle.Bold
            style += -CInt(.Italic) * FontStyle.Italic
            style += -CInt(.Underline) * FontStyle.Underline
            ' Same sum as in Bold_Click, with Not toggling Strikeout.
            style += -CInt(Not .Strikeout) * FontStyle.Strikeout
            Notepad.SelectionFont = New Font(theFont, style)
        End With
        Notepad.Focus()
    End Sub

    Private Sub Notepad_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notepad.SelectionChanged
        ' A selection in several fonts has no SelectionFont, and the toolbar then keeps its last
        ' values.
        If Notepad.SelectionFont Is Nothing Then Exit Sub
        ' Setting SelectedIndex raises FontSelect_SelectedIndexChanged when the index changes,
        ' which applies the shown family to the selection again.
        FontSelect.SelectedIndex = FontSelect.Items.IndexOf(Notepad.SelectionFont.FontFamily.Name)
        ' The size is shown rounded to whole points, so 8.25 shows as 8.
        Fontsize.Text = CStr(Math.Round(Notepad.SelectionFont.SizeInPoints))
        ColorPicker1.Color = Notepad.SelectionColor
    End Sub

    Private Sub FontSelect_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FontSelect.SelectedIndexChanged
        Dim theFont As Font = Notepad.SelectionFont
        ' An empty box is filled with the selection's family before the family is built from it.
        If FontSelect.Text = "" Then FontSelect.Text = theFont.FontFamily.Name

        Dim theFamily As New FontFamily(FontSelect.Text)
        Dim theStyle As FontStyle = FontStyle.Regular
        ' Size and style fall back to 8.25 and Regular when the selection has several fonts.
        Dim theSize As Single = 8.25

        If Not theFont Is Nothing Then
            theStyle = theFont.Style
            theSize = theFont.Size
        End If

        ' Falls back to Regular, then Italic, then Bold when the family lacks the current style,
        ' so a bold selection moved to a family without Bold becomes Regular. A family offering
        ' none of these leaves the selection as it is.
        If theFamily.IsStyleAvailable(theStyle) Then
            Notepad.SelectionFont = New Font(theFamily, theSize, theStyle)
        ElseIf theFamily.IsStyleAvailable(FontStyle.Regular) Then
            Notepad.SelectionFont = New Font(theFamily, theSize, FontStyle.Regular)
        ElseIf theFamily.IsStyleAvailable(FontStyle.Italic) Then
            Notepad.SelectionFont = New Font(theFamily, theSize, FontStyle.Italic)
        ElseIf theFamily.IsStyleAvailable(FontStyle.Bold) Then
            Notepad.SelectionFont = New Font(theFamily, theSize, FontStyle.Bold)
        End If
    End Sub

    Private Sub Fontsize_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Fontsize.SelectedIndexChanged
        Dim theFont As Font = Notepad.SelectionFont
        ' With a mixed selection, the form's own font family and Regular style are used.
        Dim theFamily As FontFamily = Me.Font.FontFamily
        Dim theSize As Single = 8.0
        Dim theStyle As FontStyle = FontStyle.Regular

        If Not theFont Is Nothing Then
            theSize = theFont.SizeInPoints
            theStyle = theFont.Style
            theFamily = theFont.FontFamily
        End If

        ' An empty box shows the current rounded size. The text is then parsed by
        ' Convert.ToSingle, which throws on text that is not a number.
        If Fontsize.Text = "" Then Fontsize.Text = CStr(Math.Round(theSize))

        ' The Font constructor's default unit is points, matching the SizeInPoints read above.
        Notepad.SelectionFont = New Font(theFamily, Convert.ToSingle(Fontsize.Text), theStyle)
    End Sub

    Private Sub ColorPicker1_ColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColorPicker1.ColorChanged
        Notepad.SelectionColor = ColorPicker1.Color
    End Sub

    ''' <summary>
    ''' SelectionAlignment applies to every paragraph the selection touches.
    ''' </summary>
    Private Sub alignleft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles alignleft.Click
        Notepad.SelectionAlignment = HorizontalAlignment.Left
    End Sub
    Private Sub aligncenter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles aligncenter.Click
        Notepad.SelectionAlignment = HorizontalAlignment.Center
    End Sub
    Private Sub alignright_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles alignright.Click
        Notepad.SelectionAlignment = HorizontalAlignment.Right
    End Sub

    Private Sub SkillListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SkillListView.SelectedIndexChanged
    End Sub

    Public Function GetLowWord(ByRef pintValue As Int32) As Int32
        ' Keeps the low 16 bits, so &H10064 gives &H64 = 100.
        GetLowWord = pintValue And 65535
    End Function
    Public Function GetLowWord(ByRef pudtValue As IntPtr) As Int32
        ' ToInt32 throws OverflowException for a pointer value outside the Int32 range.
        GetLowWord = GetLowWord(pudtValue.ToInt32)
    End Function
    Public Function GetHighWord(ByRef pintValue As Int32) As Int32
        ' The sign bit is handled separately because integer division of a negative value gives a
        ' negative result. &HFFFF0000 yields &H7FFF Or &H8000 = 65535, so the result always lies
        ' between 0 and 65535.
        If ((pintValue And &H80000000) = &H80000000) Then
            GetHighWord = (((pintValue And &H7FFF0000) \ &H10000) Or &H8000&)
        Else
            ' For a non-negative value, &H00020003 gives 2.
            GetHighWord = ((pintValue And &HFFFF0000) \ &H10000)
        End If
    End Function
    Private Sub UOAImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UOAImport.Click
        ' Finds UOAssist's message window by its class and title.
        Dim UOAhWnd As IntPtr = Utility.FindWindow("UOASSIST-TP-MSG-WND", "UOASSIST-TP-MSG-WND")
        Dim hndwin As IntPtr
        Dim textLength As Int32
        Dim strBuilder As StringBuilder
        Dim title As String = ""

        ' Nothing is read unless this first message returns nonzero.
        If SendMessage(UOAhWnd, ATTIVA, Me.Handle, 0) = 0 Then
            MsgBox(error21.Split("|"c)(0), MsgBoxStyle.Critical, error21.Split("|"c)(1))
            Exit Sub
        End If

        ' The message box waits for the user before the client window is queried.
        MsgBox(question19.Split("|"c)(0), MsgBoxStyle.Exclamation, question19.Split("|"c)(1))

        'Ottengo il nome char
        hndwin = SendMessage(UOAhWnd, GetUOWindowHandle, Nothing, Nothing)
        ' With no client window or an empty title, title stays empty and ImportCharacter leaves
        ' name and shard alone.
        If hndwin.ToInt32 > 0 Then 'If the window does exist...
            'Getting the character name...
            textLength = GetWindowTextLength(hndwin)
            If textLength <> 0 Then
                ' The capacity is the length plus one for the terminating null that GetWindowText
                ' writes.
                strBuilder = New StringBuilder("", textLength + 1)
                GetWindowText(hndwin, strBuilder, strBuilder.Capacity)
                title = strBuilder.ToString()
            End If
        End If

        '1 -> struct number
        ImportCharacter(title, GetLowWord(SendMessage(UOAhWnd, GetStat, 0, 0)), GetLowWord(SendMessage(UOAhWnd, GetStat, 1, 0)), GetLowWord(SendMessage(UOAhWnd, GetStat, 2, 0)),
                        Function(i, name) SendMessage(UOAhWnd, GetSkill, i, 1))
    End Sub

    ''' <summary>
    ''' Fills the character from an import (UOAssist, or the Enhanced Client's Data.log): the title
    ''' "Name (Shard)", maybe after "Ultima Online - " (empty leaves name and shard); strength,
    ''' intelligence and dexterity; skillValue gives skill i of Skills.ute (named name) in tenths,
    ''' 0 leaving it out.
    ''' </summary>
    Private Sub ImportCharacter(ByVal title As String, ByVal ZeroSix As Integer, ByVal Thirty As Integer, ByVal TwentyFour As Integer, ByVal skillValue As Func(Of Integer, String, Integer))
        Dim intj As Boolean
        Dim dj As Boolean
        Dim strj As Boolean
        Dim tStat As Integer
        Dim totDif As Integer
        Dim Val As String

        If title <> "" Then
            CharName.Text = title

            Dim realm As String = ""
            Dim indx As Integer

            CharName.Text = CharName.Text.Replace("Ultima Online - ", "").Trim
            ' The title needs a "(". "Ultima Online - Bob (Atlantic)" gives realm "Atlantic" and
            ' name "Bob", but without one, index 1 of the split does not exist and an exception is
            ' raised.
            realm = CharName.Text.Split("(")(1).Replace(")", "").Trim
            ' Replace removes the realm text wherever it occurs, inside the name too.
            CharName.Text = CharName.Text.Replace(realm, "").Replace(")", "").Replace("(", "").Trim
            indx = ShardList.Items.IndexOf(realm)
            ShardList.SelectedIndex = indx
            ' A realm missing from the list is kept as typed.
            ShardList.Text = realm
        End If

        ' The highest raw value is found before capping, and on a tie several flags are set.
        tStat = Math.Max(ZeroSix, Thirty)
        tStat = Math.Max(tStat, TwentyFour)

        If ZeroSix = tStat Then strj = True
        If TwentyFour = tStat Then intj = True
        If Thirty = tStat Then dj = True

        If ZeroSix > 125 Then ZeroSix = 125
        If Thirty > 125 Then Thirty = 125
        If TwentyFour > 125 Then TwentyFour = 125

        totDif = ZeroSix + Thirty + TwentyFour - 255

        If totDif < 0 Then totDif = 0

        ' After the cap of 125, any total over 255 is taken from one highest stat, tried in the
        ' order ZeroSix, Thirty, TwentyFour. Raw 130, 125, 10 caps to 125, 125, 10, totDif is 5,
        ' and ZeroSix becomes 120.
        If strj Then
            ZeroSix -= totDif
        ElseIf dj Then
            Thirty -= totDif
        ElseIf intj Then
            TwentyFour -= totDif
        End If

        ' The cap is the total rounded up to a step of 5 within 225 to 255: 248 gives 250, exactly
        ' 250 gives 250, and 200 gives 225.
        If (ZeroSix + Thirty + TwentyFour) > 250 Then
            StatCap.Text = 255
        ElseIf (ZeroSix + Thirty + TwentyFour) > 245 Then
            StatCap.Text = 250
        ElseIf (ZeroSix + Thirty + TwentyFour) > 240 Then
            StatCap.Text = 245
        ElseIf (ZeroSix + Thirty + TwentyFour) > 235 Then
            StatCap.Text = 240
        ElseIf (ZeroSix + Thirty + TwentyFour) > 230 Then
            StatCap.Text = 235
        ElseIf (ZeroSix + Thirty + TwentyFour) > 225 Then
            StatCap.Text = 230
        Else
            StatCap.Text = 225
        End If

        str.Tag = ZeroSix
        [int].Tag = Thirty
        dex.Tag = TwentyFour

        sommaStat()

        SkillListView.Items.Clear()
        ' tG is never shown and only holds the skill names in file order.
        Dim tG As New ComboBox
        Dim f As Integer = FreeFile()

        ' One skill name per line. The line order is the index given to skillValue.
        FileOpen(f, Path.Combine(Application.StartupPath, "Skills.ute"), OpenMode.Input)

        While Not EOF(f)
            Val = Trim(LineInput(f))
            ' Underscores become spaces, so names with spaces match the keys ECImport_Click builds
            ' from its log fields.
            Val = Val.Replace("_", " ")
            tG.Items.Add(Val)
        End While

        FileClose(f)

        Dim totSkill As Integer = 0

        For i = 0 To tG.Items.Count - 1 Step 1

            Dim couvalue As Integer = skillValue(i, tG.Items.Item(i).ToString)

            ' A value of zero or less leaves the skill out of the list.
            If couvalue > 0 Then
                Dim appo As Single
                Dim li As ListViewItem
                li = New ListViewItem(tG.Items.Item(i).ToString)
                li.Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
                ' Tenths become points, so 1005 gives 100.5.
                appo = CSng(couvalue / 10)
                ' CInt rounds after each skill, half to even, so the total can differ from the
                ' exact sum: 0 + 100.5 gives 100.
                totSkill = CInt(totSkill + appo)
                ' The columns after the name are value, 0, cap and 0.
                li.SubItems.Add(CStr(appo))
                li.SubItems.Add(CStr(0))
                ' The cap is the smallest of 100, 105, 110, 115 and 120 not below the value, so
                ' 100.5 gets 105, 115 gets 115, and anything over 115 gets 120.
                If appo > 115 Then
                    li.SubItems.Add(CStr(120))
                ElseIf appo > 110 Then
                    li.SubItems.Add(CStr(115))
                ElseIf appo > 105 Then
                    li.SubItems.Add(CStr(110))
                ElseIf appo > 100 Then
                    li.SubItems.Add(CStr(105))
                Else
                    li.SubItems.Add(CStr(100))
                End If
                li.SubItems.Add(CStr(0))
                SkillListView.Items.Add(li)
            End If
        Next

        ' The skill cap is the rounded total stepped up by 5 from 700 to 720: 712 gives 715, and
        ' 700 or less gives 700.
        If totSkill > 715 Then
            Skillcap.Text = 720
        ElseIf totSkill > 710 Then
            Skillcap.Text = 715
        ElseIf totSkill > 705 Then
            Skillcap.Text = 710
        ElseIf totSkill > 700 Then
            Skillcap.Text = 705
        Else
            Skillcap.Text = 700
        End If

        ' Called last, once the stats, both caps and the skill list are filled.
        sommatutto(-1, -1, "0", False, -1)

    End Sub

    Private Sub ECImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ECImport.Click
        ' LockImport enables the button while the client is installed, even with no log yet.
        Dim log As String = WoWindow()
        ' With no file, the import ends without any message.
        If File.Exists(log) = False Then Exit Sub
        ' The log's first line, as the client writes Item.log: a 21-character time stamp, then
        ' "Name (Shard)|Strength 100|Intelligence 25|Dexterity 100|Magery 100.5|..." (one
        ' "<skill> <value>" field per skill; a name that is no skill in Skills.ute is not read).
        Dim R As New StreamReader(log)
        ' Substring(21) drops the time stamp, so field 0 is the "Name (Shard)" title and is passed
        ' on as it is.
        Dim fields() As String = R.ReadLine().Substring(21).Split("|"c)
        ' The reader is closed first because File.Delete fails on a file that is still held open.
        R.Close()
        ' The log is deleted, so a log can be imported only once.
        File.Delete(log)
        Dim values As New Dictionary(Of String, Double)
        For c As Integer = 1 To fields.Length - 1
            ' Each field is split at its last space, so "Evaluating Intelligence 80" gives the key
            ' "Evaluating Intelligence" and 80. Val reads "." as the decimal point in any culture,
            ' and a repeated name keeps its last value.
            values(Trim(fields(c).Substring(0, InStrRev(fields(c), " ")))) = Val(Mid(fields(c), InStrRev(fields(c), " ") + 1))
        Next
        ' A name missing from the log reads as 0, so that skill is left out and that stat is 0.
        Dim value = Function(name As String) If(values.ContainsKey(name), values(name), 0)
        ' Skills go back to tenths, so 100.5 * 10 gives 1005, which ImportCharacter divides by 10
        ' again. The index i is not used here.
        ImportCharacter(fields(0), CInt(value("Strength")), CInt(value("Intelligence")), CInt(value("Dexterity")), Function(i, name) CInt(value(name) * 10))
    End Sub

End Class
