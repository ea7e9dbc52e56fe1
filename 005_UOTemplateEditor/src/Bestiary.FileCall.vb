' Loads one creature's XML file into the Bestiary form's image box and its DataView, StatSkillList
' and DamageData list views. FileCall runs its guards first: it skips reloads, asks checkSaved
' about unsaved edits and sets isloading. Inside the Try it clears the form, syncs FileList's
' selection, then fills each field from XMLOP.ReadElement, with several values formatted as "min -
' max" ranges. The Finally always clears isloading and calls wait(True), pairing the earlier
' wait(False), even when a malformed element throws partway through.
Imports System.IO
Imports BaseTools

Partial Public Class Bestiary
    Inherits System.Windows.Forms.Form

    Public Sub FileCall(ByVal FileName As String)
        ' Returning while isloading is set keeps a nested call from starting a second load over
        ' one in progress, for example a call raised while this method changes FileList's
        ' selection.
        If isloading Then Return

        ' Skips the reload when the focused list item already holds this path and the Name row
        ' already shows that item's text, so the same creature is not loaded twice.
        If (FileList.FocusedItem IsNot Nothing AndAlso (FileList.FocusedItem.Tag = FileName And DataView.Items("Name").SubItems(2).Text = FileList.FocusedItem.Text)) Then
            Return
        End If
        ' When checkSaved returns False the load is abandoned and FileList goes back to the index
        ' in selected; a negative selected means no earlier item is reselected.
        If checkSaved() = False Then
            FileList.SelectedIndices.Clear()
            FileList.FocusedItem = Nothing
            If selected >= 0 Then
                FileList.Items(selected).Selected = True
                FileList.Items(selected).EnsureVisible()
            End If
            Return
        End If
        ' isloading is set only after the early returns, so those returns never leave it stuck
        ' True; Finally resets it together with wait(True).
        wait(False)
        isloading = True
        Try
        Dim slayer As String
        Dim elements As String
        Dim j, k As Integer, l As Image
        Dim fs As FileStream
        Dim br As BinaryReader
        Dim ms As MemoryStream
        ' Clearing first means any field the file does not supply keeps its cleared value rather
        ' than the previous creature's.
        clear()

        Dim damageType As String = ""
        Dim temp As String = ""
        Dim sfile As String

        ' Syncs FileList when the path is not the selected item's Tag, matching item text against
        ' the file name cut at its first dot, so "Giant.Rat.xml" matches the item "Giant".
        If (FileList.SelectedItems.Count >= 1 AndAlso FileName <> FileList.SelectedItems(0).Tag) OrElse (FileList.SelectedItems.Count < 1) Then
            temp = IO.Path.GetFileName(FileName)
            temp = temp.Split("."C)(0)
            For j = 0 To FileList.Items.Count - 1
                If FileList.Items(j).Text = temp Then
                    FileList.Items(j).Selected = True
                    FileList.Items(j).EnsureVisible()
                    Exit For
                End If
            Next j
        End If

        ' The image path in the file is relative to the Bestiary\Images folder under the startup
        ' path; a missing file shows the built-in placeholder and ticks noImage.
        If File.Exists(Application.StartupPath & "\Bestiary\Images\" & XMLOP.ReadElement(FileName, "ImagePath")) Then
            fs = New FileStream(Application.StartupPath & "\Bestiary\Images\" & XMLOP.ReadElement(FileName, "ImagePath"), FileMode.Open, FileAccess.Read)
            br = New BinaryReader(fs)
            ' The bytes are copied into a MemoryStream so the file can be closed at once; the
            ' MemoryStream stays open because a GDI+ image built from a stream needs that stream
            ' for its lifetime.
            ms = New MemoryStream(br.ReadBytes(CInt(fs.Length)))
            fs.Close()
            l = Image.FromStream(ms)
            creatureImage.Image = l
            noImage.Checked = False
        Else
            creatureImage.Image = My.Resources.image_not_available
            noImage.Checked = True
        End If

        ' The Name row shows the file name up to its first dot, passed through Testo.ProperCase.
        DataView.Items("Name").SubItems(2).Text = IO.Path.GetFileName(FileName)
        DataView.Items("Name").SubItems(2).Text = Testo.ProperCase(DataView.Items("Name").SubItems(2).Text.Split("."c)(0), True)

        ' An empty value shows MainFrm.None. Otherwise the text is looked up in slayerCombo and
        ' written only when found, so an unknown name leaves the cleared value in place.
        slayer = Testo.ProperCase(XMLOP.ReadElement(FileName, "Super-Slayer"), True).Trim
        If slayer <> "" Then
            If slayer = "none" Then slayer = MainFrm.None

            k = slayerCombo.Items.IndexOf(slayer)
            If k >= 0 Then
                DataView.Items("SuperSlayer").SubItems(2).Text = CStr(slayerCombo.Items(k))
            End If
        Else
            DataView.Items("SuperSlayer").SubItems(2).Text = MainFrm.None
        End If

        ' Same rule as the super slayer, for the first slayer row.
        slayer = Testo.ProperCase(XMLOP.ReadElement(FileName, "Slayer1"), True).Trim
        If slayer <> "" Then
            If slayer = "none" Then slayer = MainFrm.None

            k = slayerCombo.Items.IndexOf(slayer)
            If k >= 0 Then
                DataView.Items("Slayer1").SubItems(2).Text = CStr(slayerCombo.Items(k))
            End If
        Else
            DataView.Items("Slayer1").SubItems(2).Text = MainFrm.None
        End If

        ' Same rule again, for the second slayer row.
        slayer = Testo.ProperCase(XMLOP.ReadElement(FileName, "Slayer2"), True).Trim
        If slayer <> "" Then
            If slayer = "none" Then slayer = MainFrm.None

            k = slayerCombo.Items.IndexOf(slayer)
            If k >= 0 Then
                DataView.Items("Slayer2").SubItems(2).Text = CStr(slayerCombo.Items(k))
            End If
        Else
            DataView.Items("Slayer2").SubItems(2).Text = MainFrm.None
        End If

        sfile = IO.Path.Combine(Application.StartupPath, "OppositeSlayers.xml")
        elements = ""
        ' OppositeSlayers.xml is keyed by the displayed slayer names with spaces turned into
        ' underscores, so "Reptile Slayer" reads element "Reptile_Slayer".
        elements = XMLOP.ReadElement(sfile, DataView.Items("SuperSlayer").SubItems(2).Text.Replace(" ", "_"))
        ' Each further lookup is appended only when it differs from the whole text gathered so
        ' far, so a value equal to that text is not repeated.
        If XMLOP.ReadElement(sfile, DataView.Items("Slayer1").SubItems(2).Text.Replace(" ", "_")) <> elements Then
            elements &= "|" & XMLOP.ReadElement(sfile, DataView.Items("Slayer1").SubItems(2).Text.Replace(" ", "_"))
        End If
        If XMLOP.ReadElement(sfile, DataView.Items("Slayer2").SubItems(2).Text.Replace(" ", "_")) <> elements Then
            elements &= "|" & XMLOP.ReadElement(sfile, DataView.Items("Slayer2").SubItems(2).Text.Replace(" ", "_"))
        End If
        DataView.Items("OppositeSlayer").SubItems(2).Text = ""
        ' Joins the non-blank pipe parts with ", ", so "A||B" shows as "A, B".
        For k = 0 To elements.Split("|"c).Length - 1
            If elements.Split("|"c)(k).Trim <> "" Then
                If DataView.Items("OppositeSlayer").SubItems(2).Text <> "" Then
                    DataView.Items("OppositeSlayer").SubItems(2).Text &= ", " & elements.Split("|"c)(k)
                Else
                    DataView.Items("OppositeSlayer").SubItems(2).Text = elements.Split("|"c)(k)
                End If
            End If
        Next k

        txtSpecial.Text = Testo.ProperCase(XMLOP.ReadElement(FileName, "Special_Attacks"), True)

        ' Only the exact lowercase text "yes" selects yesnocombo.Items(0); anything else,
        ' including an empty element, selects Items(1).
        DataView.Items("Necromancer").SubItems(2).Text = IIf(XMLOP.ReadElement(FileName, "Necromancy") = "yes", yesnocombo.Items(0), yesnocombo.Items(1))
        DataView.Items("Autodispel").SubItems(2).Text = IIf(XMLOP.ReadElement(FileName, "Auto-Dispel") = "yes", yesnocombo.Items(0), yesnocombo.Items(1))
        DataView.Items("Breath").SubItems(2).Text = IIf(XMLOP.ReadElement(FileName, "Has_Breath") = "yes", yesnocombo.Items(0), yesnocombo.Items(1))

        DataView.Items("FoundAt").SubItems(2).Text = Testo.ProperCase(XMLOP.ReadElement(FileName, "Location"), True)
        DataView.Items("FirstSeen").SubItems(2).Text = Testo.ProperCase(XMLOP.ReadElement(FileName, "First_Seen"), True)
        DataView.Items("Bardable").SubItems(2).Text = IIf(XMLOP.ReadElement(FileName, "Bardable") = "yes", yesnocombo.Items(1), yesnocombo.Items(0))
        DataView.Items("BardingDifficulty").SubItems(2).Text = XMLOP.ReadElement(FileName, "Barding_Difficulty")
        DataView.Items("Tamable").SubItems(2).Text = IIf(XMLOP.ReadElement(FileName, "Tamable") = "yes", yesnocombo.Items(0), yesnocombo.Items(1))
        ' Range elements are stored as "min|max" and shown as "min - max", so "10 | 20" becomes
        ' "10 - 20"; a value with no pipe throws IndexOutOfRangeException and ends the load
        ' through Finally.
        DataView.Items("Taming").SubItems(2).Text = XMLOP.ReadElement(FileName, "Taming_Required").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Taming_Required").Split("|"c)(1).Trim
        DataView.Items("Slots").SubItems(2).Text = XMLOP.ReadElement(FileName, "Pet_Control_Slots")
        DataView.Items("HalfStat").SubItems(2).Text = IIf(XMLOP.ReadElement(FileName, "HalfStat") = "yes", yesnocombo.Items(0), yesnocombo.Items(1))
        ' Both an empty element and "no" map to Items(1); any other text maps to Items(0).
        DataView.Items("FreeControl").SubItems(2).Text = IIf(XMLOP.ReadElement(FileName, "FreeControl") = "" Or XMLOP.ReadElement(FileName, "FreeControl") = "no", yesnocombo.Items(1), yesnocombo.Items(0))
        DataView.Items("PackInstinct").SubItems(2).Text = Testo.ProperCase(XMLOP.ReadElement(FileName, "Pack_Instinct"), True)
        DataView.Items("Food").SubItems(2).Text = Testo.ProperCase(XMLOP.ReadElement(FileName, "Food"), True)

        ' Stats use the same "min|max" format, and each of these elements must contain a pipe.
        StatSkillList.Items("Hits").SubItems(2).Text = XMLOP.ReadElement(FileName, "Hit_Points").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Hit_Points").Split("|"c)(1).Trim
        StatSkillList.Items("Stamina").SubItems(2).Text = XMLOP.ReadElement(FileName, "Stamina").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Stamina").Split("|"c)(1).Trim
        StatSkillList.Items("Mana").SubItems(2).Text = XMLOP.ReadElement(FileName, "Mana").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Mana").Split("|"c)(1).Trim
        StatSkillList.Items("Str").SubItems(2).Text = XMLOP.ReadElement(FileName, "Strength").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Strength").Split("|"c)(1).Trim
        StatSkillList.Items("Dex").SubItems(2).Text = XMLOP.ReadElement(FileName, "Dexterity").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Dexterity").Split("|"c)(1).Trim
        StatSkillList.Items("Int").SubItems(2).Text = XMLOP.ReadElement(FileName, "Intelligence").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Intelligence").Split("|"c)(1).Trim

        ' Skills follow the same two-part range format as the stats above.
        StatSkillList.Items("Wrest").SubItems(2).Text = XMLOP.ReadElement(FileName, "Wrestling").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Wrestling").Split("|"c)(1).Trim
        StatSkillList.Items("Tact").SubItems(2).Text = XMLOP.ReadElement(FileName, "Tactics").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Tactics").Split("|"c)(1).Trim
        StatSkillList.Items("ResSpell").SubItems(2).Text = XMLOP.ReadElement(FileName, "Resisting_Spells").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Resisting_Spells").Split("|"c)(1).Trim
        StatSkillList.Items("Anat").SubItems(2).Text = XMLOP.ReadElement(FileName, "Anatomy").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Anatomy").Split("|"c)(1).Trim
        StatSkillList.Items("Pois").SubItems(2).Text = XMLOP.ReadElement(FileName, "Poisoning").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Poisoning").Split("|"c)(1).Trim
        StatSkillList.Items("Heal").SubItems(2).Text = XMLOP.ReadElement(FileName, "Healing").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Healing").Split("|"c)(1).Trim
        StatSkillList.Items("Mage").SubItems(2).Text = XMLOP.ReadElement(FileName, "Magery").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Magery").Split("|"c)(1).Trim
        StatSkillList.Items("EvalInt").SubItems(2).Text = XMLOP.ReadElement(FileName, "Evaluating_Intelligence").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Evaluating_Intelligence").Split("|"c)(1).Trim
        StatSkillList.Items("Medit").SubItems(2).Text = XMLOP.ReadElement(FileName, "Meditation").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Meditation").Split("|"c)(1).Trim
        'damagedata listview 
        DamageData.Items("Resistances").SubItems("RPhys").Text = XMLOP.ReadElement(FileName, "Physical_Resistance").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Physical_Resistance").Split("|"c)(1).Trim
        ' Resistance cells are addressed by named subitems rather than column index, each again a
        ' "min|max" range.
        DamageData.Items("Resistances").SubItems("RFire").Text = XMLOP.ReadElement(FileName, "Fire_Resistance").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Fire_Resistance").Split("|"c)(1).Trim
        DamageData.Items("Resistances").SubItems("RCold").Text = XMLOP.ReadElement(FileName, "Cold_Resistance").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Cold_Resistance").Split("|"c)(1).Trim
        DamageData.Items("Resistances").SubItems("RPois").Text = XMLOP.ReadElement(FileName, "Poison_Resistance").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Poison_Resistance").Split("|"c)(1).Trim
        DamageData.Items("Resistances").SubItems("REner").Text = XMLOP.ReadElement(FileName, "Energy_Resistance").Split("|"c)(0).Trim & " - " & XMLOP.ReadElement(FileName, "Energy_Resistance").Split("|"c)(1).Trim
        ' Damage_Type holds five pipe-separated values in the order physical, fire, cold, poison,
        ' energy. An empty value leaves the cleared cells, and fewer than five parts throws.
        damageType = XMLOP.ReadElement(FileName, "Damage_Type")
        If damageType <> "" Then
            DamageData.Items("DamageType").SubItems("DPhys").Text = damageType.Split("|"c)(0)
            DamageData.Items("DamageType").SubItems("DFire").Text = damageType.Split("|"c)(1)
            DamageData.Items("DamageType").SubItems("DCold").Text = damageType.Split("|"c)(2)
            DamageData.Items("DamageType").SubItems("DPois").Text = damageType.Split("|"c)(3)
            DamageData.Items("DamageType").SubItems("DEner").Text = damageType.Split("|"c)(4)
        End If

        ' Base_Damage is split on "-" rather than "|", so "12-18" is shown as "12 - 18".
        DamageData.Items("BaseDamage").SubItems(2).Text = XMLOP.ReadElement(FileName, "Base_Damage").Split("-"c)(0) & " - " & XMLOP.ReadElement(FileName, "Base_Damage").Split("-"c)(1)
        For j = 0 To DamageData.Items.Count - 1
            ' Any column-2 cell reading "none" in any letter case is replaced with MainFrm.None,
            ' so the word shows the same way across rows.
            If DamageData.Items(j).SubItems(2).Text.ToLower = "none" Then
                DamageData.Items(j).SubItems(2).Text = MainFrm.None
            End If
        Next
        ' isloading is cleared here, ahead of the two calculation calls, and not only in Finally.
        isloading = False
        ' Both calculations are called only after every field has been filled from the file.
        calcSuccessBD(-1.0F, "")
        calcSuccessTM("", "")
        Finally
            ' Runs on success and on any exception, so the form never stays flagged as loading or
            ' left in its wait state.
            isloading = False
            wait(True)
        End Try
    End Sub

End Class
