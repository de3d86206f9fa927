''' <summary>
''' Small numeric helpers.
''' </summary>
Public Class clsMath
    Public Sub New()
    End Sub

    Public Sub New(ByVal LoggingClass As clsLog)
    End Sub

    ''' <summary>
    ''' The smallest of the values, a 0 counting as not set: SetToMin(0, 5) gives 5.
    ''' </summary>
    Public Function SetToMin(ByVal ParamArray Values() As Double) As Double
        Dim Result As Double = 0
        For Each Value As Double In Values
            If Value <> 0 AndAlso (Result = 0 OrElse Value < Result) Then Result = Value
        Next
        Return Result
    End Function

    ''' <summary>
    ''' The largest of the values.
    ''' </summary>
    Public Function SetToMax(ByVal ParamArray Values() As Double) As Double
        Return Values.Max
    End Function

    ''' <summary>
    ''' The change from OldValue to NewValue as a fraction (10 to 11 gives 0.1, which the
    ''' callers show with a "0.00%" format or times 100); 0 when OldValue is 0.
    ''' </summary>
    Public Shared Function Percentage(ByVal NewValue As Double, ByVal OldValue As Double) As Double
        If OldValue = 0 Then Return 0
        Return (NewValue - OldValue) / OldValue
    End Function

    ''' <summary>
    ''' The number in a money or number box: "$1,234.50" gives 1234.5, blank or text gives 0, and
    ''' text that only starts with a number (a date such as "1/1/2020") gives that number.
    ''' </summary>
    Public Shared Function fCur(ByVal Value As String) As Double
        Dim Result As Double
        Dim Text As String = Trim(Value).Replace(Globalization.NumberFormatInfo.CurrentInfo.CurrencySymbol, "").Replace("$", "")
        If Double.TryParse(Text, Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, Result) Then Return Result
        Return Val(Text)
    End Function

    ''' <summary>
    ''' Part as a percentage of Total (25 of 200 gives 12.5); 0 when Total is 0.
    ''' </summary>
    Public Shared Function RealPercent(ByVal Total As Double, ByVal Part As Double) As Double
        If Total = 0 Then Return 0
        Return Part / Total * 100
    End Function
End Class
