' Rolls daily bars into one bar per calendar year and keeps the results in parallel arrays read
' through the Yearly* properties. Calc walks the chosen range once. It closes off a clsPrice each
' time a date's year rises above the previous date's year, then adds one more bar for the year
' still open at the end. The collected bars are copied into freshly sized arrays, so each property
' reflects only the latest call to Calc. Before any call, YearlyOpen is a two-element array of
' zeros and the other properties return Nothing.
Imports PriceDB2
Imports SJVars
Imports System.Reflection
Public Class clsCalcYearly
    Implements Indicator
    Private mvarYearlyOpen(1) As Double
    Private mvarYearlyHigh() As Double
    Private mvarYearlyLow() As Double
    Private mvarYearlyClose() As Double
    Private mvarYearlyVolume() As Double
    ''' <summary>
    ''' Holds the date of the last trading day in each yearly bar, not the first.
    ''' </summary>
    Private mvarYearlyDate() As DateTime
    ''' <summary>
    ''' Open interest is not read from the input; every element is written as 0.
    ''' </summary>
    Private mvarYearlyOI() As Integer

    ''' <summary>
    ''' Opens, Highs, Lows, Closes, Volumes and Dates must share indexes over FirstPrice..LastPrice.
    ''' Returns True on success, or False after logging an exception through clsShared.cLog.
    ''' </summary>
    Public Function Calc(ByVal Opens() As Double, ByVal Highs() As Double, _
        ByVal Lows() As Double, ByVal Closes() As Double, _
        ByVal Volumes() As Double, ByVal Dates() As DateTime, _
        ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Dim blnOK As Boolean = False
        Try
            ' FirstPrice is replaced by what FirstPriceRequired returns for it and the list {1},
            ' and grouping starts from that index.
            FirstPrice = FirstPriceRequired(FirstPrice, New Integer() {1})
            Dim cPrice As clsPrice
            cPrice = New clsPrice
            Dim newPrices As New Collection
            Dim lngVolume As Long
            Dim prdNow As DateTime
            Dim LastClose As Double
            Dim LastDateOfTrade As DateTime
            Dim dblHigh As Double
            Dim dblLow As Double
            Dim dblOpen As Double
            Dim lngCount As Integer
            Dim lngFirstRecord As Integer
            Dim I As Integer
            Dim intNoOfBars As Integer
            ' lngFirstRecord tracks the index of the first day of the current year, whose Open
            ' becomes the yearly open.
            lngFirstRecord = FirstPrice
            For I = FirstPrice To LastPrice
                prdNow = Dates(I)
                ' The first day has no earlier date to compare with, so a year break is tested
                ' only from the second day onward.
                If I > FirstPrice Then
                    ' A break fires only when the year goes up. For example, with year Y at
                    ' indexes 5 and 6 and year Y+1 at 7, reaching 7 closes year Y with Open from
                    ' index 5 and Close and date from index 6. Dates must be ascending, because a
                    ' year that repeats or drops is merged into the current bar.
                    If prdNow.Year > LastDateOfTrade.Year Then
                        cPrice.Open = Opens(lngFirstRecord)
                        cPrice.High = dblHigh
                        cPrice.Low = dblLow
                        cPrice.Close = LastClose
                        cPrice.DateOfTrade = LastDateOfTrade
                        cPrice.Volume = lngVolume
                        cPrice.OpenInt = 0
                        newPrices.Add(cPrice)
                        cPrice = New clsPrice
                        ' Zeroing the running values lets the steps below reseed the low and the
                        ' high from the new year's first day.
                        dblLow = 0
                        dblHigh = 0
                        lngVolume = 0
                        lngFirstRecord = I
                    End If
                End If
                ' A running low of 0 means not yet seeded, so it is taken from the current day
                ' before the minimum is applied.
                If dblLow = 0 Then
                    dblLow = Lows(I)
                End If
                dblLow = clsShared.cMath.SetToMin(dblLow, Lows(I))
                dblHigh = clsShared.cMath.SetToMax(dblHigh, Highs(I))
                lngVolume += Volumes(I)
                ' Close and date are overwritten every day so that, at a break, they hold the last
                ' day of the finished year.
                LastClose = Closes(I)
                LastDateOfTrade = prdNow
            Next I
            ' The last year, finished or not, is a bar of its own.
            If LastPrice >= FirstPrice Then
                ' Uses the values the loop left for the final year; OpenInt is not set here, but
                ' the OI array is filled with 0 below regardless.
                cPrice.Open = Opens(lngFirstRecord)
                cPrice.High = dblHigh
                cPrice.Low = dblLow
                cPrice.Close = LastClose
                cPrice.DateOfTrade = LastDateOfTrade
                cPrice.Volume = lngVolume
                newPrices.Add(cPrice)
            End If
            intNoOfBars = newPrices.Count
            ' With no prices in the range, the count is 0 and ReDim(-1) leaves every array empty
            ' rather than Nothing.
            ReDim mvarYearlyOpen(intNoOfBars - 1)
            ReDim mvarYearlyHigh(intNoOfBars - 1)
            ReDim mvarYearlyLow(intNoOfBars - 1)
            ReDim mvarYearlyClose(intNoOfBars - 1)
            ReDim mvarYearlyVolume(intNoOfBars - 1)
            ReDim mvarYearlyDate(intNoOfBars - 1)
            ReDim mvarYearlyOI(intNoOfBars - 1)
            ' A Collection enumerates in insertion order, so index 0 is the earliest year.
            lngCount = 0
            Dim prc As clsPrice
            For Each prc In newPrices
                mvarYearlyOpen(lngCount) = prc.Open
                mvarYearlyHigh(lngCount) = prc.High
                mvarYearlyLow(lngCount) = prc.Low
                mvarYearlyClose(lngCount) = prc.Close
                mvarYearlyVolume(lngCount) = prc.Volume
                mvarYearlyDate(lngCount) = prc.DateOfTrade
                mvarYearlyOI(lngCount) = 0
                lngCount += 1
            Next prc
            blnOK = True
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod())
        End Try
        Return blnOK
    End Function

    Public ReadOnly Property YearlyOpen() As Double()
        Get
            Return mvarYearlyOpen
        End Get
    End Property

    Public ReadOnly Property YearlyHigh() As Double()
        Get
            Return mvarYearlyHigh
        End Get
    End Property

    Public ReadOnly Property YearlyLow() As Double()
        Get
            Return mvarYearlyLow
        End Get
    End Property

    Public ReadOnly Property YearlyClose() As Double()
        Get
            Return mvarYearlyClose
        End Get
    End Property
    Public ReadOnly Property YearlyVolume() As Double()
        Get
            Return mvarYearlyVolume
        End Get
    End Property

    Public ReadOnly Property YearlyDate() As DateTime()
        Get
            Return mvarYearlyDate
        End Get
    End Property


    ''' <summary>
    ''' Indicator.Value1 exposes the yearly closes.
    ''' </summary>
    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarYearlyClose
        End Get

    End Property
End Class
