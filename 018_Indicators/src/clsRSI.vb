Imports SJVars
Imports Spacejock
' http://stockcharts.com/education/IndicatorAnalysis/indic_RW.html
'I like to think of the RSI as a coil with a springy value. Let's sat 20 is the
'floor and 80 is the ceiling. As the RSI nears either extreme, the coil
'tightens, and it becomes more likely that the shift will reverse direction. The
'wider the coil is stretched, the more forceful the rebound.

'Can the RSI coil only be applied to the stock market averages? On the contrary,
'take a look at a daily chart of espresso coffee futures where the RSI has
'performed much the same as a comparable chart of the S&P 500.

'The S&P 500 reached over-bought territory in January of this year, then spent
'five weeks before dropping out of that territory. Espresso also spent five
'weeks after entering over-bought that way. In March the S&P 500 fell to an
'oversold condition on the RSI , then began its upward climb shortly after
'bouncing off the bottom of the RSI coil. Almost a month passed before the
'S&P 500 rose to the over-bought condition (February 5). Interestingly,
'espresso reached the top of the RSI coil two weeks later (March 17).

'Because a moving average surrounds the RSI line, one can determine whether the
'RSI is overbought/oversold or strong/weak just by looking at the position of
'the RSI relative to the moving average line. This is particularly useful on
'shorter charts ( today, 5day, 5min). The chart can also be displayed in more of
'a "Momentum" style, by selecting the power(unsigned) momentum setting. "Up
'bars" then represent periods when the RSI is above its moving average, and
'"down bars" represent periods below the moving average. The chart can then be
'analyzed for interrupted or rounded tops or bottoms, and other types of
'divergences, as with a momentum chart.

'RSI divergences

'The classic sell signal for RSI is when the RSI peaks over 70, then turns down
'below 70. This is followed by a decline in the RSI to below the previous lows
'of the RSI. Next, a subsequent rally in the RSI does not exceed the previous
'high. Just as the RSI fails to exceed the previous high, the RSI breaks the
'previous low and plunges in a waterfall decline. The classic reversal pattern
'then takes the form of a "lower high" in the RSI, followed by a rapid waterfall
'decline. The drop in the RSI is generally much steeper than the price decline
'as it breaks through "support" using the RSI, further confirming the break in
'"support" of the price.

'Formula

'The basic version of RSI is composed of one line. A moving average smooths the
'RSI, enabling an indicator to rise when the daily data move higher than the 5
'day average, and fall when the daily data move below the average.

'Calculating RSI

'This formula is for a 5-period RSI.

'A : RSI = 100 - 100 * (1 + ( (AvgGain / D) / (AvgLoss / D)))
'B : AvgGain = Gain of Past Day + D(Previous AvgGain )
'5
'C : AvgLoss = Loss of Past Day + D(Previous AvgLoss )
'5
'D : Day = (PrevDay * 4) + CurrDay
'5

'Calculating The Averages.

'To calculate the averages using steps B and C take the Gain or Loss of the
'past day. Using step D, for each of the smaller
'averages: In step B, add 90% of the previous average gain to 10% of the Gain
'of the past day. In step C, add 90% of the previous average loss to 10%
'of the Loss of the past day. Using Step A with these newly calculated
'Averages Gain and Average Loss, calculate the 5-period RSI

