Public Class Numeri

    ''' <summary>
    ''' Rounds up to the next whole number.
    ''' </summary>
    Public Shared Function RoundHigher(ByVal value As Double) As Double
        Return Math.Ceiling(value)
    End Function

End Class
