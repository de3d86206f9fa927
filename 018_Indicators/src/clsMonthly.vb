Imports SJVars
Imports Spacejock
''' <summary>
''' Rolls bars into longer bars. A new period starts whenever a bar's day of month is lower than the
''' previous bar's, which happens when the month changes. Output arrays keep the input's indexing,
''' and each rolled bar is written at the index of the first input bar of its period.
''' </summary>
Public Class clsMonthly
    Implements Indicator
    ' Class to manage an array of priced data

    Private mvarMonthlyOpen() As Double ' Opening price
    Private mvarMonthlyHigh() As Double ' Highest price
    Private mvarMonthlyLow() As Double ' Lowest price
    Private mvarMonthlyClose() As Double ' Closing price
    Private mvarMonthlyVolume() As Double ' Number of contracts traded
    Private mvarMonthlyDate() As Date ' Business date of price data

    Public Function Calc(ByVal Opens() As Double, _
                         ByVal Highs() As Double, _
                         ByVal Lows() As Double, _
                         ByVal Closes() As Double, _
                         ByVal Volumes() As Double, _
                         ByVal Dates() As Date, _
                         ByVal FirstPrice As Integer, _
                         ByVal LastPrice As Integer) As Boolean

        Dim HighestPrice, LowestPrice, OpenPrice, ClosePrice, High, Low, LastClosingPrice As Double
        Dim LastOpenPrice, Volume As Double
        Dim LastDate As Date
        Dim ThisDate As Date

        Dim Index As Integer
        Dim ThisMonth As Integer, Bar As Integer
        Dim TrueMinute As Integer
        Dim LastCumulVolume As Long

        Calc = False
        Try

            FirstPrice = FirstPriceRequired(FirstPrice, New Integer() {1})

            ' use the number of dates in the array to dimension the converted array
            ' when the first date change occurs then a monthly bar should be visited.
            ' if it moves beyond the last date in the array then a new bar would have
            ' to be inserted into the monthly array.

            Index = Opens.Length

            ' ReDim takes an upper bound, so each output array has one element more than the
            ' input.
            ReDim mvarMonthlyOpen(Index)
            ReDim mvarMonthlyHigh(Index)
            ReDim mvarMonthlyLow(Index)
            ReDim mvarMonthlyClose(Index)
            ReDim mvarMonthlyVolume(Index)

            ' Since we are using Date to identify each minute bar change then we can
            ' use an alternative technique to remove End of Day timestamps. In any
            ' array check the dates and compare each consecutive bar; if the Day
            ' portions of the date are different it must be a new day (a daily price).

            ' When this change is detected the closing time from the previous day's
            ' trading day is inserted into our monthly price array.

            TrueMinute = FirstPrice

            For ThisMonth = FirstPrice To LastPrice

                OpenPrice = Opens(ThisMonth)
                Low = Lows(ThisMonth)
                High = Highs(ThisMonth)
                ClosePrice = Closes(ThisMonth)
                Volume = Volumes(ThisMonth)
                ThisDate = Dates(ThisMonth)

                If ThisMonth = FirstPrice Then LastOpenPrice = OpenPrice

                ' LastDate starts as the default Date, whose Day is 1, so the first bar never
                ' counts as a period change.
                If ThisDate.Day < LastDate.Day Then

                    ' reached the end of the intraday timeframe so insert the previous
                    ' bars to the monthly arrays

                    For Bar = TrueMinute To ThisMonth - 1

                        ' assign the EOD prices to the daily price arrays using the minute price
                        ' array but with an intraday date applied to the daily time (the previous close)

                        mvarMonthlyOpen(TrueMinute) = Opens(TrueMinute)
                        mvarMonthlyHigh(TrueMinute) = HighestPrice
                        mvarMonthlyLow(TrueMinute) = LowestPrice
                        mvarMonthlyClose(TrueMinute) = LastClosingPrice
                        mvarMonthlyVolume(TrueMinute) = LastCumulVolume

                        ' when we detect the first minute of the new day then create the first EOD bar
                        ' by taking the open of this bar; the day's close, high and low can then be
                        ' adjusted as we work through the short term price array.

                        LastOpenPrice = OpenPrice

                    Next

                    ' Clears the accumulators for the new period. A LowestPrice of zero acts as
                    ' the "no low seen yet" marker.
                    LowestPrice = 0.0#
                    HighestPrice = 0.0#
                    LastCumulVolume = 0

                    ' assign the 1st bar of new day to the daily time frame minute pointer

                    TrueMinute = ThisMonth

                    ' we've already captured the open price for today's prices, so we can
                    ' continue adding to the intraday HLV values for today's range and
                    ' wait until the first bar of another day before assigning this to the arrays

                End If

                ' The first low of a period seeds LowestPrice. A real low of exactly 0 is treated
                ' the same way.
                If LowestPrice = 0.0# Then LowestPrice = Low

                LowestPrice = cMath.SetToMin(New Double() {LowestPrice, Low})
                HighestPrice = cMath.SetToMax(New Double() {HighestPrice, High})

                ' Volume is summed across the period. Because LastCumulVolume is a Long, each
                ' total is converted from Double when it is stored.
                LastCumulVolume = LastCumulVolume + Volume

                ' since the last open price has already been set it must be possible to continually
                ' overwrite the day's close with the latest available price

                LastClosingPrice = ClosePrice

                ' LastDate is kept for the period-change test on the next bar.
                LastDate = ThisDate

            Next

            ' write the period still open at the end of the range
            If LastPrice >= FirstPrice Then
                mvarMonthlyOpen(TrueMinute) = LastOpenPrice
                mvarMonthlyHigh(TrueMinute) = HighestPrice
                mvarMonthlyLow(TrueMinute) = LowestPrice
                mvarMonthlyClose(TrueMinute) = LastClosingPrice
                mvarMonthlyVolume(TrueMinute) = LastCumulVolume
            End If

            ' True once the range has been walked. Exceptions are logged and the function returns
            ' False.
            Calc = True

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

    Public ReadOnly Property MonthlyOpen() As Double()
        Get
            Return mvarMonthlyOpen
        End Get
    End Property

    Public ReadOnly Property MonthlyHigh() As Double()
        Get
            Return mvarMonthlyHigh
        End Get
    End Property

    Public ReadOnly Property MonthlyLow() As Double()
        Get
            Return mvarMonthlyLow
        End Get
    End Property

    Public ReadOnly Property MonthlyClose() As Double()
        Get
            Return mvarMonthlyClose
        End Get
    End Property

    Public ReadOnly Property MonthlyVolume() As Double()
        Get
            Return mvarMonthlyVolume
        End Get
    End Property

    Public ReadOnly Property MonthlyDate() As Date()
        Get
            Return mvarMonthlyDate
        End Get
    End Property

    ''' <summary>
    ''' Value1 exposes the rolled-up closes.
    ''' </summary>
    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarMonthlyClose
        End Get
    End Property

End Class
