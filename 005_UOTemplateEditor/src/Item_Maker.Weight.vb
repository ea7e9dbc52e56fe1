' Works out the weight budget of the item being edited, from the rows in PropertyList. calcWeight
' reads each property's weight per point and cap from XML files next to the program, and adds each
' row's share of its cap to a total that it shows in lblweight. For armor resists it also adds the
' base armor's resist values to the cap, and it adds or removes the Elf-only and Gargoyle-only
' rows to match the armor type, restarting the pass after a removal. The Remove, Exit and Save
' handlers share the saved flag with checkSaved. Removing a row sets a flag that stops calcWeight
' from adding that race row back.
Imports BaseTools

Partial Public Class Item_Maker
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Optional arguments preview an edit that has not been committed yet: item is the row index,
    ''' value overrides that row's number and noprop overrides its property name. Defaults of -1 and
    ''' "" mean every row is read as it stands.
    ''' </summary>
    Sub calcWeight(Optional ByVal item As Integer = -1,
Optional ByVal value As Integer = -1, Optional ByVal noprop As String = "")
        If isLoading Then Exit Sub

        Dim exceptionals As Boolean
        Dim maxWeight As Integer
        Dim loss As Integer = 0
        exceptionals = False
' Restart point, reached after a race row is removed. The list has changed, so the total is
' rebuilt from zero and every row is read again.
Step4:
        loss = 0

        For i As Integer = 0 To PropertyList.Items.Count - 1
            Dim weightPerPoint As Single = 0.0
            Dim cappedAt As Integer = 0
            Dim propName As String = PropertyList.Items(i).SubItems(0).Text.Replace(" ", "_")
            Dim weightString As String
            ' Rows are looked up by name with spaces turned into underscores, because the XML
            ' files use that form as element names. A row with an empty name is kept only when it
            ' is the row being previewed.
            If i = item And noprop <> "" Then propName = noprop.Replace(" ", "_")
            If propName = "" Then
                If i <> item Then
                    Continue For
                Else
                    propName = noprop.Replace(" ", "_")
                End If
            End If
            ' The exceptional marker adds no weight of its own; it only raises the maximum weight
            ' after the loop.
            If propName = MainFrm.exceptional Then
                exceptionals = True
                Continue For
            End If
            weightString = XMLOP.ReadElement(Application.StartupPath & "\PropertyWeight.xml", propName).Trim

            ' Non-skill properties with no entry in PropertyWeight.xml are left out of the total.
            ' All skills share one "Skill" weight and one "Skill" cap.
            If Not MainFrm.CheckIsSkill(propName) Then
                If weightString = "" Then Continue For
                weightPerPoint = Testo.LocalFix(IIf(weightString = "", 0, weightString))

                Dim capKey As String = propName
                ' Luck on weapons, and DCI or HCI on ranged weapons, have their own cap elements.
                ' A missing cap element gives 0, and a cap of 0 later adds no weight.
                If Layers.Items(Layers.SelectedIndex) = "Weapon" And propName = "Luck" Then capKey = "Luck_Weapon"
                If Layers.Items(Layers.SelectedIndex) = "Weapon" And
                (propName = MainFrm.DCI.Replace(" ", "_") Or
                propName = MainFrm.HCI.Replace(" ", "_")) And ranged.Checked Then capKey = propName & "_Ranged"

                cappedAt = IIf(XMLOP.ReadElement(Application.StartupPath & "\PropertyItemCap.xml", capKey) = "", 0, XMLOP.ReadElement(Application.StartupPath & "\PropertyItemCap.xml", capKey))
            Else
                weightPerPoint = Testo.LocalFix(XMLOP.ReadElement(Application.StartupPath & "\PropertyWeight.xml", "Skill"))
                cappedAt = XMLOP.ReadElement(Application.StartupPath & "\PropertyItemCap.xml", "Skill")
            End If

            Dim value2 As Integer = 0
            ' A row with only its name column is skipped. A value that is blank or not numeric
            ' counts as 1.
            If value <> -1 And item = i Then
                value2 = value
            Else
                If PropertyList.Items(i).SubItems.Count <= 1 Then Continue For

                value2 = IIf(PropertyList.Items(i).SubItems(1).Text.Trim <> "" And _
                IsNumeric(PropertyList.Items(i).SubItems(1).Text.Trim), PropertyList.Items(i).SubItems(1).Text, 1)
            End If
            ' For armor pieces, a resist's cap is the base item's own resist plus the XML cap. The
            ' base entry is a pipe-separated string: physical, fire, cold, poison and energy, then
            ' an optional race tag. A layer not listed here leaves the sub without updating the
            ' label.
            If cmbArmorType.Visible And propName.Contains(MainFrm.resist) Then
                Dim XMLPath As String = ""
                If Layers.Text = "Head" Then
                    XMLPath = Application.StartupPath & "\BaseHats.xml"
                ElseIf Layers.Text = "Neck" Then
                    XMLPath = Application.StartupPath & "\BaseNecks.xml"
                ElseIf Layers.Text = "Armor" Then
                    XMLPath = Application.StartupPath & "\BaseArmors.xml"
                ElseIf Layers.Text = "Arms" Then
                    XMLPath = Application.StartupPath & "\BaseArms.xml"
                ElseIf Layers.Text = "Gloves" Then
                    XMLPath = Application.StartupPath & "\BaseGloves.xml"
                ElseIf Layers.Text = "Pants" Then
                    XMLPath = Application.StartupPath & "\BasePants.xml"
                ElseIf Layers.Text = "Skirt" Then
                    XMLPath = Application.StartupPath & "\BaseSkirts.xml"
                ElseIf Layers.Text = "Shield" Then
                    XMLPath = Application.StartupPath & "\BaseShields.xml"
                Else
                    Exit Sub

                End If

                Dim str2 As String = XMLOP.ReadElement(XMLPath, cmbArmorType.Text.Replace(" ", "_"))
                If str2.Trim = "" Then
                    str2 = XMLOP.ReadElement(XMLPath, cmbArmorType.Text.Replace(" ", "_"))
                    ' If the entry is still empty after the second read, all five base resists are
                    ' taken as 0.
                    If str2.Trim = "" Then 'even though there should be a value given. XML File seems to be corrupt. lets restore it manual
                        str2 = "0|0|0|0|0"
                    End If
                End If
                If propName.Replace("_", " ") = MainFrm.PhR Then
                    cappedAt = CInt(str2.Split("|"c)(0)) + cappedAt
                ElseIf propName.Replace("_", " ") = MainFrm.FiR Then
                    cappedAt = CInt(str2.Split("|"c)(1)) + cappedAt
                ElseIf propName.Replace("_", " ") = MainFrm.CoR Then
                    cappedAt = CInt(str2.Split("|"c)(2)) + cappedAt
                ElseIf propName.Replace("_", " ") = MainFrm.PoR Then
                    cappedAt = CInt(str2.Split("|"c)(3)) + cappedAt
                ElseIf propName.Replace("_", " ") = MainFrm.EnR Then
                    cappedAt = CInt(str2.Split("|"c)(4)) + cappedAt
                End If
                ' A sixth field of "garg" or "elf" means the base item is race-limited. The
                ' matching race row is added unless the user removed it earlier, and the other
                ' race's row is removed, which restarts the pass.
                If str2.Split("|"c).Length > 5 Then
                    If str2.Split("|"c)(5) = "garg" Then
                        Dim doWeHaveIt As Boolean = False
                        For j = 0 To PropertyList.Items.Count - 1
                            If PropertyList.Items(j).Text = MainFrm.GargoyleOnly Then
                                doWeHaveIt = True
                                Exit For
                            End If
                        Next

                        If Not doWeHaveIt And Not gargRemoved Then
                            Dim item2 As New ListViewItem(MainFrm.GargoyleOnly)
                            item2.SubItems.Add("")
                            item2.SubItems.Add("")
                            item2.Font = New Font("Microsoft Sans Serif", 8.25!,
                                        FontStyle.Regular, GraphicsUnit.Point)
                            PropertyList.Items.Add(item2)
                        End If

                        For j = 0 To PropertyList.Items.Count - 1
                            If PropertyList.Items(j).Text = MainFrm.ElfOnly And Not isLoading Then
                                PropertyList.Items(j).Remove()
                                GoTo Step4
                            End If
                        Next
                    End If
                    If str2.Split("|"c)(5) = "elf" Then
                        Dim doWeHaveIt As Boolean = False
                        For j = 0 To PropertyList.Items.Count - 1
                            If PropertyList.Items(j).Text = MainFrm.ElfOnly Then
                                doWeHaveIt = True
                                Exit For
                            End If
                        Next

                        If Not doWeHaveIt And Not elfRemoved Then
                            Dim item2 As New ListViewItem(MainFrm.ElfOnly)
                            item2.SubItems.Add("")
                            item2.SubItems.Add("")
                            item2.Font = New Font("Microsoft Sans Serif", 8.25!,
                                        FontStyle.Regular, GraphicsUnit.Point)
                            PropertyList.Items.Add(item2)
                        End If

                        For j = 0 To PropertyList.Items.Count - 1
                            If PropertyList.Items(j).Text = MainFrm.GargoyleOnly And Not isLoading Then
                                PropertyList.Items(j).Remove()
                                GoTo Step4
                            End If
                        Next
                    End If
                Else
                    ' A base item with no race tag may still carry race rows from an earlier
                    ' selection. Both are removed, and the pass restarts only if something was
                    ' actually removed.
                    Dim fixer As Boolean = False
                    For j = 0 To PropertyList.Items.Count - 1
                        If PropertyList.Items(j).Text = MainFrm.ElfOnly And Not isLoading Then
                            PropertyList.Items(j).Remove()
                            fixer = True
                            Exit For
                        End If
                    Next
                    For j = 0 To PropertyList.Items.Count - 1
                        If PropertyList.Items(j).Text = MainFrm.GargoyleOnly And Not isLoading Then
                            PropertyList.Items(j).Remove()
                            fixer = True
                            Exit For
                        End If
                    Next
                    loadModList()
                    If fixer = True Then
                        GoTo Step4
                    End If
                End If

                loadModList()
                ' The total cap, base resist plus XML cap, is shown in the third column of the
                ' resist row.
                If PropertyList.Items(i).SubItems.Count > 2 Then PropertyList.Items(i).SubItems(2).Text = cappedAt
            End If

            'speed weight even though it shouldnt exist in blue books
            If Layers.Items(Layers.SelectedIndex) = "Weapon" And
        (propName = MainFrm.HLL.Replace(" ", "_") Or
        propName = MainFrm.HML.Replace(" ", "_")) Then
                ' For hit leech on weapons, the cap comes from weapon speed instead: speed / 100 *
                ' 2500, with any decimals cut off. Swing speed increase then scales it by 100 /
                ' (100 + SSI), ranged weapons halve it, and the result is kept between 0 and 100.
                ' Example: speed 3.25 gives 81.25, so 81; with SSI 10, floor(81 / 110 * 100) = 73;
                ' if ranged, 36.
                Dim speed As Single = ((IIf(SpeedList.Text.Contains("."), _
                Testo.LocalFix(SpeedList.Text) / 100, CDbl(SpeedList.Text) / 100) * 2500))
                cappedAt = IIf(speed.ToString.Contains("."), speed.ToString.Split("."c)(0), speed.ToString.Split(","c)(0))
                Dim SSI As Integer = 0
                For j = 0 To PropertyList.Items.Count - 1
                    If PropertyList.Items(j).Text.Replace("_", " ") = MainFrm.SSI Then
                        If j = item And value <> -1 Then
                            SSI = value
                            Exit For
                        Else
                            ' When the SSI row is the one being previewed, its pending value is
                            ' used instead of the list text.
                            SSI = CInt(Val(PropertyList.Items(j).SubItems(1).Text))
                            Exit For
                        End If
                    End If
                Next

                cappedAt = Math.Floor(cappedAt / (100 + SSI) * 100)
                If ranged.Checked Then cappedAt = Math.Floor(cappedAt / 2)
                If cappedAt > 100 Then
                    cappedAt = 100
                ElseIf cappedAt < 0 Then
                    cappedAt = 0
                End If

                PropertyList.Items(i).SubItems(2).Text = cappedAt
            End If

            ' Checked rows still show their cap but add no weight.
            If PropertyList.Items(i).Checked Then Continue For

            ' A negative mage weapon value is mapped to its distance from -30, so -29 counts as 1
            ' point, -20 as 10 and -30 as 0.
            If value2 < 0 And propName.Replace("_", " ") = MainFrm.mageweapon Then value2 = Math.Abs(-30 + Math.Abs(value2))

            If weightPerPoint > 0 Then
                ' Damage increase on rings and bracelets has half the cap. The Double result is
                ' rounded back to Integer, so a cap of 25 becomes 12.
                If propName.Replace("_", " ") = MainFrm.DI AndAlso (Layers.Text = "Ring" Or Layers.Text = "Bracelet") Then cappedAt = cappedAt / 2
                ' Properties that the main form flags as having no value do not get a cap written
                ' into their third column.
                Dim exeptional As Boolean = MainFrm.CheckIsNoValueProps(propName.Replace(" ", "_"))
                If Not exeptional Then 'set weight per point
                    If PropertyList.Items(i).SubItems.Count > 2 Then
                        PropertyList.Items(i).SubItems(2).Text = cappedAt
                    Else
                        PropertyList.Items(i).SubItems.Add(cappedAt)
                    End If
                End If
                ' Each row adds (value / cap) * weight * 100 to the total. For example, value 8
                ' with cap 16 and weight 1 adds 50. CInt rounds the running total after each row.
                weightPerPoint *= 100
                If cappedAt <> 0 Then loss = CInt(loss + ((value2 / cappedAt) * weightPerPoint))

            End If

        Next


        ' The budget is 450 for most items, or 500 for exceptional items, rings and bracelets.
        ' Shields get 400, or 450 when exceptional. A total above the budget turns the label dark
        ' red.
        maxWeight = 450
        If exceptionals Or Layers.Text = "Ring" Or Layers.Text = "Bracelet" Then maxWeight = 500

        If Layers.Text = "Shield" Then
            maxWeight = 400
            If exceptionals Then maxWeight = 450
        End If

        If loss > maxWeight Then
            lblweight.ForeColor = Color.DarkRed
        Else
            lblweight.ForeColor = Color.Black

        End If

        lblweight.Text = loss & "/" & maxWeight


    End Sub
    ''' <summary>
    ''' Deletes the first selected row after the user confirms. question11 holds the message and the
    ''' caption, separated by a pipe. The item is marked unsaved even if the user answers No.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object,