Public Class clsRSIAvg
    ' this class calculates the RSI using the technique advocated by Wilder
    Inherits clsRSICommon

    ''' <summary>
    ''' The first RSIPeriod bars after FirstPrice get 0. After that, the first computed bar
    ''' seeds the gain and loss sums from the buffered prices, and later bars smooth those sums.
    ''' </summary>
    Public Overrides Function CalcRSI(ByVal DataArray() As Double, _
                                ByVal RSIPeriod As Integer, _
                                ByVal MARSIPeriod As Integer, _
                                ByVal FirstPrice As Integer, _
                                ByVal LastPrice As Integer) As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim Period As Integer
        Dim change As Double
        Dim AvgGain, AvgLoss, PrevAvgGain, PrevAvgLoss, RS As Double
        Dim Offset As Integer
        Dim Position As Integer
        Dim LossSums() As Double
        Dim GainSums() As Double
        Dim Index As Integer
        Dim Count As Integer
        Dim ClosePrices() As Double

        CalcRSI = False

        Try

            ' FirstPrice is replaced by the value returned for the RSI and smoothing periods
            ' combined.
            FirstPrice = FirstPriceRequired(FirstPrice, New Integer() {RSIPeriod + MARSIPeriod})

            Count = DataArray.Length
            AvgGain = 0
            AvgLoss = 0
            PrevAvgGain = 0
            PrevAvgLoss = 0
            ' Ring of RSIPeriod + 1 prices, which hold RSIPeriod changes.
            Period = RSIPeriod + 1
            ReDim ClosePrices(Period)
            Position = 0

            ' These arrays have Count + 1 elements, one more than the input, and are indexed
            ' like DataArray.
            ReDim GainSums(Count)
            ReDim LossSums(Count)
            ReDim mvarRSI(Count)
            Index = 0

            ' loop thru the array of prices pointing to the first nonZero record up to the last record
            For i = FirstPrice To LastPrice

                ClosePrices(Index) = DataArray(i)

                ' increment the price change bar pointer
                If Index = Period - 1 Then
                    Index = 0
                Else
                    Index = Index + 1
                End If

                ' when the maximum number of bars is reached then the change count and the number of bars are matched
                If Offset >= RSIPeriod Then

                    ' Index is now the oldest price held; the first change ends at the next one.
                    Position = NextIndex(Period, Index)

                    ' Both sums are also zero after a run of unchanged prices. In that case
                    ' the window is summed again instead of being smoothed.
                    If (AvgGain = 0.0#) And (AvgLoss = 0.0#) Then

                        For j = 0 To RSIPeriod - 1
                            change = ClosePrices(Position) - ClosePrices(PrevIndex(Period, Position))
                            If change > 0.0# Then
                                AvgGain += change
                            ElseIf change < 0.0# Then
                                AvgLoss += Math.Abs(change)
                            End If
                            Position = Position + 1
                            If Position = Period Then
                                Position = 0
                            End If
                        Next

                    Else

                        ' The stored values are sums, so dividing by the period gives the
                        ' previous averages. The new sum is the previous average times (n - 1)
                        ' plus today's change. Example with n 14: a previous gain sum of 28
                        ' gives an average of 2, and a gain of 3 makes 2 * 13 + 3 = 29. RS
                        ' compares sums, which equals comparing averages.
                        PrevAvgGain = GainSums(i - 1) / RSIPeriod
                        PrevAvgLoss = LossSums(i - 1) / RSIPeriod

                        change = DataArray(i) - DataArray(i - 1)

                        If change > 0.0# Then
                            AvgGain = (PrevAvgGain * (RSIPeriod - 1)) + change
                            AvgLoss = (PrevAvgLoss * (RSIPeriod - 1))
                        ElseIf change < 0.0# Then
                            AvgLoss = (PrevAvgLoss * (RSIPeriod - 1)) + (Math.Abs(change))
                            AvgGain = (PrevAvgGain * (RSIPeriod - 1))
                        Else
                            AvgGain = PrevAvgGain * (RSIPeriod - 1)
                            AvgLoss = PrevAvgLoss * (RSIPeriod - 1)
                        End If

                    End If
                    ' calculate relative strength factor
                    RS = AvgGain / (AvgLoss + 0.0001) '<-| avoid dividing by zero

                    ' calculate the RSI
                    mvarRSI(i) = 100.0# - (100.0# / (1.0# + RS))

                    ' store the current averages, so save re-calculating them
                    GainSums(i) = AvgGain
                    ' Read back at i - 1 on the next bar: GainSums holds the gain sum and
                    ' LossSums the loss sum.
                    LossSums(i) = AvgLoss

                Else

                    ' These zero bars stay in mvarRSI and also feed the EMA below.
                    mvarRSI(i) = 0.0#

                End If

                ' Offset counts every bar from FirstPrice, including the zero ones.
                Offset = Offset + 1
            Next

            ' MARSI is an EMA of the RSI over the same range. The function returns True only
            ' when this EMA succeeds; otherwise mvarMARSI is left as it was.
            If cEMA.CalcEma(mvarRSI, MARSIPeriod, FirstPrice, LastPrice) Then
                mvarMARSI = cEMA.EMA
                CalcRSI = True
            End If

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function
End Class

''' <summary>
''' Rebuilds the window from a ring buffer of the last RSIPeriod + 1 prices on every bar, instead of
''' smoothing earlier results.
''' </summary>
Public Class clsRSICalc
    ' This function calculates the RSI over a moving window of prices
    Inherits clsRSICommon

    Public Overrides Function CalcRSI(ByVal DataArray() As Double, _
                                ByVal RSIPeriod As Integer, _
                                ByVal MARSIPeriod As Integer, _
                                ByVal FirstPrice As Integer, _
                                ByVal LastPrice As Integer) As Boolean

        Dim i, j As Integer
        Dim PriceCount As Integer
        Dim RS As Double
        Dim PriceList(), UpwardPrices, DownwardPrices As Double
        Dim Index As Integer
        Dim OlderSlot As Integer
        Dim NewerSlot As Integer
        Dim Count As Integer

        CalcRSI = False
        Try
            ' FirstPrice is replaced by the value returned for the RSI and smoothing periods
            ' combined.
            FirstPrice = FirstPriceRequired(FirstPrice, New Integer() {RSIPeriod + MARSIPeriod})

            PriceCount = DataArray.Length

            UpwardPrices = 0.0#
            DownwardPrices = 0.0#

            ' Ring buffer of RSIPeriod + 1 prices (RSIPeriod changes). Index is the slot written
            ' for the current bar, and it wraps back to 0 after RSIPeriod.
            ReDim PriceList(RSIPeriod)
            ' mvarRSI has PriceCount + 1 elements and is indexed like DataArray.
            ReDim mvarRSI(PriceCount)

            Index = 0
            Count = 0

            ' loop thru the array of prices pointing to the first nonZero record up to the last record
            For i = FirstPrice To LastPrice

                ' set a list frame index to a value of 0 to 0 + n
                PriceList(Index) = DataArray(i)

                ' if past the minimum number of bars based on the RSI Period value then run the RSI calculation

                If Count >= RSIPeriod Then

                    ' (re)set the Up/Downward movements to zero if past the RSI's time period
                    ' This ensures the calculation produced is windowed to the correct specified 'length'
                    UpwardPrices = 0.0#
                    DownwardPrices = 0.0#

                    ' point to the first record of the price array 0-Period
                    ' ensures the current list size is 0 as the array is sequentially incremented
                    OlderSlot = NextIndex(RSIPeriod + 1, Index)
                    NewerSlot = NextIndex(RSIPeriod + 1, OlderSlot)

                    ' loop to count the change in prices
                    For j = 0 To RSIPeriod - 1

                        ' determine if the change is a loss, or gain and add it to the relevant movement array
                        If PriceList(OlderSlot) < PriceList(NewerSlot) Then
                            UpwardPrices = UpwardPrices + PriceList(NewerSlot) - PriceList(OlderSlot)
                        ElseIf PriceList(OlderSlot) > PriceList(NewerSlot) Then
                            DownwardPrices = DownwardPrices + PriceList(OlderSlot) - PriceList(NewerSlot)
                        End If

                        OlderSlot = NewerSlot
                        NewerSlot = NextIndex(RSIPeriod + 1, OlderSlot)

                    Next

                    ' calculate the relative strength
                    RS = UpwardPrices / (DownwardPrices + 0.0001)

                    ' return the RSI value
                    mvarRSI(i) = 100.0# - (100.0# / (1.0# + RS))

                ElseIf Count >= 0 Then

                    ' return signal is not possible (list not full)
                    mvarRSI(i) = 0.0#

                End If

                ' increment the price frame index
                Index = NextIndex(RSIPeriod + 1, Index) ' <-| limit = indexsize
                ' Count equals the number of bars seen, so the first RSIPeriod bars get 0.
                Count = Count + 1

            Next

            ' If the EMA fails, MARSI is pointed at the RSI array itself, so it is never
            ' Nothing after a run, but CalcRSI still returns False.
            If cEMA.CalcEma(mvarRSI, MARSIPeriod, FirstPrice, LastPrice) Then
                mvarMARSI = cEMA.EMA
                CalcRSI = True
            Else
                ' set in case the EMA calculation fails
                mvarMARSI = mvarRSI
                cLog.AddError("Error calculating EMA of RSI", Reflection.MethodBase.GetCurrentMethod())
            End If

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

End Class

''' <summary>
''' Shared storage for the RSI variants. The fields are Friend so each subclass fills mvarRSI
''' and mvarMARSI directly.
''' </summary>
Public MustInherit Class clsRSICommon
    Implements Indicator

    Friend mvarRSI() As Double
    Friend mvarMARSI() As Double ' smoothing average array
    Friend cEMA As New clsEMA

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarRSI
        End Get
    End Property

    ''' <summary>
    ''' Values follow 100 - 100 / (1 + RS): RS 1 gives 50 and RS 3 gives 75. The 0.0001 added to
    ''' the loss side makes zero losses give nearly 100 instead of dividing by zero, and zero
    ''' gains give 0.
    ''' </summary>
    Public ReadOnly Property RSI() As Double()
        Get
            Return mvarRSI
        End Get
    End Property

    Public ReadOnly Property MARSI() As Double()
        Get
            Return mvarMARSI
        End Get
    End Property

    ''' <summary>
    ''' Subclasses override this; the base body returns the default False.
    ''' </summary>
    Public Overridable Function CalcRSI(ByVal DataArray() As Double, _
                        ByVal RSIPeriod As Integer, _
                        ByVal MARSIPeriod As Integer, _
                        ByVal FirstPrice As Integer, _
                        ByVal LastPrice As Integer) As Boolean
    End Function

    ''' <summary>
    ''' Advances through a ring of ArraySize slots. Example with size 5: 2 gives 3 and 4 gives
    ''' 0. CurrentIndex must already lie in 0 to ArraySize - 1, or it never wraps.
    ''' </summary>
    Friend Function NextIndex(ByVal ArraySize As Integer, ByVal CurrentIndex As Integer) As Integer
        If CurrentIndex = ArraySize - 1 Then
            Return 0
        Else
            Return CurrentIndex + 1
        End If
    End Function

    ''' <summary>
    ''' The reverse of NextIndex. Example with size 5: 0 gives 4 and 3 gives 2.
    ''' </summary>
    Friend Function PrevIndex(ByVal ArraySize As Integer, ByVal CurrentIndex As Integer) As Integer
        If CurrentIndex = 0 Then
            Return ArraySize - 1
        Else
            Return CurrentIndex - 1
        End If
    End Function

End Class

''' <summary>
''' Turns an RSI array into per-bar flags for being above or below two thresholds and for
''' crossing back out of those zones.
''' </summary>
Public Class clsRSIOverSold
    ' Class to examine RSI values in context to an upper and lower boundary

    Private mvarOverBought() As Boolean
    Private mvarOverSold() As Boolean

    Private mvarOutOfOverSold() As Boolean
    Private mvarOutOfOverBought() As Boolean

    Public Function Calc(ByRef DataArray() As Double, _
                            ByVal RSIHigh As Double, _
                            ByVal RSILow As Double, _
                            ByVal FirstPrice As Integer, _
                            ByVal LastPrice As Integer) As Boolean
        ' IN: Array having being calculated with an RSI class
        '   : RSI's upper and lower period of overbuy/oversell
        ' >>: Clear the X/S signals array
        ' >>: Fill up it with signals

        Dim i, ArraySize As Integer

        Calc = False

        Try

            ArraySize = DataArray.Length

            ' Sized to the input so flags share the RSI indexing. Bars outside FirstPrice to
            ' LastPrice stay False.
            ReDim mvarOutOfOverBought(ArraySize - 1)
            ReDim mvarOutOfOverSold(ArraySize - 1)
            ReDim mvarOverBought(ArraySize - 1)
            ReDim mvarOverSold(ArraySize - 1)

            ' loop thru the array of dates being handed in , starting from the first calculated bar
            For i = FirstPrice To LastPrice

                ' clear each count ready for the comparison
                mvarOverSold(i) = False
                mvarOverBought(i) = False
                mvarOutOfOverSold(i) = False
                mvarOutOfOverBought(i) = False

                ' test newly calculated RSI to be inserted into the array's current value
                If DataArray(i) > RSIHigh Then

                    ' if the value is above the maximum threshold then it must be overbought
                    mvarOverBought(i) = True

                ElseIf DataArray(i) < RSILow Then

                    ' if the value is below the minimum threshold then it must be oversold
                    mvarOverSold(i) = True

                End If

                ' test the state change of the current bar vs. the previous bar

                If i > 0 Then
                    ' i > 0 keeps i - 1 in range. The zone tests use strict comparisons, so a
                    ' value equal to a threshold is in neither zone, while the crossing tests
                    ' use >= and <=. Example with 30 and 70: 28 then 33 sets OutOfOverSold; 72
                    ' then 70 sets OutOfOverBought.
                    If DataArray(i) >= RSILow And DataArray(i - 1) < RSILow Then

                        ' if the previous bar was below the Low Threshold and the current value is above it
                        ' then the RSI is Out-of-Oversold
                        mvarOutOfOverSold(i) = True

                    ElseIf DataArray(i) <= RSIHigh And DataArray(i - 1) > RSIHigh Then
                        ' if the RSI is back below the High Threshold then it is Out-of-Overbought
                        mvarOutOfOverBought(i) = True
                    End If
                End If

            Next

            Calc = True

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

    Public ReadOnly Property OverBought() As Boolean()
        Get
            Return mvarOverBought
        End Get
    End Property

    Public ReadOnly Property OverSold() As Boolean()
        Get
            Return mvarOverSold
        End Get
    End Property

    Public ReadOnly Property OutOfOverBought() As Boolean()
        Get
            Return mvarOutOfOverBought
        End Get
    End Property

    Public ReadOnly Property OutOfOverSold() As Boolean()
        Get
            Return mvarOutOfOverSold
        End Get
    End Property

End Class
