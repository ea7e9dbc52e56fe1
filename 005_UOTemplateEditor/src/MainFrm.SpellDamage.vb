Imports System.IO
Imports BaseTools

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A click on the free area of the Crafting tab refreshes the list, as selecting the tab does.
    ''' </summary>
    Private Sub CraftingInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CraftingInfo.Click
        Dim mySIndex As Integer = cmbCraftSkills.SelectedIndex : cmbCraftSkills.SelectedIndex = -1 : cmbCraftSkills.SelectedIndex = mySIndex
    End Sub

    Private Sub SpellDamage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpellDamage.Click
        calcSDI()
    End Sub

    ''' <summary>
    ''' Shows the chosen spell's description in the infospell tip under the spell list. The texts
    ''' are in Magic\school & "Desc." & language & ".xml" (the files the school list leaves out),
    ''' under the spell's element name; English when the system language has no file.
    ''' </summary>
    Private Sub btnSpellHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpellHelp.Click
        Dim descFile As String = Path.Combine(Path.Combine(Application.StartupPath, "Magic"), cmbskill.Text & "Desc." & My.Computer.Info.InstalledUICulture.TwoLetterISOLanguageName & ".xml")
        If Not File.Exists(descFile) Then descFile = Path.Combine(Path.Combine(Application.StartupPath, "Magic"), cmbskill.Text & "Desc.en.xml")
        Dim xelement As String = "Spell_" & cmbspell.Text.Replace("Spell ", "Spel ").Replace(" - ", "-").Replace("'", "--").Replace(" ", "_")
        infospell.Show(XMLOP.ReadElement(descFile, xelement), cmbspell, 0, cmbspell.Height)
    End Sub

#Region "Spell Damage"
    ''' <summary>
    ''' The Arcane Circle (Panel1): each of the six spots shows either an empty place (emptyN) or a
    ''' spellweaver (magoN). A click on an empty place puts a spellweaver there, a click on a
    ''' spellweaver takes him away; lblCircleLevel counts them, the focus level calcSDI uses for
    ''' Arcane Empowerment.
    ''' </summary>
    Private Sub empty1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles empty1.Click, empty2.Click, empty3.Click, empty4.Click, empty5.Click, empty6.Click
        Dim spot As PictureBox = CType(sender, PictureBox)
        spot.Hide()
        Panel1.Controls(spot.Name.Replace("empty", "mago")).Show()
        lblCircleLevel.Text = CInt(lblCircleLevel.Text) + 1
        calcSDI()
    End Sub

    Private Sub mago1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mago1.Click, mago2.Click, mago3.Click, mago4.Click, mago5.Click, mago6.Click
        Dim mage As PictureBox = CType(sender, PictureBox)
        mage.Hide()
        Panel1.Controls(mage.Name.Replace("mago", "empty")).Show()
        lblCircleLevel.Text = CInt(lblCircleLevel.Text) - 1
        calcSDI()
    End Sub

    Private Sub btnResetCircle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetCircle.Click
        For i As Integer = 1 To 6
            Panel1.Controls("mago" & i).Hide()
            Panel1.Controls("empty" & i).Show()
        Next
        lblCircleLevel.Text = 0
        calcSDI()
    End Sub

    ''' <summary>
    ''' Reaper Form is a transformation like Stone Form: taking one drops the other.
    ''' </summary>
    Private Sub chkReaperform_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkReaperform.CheckedChanged
        If chkReaperform.Checked Then StoneForm.Checked = False
        calcSDI()
    End Sub

    Private Sub chkArcaneempowerment_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkArcaneempowerment.CheckedChanged
        calcSDI()
    End Sub

    ''' <summary>
    ''' The spellbook's slayer (Slayer, Super slayer or none, RadioButton1) multiplies the damage
    ''' calcSDI shows.
    ''' </summary>
    Private Sub rdbSlayer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbSlayer.CheckedChanged, rdbSuperslayer.CheckedChanged, RadioButton1.CheckedChanged
        calcSDI()
    End Sub
#End Region

End Class
