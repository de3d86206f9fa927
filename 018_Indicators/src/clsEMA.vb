' Computes an exponential moving average into one array that EMA and Value1 both return. Both
' CalcEma overloads feed the private Calc, which seeds with the starting price and applies
' 2/(Period+1) smoothing. CalcSingleEMA performs one such step for callers that keep their own
' running value.
Imports SJVars
Imports System.Reflection
Public Class clsEMA
    Implements Indicator
    Private mvarEMA() As Double


    ''' <summary>
    ''' Ends at the last element of PriceArray.
    ''' </summary>
    Public Function CalcEma(ByVal PriceArray() As Double, _
            ByVal Period As Integer, _
            ByVal FirstPrice As Integer) As Boolean
        Dim blnOK As Boolean
        blnOK = Calc(PriceArray, Period, FirstPrice, PriceArray.Length - 1)
        Return blnOK
    End Function

    Public Function CalcEma(ByVal PriceArray() As Double, _
            ByVal Period As Integer, _
            ByVal FirstPrice As Integer, _
            ByVal LastPrice As Integer) As Boolean
        Dim blnOK As Boolean
        blnOK = Calc(PriceArray, Period, FirstPrice, LastPrice)
        Return blnOK
    End Function

    Private Function Calc(ByVal PriceArray() As Double, _
            ByVal Period As Integer, _
            ByVal FirstPrice As Integer, _
            ByVal LastPrice As Integer) As Boolean
        Dim blnOK As Boolean = False
        Try
            Dim dblK As Double
            Dim dblEMA As Double
            Dim dblCapK As Double
            Dim I As Integer
            Dim dblPrice As Double
            Dim dblOldEMA As Double

            ' FirstPrice becomes what FirstPriceRequired returns for it and {Period}.
            FirstPrice = FirstPriceRequired(FirstPrice, New Integer() {Period})
            dblEMA = 0
            dblPrice = 0
            dblOldEMA = 0
            ' Indexes line up with PriceArray; entries before FirstPrice stay 0.
            ReDim mvarEMA(PriceArray.Length - 1)
            dblK = 2 / (Period + 1)
            mvarEMA(FirstPrice) = PriceArray(FirstPrice)
            ' The first pass reproduces the seed, since p(1-k)+pk = p. With seed 10 and Period 9
            ' (k = 0.2), a next price of 20 gives 10*0.8 + 20*0.2 = 12.
            dblOldEMA = PriceArray(FirstPrice)
            For I = FirstPrice To LastPrice
                dblPrice = PriceArray(I)
                ' A previous value of 0 counts as no average, so the series restarts at the
                ' current price.
                If dblOldEMA = 0 Then
                    dblEMA = dblPrice
                Else
                    dblEMA = dblOldEMA * (1 - dblK)
                    dblCapK = (dblPrice * dblK)
                    dblEMA = dblEMA + dblCapK
                End If
                mvarEMA(I) = dblEMA
                dblOldEMA = dblEMA
            Next I
            blnOK = True
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod())
        End Try
        Return blnOK
    End Function

    ''' <summary>
    ''' k is used exactly as passed. An OldEMA of 0 returns LatestValue, and after a logged
    ''' exception the result is Double's default, 0.
    ''' </summary>
    Public Function CalcSingleEMA(ByVal Period As Integer, ByVal OldEMA As Double, _
        ByVal LatestValue As Double, ByVal k As Double) As Double
        Dim dblEMA As Double
        Try
            If OldEMA = 0 Then
                dblEMA = LatestValue
            Else
                dblEMA = (OldEMA * (1 - k)) + (LatestValue * k)
            End If
            Return dblEMA
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod())
        End Try
    End Function

    Public ReadOnly Property EMA() As Double()
        Get
            Return mvarEMA
        End Get
    End Property

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarEMA
        End Get

    End Property
End Class
