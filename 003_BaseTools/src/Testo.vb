Public Class Testo

    ''' <summary>
    ''' Reads a number written with "." or "," as decimal mark, whatever the current culture, and
    ''' returns it as a Double. "" gives 0; text that is not a number comes back as it is.
    ''' </summary>
    Public Shared Function LocalFix(ByVal value As Object) As Object
        Dim s As String = CStr(value).Trim
        Dim numero As Double
        If s = "" Then Return 0.0
        If Double.TryParse(s.Replace(",", "."), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, numero) Then Return numero
        Return value
    End Function

    ''' <summary>
    ''' Capitalises each space-separated word ("ancient wyrm" gives "Ancient Wyrm"); with
    ''' lowerRest the rest of each word goes to lower case.
    ''' </summary>
    Public Shared Function ProperCase(ByVal s As String, ByVal lowerRest As Boolean) As String
        Dim parole() As String = CStr(s).Split(" "c)
        For i As Integer = 0 To parole.Length - 1
            If parole(i) <> "" Then
                parole(i) = parole(i).Substring(0, 1).ToUpper & IIf(lowerRest, parole(i).Substring(1).ToLower, parole(i).Substring(1))
            End If
        Next
        Return String.Join(" ", parole)
    End Function

End Class
