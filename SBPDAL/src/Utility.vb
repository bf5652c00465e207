''' <summary>Date text and rounding helpers shared by the forms.</summary>
Public Class Utility
    ''' <summary>A date as yyyy/MM/dd; text that is no date comes back unchanged.</summary>
    Public Function FormatDateString(ByVal Value As String) As String
        If IsDate(Value) Then Return CDate(Value).ToString("yyyy/MM/dd")
        Return Value
    End Function

    ''' <summary>Rounds half away from zero to myDecimal places.</summary>
    Public Function RoundValue(ByVal Value As Double, Optional ByVal myDecimal As Integer = 0) As Double
        Return Math.Round(Value, myDecimal, MidpointRounding.AwayFromZero)
    End Function
End Class
