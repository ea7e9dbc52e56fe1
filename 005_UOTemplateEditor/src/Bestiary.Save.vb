' Writes the creature shown in the form to an XML file and brings the form's lists up to date.
' save checks the name, picks a Pets or Bestiary path from the Tamable value, settles any clash
' with an existing file, and deletes the entry's previous file. It then saves the picture and
' appends the fields as elements through XMLOP. Values come from the DataView, StatSkillList and
' DamageData list views by item key, and yes/no choices are mapped from yesnocombo into trueyesNo
' by shared index. Afterwards it clears changed, repoints the selected FileList item, and adds a
' new item when the name is not yet listed.
Imports System.IO
Imports Zennodex.IO
Imports System.Security.Cryptography
Imports BaseTools
Imports ADODB
Imports System
Imports System.Windows.Forms
Imports System.Drawing

Partial Public Class Bestiary
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False when the name is empty or the user cancels an overwrite, and True once
    ''' everything is written; apart from the image delete, no exception is caught here.
    ''' </summary>
    Public Function save() As Boolean
        ' Every field is read from SubItems(2) of an item found by key; the name must be non-empty
        ' because it forms both the data file name and the image file name.
        If DataView.Items("Name").SubItems(2).Text = "" Then
            ' error11 and question5 hold the message text and the title separated by "|", split
            ' here into MsgBox's prompt and title.
            MsgBox(MainFrm.error11.Split("|"c)(0), MsgBoxStyle.Exclamation, MainFrm.error11.Split("|"c)(1))
            Return False
        End If
        Dim filepath As String = ""
        Dim fileexists As Boolean = False
        ' The selected entry's file is deleted once the new path is accepted. A renamed entry, or
        ' one that moved between pets and bestiary, therefore leaves no old file behind.
        If FileList.SelectedItems.Count >= 1 Then
            fileexists = True
            filepath = FileList.SelectedItems(0).Tag
        End If
        Dim oldpath As String = filepath
        ' The displayed yes/no text is looked up in yesnocombo, and its index picks the stored
        ' value from trueyesNo, so the two lists must stay in the same order; the same lookup
        ' recurs for every yes/no field below.
        If trueyesNo.Items(yesnocombo.Items.IndexOf(DataView.Items("Tamable").SubItems(2).Text)) = "yes" Then
            filepath = System.IO.Path.Combine(Application.StartupPath, "Pets\" & DataView.Items("Name").SubItems(2).Text & ".utePet")
        Else
            filepath = System.IO.Path.Combine(Application.StartupPath, "Bestiary\" & DataView.Items("Name").SubItems(2).Text & ".uteBeast")
        End If
        ' Only OK overwrites the existing file; the entry's own file is not asked about.
        If File.Exists(filepath) And String.Compare(filepath.Replace("\", "/"), oldpath.Replace("\", "/"), True) <> 0 Then
            Dim res As MsgBoxResult = MsgBox(MainFrm.question5.Split("|"c)(0), MsgBoxStyle.OkCancel, MainFrm.question5.Split("|"c)(1))
            If res = MsgBoxResult.Ok Then
                File.Delete(filepath)
            Else
                Return False
            End If
        End If
        ' Runs after the clash check, so a cancel keeps the old file; past this point it is gone
        ' before the new one is written.
        If File.Exists(oldpath) Then File.Delete(oldpath)
        wait(False)
        Dim imageName As String = ""
        If noImage.Checked = False Then
            Dim imageext As String = "jpg"
            Dim imageform As Imaging.ImageFormat = Imaging.ImageFormat.Jpeg
            ' JPEG is the fallback: any raw format other than GIF or PNG, such as BMP, is saved
            ' with a .jpg name.
            If creatureImage.Image.RawFormat.Equals(Imaging.ImageFormat.Jpeg) Then
                imageform = Imaging.ImageFormat.Jpeg
                imageext = "jpg"
            ElseIf creatureImage.Image.RawFormat.Equals(Imaging.ImageFormat.Gif) Then
                imageform = Imaging.ImageFormat.Gif
                imageext = "gif"
            ElseIf creatureImage.Image.RawFormat.Equals(Imaging.ImageFormat.Png) Then
                imageform = Imaging.ImageFormat.Png
                imageext = "png"
            End If
            Dim imagePath As String = System.IO.Path.Combine(Application.StartupPath, "Bestiary\Images\" & DataView.Items("Name").SubItems(2).Text & "." & imageext)
            ' A failed delete is ignored; the file then still exists, the save on the next check
            ' is skipped, and the earlier picture stays under this name.
            Try
                If File.Exists(imagePath) Then
                    File.Delete(imagePath)
                End If
            Catch ex As Exception
            End Try
            If Not (File.Exists(imagePath)) Then
                creatureImage.Image.Save(imagePath.Replace("\", Path.DirectorySeparatorChar), imageform)
            End If
            ' Only the file name, not the folder, is stored in ImagePath; with noImage checked it
            ' is written empty.
            imageName = DataView.Items("Name").SubItems(2).Text + "." + imageext
        End If

        XMLOP.CreaXML(filepath, "CreatureData")
        XMLOP.AppendElement(filepath, "ImagePath", imageName)
        ' Text equal to MainFrm.None, ignoring case, is written as the literal none; the other
        ' optional text fields below follow the same rule.
        XMLOP.AppendElement(filepath, "Super-Slayer", IIf(DataView.Items("SuperSlayer").SubItems(2).Text.ToLower = MainFrm.None.ToLower, "none", DataView.Items("SuperSlayer").SubItems(2).Text))
        XMLOP.AppendElement(filepath, "Slayer1", IIf(DataView.Items("Slayer1").SubItems(2).Text.ToLower = MainFrm.None.ToLower, "none", DataView.Items("Slayer1").SubItems(2).Text))
        XMLOP.AppendElement(filepath, "Slayer2", IIf(DataView.Items("Slayer2").SubItems(2).Text.ToLower = MainFrm.None.ToLower, "none", DataView.Items("Slayer2").SubItems(2).Text))
        XMLOP.AppendElement(filepath, "Special_Attacks", IIf(txtSpecial.Text.ToLower = MainFrm.None.ToLower, "none", txtSpecial.Text))
        XMLOP.AppendElement(filepath, "Necromancy", trueyesNo.Items(yesnocombo.Items.IndexOf(DataView.Items("Necromancer").SubItems(2).Text)))
        XMLOP.AppendElement(filepath, "Auto-Dispel", trueyesNo.Items(yesnocombo.Items.IndexOf(DataView.Items("Autodispel").SubItems(2).Text)))
        XMLOP.AppendElement(filepath, "Has_Breath", trueyesNo.Items(yesnocombo.Items.IndexOf(DataView.Items("Breath").SubItems(2).Text)))
        XMLOP.AppendElement(filepath, "Location", DataView.Items("FoundAt").SubItems(2).Text)
        XMLOP.AppendElement(filepath, "First_Seen", DataView.Items("FirstSeen").SubItems(2).Text)
        ' Bardable is written as the opposite of the mapped value: a mapped yes writes no, and
        ' anything else writes yes. The CreatureList test further down uses the same inversion.
        XMLOP.AppendElement(filepath, "Bardable", IIf(trueyesNo.Items(yesnocombo.Items.IndexOf(DataView.Items("Bardable").SubItems(2).Text)) = "yes", "no", "yes"))
        XMLOP.AppendElement(filepath, "Barding_Difficulty", DataView.Items("BardingDifficulty").SubItems(2).Text)
        XMLOP.AppendElement(filepath, "Tamable", trueyesNo.Items(yesnocombo.Items.IndexOf(DataView.Items("Tamable").SubItems(2).Text)))
        ' Taming text is split on single spaces. Two parts keep both, and three keep the first and
        ' last, so "45.0 - 60.0" becomes "45.0|60.0". Any other count writes no Taming_Required
        ' element.
        If DataView.Items("Taming").SubItems(2).Text.Split(" "c).Length = 2 Then
            XMLOP.AppendElement(filepath, "Taming_Required", DataView.Items("Taming").SubItems(2).Text.Split(" "c)(0).Trim + "|" + DataView.Items("Taming").SubItems(2).Text.Split(" "c)(1).Trim)
        ElseIf DataView.Items("Taming").SubItems(2).Text.Split(" "c).Length = 3 Then
            XMLOP.AppendElement(filepath, "Taming_Required", DataView.Items("Taming").SubItems(2).Text.Split(" "c)(0).Trim + "|" + DataView.Items("Taming").SubItems(2).Text.Split(" "c)(2).Trim)
        End If
        XMLOP.AppendElement(filepath, "Pet_Control_Slots", DataView.Items("Slots").SubItems(2).Text)
        XMLOP.AppendElement(filepath, "HalfStat", trueyesNo.Items(yesnocombo.Items.IndexOf(DataView.Items("HalfStat").SubItems(2).Text)))
        XMLOP.AppendElement(filepath, "FreeControl", trueyesNo.Items(yesnocombo.Items.IndexOf(DataView.Items("FreeControl").SubItems(2).Text)))
        XMLOP.AppendElement(filepath, "Pack_Instinct", IIf(DataView.Items("PackInstinct").SubItems(2).Text.ToLower = MainFrm.None.ToLower, "none", DataView.Items("PackInstinct").SubItems(2).Text))
        XMLOP.AppendElement(filepath, "Food", IIf(DataView.Items("Food").SubItems(2).Text.ToLower = MainFrm.None.ToLower, "none", DataView.Items("Food").SubItems(2).Text))
        ' Each range is split at "-", with both ends trimmed and joined by "|", so "100 - 120"
        ' becomes "100|120". Text with no hyphen has no second part and throws, and anything after
        ' a second hyphen is dropped.
        XMLOP.AppendElement(filepath, "Hit_Points", StatSkillList.Items("Hits").SubItems(2).Text.Split("-"c)(0).Trim + "|" + StatSkillList.Items("Hits").SubItems(2).Text.Split("-"c)(1).Trim)
        XMLOP.AppendElement(filepath, "Stamina", StatSkillList.Items("Stamina").SubItems(2).Text.Split("-"c)(0).Trim + "|" + StatSkillList.Items("Stamina").SubItems(2).Text.Split("-"c)(1).Trim)
        XMLOP.AppendElement(filepath, "Mana", StatSkillList.Items("Mana").SubItems(2).Text.Split("-"c)(0).Trim + "|" + StatSkillList.Items("Mana").SubItems(2).Text.Split("-"c)(1).Trim)
        XMLOP.AppendElement(filepath, "Strength", StatSkillList.Items("Str").SubItems(2).Text.Split("-"c)(0).Trim + "|" + StatSkillList.Items("Str").SubItems(2).Text.Split("-"c)(1).Trim)
        XMLOP.AppendElement(filepath, "Dexterity", StatSkillList.Items("Dex").SubItems(2).Text.Split("-"c)(0).Trim + "|" + StatSkillList.Items("Dex").SubItems(2).Text.Split("-"c)(1).Trim)
        XMLOP.AppendElement(filepath, "Intelligence", StatSkillList.Items("Int").SubItems(2).Text.Split("-"c)(0).Trim + "|" + StatSkillList.Items("Int").SubItems(2).Text.Split("-"c)(1).Trim)
        XMLOP.AppendElement(filepath, "Wrestling", StatSkillList.Items("Wrest").SubItems(2).Text.Split("-"c)(0).Trim + "|" + StatSkillList.Items("Wrest").SubItems(2).Text.Split("-"c)(1).Trim)
        XMLOP.AppendElement(filepath, "Tactics", StatSkillList.Items("Tact").SubItems(2).Text.Split("-"c)(0).Trim + "|" + StatSkillList.Items("Tact").SubItems(2).Text.Split("-"c)(1).Trim)
        XMLOP.AppendElement(filepath, "Resisting_Spells", StatSkillList.Items("ResSpell").SubItems(2).Text.Split("-"c)(0).Trim + "|" + StatSkillList.Items("ResSpell").SubItems(2).Text.Split("-"c)(1).Trim)
        XMLOP.AppendElement(filepath, "Anatomy", StatSkillList.Items("Anat").SubItems(2).Text.Split("-"c)(0).Trim + "|" + StatSkillList.Items("Anat").SubItems(2).Text.Split("-"c)(1).Trim)
        XMLOP.AppendElement(filepath, "Poisoning", StatSkillList.Items("Pois").SubItems(2).Text.Split("-"c)(0).Trim + "|" + StatSkillList.Items("Pois").SubItems(2).Text.Split("-"c)(1).Trim)
        XMLOP.AppendElement(filepath, "Healing", StatSkillList.Items("Heal").SubItems(2).Text.Split("-"c)(0).Trim + "|" + StatSkillList.Items("Heal").SubItems(2).Text.Split("-"c)(1).Trim)
        XMLOP.AppendElement(filepath, "Magery", StatSkillList.Items("Mage").SubItems(2).Text.Split("-"c)(0).Trim + "|" + StatSkillList.Items("Mage").SubItems(2).Text.Split("-"c)(1).Trim)
        XMLOP.AppendElement(filepath, "Evaluating_Intelligence", StatSkillList.Items("EvalInt").SubItems(2).Text.Split("-"c)(0).Trim + "|" + StatSkillList.Items("EvalInt").SubItems(2).Text.Split("-"c)(1).Trim)
        XMLOP.AppendElement(filepath, "Meditation", StatSkillList.Items("Medit").SubItems(2).Text.Split("-"c)(0).Trim + "|" + StatSkillList.Items("Medit").SubItems(2).Text.Split("-"c)(1).Trim)
        ' Resistances sit in one row whose subitems are addressed by key, one per element, and are
        ' parsed like the ranges above.
        XMLOP.AppendElement(filepath, "Physical_Resistance", DamageData.Items("Resistances").SubItems("RPhys").Text.Split("-"c)(0).Trim + "|" + DamageData.Items("Resistances").SubItems("RPhys").Text.Split("-"c)(1).Trim)
        XMLOP.AppendElement(filepath, "Fire_Resistance", DamageData.Items("Resistances").SubItems("RFire").Text.Split("-"c)(0).Trim + "|" + DamageData.Items("Resistances").SubItems("RFire").Text.Split("-"c)(1).Trim)
        XMLOP.AppendElement(filepath, "Cold_Resistance", DamageData.Items("Resistances").SubItems("RCold").Text.Split("-"c)(0).Trim + "|" + DamageData.Items("Resistances").SubItems("RCold").Text.Split("-"c)(1).Trim)
        XMLOP.AppendElement(filepath, "Poison_Resistance", DamageData.Items("Resistances").SubItems("RPois").Text.Split("-"c)(0).Trim + "|" + DamageData.Items("Resistances").SubItems("RPois").Text.Split("-"c)(1).Trim)
        XMLOP.AppendElement(filepath, "Energy_Resistance", DamageData.Items("Resistances").SubItems("REner").Text.Split("-"c)(0).Trim + "|" + DamageData.Items("Resistances").SubItems("REner").Text.Split("-"c)(1).Trim)
        ' The five damage-type subitems are joined with "|" exactly as shown, with no trimming or
        ' parsing.
        XMLOP.AppendElement(filepath, "Damage_Type", DamageData.Items("DamageType").SubItems("DPhys").Text + "|" + DamageData.Items("DamageType").SubItems("DFire").Text + "|" + DamageData.Items("DamageType").SubItems("DCold").Text + "|" + DamageData.Items("DamageType").SubItems("DPois").Text + "|" + DamageData.Items("DamageType").SubItems("DEner").Text)
        ' Base damage keeps its hyphen and spaces: "10 - 15" splits into "10 " and " 15" and is
        ' rejoined as "10 - 15".
        XMLOP.AppendElement(filepath, "Base_Damage", DamageData.Items("BaseDamage").SubItems(2).Text.Split("-"c)(0) + "-" + DamageData.Items("BaseDamage").SubItems(2).Text.Split("-"c)(1))

        ' changed is reset only after every element has been appended; a throw above leaves it as
        ' it was.
        changed = False

        If fileexists = True Then
            ' The selected item now points at the new path, which differs from its old Tag after a
            ' rename or a Tamable change.
            FileList.SelectedItems(0).Tag = filepath
        End If
        wait(True)
        Dim list As ListViewItem = New ListViewItem(DataView.Items("Name").SubItems(2).Text)
        list.Tag = filepath
        Dim exists As Boolean = False
        ' Matching is by exact, case-sensitive item text, so a name already listed adds nothing,
        ' and neither FileList nor CreatureList is touched.
        For i As Integer = 0 To FileList.Items.Count - 1
            If FileList.Items(i).Text = list.Text Then
                exists = True
                Exit For
            End If
        Next
        If exists = False Then
            FileList.Items.Add(list)
            ' The " ▼" marker is stripped from the current sort column before the column-click
            ' handler runs for column 0 with the new item in place.
            If m_SortingColumn IsNot Nothing Then m_SortingColumn.Text = m_SortingColumn.Text.Replace(" ▼", "")
            FileList_ColumnClick(FileList, New ColumnClickEventArgs(0))
            ' Only a newly listed creature can reach CreatureList, and only under the inverted
            ' Bardable test.
            If IIf(trueyesNo.Items(yesnocombo.Items.IndexOf(DataView.Items("Bardable").SubItems(2).Text)) = "yes", "no", "yes") = "yes" Then
                CreatureList.Items.Add(DataView.Items("Name").SubItems(2).Text)
            End If
        End If
        Return True
    End Function

End Class