ByVal e As System.EventArgs) Handles Remove.Click
        If PropertyList.SelectedItems.Count <= 0 Then Exit Sub
        saved = False

        If MsgBox(MainFrm.question11.Split("|"c)(0), MsgBoxStyle.YesNo, _
                MainFrm.question11.Split("|"c)(1)) = MsgBoxResult.Yes Then

            ' Removing a race row or the strength requirement row sets a flag, so that calcWeight
            ' does not add the race row back.
            If PropertyList.SelectedItems(0).Text = MainFrm.ElfOnly Then elfRemoved = True
            If PropertyList.SelectedItems(0).Text = MainFrm.StrReq Then strreqremoved = True
            If PropertyList.SelectedItems(0).Text = MainFrm.GargoyleOnly Then gargRemoved = True
            PropertyList.SelectedItems(0).Remove()
        End If
        ' Recalculates on both answers, so the label always matches the list.
        calcWeight()

    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object,
ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click

        ' Asks only when something was entered and not yet saved. Yes saves, and stays open if
        ' saving fails. No closes without saving. Cancel stays open.
        If Not saved AndAlso (ItemName.Text <> "" Or PropertyList.Items.Count > 0) Then
            Dim answer As MsgBoxResult = MsgBox(MainFrm.question4.Split("|"c)(0), _
        MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|"c)(1))

            If answer = MsgBoxResult.Yes Then
                If Not Save(False) Then Exit Sub
            ElseIf answer = MsgBoxResult.Cancel Then
                Exit Sub
            End If

        End If
        ' saved is set to True before closing, whichever answer led here.
        saved = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Uses the same prompt rules as the Exit handler, but returns the result instead of closing
    ''' the form. True means the caller may go on, because there was nothing to save, the user
    ''' saved, or the user chose to discard; False means the save failed or the user cancelled.
    ''' </summary>
    Function checkSaved() As Boolean
        If Not saved AndAlso (ItemName.Text <> "" Or PropertyList.Items.Count > 0) Then
            Dim answer As MsgBoxResult = MsgBox(MainFrm.question4.Split("|"c)(0), _
        MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|"c)(1))

            If answer = MsgBoxResult.Yes Then
                If Not Save(False) Then Return False
            ElseIf answer = MsgBoxResult.Cancel Then
                Return False
            End If

        End If
        Return True
    End Function

    Private Sub SaveCurrentItemToolStripMenuItem_Click(ByVal sender As System.Object,
ByVal e As System.EventArgs) Handles SaveCurrentItemToolStripMenuItem.Click
        ' The result of Save is ignored here. Whether it succeeded is only acted on by the Exit
        ' handler and checkSaved.
        Save(False)
    End Sub

End Class
