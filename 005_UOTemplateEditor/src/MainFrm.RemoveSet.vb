' Undoes a saved template on the editor form by reading its XML file and taking each listed
' modifier's value back off the form's lists, totals and bonus labels, then dropping the
' template's row from Sets. Each element under the file's root names a modifier, which is matched
' against ModList once underscores become spaces. Its text is "value|mode", or only a mode for
' modifiers that CheckIsNoValueProps reports as valueless. The "Per Piece" mode repeats the
' subtraction once for each qualifying layer, while other modes subtract once unless
' CheckIsNoSumProp excludes the modifier. sommatutto, sommaStat and UpdateVisibleMods then
' recompute and refresh the views.
Imports System.Windows.Forms
Imports System.IO
Imports System.Math
Imports BaseTools.FileOperations
Imports System.Xml
Imports BaseTools.XMLOP
Imports BaseTools


Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form




    'Remove the specified template from affected item.
    Sub RemoveSet(ByVal filename As String)
        Dim nomefile As String = filename
        ' A missing file leaves every view untouched; nothing, including the Sets row, is removed.
        If Not File.Exists(nomefile) Then Exit Sub
        Dim notvalue As Boolean
        Dim xd As New XmlDocument()
        ' With no resolver, loading the file fetches no external DTDs or entities.
        xd.XmlResolver = Nothing

        xd.Load(nomefile)
        Dim tagvalue As String
        Dim propwithsum As String
        ' ChildNodes(1) is taken as the root element, so the file is expected to begin with one
        ' node, such as the XML declaration, before the root.
        For i As Integer = 0 To xd.ChildNodes(1).ChildNodes.Count - 1
            ' Elements whose names, with underscores turned into spaces, are not ModList entries
            ' are skipped entirely.
            If ModList.Items.IndexOf(xd.ChildNodes(1).ChildNodes(i).Name.Replace("_", " ")) <> -1 Then
                Dim PROP As String = ModList.Items.Item(ModList.Items.IndexOf(xd.ChildNodes(1).ChildNodes(i).Name.Replace("_", " "))).ToString
                Dim templatevalue As String = 0
                notvalue = CheckIsNoValueProps(PROP.Replace(" ", "_"))
                ' The value string comes from ReadElement, given the same file and the underscore
                ' form of the modifier name.
                tagvalue = ReadElement(nomefile, PROP.Replace(" ", "_"))
                If tagvalue <> "" And PROP <> "" Then
                    Dim setval As Integer = 0
                    propwithsum = ""
                    ' Valued modifiers must contain "|"; for "5|Per Piece", setval becomes 5 and
                    ' the mode becomes "Per Piece". Valueless ones keep setval at 0, so later
                    ' subtractions leave totals unchanged.
                    If notvalue = False Then
                        setval = tagvalue.Split("|")(0)
                        propwithsum = tagvalue.Split("|")(1)
                    Else
                        propwithsum = tagvalue
                    End If
                    If propwithsum = "Per Piece" Then
                        Dim layer As String
                        Dim loc As String
                        ' Every layer is checked, so a Per Piece modifier is subtracted from the
                        ' totals once for each layer that passes the test below. Three qualifying
                        ' layers with setval 5 lower a total by 15.
                        For c As Integer = 0 To Layers.Items.Count - 1

                            ' The layer's entry is read from the same template file by the layer
                            ' name with spaces turned into underscores.
                            layer = ReadElement(filename, Layers.Items.Item(c).ToString.Replace(" ", "_"))
                            If layer <> "" Then
                                ' The location is the text before the first "." and then after the
                                ' first "_", trimmed: "A_B.C" gives "B". An entry without "_"
                                ' throws here.
                                loc = layer.Split(".")(0)
                                loc = Trim(loc.Split("_")(1))
                                ' Both sides of Or are evaluated, and Find(...)(0) throws if no
                                ' control named layer & "Item" exists. The layer counts only when
                                ' neither the location nor that control's text shows a none
                                ' marker.
                                If Not (loc.Contains("<NONE>") Or loc.Contains(NONEtext)) And Not Me.Controls.Find(Layers.Items.Item(c).ToString & "Item", True)(0).Text.Contains(NONEtext) Then
                                    ' The control's Tag is expected to hold the ListView of that
                                    ' piece's properties.
                                    Dim PropsList As ListView = Me.Controls.Find(Layers.Items.Item(c).ToString & "Item", True)(0).Tag
                                    Dim finded As Boolean = False
                                    notvalue = CheckIsNoValueProps(PROP.Replace(" ", "_"))
                                    For Y As Integer = 0 To PropsList.Items.Count - 1

                                        If PropsList.Items(Y).Text = PROP Then
                                            finded = True
                                            ' Valueless modifiers are left in the piece's list
                                            ' untouched.
                                            If notvalue Then Exit For
                                            ' Column 1 holds the number as text; VB converts it,
                                            ' subtracts setval and writes the result back. A row
                                            ' that reaches 0 is removed, and Exit For follows at
                                            ' once, so the shifted indices are never read.
                                            PropsList.Items(Y).SubItems(1).Text = PropsList.Items(Y).SubItems(1).Text - setval
                                            If PropsList.Items(Y).SubItems(1).Text = 0 Then PropsList.Items(Y).Remove()
                                            Exit For
                                        End If
                                    Next
                                    ' A modifier absent from the piece's list gets a new row;
                                    ' valued ones start at -setval.
                                    If finded = False Then
                                        Dim istanza0 As ListViewItem = PropsList.Items.Add(PROP)
                                        If notvalue = False Then
                                            ' The piece never got the bonus, so it is owed the
                                            ' amount taken off the totals below.
                                            istanza0.SubItems.Add(-setval)
                                        End If
                                    End If
                                    Dim reversemw As Boolean = False
                                    ' mageweapon is totalled under magery, so the name is swapped
                                    ' for the total and skill lookups and restored afterwards.
                                    If PROP = mageweapon Then
                                        PROP = magery
                                        reversemw = True
                                    End If

                                    Dim isskill As Boolean = CheckIsSkill(PROP.Replace(" ", "_"))
                                    If Not isskill Then
                                        ' Every PropertyTotal row whose text matches is reduced,
                                        ' not just the first.
                                        For ic As Integer = 0 To PropertyTotal.Items.Count - 1
                                            If PropertyTotal.Items(ic).Text = PROP Then

                                                ' Stat bonuses also keep a running number in a Tag,
                                                ' which is reduced and redisplayed as "(+n)" in its
                                                ' label.
                                                If PROP = STBonus Then
                                                    strBonus.Tag = CDbl(strBonus.Tag) - setval
                                                    strBonus.Text = "(+" & strBonus.Tag & ")"
                                                End If
                                                If PROP = DXBonus Then
                                                    dexBonus.Tag = CDbl(dexBonus.Tag) - setval
                                                    dexBonus.Text = "(+" & dexBonus.Tag & ")"
                                                End If
                                                If PROP = INBonus Then
                                                    intBonus.Tag = CDbl(intBonus.Tag) - setval
                                                    intBonus.Text = "(+" & intBonus.Tag & ")"
                                                End If
                                                If PROP = HPIBonus Then
                                                    ' HP, Stam and Mana hold the numbers in their Tags,
                                                    ' while hpBonus, stamBonus and manaBonus show the
                                                    ' text.
                                                    HP.Tag = CDbl(HP.Tag) - setval
                                                    hpBonus.Text = "(+" & HP.Tag & ")"
                                                End If
                                                If PROP = SIBonus Then
                                                    Stam.Tag = CDbl(Stam.Tag) - setval
                                                    stamBonus.Text = "(+" & Stam.Tag & ")"
                                                End If
                                                If PROP = MIBonus Then
                                                    Mana.Tag = CDbl(Mana.Tag) - setval
                                                    manaBonus.Text = "(+" & Mana.Tag & ")"
                                                End If
                                                PropertyTotal.Items(ic).SubItems(1).Text = PropertyTotal.Items(ic).SubItems(1).Text - setval
                                            End If
                                        Next
                                    Else
                                        Dim found As Boolean = False
                                        ' Protection is forced off while skill and soulstone rows
                                        ' change, and restored afterwards so the user's setting is
                                        ' unchanged on exit.
                                        Dim backupProctection As Boolean = Protection.Checked
                                        Protection.Checked = False
                                        For I0 As Integer = 0 To SkillListView.Items.Count - 1
                                            If SkillListView.Items(I0).Text = PROP Then
                                                ' Column 2 is reduced, but whether the row is
                                                ' removed depends on column 1 being 0.
                                                SkillListView.Items(I0).SubItems.Item(2).Text = SkillListView.Items(I0).SubItems(2).Text - setval
                                                If SkillListView.Items(I0).SubItems(1).Text = 0 Then
                                                    SkillListView.Items.Item(I0).Remove()
                                                End If
                                                found = True
                                                ' Totals are recomputed as soon as a skill row
                                                ' changes, before the soulstone search is skipped.
                                                sommatutto(-1, -1, "0", False, -1)
                                                Exit For
                                            End If
                                        Next
                                        ' A skill missing from SkillListView is searched in
                                        ' SoulstoneView, where the skill name is in column 1 and
                                        ' the value in column 3.
                                        If found = False Then
                                            For I0 As Integer = 0 To SoulstoneView.Items.Count - 1
                                                If SoulstoneView.Items(I0).SubItems(1).Text = PROP Then
                                                    SoulstoneView.Items(I0).SubItems(3).Text = SoulstoneView.Items(I0).SubItems(3).Text - setval
                                                    ' A soulstone row is removed when column 2 is 0;
                                                    ' Exit For then stops the loop before shifted
                                                    ' indices are used.
                                                    If SoulstoneView.Items(I0).SubItems(2).Text = 0 Then
                                                        SoulstoneView.Items.Item(I0).Remove()
                                                    End If
                                                    found = True
                                                    Exit For
                                                End If
                                            Next
                                        End If
                                        Protection.Checked = backupProctection
                                    End If
                                    If reversemw = True Then
                                        PROP = mageweapon
                                    End If

                                End If

                            End If
                        Next
                    Else
                        notvalue = CheckIsNoValueProps(PROP.Replace(" ", "_"))
                        ' Modifiers that are not Per Piece are subtracted once from the totals.
                        ' No-sum ones leave everything as is, and they still lose their Sets row
                        ' below.
                        Dim NoSumProp As Boolean = CheckIsNoSumProp(PROP.Replace(" ", "_"))
                        If NoSumProp = True Then

                        Else
                            Dim reversemw As Boolean = False
                            If PROP = mageweapon Then
                                PROP = magery
                                reversemw = True
                            End If

                            Dim isskill As Boolean = CheckIsSkill(PROP.Replace(" ", "_"))
                            If Not isskill Then
                                ' The same stat and total updates as the Per Piece branch, without
                                ' a piece list to change.
                                For ic As Integer = 0 To PropertyTotal.Items.Count - 1
                                    If PropertyTotal.Items(ic).Text = PROP Then

                                        If PROP = STBonus Then
                                            strBonus.Tag = CDbl(strBonus.Tag) - setval
                                            strBonus.Text = "(+" & strBonus.Tag & ")"
                                        End If
                                        If PROP = DXBonus Then
                                            dexBonus.Tag = CDbl(dexBonus.Tag) - setval
                                            dexBonus.Text = "(+" & dexBonus.Tag & ")"
                                        End If
                                        If PROP = INBonus Then
                                            intBonus.Tag = CDbl(intBonus.Tag) - setval
                                            intBonus.Text = "(+" & intBonus.Tag & ")"
                                        End If
                                        If PROP = HPIBonus Then
                                            HP.Tag = CDbl(HP.Tag) - setval
                                            hpBonus.Text = "(+" & HP.Tag & ")"
                                        End If
                                        If PROP = SIBonus Then
                                            Stam.Tag = CDbl(Stam.Tag) - setval
                                            stamBonus.Text = "(+" & Stam.Tag & ")"
                                        End If
                                        If PROP = MIBonus Then
                                            Mana.Tag = CDbl(Mana.Tag) - setval
                                            manaBonus.Text = "(+" & Mana.Tag & ")"
                                        End If
                                        PropertyTotal.Items(ic).SubItems(1).Text = PropertyTotal.Items(ic).SubItems(1).Text - setval
                                    End If
                                Next

                            Else
                                Dim found As Boolean = False
                                ' Same skill then soulstone lookup as above, but Protection is not
                                ' toggled on this path.
                                For I0 As Integer = 0 To SkillListView.Items.Count - 1
                                    If SkillListView.Items(I0).Text = PROP Then
                                        SkillListView.Items(I0).SubItems.Item(2).Text = SkillListView.Items(I0).SubItems(2).Text - setval
                                        If SkillListView.Items(I0).SubItems(1).Text = 0 Then
                                            SkillListView.Items.Item(I0).Remove()
                                        End If
                                        found = True
                                        sommatutto(-1, -1, "0", False, -1)
                                        Exit For
                                    End If
                                Next
                                If found = False Then
                                    For I0 As Integer = 0 To SoulstoneView.Items.Count - 1
                                        If SoulstoneView.Items(I0).SubItems(1).Text = PROP Then
                                            SoulstoneView.Items(I0).SubItems(3).Text = SoulstoneView.Items(I0).SubItems(3).Text - setval
                                            If SoulstoneView.Items(I0).SubItems(2).Text = 0 Then
                                                SoulstoneView.Items(I0).Remove()
                                            End If
                                            found = True
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                            If reversemw = True Then
                                PROP = mageweapon
                            End If
                        End If


                    End If

                End If


            End If
        Next
        ' With all elements processed, the totals and stats are recomputed once more from the
        ' updated lists.
        sommatutto(-1, -1, "0", False, -1)
        sommaStat()
        ' The set name is the file name without its extension. The split on "\" keeps the last
        ' segment, and a name with "_" keeps the part after the first one: "X_Name_2" gives
        ' "Name".
        Dim NomeTmp0 As String = Path.GetFileNameWithoutExtension(nomefile)
        NomeTmp0 = NomeTmp0.Split("\")(NomeTmp0.Split("\").Length - 1)
        If NomeTmp0.Contains("_") Then
            NomeTmp0 = NomeTmp0.Split("_")(1)
        End If
' Removing a row shifts later indices and leaves the For bound past the end, so after each removal
' the scan starts again from index 0. This removes every row with the set name, duplicates
' included.
Remove:
        For i As Integer = 0 To Sets.Items.Count - 1
            If NomeTmp0 = Sets.Items(i).Text Then
                Sets.Items(i).Remove()
                GoTo Remove
            End If
        Next
        ' Refreshes the modifier views after all lists have been changed.
        UpdateVisibleMods()
    End Sub

End Class
