''' <summary>
''' Turns the option's fixed high/low and record range into the scaling factors shared by the
''' drawing and coordinate classes. Recalc applies zero-centring or margins and rounds the range. It
''' then derives pixels per price unit, pixels per bar, bar widths and log-scale equivalents from
''' the border sizes. It must run after the borders' Recalc so that TotalXPx and TotalYPx are
''' current.
''' </summary>
Public Class clsChartVariables

#Region "Declarations"

    ''' <summary>
    ''' Price range after margins and rounding. ChartRange is ChartHigh - ChartLow, or ChartHigh
    ''' alone when ZeroBase forces ChartLow to 0.
    ''' </summary>
    Friend ChartHigh As Double, ChartLow As Double, ChartRange As Double
    Friend NumberBars As Integer

    ''' <summary>
    ''' Pixels per bar and pixels per price unit; Y positions multiply a price distance by
    ''' PxPerDollar.
    ''' </summary>
    Friend PxPerDate As Single
    Friend PxPerDollar As Single

    Friend LogChartHigh As Double, LogChartLow As Double, LogChartRange As Double
    Friend LogPxPerDollar As Double

    Private BarOffset1 As Single, BarOffset2 As Single, BarOffset3 As Single
    Private BarOffset4 As Single, BarOffset5 As Single, BarOffset6 As Single
    Public RoundedStep As Single

    Friend LowestLow As Double, HighestHigh As Double

    Friend BarWidth As Single, HalfBarWidth As Single

#End Region

#Region "Constructors"

    Public Sub New()

    End Sub

#End Region

#Region "Recalc"

    Public Function Recalc(ByRef chBorders As clsChartBorders, ByVal chOpt As clsChartOptions, ByRef G As System.Drawing.Graphics) As Boolean

        Dim Offset As Integer
        HighestHigh = chOpt.FixedHigh
        LowestLow = chOpt.FixedLow


        ' Inclusive bar count; for example, records 10 to 19 give 10.
        If chOpt.LastRecord = chOpt.FirstRecord And chOpt.FirstRecord <> 0 Then
            NumberBars = 1
        Else
            NumberBars = (chOpt.LastRecord - chOpt.FirstRecord) + 1
        End If

        ChartLow = LowestLow
        ChartHigh = HighestHigh
        ' ZeroCentre makes the range symmetric about 0, so a high of 5 and a low of -2 become 5
        ' and -5.
        If chOpt.ZeroCentre = True Then
            If Math.Abs(ChartHigh) > Math.Abs(ChartLow) Then
                ChartLow = -Math.Abs(ChartHigh)
            ElseIf Math.Abs(ChartLow) > Math.Abs(ChartHigh) Then
                ChartHigh = Math.Abs(ChartLow)
            End If
        Else
            ' Margins scale both ends; for example, 100 to 110 becomes 98 to 111.1.
            If chOpt.ProtectHiLo = False And chOpt.OnePercentMargins Then
                ChartLow = ChartLow * 0.98
                ChartHigh = ChartHigh * 1.01
            End If
        End If

        ChartRange = ChartHigh - ChartLow
        If chOpt.ProtectHiLo = False Then
            RoundLowHigh()
            ChartRange = ChartHigh - ChartLow
        End If

        If chOpt.ZeroBase Then
            ChartLow = 0.0#
            ChartRange = ChartHigh
        End If

        ' A zero range returns False before any scale is set, which leaves the previous scale
        ' fields unchanged.
        If ChartRange = 0.0# Then
            Recalc = False
            Exit Function
        End If

        PxPerDollar = chBorders.TotalYPx / ChartRange
        If NumberBars > 0 Then
            PxPerDate = chBorders.TotalXPx / NumberBars
        Else
            PxPerDate = chBorders.TotalXPx
        End If

        ' Fewer than 30 bars are spaced as if there were 30. Offset is an Integer, so with
        ' TotalXPx 340 and 10 bars it is 11.
        If NumberBars < 30 Then
            Offset = chBorders.TotalXPx / 30
        Else
            Offset = chBorders.TotalXPx / NumberBars
        End If

        BarOffset1 = Offset
        BarOffset2 = Offset / 1.4
        BarOffset3 = Offset / 1.8
        BarOffset4 = Offset / 2.5
        BarOffset5 = Offset / 4.0#
        BarOffset6 = Offset / 5.0#

        ' BarWidth is Offset / 1.4 (7.86 for Offset 11), held to at least twice LineThickness and
        ' at most 12 px.
        BarWidth = BarOffset2
        If BarWidth < chOpt.LineThickness * 2 Then BarWidth = chOpt.LineThickness * 2
        If BarWidth > 12 Then BarWidth = 12
        HalfBarWidth = BarWidth / 2

        Recalc = True

        ' Any exception from LogOrNot is swallowed, which leaves the earlier log values in place.
        Try
            LogChartHigh = Indicators.modSubs.LogOrNot(ChartHigh, True)
            LogChartLow = Indicators.modSubs.LogOrNot(ChartLow, True)
            LogChartRange = LogChartHigh - LogChartLow
            ' With a zero log range the whole plot height is used as the factor, which avoids
            ' dividing by 0.
            If LogChartRange = 0.0# Then
                LogPxPerDollar = chBorders.TotalYPx
                Exit Try
            End If
            LogPxPerDollar = chBorders.TotalYPx / LogChartRange

        Catch ex As Exception

        End Try


    End Function
#End Region

#Region "Round Low and High"
    ''' <summary>
    ''' Example with a range above 25 (step 1, 0 places): a high of 111.6 has remainder 0.6, more
    ''' than half a step, so it becomes 112.6 and rounds to 113. A low of 98.7 drops to 97.7 and
    ''' rounds to 98.
    ''' </summary>
    Private Sub RoundLowHigh()
        ' routine to round up Low and High values for Charts
        Dim sChrtRange As Double
        Dim fSmallStep, fTempRead As Single, lDecimalPlaces As Integer
        fSmallStep = 0.0
        lDecimalPlaces = 0
        sChrtRange = ChartRange

        Select Case sChrtRange
            Case Is <= 0.05
                fSmallStep = 0.0005 'round to 4 dp
                lDecimalPlaces = 4
            Case Is <= 0.1
                fSmallStep = 0.005 'round to 3 dp
                lDecimalPlaces = 3
            Case Is <= 0.5
                fSmallStep = 0.01 ' 2DP
                lDecimalPlaces = 2
            Case Is <= 1.0#
                fSmallStep = 0.05 'round to 5cents (2dp)
                lDecimalPlaces = 2
            Case Is <= 5.0#
                fSmallStep = 0.1 '10's of cents (2dp)
                lDecimalPlaces = 2
            Case Is <= 25#
                fSmallStep = 0.5  ' Round to halves
                lDecimalPlaces = 2
            Case Else
                fSmallStep = 1.0#
                lDecimalPlaces = 0
        End Select

        fTempRead = ChartHigh Mod fSmallStep
        If fTempRead > fSmallStep / 2 Then
            fTempRead = fSmallStep
        Else
            fTempRead = 0.0#
        End If
        ChartHigh = ChartHigh + fTempRead
        ChartHigh = Math.Round(ChartHigh, lDecimalPlaces)

        fTempRead = ChartLow Mod fSmallStep
        If fTempRead > fSmallStep / 2 Then
            fTempRead = fSmallStep
        Else
            fTempRead = 0.0#
        End If
        ChartLow = ChartLow - fTempRead
        ChartLow = Math.Round(ChartLow, lDecimalPlaces)

    End Sub

#End Region

End Class
