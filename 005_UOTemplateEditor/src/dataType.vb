''' <summary>
''' A value range for CheckTextbox: valueMin and valueMax, where -1 means no bound. Min and max
''' may be given as numbers or as numeric text (for example a skill cap read from a list row).
''' </summary>
Public Class dataType
    Public valueMin As Double
    Public valueMax As Double

    Public Sub New(ByVal min As Double, ByVal max As Double)
        valueMin = min
        valueMax = max
    End Sub
End Class
