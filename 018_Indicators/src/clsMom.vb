' Computes momentum, each bar's price minus the price Period bars earlier, into an array as long
' as the whole price array; CalcMom sizes that array and fills it through Calc, and every property
' then reads that same array.
Imports SJVars
Public Class clsMom
    Implements Indicator
    Private mvarPeriod As Integer
    Private mvarTicker As String

    'local variable to hold data values
    Private mvarMom() As Double

    ''' <summary>
    ''' Bars outside FirstPrice..LastPrice stay 0 because mvarMom is re-dimensioned fresh on each
    ''' call.
    ''' </summary>
    Public Function CalcMom(ByVal PriceArray() As Double, _
                            ByVal Period As Integer, _
                            ByVal FirstPrice As Integer, _
                            ByVal LastPrice As Integer) As Double()
        ' IN: mom period, array of prices

        ReDim mvarMom(PriceArray.Length - 1)
        ' In order to Calculate Momentum
        If Calc(PriceArray, Period, FirstPrice, LastPrice) Then
            Return mvarMom
        Else
            Return Nothing
        End If

    End Function

    Private Function Calc(ByVal PriceArray() As Double, _
                            ByVal Period As Integer, _
                            ByVal FirstPrice As Integer, _
                            ByVal LastPrice As Integer) As Boolean

        Dim i, Offset As Integer

        Calc = False

        ' The loop runs from the adjusted FirstPrice returned here, and Offset counts bars from
        ' that point.
        FirstPrice = FirstPriceRequired(FirstPrice, New Integer() {Period})

        ' loop thru the array of prices
        For i = FirstPrice To LastPrice

            ' Offset only reaches Period once Period bars of the range have passed, so i - Period
            ' never falls before the range start; with Period 3 and range prices 10, 11, 13, 12
            ' the output is 0, 0, 0, then 12 - 10 = 2.
            If Offset >= Period Then

                ' return the momentum
                mvarMom(i) = PriceArray(i) - PriceArray(i - Period)

            Else

                ' return the signal is not possible (list not long enough)
                mvarMom(i) = 0.0#

            End If
            Offset += 1
        Next
        Calc = True
    End Function

    Public ReadOnly Property Count() As Integer
        Get
            ' Gives the length of the whole price array, not the number of calculated bars, and
            ' needs CalcMom to have run first.
            Return mvarMom.Length
        End Get
    End Property

    Public ReadOnly Property Mom() As Double()
        Get
            Return mvarMom
        End Get
    End Property

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarMom
        End Get
    End Property

    Public ReadOnly Property Mom(ByVal Index As Integer) As Double
        Get
            Return mvarMom(Index)
        End Get
    End Property

End Class
