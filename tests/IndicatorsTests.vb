Imports System.IO
Imports Xunit

Public Class IndicatorsTests
    <Fact>
    Public Sub EMAOfClosesMatchesHandWorking()
        ' Period 3 gives k = 0.5, seeded with the first close: 10, 11, 12.5, 12.75, 13.875.
        Dim ema As New Indicators.clsEMA
        Assert.True(ema.CalcEma(New Double() {10, 12, 14, 13, 15}, 3, 0))
        Assert.Equal(New Double() {10, 11, 12.5, 12.75, 13.875}, ema.EMA)
    End Sub

    <Fact>
    Public Sub RSIOfClosesMatchesHandWorking()
        ' Period 3 over 10, 11, 10, 12, 11: the changes +1 -1 +2 give up 3, down 1 (75);
        ' then -1 +2 -1 give up 2, down 2 (50). Bars before the third change get 0.
        Dim rsi As New Indicators.clsRSICalc
        Assert.True(rsi.CalcRSI(New Double() {10, 11, 10, 12, 11}, 3, 2, 0, 4))
        Assert.Equal(0, rsi.RSI(2))
        Assert.Equal(75, rsi.RSI(3), 2)
        Assert.Equal(50, rsi.RSI(4), 2)
    End Sub

    <Fact>
    Public Sub AveragedRSIOfClosesMatchesHandWorking()
        ' Period 3 over 10, 11, 10, 12, 11, 13: the first three changes sum to up 3, down 1 (75).
        ' Then each day's change is added to 2/3 of the sums: -1 gives up 2, down 5/3 (54.5),
        ' and +2 gives up 10/3, down 10/9 (75).
        Dim rsi As New Indicators.clsRSIAvg
        Assert.True(rsi.CalcRSI(New Double() {10, 11, 10, 12, 11, 13}, 3, 2, 0, 5))
        Assert.Equal(0, rsi.RSI(2))
        Assert.Equal(75, rsi.RSI(3), 1)
        Assert.Equal(54.5, rsi.RSI(4), 1)
        Assert.Equal(75, rsi.RSI(5), 1)
    End Sub

    <Fact>
    Public Sub SetupFormShowsAndSavesPeriods()
        Dim folder As String = TestEnv.NewFolder()
        FCGlobals.FCVar.DB_SETTINGS_FILEWITHPATH = Path.Combine(folder, "settings.ini")
        SJVars.clsShared.cSettings.sSet("EMA1Period", 10)
        Using frm As New Indicators.frmSetupIndicators
            frm.UpdateWithCurrent()
            frm.Show()
            Assert.Equal("10", frm.txtma1.Text)
            Assert.Equal("9", frm.txtRSIPeriod.Text)
            frm.txtma1.Text = "12"
            frm.txtMom1.Text = ""
            CType(frm.Controls.Find("cmdApply", True)(0), Button).PerformClick()
        End Using
        SJVars.clsShared.cSettings.LoadSettings(FCGlobals.FCVar.DB_SETTINGS_FILEWITHPATH)
        Assert.Equal(12, SJVars.clsShared.cSettings.sGet("EMA1Period", 8))
        Assert.Equal(9, SJVars.clsShared.cSettings.sGet("RSIPeriod", 0))
        Assert.Equal(10, SJVars.clsShared.cSettings.sGet("Mom1Period", 0))
    End Sub

    <Fact>
    Public Sub LeastSquaresLineMatchesHandWorking()
        ' Closes 1, 3, 2, 4 over x = 0..3: slope 0.8, intercept 1.3, so the line ends at 3.7;
        ' r = 4 / sqrt(5 * 5) = 0.8; residual spread sqrt((5 - 0.8 * 4) / 4).
        Dim lsqr As New IndicatorsPro.clsLSQR
        Assert.True(lsqr.Calc(New Double() {9, 1, 3, 2, 4}, 4, 0, 4))
        Assert.Equal(3.7, lsqr.LSQR(4), 10)
        Assert.Equal(0.8, lsqr.LSQR_slope(4), 10)
        Assert.Equal(0.8, lsqr.LSQR_Correl(4), 10)
        Assert.Equal(0.3, lsqr.LSQR_Residual(4), 10)
        Assert.Equal(Math.Sqrt(0.45), lsqr.LSQR_StdDev(4), 10)
        Assert.Equal(0.0, lsqr.LSQR(2))
    End Sub
    <Fact>
    Public Sub WeeklyAndMonthlyBarsOpenAtTheirFirstBarAndIncludeTheLastPeriod()
        ' Thu 27 Jun to Tue 2 Jul 2024: a week and a month each from 27 Jun and from 1 Jul.
        Dim d() As Date = {#6/27/2024#, #6/28/2024#, #7/1/2024#, #7/2/2024#}
        Dim o() As Double = {1, 2, 3, 4}, c() As Double = {11, 12, 13, 14}
        Dim w As New Indicators.clsWeekly, m As New Indicators.clsMonthly
        Assert.True(w.Calc(o, c, c, c, c, d, 0, 3))
        Assert.Equal(New Double() {1, 12, 3, 14}, New Double() {w.WeeklyOpen(0), w.WeeklyClose(0), w.WeeklyOpen(2), w.WeeklyClose(2)})
        Assert.True(m.Calc(o, c, c, c, c, d, 0, 3))
        Assert.Equal(New Double() {1, 12, 3, 14}, New Double() {m.MonthlyOpen(0), m.MonthlyClose(0), m.MonthlyOpen(2), m.MonthlyClose(2)})
    End Sub

    <Fact>
    Public Sub HighOfThreeNegativeSeriesIsTheirHighest()
        Dim hl As New Indicators.clsFindHighLow
        Assert.True(hl.FindHighLowBetween(New Double() {-3, -2}, New Double() {-5, -4}, New Double() {-6, -7}, 0, 1))
        Assert.Equal(-2.0, hl.HighestHigh)
        Assert.Equal(-7.0, hl.LowestLow)
    End Sub

    <Fact>
    Public Sub LastPeriodInProgressIsItsOwnBar()
        ' Thu 27 Jun to Mon 8 Jul 2024: weeks 27-28 Jun, 1-5 Jul, 8 Jul; months June, July.
        Dim d() As Date = {#6/27/2024#, #6/28/2024#, #7/1/2024#, #7/2/2024#, #7/3/2024#, #7/4/2024#, #7/5/2024#, #7/8/2024#}
        Dim c() As Double = {1, 2, 3, 4, 5, 6, 7, 8}
        Dim w As New Indicators.clsCalcWeekly, m As New Indicators.clsCalcMonthly, y As New Indicators.clsCalcYearly
        Assert.True(w.Calc(c, c, c, c, c, d, 0, 7))
        Assert.Equal(New Double() {2, 7, 8}, w.WeeklyClose)
        Assert.Equal(#7/12/2024#, w.WeeklyDate(2))
        Assert.True(m.Calc(c, c, c, c, c, d, 0, 7))
        Assert.Equal(New Double() {2, 8}, m.MonthlyClose)
        Assert.Equal(New Double() {3, 33}, m.MonthlyVolume)
        Assert.True(y.Calc(c, c, c, c, c, d, 0, 7))
        Assert.Equal(New Double() {8}, y.YearlyClose)
        ' Six stored minutes give six one-minute bars.
        Dim t() As Date = {#10:00:00 AM#, #10:01:00 AM#, #10:02:00 AM#, #10:03:00 AM#, #10:04:00 AM#, #10:05:00 AM#}
        Dim i As New Indicators.clsCalcIntraday
        Assert.True(i.Calc(c, c, c, c, c, t, 0, 5, FCGlobals.eFrequency.OneMinute))
        Assert.Equal(New Double() {1, 2, 3, 4, 5, 6}, i.Close)
    End Sub
End Class
