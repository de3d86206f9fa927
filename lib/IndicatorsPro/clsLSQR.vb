Imports SJVars

''' <summary>
''' A least-squares line fitted to each run of Period closes ending at a bar: its value at that bar
''' (LSQR), its slope per bar, the correlation of price with time, the close's residual from the
''' line and the standard deviation of the residuals. Bars before a full period stay 0.
''' </summary>
Public Class clsLSQR
    Private mvarLSQR() As Double = New Double(0) {}
    Private mvarSlope() As Double = New Double(0) {}
    Private mvarCorrel() As Double = New Double(0) {}
    Private mvarResidual() As Double = New Double(0) {}
    Private mvarStdDev() As Double = New Double(0) {}

    Public ReadOnly Property LSQR() As Double()
        Get
            Return mvarLSQR
        End Get
    End Property

    Public ReadOnly Property LSQR_slope() As Double()
        Get
            Return mvarSlope
        End Get
    End Property

    Public ReadOnly Property LSQR_Correl() As Double()
        Get
            Return mvarCorrel
        End Get
    End Property

    Public ReadOnly Property LSQR_Residual() As Double()
        Get
            Return mvarResidual
        End Get
    End Property

    Public ReadOnly Property LSQR_StdDev() As Double()
        Get
            Return mvarStdDev
        End Get
    End Property

    Public Function Calc(ByVal Closes() As Double, ByVal Period As Integer, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Try
            Dim n As Integer = Closes.Length
            ReDim mvarLSQR(n - 1)
            ReDim mvarSlope(n - 1)
            ReDim mvarCorrel(n - 1)
            ReDim mvarResidual(n - 1)
            ReDim mvarStdDev(n - 1)
            If Period < 2 Then Return False
            For i As Integer = Math.Max(FirstPrice, Period - 1) To LastPrice
                ' x runs 0 .. Period-1 over the window, y is the close.
                Dim SumX, SumY, SumXY, SumXX, SumYY As Double
                SumX = 0 : SumY = 0 : SumXY = 0 : SumXX = 0 : SumYY = 0
                For x As Integer = 0 To Period - 1
                    Dim y As Double = Closes(i - Period + 1 + x)
                    SumX += x
                    SumY += y
                    SumXY += x * y
                    SumXX += x * x
                    SumYY += y * y
                Next
                Dim Sxx As Double = SumXX - SumX * SumX / Period
                Dim Syy As Double = SumYY - SumY * SumY / Period
                Dim Sxy As Double = SumXY - SumX * SumY / Period
                Dim Slope As Double = Sxy / Sxx
                Dim Intercept As Double = (SumY - Slope * SumX) / Period
                mvarSlope(i) = Slope
                mvarLSQR(i) = Intercept + Slope * (Period - 1)
                mvarResidual(i) = Closes(i) - mvarLSQR(i)
                If Syy > 0 Then mvarCorrel(i) = Sxy / Math.Sqrt(Sxx * Syy)
                ' The residuals' sum of squares is Syy - Slope * Sxy.
                mvarStdDev(i) = Math.Sqrt(Math.Max(0, Syy - Slope * Sxy) / Period)
            Next
            Return True
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            Return False
        End Try
    End Function
End Class
