Imports SJVars

''' <summary>
''' The close/volume vector: each bar's trend, the gap between the fast and slow averages as a
''' percentage of the typical price, weighted by the bar's volume relative to its average volume.
''' CVolMA is its simple moving average over the period.
''' </summary>
Public Class clsCVol
    Private mvarCVol() As Double = New Double(0) {}
    Private mvarCVolMA() As Double = New Double(0) {}

    Public ReadOnly Property Value1() As Double()
        Get
            Return mvarCVol
        End Get
    End Property

    Public ReadOnly Property CVolMA() As Double()
        Get
            Return mvarCVolMA
        End Get
    End Property

    Public Function Calc(ByVal EMA1() As Double, ByVal EMA2() As Double, ByVal Volume() As Double, ByVal MAVol() As Double, ByVal Typical() As Double, ByVal Period As Integer, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Try
            Dim n As Integer = Typical.Length - 1
            ReDim mvarCVol(n) : ReDim mvarCVolMA(n)
            If Period < 1 Then Return False
            Dim Sum As Double = 0
            For i As Integer = FirstPrice To LastPrice
                If Typical(i) <> 0 And MAVol(i) <> 0 Then
                    mvarCVol(i) = (EMA1(i) - EMA2(i)) / Typical(i) * 100 * Volume(i) / MAVol(i)
                End If
                Sum += mvarCVol(i)
                If i - Period >= FirstPrice Then Sum -= mvarCVol(i - Period)
                mvarCVolMA(i) = Sum / Math.Min(Period, i - FirstPrice + 1)
            Next
            Return True
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            Return False
        End Try
    End Function
End Class
