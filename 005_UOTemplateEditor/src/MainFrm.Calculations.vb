' Derives character statistics from form inputs and writes them to labels. Each Calc routine scans
' SkillListView rows (value in column 4) and PropertyTotal rows (value in column 1), matching row
' text against name strings, and substitutes 20 for missing or low skills when the human option is
' checked. It then formats the results into label Text, and sometimes Tag. The routines share only
' those name fields and the controls, so they can run in any order. The handlers at the end re-run
' the relevant routines when stat or enemy inputs change.
Imports System.Math
Imports BaseTools

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Name strings that the Calc routines compare against row Text to find the row to read; a
    ''' value that matches no row leaves the related bonus at its default.
    ''' </summary>
    Private evaluatingIntelligence As String
    Private tactics As String
    Private anatomy As String
    Private lumberjacking As String
    Private healing As String
    Public musicianship As String
    Public peacemaking As String
    Public discordance As String
    Public provocation As String
    Public focusSk As String
    Public imbuing As String
    ''' <summary>
    ''' HPR, MR, SR and DI are matched against PropertyTotal rows rather than skill rows.
    ''' </summary>
    Public HPR As String
    Public MR As String
    Public SR As String
    Public DI As String


    ''' <summary>
    ''' Writes mana regeneration with and without meditation, plus two further per-second rates
    ''' derived from property totals.
    ''' </summary>
    Public Sub calcMR()
        Dim baseMR = 0.2F
        Dim medBonus, meditationBonus, focusBonus, stamReg, stamRegPerSec, totalMR, MRtobeused, meditationMR As Single
        Dim focus, meditation As Single
        Dim hprtemp As Single
        Dim srtemp As Single

        focus = 0
        meditation = 0

        For i As Integer = 0 To SkillListView.Items.Count - 1
            ' Skill values are halved plus 5, so 100 gives 55; the literal names "Focus" and
            ' "Meditation" are used here rather than the name fields.
            If SkillListView.Items(i).Text = "Focus" Then focus = (Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text) / 2) + 5
            If SkillListView.Items(i).Text = "Meditation" Then meditation = (Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text) / 2) + 5

        Next

        ' Zero means no matching row was found, because any present row yields at least 5; the
        ' human default of 20 is used as is, without the halve-plus-5 step.
        If focus = 0 And human.Checked = True Then focus = 20
        If meditation = 0 And human.Checked = True Then meditation = 20

        ' int.Text is converted implicitly, so non-numeric text throws. Meditation 55 and int 100
        ' give 0.4125 + 0.25 = 0.6625.
        meditationMR = 0.0075 * meditation + 0.0025 * int.Text
        ' Because of the halve-plus-5 step, this only triggers for a raw skill above 190.
        If meditation > 100 Then meditationMR *= 1.1
        medBonus = focus / 200

        ' By precedence, (focus / 4) / 90 is added to meditation / 2 before multiplying by 0.65.
        ' Meditation 55 and focus 55 give 2.35 + 0.65 * 27.65 ≈ 20.32.
        stamReg = 2.35 + 0.65 * ((meditation / 2) + (focus / 4) / 90)
        hprtemp = 0
        srtemp = 0


        ' Starts at 2, and each matching SR row adds its integer-converted value; the cap at 24
        ' keeps the srcalc label at most 2.40/s.
        Dim SR_Safe As Single = 2

        For i As Integer = 0 To PropertyTotal.Items.Count - 1
            ' hprtemp takes the row whose text equals MR, and srtemp the row equal to HPR; the
            ' last matching row wins, while SR rows accumulate.
            If PropertyTotal.Items(i).Text = MR Then hprtemp = CSng(PropertyTotal.Items(i).SubItems(1).Text)
            If PropertyTotal.Items(i).Text = HPR Then srtemp = CSng(PropertyTotal.Items(i).SubItems(1).Text)
            If PropertyTotal.Items(i).Text = SR Then SR_Safe += CInt(PropertyTotal.Items(i).SubItems(1).Text)
        Next


        ' The cap at 18 limits the hprcalc label to 1.80/s.
        If srtemp > 18 Then srtemp = 18
        If SR_Safe > 24 Then SR_Safe = 24
        ' Square root of hprtemp, capped at 5.5; a value of 0 gives 0.
        stamRegPerSec = Math.Sqrt(hprtemp)
        If stamRegPerSec > 5.5 Then stamRegPerSec = 5.5

        ' With a root of 0 this goes negative (stamReg 20.32 gives -1.932), which the check below
        ' clamps to 0.
        stamRegPerSec = (stamReg * stamRegPerSec - (stamReg - 1)) / 10
        'Stamina Regeneration Max at 5.5

        If stamRegPerSec < 0 Then stamRegPerSec = 0

        ' Both totals are rounded to two places before formatting. With focus value 60 and a zero
        ' stamina term, the non-meditating figure is 0.5; adding 0.6625 gives about 1.16.
        MRtobeused = Math.Round((baseMR + medBonus + stamRegPerSec), 2)
        totalMR = Math.Round((MRtobeused + meditationMR), 2)

        MRmed.Text = Format(CSng(totalMR), "0.00") + "/s"
        MRnonmed.Text = Format(CSng(MRtobeused), "0.00") + "/s"

        hprcalc.Text = Format(CSng(srtemp / 10), "0.00") + "/s"
        srcalc.Text = Format(CSng(SR_Safe / 10), "0.00") + "/s"
    End Sub

    ''' <summary>
    ''' Shows N/A when neither a weapon nor a shield is set. Otherwise it picks a shield, two-handed
    ''' or one-handed formula, reduces the result for dex under 80, and truncates to a whole
    ''' percent.
    ''' </summary>
    Public Sub CalcParry()
        If WeaponItem.Text = NONEtext And ShieldItem.Text = NONEtext Then
            blockChance.Text = "N/A"
            Exit Sub
        End If

        Dim dexBonus, bushidoBonus, parryBonus, parrySkillCalc, calc, modifier As Single
        Dim dexValue As Integer


        Dim isShield, isTwoHanded As Boolean
        isShield = False
        isTwoHanded = False

        Dim obj As System.Windows.Forms.ListView

        If ShieldItem.Text <> NONEtext Then
            isShield = True
        Else
            ' The weapon Tag is cast to a ListView of its properties, and a row equal to TwoHanded
            ' marks the weapon two-handed. This branch runs only when no shield is set, so a
            ' shield takes precedence.
            obj = WeaponItem.Tag
            For i As Integer = 0 To obj.Items.Count - 1

                If obj.Items(i).Text = TwoHanded Then
                    isTwoHanded = True
                End If

            Next
        End If

        ' Implicit conversion from text; non-numeric dex throws.
        dexValue = dex.Text
        bushidoBonus = 0 : parryBonus = 0

        For i As Integer = 0 To SkillListView.Items.Count - 1
            If SkillListView.Items(i).Text = "Bushido" Then bushidoBonus = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text)
            If SkillListView.Items(i).Text = "Parrying" Then parryBonus = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text)
        Next

        ' The default applies only to a missing or non-positive skill, so a skill of 10 stays 10.
        If bushidoBonus <= 0 And human.Checked = True Then bushidoBonus = 20
        If parryBonus <= 0 And human.Checked = True Then parryBonus = 20

        dexBonus = 0

        If isShield = True Then
            ' Shield: (parry - bushido) / 4, floored at 0, plus 5 when either skill reaches 100.
            ' Parry 100 and bushido 20 give 20 + 5 = 25.
            dexBonus = (parryBonus - bushidoBonus) / 4
            If dexBonus <= 0 Then dexBonus = 0

            If parryBonus >= 100 Or bushidoBonus >= 100 Then
                dexBonus += 5
            End If
        Else
            If isTwoHanded = True Then
                ' Two-handed takes the larger of two terms, each with its own +5 at 100. Both
                ' skills at 100 give 1,000,000 / 41140 ≈ 24.3 + 5 = 29.3, against 12.5 + 5 = 17.5.
                parrySkillCalc = (parryBonus * 10) * (bushidoBonus * 10) / 41140
                If parryBonus >= 100 Or bushidoBonus >= 100 Then
                    parrySkillCalc += 5
                End If

                calc = (parryBonus * 10) / 80
                If parryBonus >= 100 Then
                    calc += 5
                End If

                dexBonus = Math.Max(parrySkillCalc, calc)
            Else
                ' The one-handed divisor is 48000, so the same skills give 20.83 + 5 = 25.83.
                parrySkillCalc = (parryBonus * 10) * (bushidoBonus * 10) / 48000
                If parryBonus >= 100 Or bushidoBonus >= 100 Then
                    parrySkillCalc += 5
                End If

                calc = (parryBonus * 10) / 80
                If parryBonus >= 100 Then
                    calc += 5
                End If

                dexBonus = Math.Max(parrySkillCalc, calc)
            End If
        End If

        modifier = 0
        ' Each dex point below 80 removes 1% of the bonus: dex 60 gives a modifier of 0.2, so 25
        ' becomes 20. A negative result is clamped to 0 below.
        If dexValue < 80 Then modifier = (80 - dexValue) / 100

        dexBonus *= (1 - modifier)
        If dexBonus <= 0 Then dexBonus = 0

        ' Truncates rather than rounds, so 29.3 shows as "29 %".
        blockChance.Text = Decimal.Truncate(dexBonus) & " %"
    End Sub

    ''' <summary>
    ''' Computes a passive figure and a skill-scaled figure, storing each value in the label Tag
    ''' alongside the formatted Text.
    ''' </summary>
    Public Sub CalcTotalSDI()
        Dim intSDIbonus, InscriptionBonus, evalIntBonus, passiveSDIskill, myst, imbue, totalSDI As Single

        ' One point per started 10 int: 100 gives 10, and 101 gives 11.
        intSDIbonus = Math.Ceiling(CDbl(int.Text) / 10)

        InscriptionBonus = 0
        passiveSDIskill = 0
        myst = 0
        imbue = 0

        For i As Integer = 0 To SkillListView.Items.Count - 1
            If SkillListView.Items(i).Text = inscription Then
                ' A flat 10 is added only at 100 or above; lower values add nothing.
                If Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text) >= 100 Then
                    InscriptionBonus = 10
                End If
            End If


            If SkillListView.Items(i).Text = evaluatingIntelligence Then passiveSDIskill = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text)
            If SkillListView.Items(i).Text = focusSk Then myst = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text)
            If SkillListView.Items(i).Text = imbuing Then imbue = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text)

        Next

        ' Human raises these skills to at least 20, and gargoyle then raises imbue to at least 30;
        ' both apply if both are checked.
        If human.Checked Then
            If passiveSDIskill < 20 Then passiveSDIskill = 20
            If myst < 20 Then myst = 20
            If imbue < 20 Then imbue = 20
        End If

        If gargoyle.Checked Then
            If imbue < 30 Then imbue = 30
        End If

        Dim skillSDI As Single = Math.Max(myst, imbue)

        ' Passive SDI
        Dim passSDI As Single = 0
        ' 3 per skill point plus 100, and nothing at 0. A skill of 100 gives 400; adding
        ' inscription 10 and int bonus 10 gives 420.
        If passiveSDIskill > 0 Then
            passSDI = passiveSDIskill * 3 + 100
        End If

        passSDI += InscriptionBonus + intSDIbonus

        passiveSDI.Text = passSDI & " %"
        passiveSDI.Tag = passSDI

        ' Myst SDI
        Dim mystSDI As Single = 412.5!

        ' Scales 412.5 linearly by skillSDI / 120. A skill of 120 shows 412, and 100 shows
        ' floor(343.75) = 343; Tag keeps the unfloored value.
        passiveSDIMyst.Text = Math.Floor(mystSDI / 120 * skillSDI) & " %"
        passiveSDIMyst.Tag = (mystSDI / 120 * skillSDI)
    End Sub

    ''' <summary>
    ''' Derives PvM and PvP damage ranges from four skills weighted 1, 3, 3, 1, where points above
    ''' 90 count triple.
    ''' </summary>
    Public Sub CalcFireHorn()
        Dim musicBonus, disBonus, peaceBonus, provBonus As Single
        Dim baseScore As Integer

        disBonus = 0
        peaceBonus = 0
        provBonus = 0
        musicBonus = 0

        For i As Integer = 0 To SkillListView.Items.Count - 1
            If SkillListView.Items(i).Text = musicianship Then
                ' CSng throws on non-numeric text. The human floor applies only when the row
                ' exists, so a missing skill stays 0.
                musicBonus = CSng(SkillListView.Items(i).SubItems(4).Text)
                If human.Checked And musicBonus < 20 Then musicBonus = 20
            End If

            If SkillListView.Items(i).Text = discordance Then
                disBonus = CSng(SkillListView.Items(i).SubItems(4).Text)
                If human.Checked And disBonus < 20 Then disBonus = 20
            End If

            If SkillListView.Items(i).Text = peacemaking Then
                peaceBonus = CSng(SkillListView.Items(i).SubItems(4).Text)
                If human.Checked And peaceBonus < 20 Then peaceBonus = 20
            End If

            If SkillListView.Items(i).Text = provocation Then
                provBonus = CSng(SkillListView.Items(i).SubItems(4).Text)
                If human.Checked And provBonus < 20 Then provBonus = 20
            End If
        Next


        ' Scales to tenths, so a skill of 100 becomes 1000.
        musicBonus *= 10
        peaceBonus *= 10
        disBonus *= 10
        provBonus *= 10

        Dim singFire, singDiscord, singProv, singPeace As Integer
        ' The part above 900 is added twice more, so 1000 becomes 1200. Assigning to Integer
        ' rounds the Single result.
        singFire = (musicBonus + (Max(0, musicBonus - 900) * 2))
        singProv = (provBonus + (Max(0, provBonus - 900) * 2))
        singDiscord = (disBonus + (Max(0, disBonus - 900) * 2))
        singPeace = (peaceBonus + (Max(0, peaceBonus - 900) * 2))

        ' All four skills at 100 give (1200 + 3600 + 3600 + 1200) / 80 = 120.
        baseScore = CInt((singFire + (singProv * 3) + (singDiscord * 3) + singPeace) / 80)

        ' The range is 90% to 100% of half baseScore, floored: 120 gives 54 - 60. The PvP line
        ' uses a third, giving 36 - 40.
        fhPVM.Text = Math.Floor((baseScore / 2) * 9 / 10) & " - " & Math.Floor((baseScore / 2) * 9 / 9)
        fhPVP.Text = Math.Floor((baseScore / 3) * 9 / 10) & " - " & Math.Floor((baseScore / 3) * 9 / 9)
    End Sub

    ''' <summary>
    ''' Adds strength, skill and property bonuses into one percentage, applies it to the weapon
    ''' damage range, and reports the parts separately.
    ''' </summary>
    Public Sub CalcTotalDI()
        Dim strBonus, propertiesDIBonus, tacticsBonus, anatomyBonus, lumberjackingBonus, totalDIbonus, cappedDIbonus, itemdamagemin, itemdamagemax, totalDIskillBonus, totalDInoClamp As Single

        ' 0.3 per strength point, plus 5 at 100 or more: 100 str gives 35.
        strBonus = CDbl(str.Text) * 0.3
        If CDbl(str.Text) >= 100 Then strBonus += 5

        propertiesDIBonus = 0

        For i As Integer = 0 To PropertyTotal.Items.Count - 1
            ' Only the first DI row is read.
            If PropertyTotal.Items(i).Text = DI Then
                propertiesDIBonus = CSng(PropertyTotal.Items(i).SubItems(1).Text)
                Exit For
            End If
        Next


        totalDIbonus = 0

        tacticsBonus = 0
        anatomyBonus = 0
        lumberjackingBonus = 0

        'Compute Tactics Mod
        For i As Integer = 0 To SkillListView.Items.Count - 1
            If SkillListView.Items(i).Text = tactics Then
                ' Tactics at 100 gives 62.5 + 6.25 = 68.75. Anatomy is half plus 5, so 100 gives
                ' 55. Lumberjacking is a fifth plus 10 at 100, so 100 gives 30.
                tacticsBonus = (Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text) / 1.6)
                If Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text) >= 100 Then tacticsBonus += 6.25
            End If

            If SkillListView.Items(i).Text = anatomy Then
                anatomyBonus = (Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text) / 2) + 5

            End If

            If SkillListView.Items(i).Text = lumberjacking Then
                lumberjackingBonus = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text) / 5
                If Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text) >= 100 Then lumberjackingBonus += 10
            End If

        Next

        ' Defaults apply only while a bonus is still 0, giving 12.5, 15 (integer division) and 4.
        ' A present anatomy row is never 0, because it always includes +5.
        If tacticsBonus = 0 And human.Checked = True Then tacticsBonus = 20 / 1.6
        If anatomyBonus = 0 And human.Checked = True Then anatomyBonus = (20 \ 2) + 5
        If lumberjackingBonus = 0 And human.Checked = True Then lumberjackingBonus = 20 / 5


        totalDIskillBonus = tacticsBonus + anatomyBonus + lumberjackingBonus

        totalDInoClamp = Convert.ToSingle(propertiesDIBonus + strBonus + totalDIskillBonus)

        ' Expects "min-max" text; text without a hyphen has no second element and throws, as does
        ' non-numeric text.
        itemdamagemin = CSng(txtweapondamage.Text.Split("-"c)(0))
        itemdamagemax = CSng(txtweapondamage.Text.Split("-"c)(1))

        ' Each end is raised by the full uncapped percentage and floored: 10-20 at 100% becomes 20
        ' - 40.
        itemdamagemin = Math.Floor(itemdamagemin + (itemdamagemin * (totalDInoClamp / 100)))
        itemdamagemax = Math.Floor(itemdamagemax + (itemdamagemax * (totalDInoClamp / 100)))

        damage.Text = itemdamagemin & " - " & itemdamagemax

        ' TotalDI shows only the strength and skill parts, and CappedDI only the property part,
        ' though the damage range used all three.
        TotalDI.Text = Convert.ToSingle(strBonus + totalDIskillBonus) & " %"

        CappedDI.Text = propertiesDIBonus & " %"
    End Sub

    ''' <summary>
    ''' Fills the healing/anatomy and veterinary/animal-lore labels: heal ranges, success chances,
    ''' delays, resurrect chances and a five-tier chance ladder.
    ''' </summary>
    Public Sub calcHealVet()
        Dim totalChanceTamer, totalMOD, DoctorHealing, DoctorVet, percentCorrectHealing, percentCorrectVet, percentResHeal, percentResVet, poisonHeal, poisonVet, chance, dexValue As Single
        Dim healHealSelf, minMaxHeal, minMaxVet, minMaxDamVet, healHealOther As Single

        dexValue = dex.Text


        Dim onco As Single

        Dim animallore As Single

        DoctorVet = 0
        DoctorHealing = Nothing
        animallore = 0

        For i As Integer = 0 To SkillListView.Items.Count - 1
            If SkillListView.Items(i).Text = Me.healing Then DoctorHealing = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text)
            If SkillListView.Items(i).Text = anatomy Then onco = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text)
            If SkillListView.Items(i).Text = veterinary Then DoctorVet = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text)
            ' Me.animallore is the form member used as a name; the unqualified animallore is the
            ' local Single holding the value.
            If SkillListView.Items(i).Text = Me.animallore Then animallore = Convert.ToSingle(SkillListView.Items(i).SubItems(4).Text)
        Next

        If human.Checked = True Then
            If DoctorHealing < 20 Then DoctorHealing = 20
            If DoctorVet < 20 Then DoctorVet = 20
            If onco < 20 Then onco = 20
            If animallore < 20 Then animallore = 20
        End If

        ' Healing and anatomy at 100 give 36.33 and 60, shown as 36 - 60; the DAM labels show 35%
        ' of each, 13 - 21.
        totalMOD = (onco / 6) + (DoctorHealing / 6) + 3
        minMaxHeal = (onco / 6) + (DoctorHealing / 3) + 10
        minMaxVet = (animallore / 6) + (DoctorVet / 6) + 3
        minMaxDamVet = (animallore / 6) + (DoctorVet / 3) + 10

        ' Skill plus 10 as a fraction, clamped to 0..1, so 90 or more shows 100%.
        percentCorrectHealing = (DoctorHealing + 10.0F) / 100.0F
        If percentCorrectHealing > 1 Then percentCorrectHealing = 1
        If percentCorrectHealing < 0 Then percentCorrectHealing = 0

        percentCorrectVet = (DoctorVet + 10.0F) / 100.0F
        If percentCorrectVet > 1 Then percentCorrectVet = 1
        If percentCorrectVet < 0 Then percentCorrectVet = 0

        ' Delays in seconds: dex 100 gives ceiling(6) = 6 for self and ceiling(2.33) = 3 for
        ' others.
        healHealSelf = Math.Ceiling(11 - (dexValue / 20.0F))
        healHealOther = Math.Ceiling(4 - (dexValue / 60.0F))

        If DoctorHealing >= 80 And onco >= 80 Then
            ' Requires both skills at 80 or more; 80 gives 0.2, and 120 reaches the clamp at 1.0.
            percentResHeal = (DoctorHealing - 70.0) / 50
        Else
            percentResHeal = 0
        End If

        If percentResHeal > 1 Then percentResHeal = 1
        If percentResHeal < 0 Then percentResHeal = 0

        If DoctorVet >= 80 And animallore >= 80 Then
            percentResVet = (DoctorVet - 70.0) / 50
        Else
            percentResVet = 0
        End If

        If percentResVet > 1 Then percentResVet = 1
        If percentResVet < 0 Then percentResVet = 0

        lblminMaxHeal.Text = Math.Round(totalMOD) & " - " & Math.Round(minMaxHeal)
        lblminMaxVet.Text = Math.Round(minMaxVet) & " - " & Math.Round(minMaxDamVet)
        lblDAMminMaxHeal.Text = Math.Round(totalMOD * 0.35) & " - " & Math.Round(minMaxHeal * 0.35)
        lblDAMminMaxVet.Text = Math.Round(minMaxVet * 0.35) & " - " & Math.Round(minMaxDamVet * 0.35)
        lblchanceHeal.Text = Math.Round(percentCorrectHealing * 100) & " %"
        lblchanceVet.Text = Math.Round(percentCorrectVet * 100) & " %"
        lblhealself.Text = healHealSelf & "s"
        lblhealother.Text = healHealOther & "s"
        lblressH.Text = Math.Round(percentResHeal * 100) & " %"
        lblressV.Text = Math.Round(percentResVet * 100) & " %"


        ' A value of -80 pushes every tier below zero, so all five show 0%. Healing 100 gives 1.4,
        ' and the tiers 1.3 to 0.9 show 100% four times, then 90%.
        If DoctorHealing < 60 Or onco < 60 Then
            chance = -80
        Else
            chance = (DoctorHealing - 30) / 50
        End If


        ' These variables are reused for the five tiers, so the earlier percentCorrectHealing and
        ' percentResHeal values are overwritten only after their labels are set.
        poisonHeal = chance - 0.1
        If poisonHeal > 1 Then poisonHeal = 1
        If poisonHeal < 0 Then poisonHeal = 0

        poisonVet = chance - 0.2
        If poisonVet > 1 Then poisonVet = 1
        If poisonVet < 0 Then poisonVet = 0

        totalChanceTamer = chance - 0.3
        If totalChanceTamer > 1 Then totalChanceTamer = 1
        If totalChanceTamer < 0 Then totalChanceTamer = 0

        percentCorrectHealing = chance - 0.4
        If percentCorrectHealing > 1 Then percentCorrectHealing = 1
        If percentCorrectHealing < 0 Then percentCorrectHealing = 0

        percentResHeal = chance - 0.5
        If percentResHeal > 1 Then percentResHeal = 1
        If percentResHeal < 0 Then percentResHeal = 0

        lbllesserH.Text = Math.Round(poisonHeal * 100) & " %"
        lblpoisonH.Text = Math.Round(poisonVet * 100) & " %"
        lblGpoisonH.Text = Math.Round(totalChanceTamer * 100) & " %"
        lblDpoisonH.Text = Math.Round(percentCorrectHealing * 100) & " %"
        lblLpoisonH.Text = Math.Round(percentResHeal * 100) & " %"



        ' The same ladder for veterinary and animal lore, reusing chance and the tier variables.
        If DoctorVet < 60 Or animallore < 60 Then
            chance = -80
        Else
            chance = (DoctorVet - 30) / 50
        End If

        poisonHeal = chance - 0.1
        If poisonHeal > 1 Then poisonHeal = 1
        If poisonHeal < 0 Then poisonHeal = 0

        poisonVet = chance - 0.2
        If poisonVet > 1 Then poisonVet = 1
        If poisonVet < 0 Then poisonVet = 0

        totalChanceTamer = chance - 0.3
        If totalChanceTamer > 1 Then totalChanceTamer = 1
        If totalChanceTamer < 0 Then totalChanceTamer = 0

        percentCorrectHealing = chance - 0.4
        If percentCorrectHealing > 1 Then percentCorrectHealing = 1
        If percentCorrectHealing < 0 Then percentCorrectHealing = 0

        percentResHeal = chance - 0.5
        If percentResHeal > 1 Then percentResHeal = 1
        If percentResHeal < 0 Then percentResHeal = 0

        lbllesserV.Text = Math.Round(poisonHeal * 100) & " %"
        lblpoisonV.Text = Math.Round(poisonVet * 100) & " %"
        lblGpoisonV.Text = Math.Round(totalChanceTamer * 100) & " %"
        lblDpoisonV.Text = Math.Round(percentCorrectHealing * 100) & " %"
        lblLpoisonV.Text = Math.Round(percentResHeal * 100) & " %"
    End Sub

    ''' <summary>
    ''' Maximum is set from text by implicit conversion before Value, so that filling the bar stays
    ''' within range.
    ''' </summary>
    Private Sub Stam_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Stam.TextChanged
        Call calcSpeed()
        StaminaTestbar.Minimum = 0
        StaminaTestbar.Maximum = Stam.Text
        StaminaTestbar.Value = StaminaTestbar.Maximum
        lblActualTestStam.Text = Stam.Text
    End Sub

    Private Sub SkillBox_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SkillBox.Enter

    End Sub

    ''' <summary>
    ''' Int feeds both mana regeneration and the spell-damage figures.
    ''' </summary>
    Private Sub int_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles int.TextChanged
        Call calcMR()
        Call CalcTotalSDI()
    End Sub

    ''' <summary>
    ''' Dex feeds block chance and heal delays.
    ''' </summary>
    Private Sub dex_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dex.TextChanged
        Call CalcParry()
        Call calcHealVet()
    End Sub

    ''' <summary>
    ''' Shared by the three enemy boxes, so pressing Enter recomputes hit chance without leaving the
    ''' box.
    ''' </summary>
    Private Sub enemyDCI_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles enemyHCI.KeyDown, enemyDCI.KeyDown, enemySkill.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call calcHitChance()
        End If
    End Sub

    Private Sub enemyHCI_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles enemyHCI.LostFocus, enemyDCI.LostFocus, enemySkill.LostFocus
        Dim senderBox As TextBox = DirectCast(sender, TextBox)
        ' Non-numeric text is reset to 0 and recalculated immediately.
        If Not IsNumeric(senderBox.Text) Then
            senderBox.Text = 0
            calcHitChance()
            Exit Sub
        End If

        ' Numeric text passes through Testo.LocalFix before the recalculation.
        senderBox.Text = Testo.LocalFix(senderBox.Text)
        Call calcHitChance()
    End Sub


End Class
