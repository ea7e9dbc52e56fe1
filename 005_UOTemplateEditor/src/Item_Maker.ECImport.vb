' Imports one item from a text log into this item editor, and opens the list window that an import
' starts from. ECMultiImport picks one line of the log by number, deletes the log, splits the
' line's text on "|" and uses the whole line to choose the layer and any weapon settings. It then
' turns each field into a property name and a number and adds or updates rows in PropertyList.
' Only names found in ModList become rows. The menu handler passes this form to ECItemsList
' through its send field before showing that list.
Imports Zennodex.IO
Imports System.IO
Imports adodb
Imports System.Drawing.Text

Partial Public Class Item_Maker
    Inherits System.Windows.Forms.Form

    Public Sub ECMultiImport(ByVal lineImport As Integer, ByVal logsDir As String)
        ' Unsaved work is checked first: Yes saves and stops the import if the save fails, No
        ' drops the work, and Cancel aborts. question4 holds the message and the title, split on
        ' "|".
        If saved = False AndAlso (ItemName.Text <> "" Or PropertyList.Items.Count > 0) Then
            Select Case MsgBox(MainFrm.question4.Split("|")(0), MsgBoxStyle.YesNoCancel, MainFrm.question4.Split("|")(1))
                Case MsgBoxResult.Yes
                    If Save(False) = False Then Exit Sub
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If

        If File.Exists(logsDir) = False Then
            Exit Sub
        End If

        Dim R As New StreamReader(logsDir)
        Dim Line As String = R.ReadLine()

        ' lineImport counts lines from 1. The first line is already read, so the loop stops when
        ' the counter reaches lineImport, or when the file runs out.
        Dim variableCounter As Integer = 1
        Do
            If variableCounter = lineImport Then
                Exit Do
            End If
            If Line IsNot Nothing Then
                Line = R.ReadLine()
                variableCounter += 1
            End If
        Loop Until Line Is Nothing
        ' The first 21 characters of the chosen line are dropped, and the rest is the item text:
        ' the name, then property fields, all joined by "|".
        Line = Line.Substring(21)

        ' The reader is closed before the log is deleted, because Windows will not delete a
        ' file that is still open.
        R.Close()

        ' The log is deleted, so a log can be imported only once.
        File.Delete(logsDir)

        ' Runs only after every check above has passed, so an import that was cancelled or had no
        ' log leaves the form as it was.
        clear()

        Dim itemData() As String = Line.Split("|")

        ' The first test that matches picks the layer, so the order of these tests matters. The
        ' tests search the whole line, property fields included, and are case-sensitive. "Hood"
        ' excludes "Hooded" so that hooded items reach the Robe test further down. Where IndexOf
        ' finds no entry it returns -1, which clears the selection.
        If Line.Contains("|Weapon Speed") Then
            Layers.SelectedIndex = Layers.Items.IndexOf("Weapon")
            Dim FullWeaponName As String = ""
            ' Every word of the name after the first makes up the weapon type. "Exceptional War
            ' Axe" gives "War Axe " here, which is trimmed to "War Axe".
            For x2 As Integer = 0 To itemData(0).Split(" ").Length - 1
                If x2 > 0 Then
                    FullWeaponName &= itemData(0).Split(" ")(x2) & " "
                End If
            Next
            cmbWeaponsType.SelectedIndex = cmbWeaponsType.Items.IndexOf(FullWeaponName.Trim)
        ElseIf (Line.Contains("Helm") Or Line.Contains("Hat|") Or Line.Contains("Skullcap") Or Line.Contains("Mask") Or Line.Contains(" Cap") Or Line.Contains("Jingasa") Or Line.Contains("Glasses") Or Line.Contains("Kasa") Or (Line.Contains("Hood") And Not Line.Contains("Hooded"))) Then
            Layers.SelectedIndex = Layers.Items.IndexOf("Head")
        ElseIf (Line.Contains("Gorget") Or Line.Contains("Collar") Or Line.Contains("Necklace") Or Line.Contains("Pendant")) Then
            Layers.SelectedIndex = Layers.Items.IndexOf("Neck")
        ElseIf (Line.Contains("Gloves") Or Line.Contains("Gauntlets") Or Line.Contains("Mitts")) Then
            Layers.SelectedIndex = Layers.Items.IndexOf("Gloves")
        ElseIf (Line.Contains("Tunic") Or Line.Contains("Chest") Or Line.Contains("Jacket") Or Line.Contains(" Do|") Or Line.Contains("Bustier") Or Line.Contains(" Armor|")) Then
            Layers.SelectedIndex = Layers.Items.IndexOf("Armor")
        ElseIf (Line.Contains("Arms") Or Line.Contains("Pauldron") Or Line.Contains("Sleeves") Or Line.Contains("Hiro Sode")) Then
            Layers.SelectedIndex = Layers.Items.IndexOf("Arms")
        ElseIf (Line.Contains("Leggings") Or Line.Contains("Haidate") Or Line.Contains("Suneate") Or Line.Contains("Legs") Or Line.Contains("Tonlet") Or Line.Contains("Pants") Or Line.Contains("Shorts")) Then
            Layers.SelectedIndex = Layers.Items.IndexOf("Pants")
        ElseIf (Line.Contains("Skirt") Or Line.Contains("Kilt")) Then
            Layers.SelectedIndex = Layers.Items.IndexOf("Skirt")
        ElseIf (Line.Contains("Weapon") Or Line.Contains("Spellbook")) Then
            Layers.SelectedIndex = Layers.Items.IndexOf("Weapon")
        ElseIf (Line.Contains("Shield")) Then
            Layers.SelectedIndex = Layers.Items.IndexOf("Shield")
        ElseIf (Line.Contains("Talisman")) Then
            Layers.SelectedIndex = Layers.Items.IndexOf("Talisman")
        ElseIf (Line.Contains("Cincture") Or Line.Contains("Apron")) Then
            Layers.SelectedIndex = Layers.Items.IndexOf("Belt")
        ElseIf (Line.Contains("Sash")) Then
            Layers.SelectedIndex = Layers.Items.IndexOf("Sash")
        ElseIf (Line.Contains("Robe") Or Line.Contains("Hooded")) Then
            Layers.SelectedIndex = Layers.Items.IndexOf("Robe")
        ElseIf (Line.Contains("Quiver") Or Line.Contains("Cloak")) Then
            Layers.SelectedIndex = Layers.Items.IndexOf("Cloak")
        ElseIf (Line.Contains("Ring")) Then
            Layers.SelectedIndex = Layers.Items.IndexOf("Ring")
        ElseIf (Line.Contains("Bracelet")) Then
            Layers.SelectedIndex = Layers.Items.IndexOf("Bracelet")
        ElseIf (Line.Contains("Earrings")) Then
            Layers.SelectedIndex = Layers.Items.IndexOf("Ears")
        ElseIf (Line.Contains("Boot") Or Line.Contains("Shoes") Or Line.Contains("Tabi") Or Line.Contains("Pads")) Then
            Layers.SelectedIndex = Layers.Items.IndexOf("Shoes")
        Else
            Layers.SelectedIndex = 0
        End If

        For i As Integer = 0 To itemData.Length - 1

            ' Field 0 sets the item name, and it then goes through the same property steps as
            ' every other field.
            If i = 0 Then
                ItemName.Text = itemData(i)
            End If

            Dim toAdd As String = itemData(i).ToLower()

            ' The 13-character "weapon speed " prefix and the last character are cut off. "weapon
            ' speed 2.5s" (17 characters) gives Substring(13, 3) = "2.5". Text that is shorter
            ' than 4 characters and contains a dot gets a "0", giving "2.50".
            If toAdd.StartsWith("weapon speed") Then
                toAdd = toAdd.Substring(13, toAdd.Length - 14).Trim
                If toAdd.Length < 4 And toAdd.Contains(".") Then
                    toAdd &= "0"
                End If
                SpeedList.SelectedIndex = SpeedList.Items.IndexOf(toAdd)
            End If
            ' Drops the 14-character "weapon damage " prefix. "weapon damage 11 - 13" selects "11"
            ' in cmbMin and "13" in cmbMax. The field then carries on through the property steps
            ' below.
            If toAdd.StartsWith("weapon damage") Then
                toAdd = toAdd.Substring(14).Trim
                cmbMin.SelectedIndex = cmbMin.Items.IndexOf(toAdd.Split("-")(0).Trim)
                cmbMax.SelectedIndex = cmbMax.Items.IndexOf(toAdd.Split("-")(1).Trim)
            End If

            toAdd = toAdd.Replace("%", "")
            toAdd = toAdd.Replace("(", "")
            toAdd = toAdd.Replace(")", "")
            toAdd = toAdd.Replace(" stones", "")
            toAdd = toAdd.Replace(":", "")
            toAdd = toAdd.Replace(" skill", "")

            ' A field left empty by the removals is skipped.
            If toAdd.Trim = "" Then
                Continue For
            End If
            toAdd = BaseTools.Testo.ProperCase(toAdd, True).Trim

            ' Text that is itself a ModList entry is a property without a value: it gets a row
            ' with two empty columns. There is no check here for an existing row with the same
            ' name.
            If ModList.Items.Contains(toAdd) Then
                Dim osLine As ListViewItem = PropertyList.Items.Add(toAdd)
                osLine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
                osLine.SubItems.Add("")
                osLine.SubItems.Add("")
                Continue For
            End If

            Dim num As String = ""
            ' The value is the number that ends the text, with its sign but without a plus, so
            ' "Strength Bonus +5" gives "5" and "Strength Bonus", and "Luck 150" gives "150" and
            ' "Luck". The weapon damage read above ("11-13") leaves "11", which names no property.
            If toAdd.Contains("+") Or toAdd.Contains("-") Then
                Dim name As String = toAdd.TrimEnd("0123456789".ToCharArray()).TrimEnd("+-".ToCharArray())
                num = toAdd.Substring(name.Length).Trim
                If num.Contains("+") Then num = num.Replace("+", "")

                toAdd = name.Trim
            Else
                Dim name As String = toAdd.TrimEnd("0123456789".ToCharArray())
                num = toAdd.Substring(name.Length).Trim
                toAdd = name.Trim
            End If

            ' Stays -1 when no row has this name yet.
            Dim lineToUse As Integer = -1

            For Each Line2 As ListViewItem In PropertyList.Items
                If Line2.Text = toAdd Then
                    lineToUse = Line2.Index
                    Exit For
                End If
            Next
            ' A new row is added only for names that ModList contains, so any other text is
            ' dropped without notice.
            If lineToUse = -1 Then
                If ModList.Items.Contains(toAdd) Then
                    Dim osLine As ListViewItem = PropertyList.Items.Add(toAdd)
                    osLine.SubItems.Add(num)
                    osLine.SubItems.Add("")
                    osLine.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)
                End If
            Else
                ' For a name that is already present, the value is overwritten when it differs, so
                ' the last field for a property sets its value.
                For Each Line2 As ListViewItem In PropertyList.Items
                    If Line2.Text = toAdd AndAlso Line2.SubItems(1).Text <> num Then
                        Line2.SubItems(1).Text = num
                        Exit For
                    End If
                Next
            End If
        Next
        ' Runs once, after all rows are in place.
        calcWeight()
    End Sub

    Private Sub ImportItemFromAListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportItemFromAListToolStripMenuItem.Click
        ' send gives the list a reference to this editor. The editor is then disabled so it cannot
        ' be changed while the list is open.
        ECItemsList.send = Me
        MainFrm.applyLanguage(ECItemsList)
        ECItemsList.Show()
        Me.Enabled = False
    End Sub

End Class
