' Rolls daily bars up into weekly open, high, low, close and volume. Each week's figures are
' stored at the array index of that week's first bar, and the other slots stay at 0. Calc walks
' the bars in order, keeping running week figures, and stores them whenever the weekday goes
' backwards. It stores the final week after the loop. The result arrays are rebuilt on each Calc,
' so the properties reflect only the latest call; Value1 returns the weekly closes.
Imports SJVars

Public Class clsWeekly
    Implements Indicator

    Private mvarWeeklyOpen(1) As Double
    Private mvarWeeklyHigh As Double()
    Private mvarWeeklyLow As Double()
    Private mvarWeeklyClose As Double()
    Private mvarWeeklyVolume As Double()
    Private mvarWeeklyDate As Date()

    Public Function Calc(ByVal Opens As Double(), ByVal Highs As Double(), ByVal Lows As Double(), ByVal Closes As Double(), ByVal Volumes As Double(), ByVal Dates() As Date, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Dim blnReturn As Boolean = False
        Try
            Dim Open As Double, Low As Double, High As Double, Close As Double
            Dim Volume As Double
            Dim WeekStart As Integer
            Dim LastDate As Date, CurrentDate As Date
            Dim WeekHigh As Double, WeekClose As Double, WeekLow As Double
            Dim LastOpen As Double
            Dim LastVolume As Long
            Dim index As Integer, index2 As Integer


            FirstPrice = FirstPriceRequired(FirstPrice, New Integer() {1})

            Dim intArraySize As Integer = Opens.Length
            ' ReDim takes an upper bound, so each weekly array has one more slot than Opens.
            ReDim mvarWeeklyOpen(intArraySize)
            ReDim mvarWeeklyHigh(intArraySize)
            ReDim mvarWeeklyLow(intArraySize)
            ReDim mvarWeeklyClose(intArraySize)
            ReDim mvarWeeklyVolume(intArraySize)


            LastVolume = 0

            WeekStart = FirstPrice
            For index = FirstPrice To LastPrice

                Open = Opens(index)
                Low = Lows(index)
                High = Highs(index)
                Close = Closes(index)
                Volume = Volumes(index)

                CurrentDate = Dates(index)

                ' A new week is detected when the weekday drops. Example: bars on Wed, Thu, Fri,
                ' Mon. Monday (1) is less than Friday (5), so the Wed–Fri figures are written at
                ' Wed's index and accumulation restarts at Monday.
                If CurrentDate.DayOfWeek < LastDate.DayOfWeek Then
                    For index2 = WeekStart To index - 1
                        mvarWeeklyOpen(WeekStart) = Opens(WeekStart)
                        mvarWeeklyHigh(WeekStart) = WeekHigh
                        mvarWeeklyLow(WeekStart) = WeekLow
                        mvarWeeklyClose(WeekStart) = WeekClose
                        mvarWeeklyVolume(WeekStart) = LastVolume
                        LastOpen = Open
                    Next index2
                    ' These are reset to 0 so the next week starts fresh, and WeekLow = 0 marks a
                    ' low that has not yet been seeded.
                    WeekLow = 0
                    WeekHigh = 0
                    LastVolume = 0
                    WeekStart = index
                End If
                ' Without this seed, the 0 left by the reset would be compared against the week's
                ' first low.
                If WeekLow = 0 Then WeekLow = Low
                WeekLow = clsShared.cMath.SetToMin(WeekLow, Low)
                WeekHigh = clsShared.cMath.SetToMax(WeekHigh, High)
                ' Volume is summed across all bars of the week and is stored only when the week is
                ' written out.
                LastVolume = LastVolume + Volume
                WeekClose = Close
                LastDate = CurrentDate
            Next index

            ' The last week has no following rollover, so its figures are stored here.
            If LastPrice >= WeekStart Then
                mvarWeeklyOpen(WeekStart) = Opens(WeekStart)
                mvarWeeklyHigh(WeekStart) = WeekHigh
                mvarWeeklyLow(WeekStart) = WeekLow
                mvarWeeklyClose(WeekStart) = WeekClose
                mvarWeeklyVolume(WeekStart) = LastVolume
            End If

            blnReturn = True
        Catch ex As Exception
            ' On any exception the error is logged and False is returned, and the weekly arrays
            ' may be only partly filled.
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

        Return blnReturn
    End Function

    Public ReadOnly Property WeeklyOpen() As Double()
        Get
            Return mvarWeeklyOpen
        End Get
    End Property

    Public ReadOnly Property WeeklyHigh() As Double()
        Get
            Return mvarWeeklyHigh
        End Get
    End Property

    Public ReadOnly Property WeeklyLow() As Double()
        Get
            Return mvarWeeklyLow
        End Get
    End Property

    Public ReadOnly Property WeeklyClose() As Double()
        Get
            Return mvarWeeklyClose
        End Get
    End Property

    Public ReadOnly Property WeeklyVolume() As Double()
        Get
            Return mvarWeeklyVolume
        End Get
    End Property

    Public ReadOnly Property WeeklyDate() As System.DateTime()
        Get
            Return mvarWeeklyDate
        End Get
    End Property

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarWeeklyClose
        End Get
    End Property

End Class
