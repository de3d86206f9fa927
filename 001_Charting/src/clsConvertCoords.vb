' Converts between chart pixels and price or date values, using the scales in clsChartVariables
' and the edges in clsChartBorders, so results hold only after both have been recalculated. Price
' methods map along the vertical axis. Date methods map along the horizontal one through record
' indices in clsPriceData, and beyond the plotted data they extrapolate by a per-frequency step
' from Stepping.
Imports System.Reflection

Public Class clsConvertCoords

#Region "Price Conversions"
    ''' <summary>
    ''' Measures up from BotOfChart by the price's distance above ChartLow, passed through LogOrNot
    ''' with the isLogscale flag and then multiplied by PxPerDollar.
    ''' </summary>
    Public Function ConvertPriceToYCoord(ByVal Pricedata As Parser.clsPriceData, ByVal cY1 As Double, ByVal cVar As clsChartVariables, ByRef chOpt As clsChartOptions, ByVal chBorders As clsChartBorders) As Single
        Return CSng(chBorders.BotOfChart - Indicators.modSubs.LogOrNot(cY1 - cVar.ChartLow, chOpt.isLogscale) * cVar.PxPerDollar)
    End Function

    ''' <summary>
    ''' Inverse of the linear price mapping, measured down from TopBorder. ChartHigh 113,
    ''' PxPerDollar 20, TopBorder 5 and YPos 45 give 111, and both branches read the same linear
    ''' range.
    ''' </summary>
    Public Function PriceAtY(ByVal cVar As clsChartVariables, ByVal chOpt As clsChartOptions, ByVal chBorders As clsChartBorders, ByVal YPos As Integer) As Double
        Dim TopPrice As Double, PriceRange As Double
        Dim Result As Double

        If chOpt.isLogscale Then
            PriceRange = cVar.ChartRange
            TopPrice = cVar.ChartHigh
        Else
            PriceRange = cVar.ChartRange
            TopPrice = cVar.ChartHigh
        End If

        ' A zero range or an empty record span returns 0 instead of a price.
        If PriceRange = 0.0# Then
            Result = 0.0#
        ElseIf chOpt.NumberRecords = 0 Then
            Result = 0.0#
        Else
            Result = TopPrice - (YPos - chBorders.TopBorder) / cVar.PxPerDollar
        End If
        Return Result
    End Function
#End Region

#Region "Date Conversions"
    ''' <summary>
    ''' Returns 0 when LastRecord or NumberRecords is 0, when the date precedes the first plotted
    ''' date, or when a lookup fails. Exact first and last dates snap to the plot edges, the last
    ''' one pulled in by one bar width.
    ''' </summary>
    Public Function ConvertDateToXCoord(ByVal Pricedata As Parser.clsPriceData, ByVal DateToCompare As Date, ByVal cVar As clsChartVariables, ByRef chOpt As clsChartOptions, ByRef chBorders As clsChartBorders) As Single
        Dim Steps As Integer
        Dim XCoord As Single = 0

        If chOpt.LastRecord <> 0 AndAlso chOpt.NumberRecords <> 0 Then
            Try
                Dim CurrentDate As Date
                Dim FirstDate As Date = Pricedata.DateOfTrade(chOpt.FirstRecord)
                Dim LastDate As Date = Pricedata.DateOfTrade(chOpt.LastRecord)

                If DateToCompare = LastDate Then
                    XCoord = chBorders.RightSide - cVar.BarWidth
                    Return XCoord
                End If

                If DateToCompare = FirstDate Then
                    XCoord = chBorders.LeftSide
                    Return XCoord
                End If

                Dim StepSize As TimeSpan
                ' Later dates count whole steps past the last date, capped at 250; for example, a
                ' weekly chart three weeks ahead adds 3 bars to NumberBars. A zero step from an
                ' unlisted frequency runs to the cap.
                If DateToCompare > LastDate Then
                    ' Date is beyond the end of the data, so step forward from the last date
                    StepSize = Stepping(Pricedata.Frequency)
                    CurrentDate = LastDate
                    Do While CurrentDate < DateToCompare And Steps < 250
                        Steps = Steps + 1
                        CurrentDate = CurrentDate.Add(StepSize)
                    Loop
                    XCoord = chBorders.LeftSide + cVar.PxPerDate * (cVar.NumberBars + Steps)
                    Return XCoord
                End If

                If DateToCompare < FirstDate Then
                    Return XCoord
                End If

                ' X is the record's offset from FirstRecord times PxPerDate; a negative Rec leaves
                ' X at 0.
                Dim Rec As Integer = Pricedata.SeekDateOrFirstHigher(DateToCompare)
                If Rec >= 0 Then
                    CurrentDate = Pricedata.DateOfTrade(Rec)
                    XCoord = chBorders.LeftSide + cVar.PxPerDate * (Rec - chOpt.FirstRecord)
                End If
            Catch ex As Exception
                SJVars.clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod)
            End Try
        End If
        Return XCoord
    End Function

    ''' <summary>
    ''' Rounds the pixel offset from LeftBorder to a record in the data's span, clamped to that
    ''' span's first and last records. For example, span start 100, LeftBorder 5, PxPerDate 10 and
    ''' position 55 give record 105. A zero PxPerDate returns 0.
    ''' </summary>
    Public Function RecordAtX(ByVal cVar As clsChartVariables, ByVal Pricedata As Parser.clsPriceData, ByVal chBorders As clsChartBorders, ByVal CurrentPos As Integer) As Integer
        Dim Rec As Integer = 0

        If cVar.PxPerDate = 0 Then
            Exit Function
        ElseIf Pricedata.NumRecordsInSpan = 0 Then
            Rec = 0
        ElseIf cVar.PxPerDate > 0 Then
            Rec = CInt(Pricedata.FirstRecordInSpan + (CurrentPos - chBorders.LeftBorder) / cVar.PxPerDate)
            If Rec < Pricedata.FirstRecordInSpan Then
                Rec = Pricedata.FirstRecordInSpan
            ElseIf Rec > Pricedata.LastRecordInSpan Then
                Rec = Pricedata.LastRecordInSpan
            End If
        End If
        Return Rec
    End Function

    ''' <summary>
    ''' Rounds the offset from LeftSide to a record counted from chOpt.FirstRecord and returns that
    ''' record's date. Outside the data it extrapolates by Stepping, and non-intraday results lose
    ''' their time of day.
    ''' </summary>
    Public Function DateAtX(ByVal cVar As clsChartVariables, ByVal chBorders As clsChartBorders, ByVal Pricedata As Parser.clsPriceData, ByVal chOpt As clsChartOptions, ByVal XPos As Integer) As Date
        Dim Result As Date, LastDate As Date

        ' With no data the result is the OLE Automation zero date; with a zero PxPerDate it is the
        ' default Date.
        If Pricedata.AbsoluteLastRecord = 0 Then
            Result = Date.FromOADate(0.0#)
        Else
            If cVar.PxPerDate = 0 Then
                Return Result
            End If

            Dim Rec As Integer
            Dim Span As TimeSpan
            Dim StepSize As TimeSpan = Stepping(Pricedata.Frequency)

            Rec = CInt(chOpt.FirstRecord + (XPos - chBorders.LeftSide) / cVar.PxPerDate)
            ' For example, when LastRecord is the final record, a Rec two past it on a weekly
            ' chart gives the last plotted date plus 14 days.
            If Rec > Pricedata.AbsoluteLastRecord Then
                ' Past the end of the data, so extrapolate from the last date
                LastDate = Pricedata.DateOfTrade(chOpt.LastRecord)
                Span = New TimeSpan(StepSize.Ticks * (Rec - chOpt.LastRecord))
                Result = LastDate.Add(Span)
            ElseIf Rec < chOpt.FirstRecord Then
                If Rec >= 0 Then
                    Result = Pricedata.DateOfTrade(Rec)
                Else
                    ' Before the start of the data, so extrapolate back from the first date
                    Dim FirstDate As Date = Pricedata.DateOfTrade(chOpt.FirstRecord)
                    Dim SpanTicks As Long = StepSize.Ticks * (chOpt.FirstRecord - Rec)
                    Span = New TimeSpan(SpanTicks)
                    Result = FirstDate.Subtract(Span)
                End If
            Else
                Result = Pricedata.DateOfTrade(Rec)
            End If

            If Not Pricedata.Intraday Then
                Result = Result.Date
            End If
        End If
        Return Result
    End Function

    ''' <summary>
    ''' Monthly and yearly steps are fixed at 30 and 365 days; frequencies not listed get a zero
    ''' TimeSpan.
    ''' </summary>
    Friend Function Stepping(ByVal Freq As FCGlobals.eFrequency) As TimeSpan
        Dim StepSize As TimeSpan

        Select Case Freq
            Case FCGlobals.eFrequency.OneMinute, FCGlobals.eFrequency.Tick
                StepSize = New TimeSpan(0, 1, 0)
            Case FCGlobals.eFrequency.Daily
                StepSize = New TimeSpan(17, 8, 0)
            Case FCGlobals.eFrequency.Weekly
                StepSize = New TimeSpan(7, 0, 0, 0)
            Case FCGlobals.eFrequency.Monthly
                StepSize = New TimeSpan(30, 0, 0, 0)
            Case FCGlobals.eFrequency.Yearly
                StepSize = New TimeSpan(365, 0, 0, 0)
            Case FCGlobals.eFrequency.TwoMinute
                StepSize = New TimeSpan(0, 2, 0)
            Case FCGlobals.eFrequency.ThreeMinute
                StepSize = New TimeSpan(0, 3, 0)
            Case FCGlobals.eFrequency.FiveMinute
                StepSize = New TimeSpan(0, 5, 0)
            Case FCGlobals.eFrequency.TenMinute
                StepSize = New TimeSpan(0, 10, 0)
            Case FCGlobals.eFrequency.FifteenMinute
                StepSize = New TimeSpan(0, 15, 0)
            Case FCGlobals.eFrequency.HalfHour
                StepSize = New TimeSpan(0, 30, 0)
            Case FCGlobals.eFrequency.HourlyUK
                StepSize = New TimeSpan(1, 0, 0)
            Case FCGlobals.eFrequency.TwoHourlyUK
                StepSize = New TimeSpan(2, 0, 0)
            Case FCGlobals.eFrequency.TwelveHourlyUK
                StepSize = New TimeSpan(12, 0, 0)
        End Select
        Return StepSize
    End Function
#End Region

End Class
