''' <summary>
''' Generates random passwords of a user-chosen length from lowercase letters, uppercase letters and
''' digits, and rates whatever the password box holds. The generate handler builds the text one
''' character at a time. It then copies the text into a char array and, for each class that is
''' missing, overwrites one position with a character of that class, using IsLone to avoid erasing
''' another class's only member, before writing the array back. Each change to txtPassword raises
''' its TextChanged handler, so the rating is recomputed on every append and settles on the final
''' text. CharNum's handler keeps the length between 4 and 16, and the remaining handlers set the
''' form's language and icon, toggle masking and open the home label's target.
''' </summary>
Public Class Passwords
    ''' <summary>
    ''' Shared by every call to SecureRnd for as long as the class is loaded.
    ''' </summary>
    Private Shared ReadOnly secureRng As New System.Security.Cryptography.RNGCryptoServiceProvider()

    Private Shared Function SecureRnd() As Single
        Dim bytes(3) As Byte
        secureRng.GetBytes(bytes)
        ' Drops the low 8 of 32 random bits and divides the remaining 24 by 2^24, giving a value
        ' from 0 up to but not including 1; the largest 24-bit value, 16777215, yields
        ' 16777215/16777216.
        Return CSng((BitConverter.ToUInt32(bytes, 0) >> 8) / 16777216.0)
    End Function

    ''' <summary>
    ''' True when the character at index i is the only one of its class (lowercase, uppercase or
    ''' digit), so a fix must not overwrite it.
    ''' </summary>
    Private Shared Function IsLone(ByVal password As Array, ByVal i As Integer) As Boolean
        Dim count As Integer
        For Each c As Char In password
            ' Two characters share a class when both IsLower and IsUpper agree, so digits
            ' (neither) form one class; the character at i counts itself, so a total of 1 means no
            ' other member.
            If Char.IsLower(c) = Char.IsLower(password(i)) And Char.IsUpper(c) = Char.IsUpper(password(i)) Then count += 1
        Next
        Return count = 1
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        txtPassword.Text = ""
        Dim lowerCase As Array = "abcdefghijklmnopqrstuvwxyz".ToCharArray()
        Dim upperCase As Array = "ABCDEFGHIJKLMNOPQRSTUVWXYZ".ToCharArray()
        Dim number As Array = "1234567890".ToCharArray()

        Dim num As Integer
        Dim rndChoice As Integer
        Dim count As Integer
        Dim lower, upper As Integer


        ' Int converts the clamped count, so the loop appends exactly that many characters, each
        ' append firing txtPassword_TextChanged.
        While txtPassword.Text.Length < Int(CharNum.Text)
            'genera sia lower che upper|numb
            Randomize()
            ' Assigning to Integer rounds half to even: values up to 0.5 give 0, above 0.5 and
            ' below 1.5 give 1, and from 1.5 up to 2 give 2, so all three Case branches are
            ' reachable.
            rndChoice = SecureRnd() * 2
            Select Case rndChoice
                Case 0
                    Randomize()
                    ' Scaling by Length - 1 (25 here) and rounding gives an index from 0 to 25,
                    ' always inside the array; the same pattern picks from the other classes and
                    ' the password slots.
                    num = SecureRnd() * (lowerCase.Length - 1)
                    txtPassword.Text += lowerCase(num)
                Case 1
                    Randomize()
                    num = SecureRnd() * (upperCase.Length - 1)
                    txtPassword.Text += upperCase(num)
                Case 2
                    Randomize()
                    num = SecureRnd() * (number.Length - 1)
                    txtPassword.Text += number(num)
            End Select
        End While

        ' The class fixes work on this array, so the box is rewritten only once, after all three
        ' checks.
        Dim password As Array = txtPassword.Text.ToCharArray()


        ''controlli su lower|upper|numb
        For i = 0 To password.Length - 1
            If Array.IndexOf(lowerCase, password(i)) <> -1 Then
                count += 1
            End If
        Next

        'lower
        If count <= 0 Then
            Randomize()
            ' lower records the overwritten slot so the later fixes avoid it; when this branch is
            ' skipped it keeps its default of 0.
            lower = SecureRnd() * (password.Length - 1)

            Randomize()
            password(lower) = lowerCase(SecureRnd() * (lowerCase.Length - 1))
        End If

        'upper
        count = 0
        For i = 0 To password.Length - 1
            If Array.IndexOf(upperCase, password(i)) <> -1 Then
                count += 1
            End If
        Next
        If count <= 0 Then
            Randomize()
            num = SecureRnd() * (password.Length - 1)
            If lower = num Or IsLone(password, num) Then
                ' Rerolls until the uppercase slot differs from the lowercase slot and holds no
                ' class's only character. With no uppercase, a password of at least 4 (the
                ' minimum) has a class with two characters, so such a slot exists.
                While lower = num Or IsLone(password, num)
                    num = SecureRnd() * (password.Length - 1)
                End While
            End If
            ' upper is kept for the digit fix below so it does not overwrite this uppercase
            ' letter; it stays 0 when no uppercase fix runs.
            upper = num

            Randomize()
            password(num) = (upperCase(SecureRnd() * (upperCase.Length - 1)))
        End If


        'numb
        count = 0
        For i = 0 To password.Length - 1
            If Array.IndexOf(number, password(i)) <> -1 Then
                count += 1
            End If
        Next

        If count <= 0 Then
            Randomize()
            num = SecureRnd() * (password.Length - 1)

            ' Steers the digit off the slot recorded in lower before the uppercase and
            ' lone-character checks below.
            If lower = num Then
                While lower = num
                    num = SecureRnd() * (password.Length - 1)
                End While
            End If

            If upper = num Or IsLone(password, num) Then
                ' Keeps the digit from landing on the slot just given to the uppercase letter, or
                ' on any class's only character (the fixed lowercase letter among them).
                While upper = num Or IsLone(password, num)
                    num = SecureRnd() * (password.Length - 1)
                End While
            End If

            Randomize()
            password(num) = number(SecureRnd() * (number.Length - 1))
        End If

        ''fill textBox
        txtPassword.Text = ""
        For i = 0 To password.Length - 1
            txtPassword.Text += password(i)
        Next


    End Sub

    Private Sub CharNum_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CharNum.TextChanged
        ' Setting Text raises this event again, and the clamped value then passes both checks; the
        ' mask "99" limits input to two digits (Mono's text may hold the "_" prompts: Val reads the digits).
        If Val(CharNum.Text) < 4 Then CharNum.Text = 4
        If Val(CharNum.Text) > 16 Then CharNum.Text = 16
    End Sub

    Private Sub txtPassword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPassword.TextChanged
        Dim lowerCase As Array = "abcdefghijklmnopqrstuvwxyz".ToCharArray()
        Dim upperCase As Array = "ABCDEFGHIJKLMNOPQRSTUVWXYZ".ToCharArray()
        Dim number As Array = "1234567890".ToCharArray()

        Dim password As Array = txtPassword.Text.ToCharArray()

        Dim validation As Integer
        Dim point As Integer

        ' Each class adds one point when at least one of its characters is present, so point
        ' reaches 0 to 3 before the adjustments.
        For i = 0 To password.Length - 1
            If Array.IndexOf(lowerCase, password(i)) <> -1 Then
                validation += 1
            End If
        Next

        If validation > 0 Then
            point += 1
            validation = 0
        End If


        For i = 0 To password.Length - 1
            If Array.IndexOf(upperCase, password(i)) <> -1 Then
                validation += 1
            End If
        Next

        If validation > 0 Then
            point += 1
            validation = 0
        End If

        For i = 0 To password.Length - 1
            If Array.IndexOf(number, password(i)) <> -1 Then
                validation += 1
            End If
        Next

        If validation > 0 Then
            point += 1
            validation = 0
        End If

        'controlli
        If txtPassword.Text.Contains(txtUser.Text) And txtUser.Text <> "" Then
            point -= 1
        End If

        ' Only a password over 10 characters that still has 3 points after the user-name check can
        ' reach 4.
        If password.Length > 10 And point > 2 Then
            point += 1
        End If

        ' For example "abc12" scores 2 for its classes, loses 1 for being under 8 and rates bad;
        ' "Abc12345XYZ" scores 3, gains 1 for length 11 and rates excellent.
        If password.Length <= 4 Then
            point = point - 2
        ElseIf password.Length < 8 Then
            point -= 1
        End If

        ' The cases cover every integer, including negatives from the penalties, so exactly one
        ' helper always runs.
        Select Case point
            Case Is <= 1
                pessimoActive()
            Case 2
                buonoActive()
            Case Is >= 3
                ottimoActive()
        End Select

    End Sub

    ''' <summary>
    ''' Each of the three rating helpers bolds and borders its own label and resets the other two,
    ''' so only one rating appears selected.
    ''' </summary>
    Private Sub pessimoActive()
        badlbl.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        goodlbl.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)
        excellentlbl.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)

        badlbl.BorderStyle = BorderStyle.FixedSingle
        goodlbl.BorderStyle = BorderStyle.None
        excellentlbl.BorderStyle = BorderStyle.None
    End Sub

    Private Sub buonoActive()
        badlbl.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)
        goodlbl.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        excellentlbl.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)

        badlbl.BorderStyle = BorderStyle.None
        goodlbl.BorderStyle = BorderStyle.FixedSingle
        excellentlbl.BorderStyle = BorderStyle.None
    End Sub

    Private Sub ottimoActive()
        badlbl.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)
        goodlbl.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)
        excellentlbl.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)

        badlbl.BorderStyle = BorderStyle.None
        goodlbl.BorderStyle = BorderStyle.None
        excellentlbl.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub Passwords_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MainFrm.applyLanguage(Me)
        ' The form's icon is built by MainFrm.IconOf from the image on MainFrm's
        ' PasswordsGeneratorToolStripMenuItem.
        Dim myBitMap As Bitmap = MainFrm.PasswordsGeneratorToolStripMenuItem.Image
        Me.Icon = MainFrm.IconOf(myBitMap)
    End Sub


    ''visualizzazione password
    Private Sub chkPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPassword.CheckedChanged
        ' Unchecked masks the text with the system password character; checked switches that
        ' masking off.
        If chkPassword.Checked = False Then
            txtPassword.UseSystemPasswordChar = True
            txtPassword.PasswordChar = "*"

        Else
            txtPassword.UseSystemPasswordChar = False
            txtPassword.PasswordChar = ""
        End If
    End Sub


    Private Sub lblHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblHome.Click
        ' Passes the label's own text to BaseTools.FileOP.ShellDocument, so whatever the label
        ' shows is what gets opened.
        BaseTools.FileOP.ShellDocument(lblHome.Text)
    End Sub

    Private Sub lblHome_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblHome.MouseEnter
        ' Orange on hover and DodgerBlue on leave give the label a link-like highlight.
        lblHome.ForeColor = Color.Orange
    End Sub

    Private Sub lblHome_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblHome.MouseLeave
        lblHome.ForeColor = Color.DodgerBlue
    End Sub

End Class
