''' <summary>
''' Small numeric helpers.
''' </summary>
Public Class clsMath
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
    Public Function Percentage(ByVal NewValue As Double, ByVal OldValue As Double) As Double
        If OldValue = 0 Then Return 0
        Return (NewValue - OldValue) / OldValue
    End Function
End Class
