' Resets the creature editor form to blank defaults and guards against losing unsaved edits.
' Setting BeastEdit stores the flag and then calls editEnable on every assignment, even when the
' value does not change. clear puts the placeholder picture back and clears the changed flag. It
' then names the rows of three list views by their fixed positions and writes default text into
' their value columns, choosing each value by those names. checkSaved reads the same changed flag;
' callers should go on only when it returns True.
Partial Public Class Bestiary
    Inherits System.Windows.Forms.Form

    Public Property BeastEdit() As Boolean
        Get
            Return m_beastEdit
        End Get
        Set(ByVal value As Boolean)
            m_beastEdit = value

            ' The field is assigned first, so editEnable runs after the new value is already
            ' stored.
            Me.editEnable()
        End Set
    End Property

    Public Sub clear()
        ' Dispose is called on the current picture directly, so an image must already be set when
        ' clear runs.
        Me.creatureImage.Image.Dispose()
        Me.creatureImage.Image = My.Resources.image_not_available
        Me.noImage.Checked = True
        ' Clearing this flag means a checkSaved call right after clear will not prompt.
        Me.changed = False
        Me.txtSpecial.Text = MainFrm.None

        '//Beastiary
        Me.DataView.Items(0).Name = "Name"
        ' Rows 5, 9, 12, 16 and 22 are skipped and keep their existing names. The loop and the
        ' Items("...") lookups below find rows only by these names, so moving rows in the list
        ' changes which row gets which default.
        Me.DataView.Items(1).Name = "SuperSlayer"
        Me.DataView.Items(2).Name = "Slayer1"
        Me.DataView.Items(3).Name = "Slayer2"
        Me.DataView.Items(4).Name = "OppositeSlayer"
        Me.DataView.Items(6).Name = "Necromancer"
        Me.DataView.Items(7).Name = "Autodispel"
        Me.DataView.Items(8).Name = "Breath"
        Me.DataView.Items(10).Name = "FoundAt"
        Me.DataView.Items(11).Name = "FirstSeen"
        Me.DataView.Items(13).Name = "Bardable"
        Me.DataView.Items(14).Name = "BardingDifficulty"
        Me.DataView.Items(15).Name = "ProvokeWith"
        Me.DataView.Items(17).Name = "BardSuccess"
        Me.DataView.Items(18).Name = "Plain"
        Me.DataView.Items(19).Name = "Exceptional"
        Me.DataView.Items(20).Name = "Slayer"
        Me.DataView.Items(21).Name = "OppositeSlayerInstr"
        Me.DataView.Items(23).Name = "Tamable"
        Me.DataView.Items(24).Name = "Taming"
        Me.DataView.Items(25).Name = "TamingSuccess"
        Me.DataView.Items(26).Name = "ControlChance"
        Me.DataView.Items(27).Name = "HalfStat"
        Me.DataView.Items(28).Name = "Slots"
        Me.DataView.Items(29).Name = "FreeControl"
        Me.DataView.Items(30).Name = "PackInstinct"
        Me.DataView.Items(31).Name = "Food"

        For i As Integer = 0 To Me.DataView.Items.Count - 1
            ' Rows with one subitem have no value column and are skipped. Every other row must
            ' have at least three subitems, since column 2 is written. BardSuccess is skipped here
            ' and is not written later, so its text is kept as it was.
            If (Me.DataView.Items(i).Name = "BardSuccess") Or (Me.DataView.Items(i).SubItems.Count <= 1) Then Continue For
            ' Without this the item's own style overrides the per-subitem Font set on the next
            ' line.
            Me.DataView.Items(i).UseItemStyleForSubItems = False
            Me.DataView.Items(i).SubItems(2).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
            If (Me.DataView.Items(i).Name = "SuperSlayer") Or (Me.DataView.Items(i).Name = "Slayer1") Or (Me.DataView.Items(i).Name = "Slayer2") _
            Or (Me.DataView.Items(i).Name = "OppositeSlayer") Or (Me.DataView.Items(i).Name = "Food") Or (Me.DataView.Items(i).Name = "PackInstinct") Then
                Me.DataView.Items(i).SubItems(2).Text = MainFrm.None
            ElseIf (Me.DataView.Items(i).Name = "Necromancer") Or (Me.DataView.Items(i).Name = "Autodispel") Or (Me.DataView.Items(i).Name = "Breath") _
            Or (Me.DataView.Items(i).Name = "Bardable") Or (Me.DataView.Items(i).Name = "Tamable") Or (Me.DataView.Items(i).Name = "HalfStat") _
            Or (Me.DataView.Items(i).Name = "FreeControl") Then
                ' The combo's second entry is the default for every yes/no row; Items returns an
                ' Object, which is converted to text on assignment.
                Me.DataView.Items(i).SubItems(2).Text = Me.yesnocombo.Items(1)
            ElseIf (Me.DataView.Items(i).Name = "Slots") Or (Me.DataView.Items(i).Name = "BardingDifficulty") Then
                ' The integer 0 is converted implicitly, so the cell reads "0".
                Me.DataView.Items(i).SubItems(2).Text = 0
            ElseIf Me.DataView.Items(i).Name = "Taming" Then
                Me.DataView.Items(i).SubItems(2).Text = "0 - 0"
            Else
                ' Name, FoundAt, FirstSeen and ProvokeWith end up empty here. The percentage rows
                ' also land here, but they are overwritten just after the loop.
                Me.DataView.Items(i).SubItems(2).Text = ""
            End If
        Next
        ' These rows need a three-part percentage form rather than the empty text the loop gave
        ' them.
        Me.DataView.Items("Plain").SubItems(2).Text = "0% / 0% / 0%"
        Me.DataView.Items("Exceptional").SubItems(2).Text = "0% / 0% / 0%"
        Me.DataView.Items("Slayer").SubItems(2).Text = "0% / 0% / 0%"
        Me.DataView.Items("OppositeSlayerInstr").SubItems(2).Text = "0% / 0% / 0%"
        Me.DataView.Items("TamingSuccess").SubItems(2).Text = "0%"
        Me.DataView.Items("ControlChance").SubItems(2).Text = "0%"

        ' Index 6 is skipped and keeps its existing name.
        Me.StatSkillList.Items(0).Name = "Hits"
        Me.StatSkillList.Items(1).Name = "Stamina"
        Me.StatSkillList.Items(2).Name = "Mana"
        Me.StatSkillList.Items(3).Name = "Str"
        Me.StatSkillList.Items(4).Name = "Dex"
        Me.StatSkillList.Items(5).Name = "Int"
        Me.StatSkillList.Items(7).Name = "Wrest"
        Me.StatSkillList.Items(8).Name = "Tact"
        Me.StatSkillList.Items(9).Name = "ResSpell"
        Me.StatSkillList.Items(10).Name = "Anat"
        Me.StatSkillList.Items(11).Name = "Pois"
        Me.StatSkillList.Items(12).Name = "Heal"
        Me.StatSkillList.Items(13).Name = "Mage"
        Me.StatSkillList.Items(14).Name = "EvalInt"
        Me.StatSkillList.Items(15).Name = "Medit"
        For i As Integer = 0 To Me.StatSkillList.Items.Count - 1   '//Stat Skill List
            If Me.StatSkillList.Items(i).SubItems.Count <= 1 Then Continue For
            Me.StatSkillList.Items(i).UseItemStyleForSubItems = False
            Me.StatSkillList.Items(i).SubItems(2).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
            ' Every stat and skill row is reset to the same min-max range text.
            Me.StatSkillList.Items(i).SubItems(2).Text = "0 - 0"
        Next

        '//Damage Info
        Me.DamageData.Items(0).Name = "Resistances"
        ' The first two rows also name their subitems, one per damage column, so the columns can
        ' be found by name.
        Me.DamageData.Items(0).SubItems(2).Name = "RPhys"
        Me.DamageData.Items(0).SubItems(3).Name = "RFire"
        Me.DamageData.Items(0).SubItems(4).Name = "RCold"
        Me.DamageData.Items(0).SubItems(5).Name = "RPois"
        Me.DamageData.Items(0).SubItems(6).Name = "REner"
        Me.DamageData.Items(1).Name = "DamageType"
        Me.DamageData.Items(1).SubItems(2).Name = "DPhys"
        Me.DamageData.Items(1).SubItems(3).Name = "DFire"
        Me.DamageData.Items(1).SubItems(4).Name = "DCold"
        Me.DamageData.Items(1).SubItems(5).Name = "DPois"
        Me.DamageData.Items(1).SubItems(6).Name = "DEner"
        Me.DamageData.Items(2).Name = "BaseDamage"
        For i As Integer = 0 To Me.DamageData.Items.Count - 1
            If Me.DamageData.Items(i).SubItems.Count <= 1 Then Continue For
            ' IIf evaluates both branches and returns an Object. For example, Resistances (i=0)
            ' and BaseDamage (i=2) get "0 - 0" in column 2, while DamageType (i=1) gets "0".
            Me.DamageData.Items(i).SubItems(2).Text = IIf(((i = 0) Or (i = 2)), "0 - 0", "0")
            Me.DamageData.Items(i).UseItemStyleForSubItems = False
            Me.DamageData.Items(i).SubItems(2).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
            ' BaseDamage only has column 2 reset. Any other row needs subitems up to index 6,
            ' because columns 3 to 6 are written for it.
            If Not i = 2 Then
                Me.DamageData.Items(i).SubItems(3).Text = IIf(i = 0, "0 - 0", "0")
                Me.DamageData.Items(i).SubItems(3).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
                Me.DamageData.Items(i).SubItems(4).Text = IIf(i = 0, "0 - 0", "0")
                Me.DamageData.Items(i).SubItems(4).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
                Me.DamageData.Items(i).SubItems(5).Text = IIf(i = 0, "0 - 0", "0")
                Me.DamageData.Items(i).SubItems(5).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
                Me.DamageData.Items(i).SubItems(6).Text = IIf(i = 0, "0 - 0", "0")
                Me.DamageData.Items(i).SubItems(6).Font = New Font("Microsoft Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Returns True when the caller may go on to discard the current creature, and False when it
    ''' must stop.
    ''' </summary>
    Public Function checkSaved() As Boolean
        If Me.changed Then
            ' question4 must hold "prompt|title", and a missing "|" makes index 1 fail.
            Dim ans As MsgBoxResult = MsgBox(MainFrm.question4.Split("|")(0), MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|")(1))
            If ans = MsgBoxResult.Yes Then
                ' A failed save returns False and leaves the changed flag untouched, so the caller
                ' stops and the edits remain.
                If Not Me.save() Then Return False
            ElseIf ans = MsgBoxResult.Cancel Then
                Return False
            End If
        End If
        ' Reached when nothing changed or the user chose No; in the No case the unsaved edits are
        ' given up.
        Return True
    End Function
End Class
