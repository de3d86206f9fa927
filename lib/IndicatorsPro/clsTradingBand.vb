Imports SJVars

''' <summary>
''' A percentage band around the simple moving average of the prices: the centre band is the
''' average, the upper band PCUp percent above it and the lower band PCDown percent below it.
''' Bars before a full period stay 0.
''' </summary>
Public Class clsTradingBand
    Private mvarCenter() As Double = New Double(0) {}
    Private mvarUpper() As Double = New Double(0) {}
    Private mvarLower() As Double = New Double(0) {}

    Public ReadOnly Property CenterBand() As Double()
        Get
            Return mvarCenter
        End Get
    End Property
    Public ReadOnly Property UpperBand() As Double()
        Get
            Return mvarUpper
        End Get
    End Property
    Public ReadOnly Property LowerBand() As Double()
        Get
            Return mvarLower
        End Get
    End Property

    Public Function Calc(ByVal Prices() As Double, ByVal Period As Integer, ByVal PCUp As Double, ByVal PCDown As Double, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Try
            Dim n As Integer = Prices.Length - 1
            ReDim mvarCenter(n) : ReDim mvarUpper(n) : ReDim mvarLower(n)
            If Period < 1 Then Return False
            Dim Sum As Double = 0
            Dim Start As Integer = Math.Max(FirstPrice, Period - 1) - Period + 1
            For i As Integer = Start To LastPrice
                Sum += Prices(i)
                If i - Period >= Start Then Sum -= Prices(i - Period)
                If i >= Math.Max(FirstPrice, Period - 1) Then
                    mvarCenter(i) = Sum / Period
                    mvarUpper(i) = mvarCenter(i) * (1 + PCUp / 100)
                    mvarLower(i) = mvarCenter(i) * (1 - PCDown / 100)
                End If
            Next
            Return True
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            Return False
        End Try
    End Function
End Class
