Imports System.IO
Imports Xunit
Imports FCGlobals

Public Class ParserTests
    ''' <summary>
    ''' A fresh database folder; each ticker gets a company and daily prices (one a day from
    ''' 1 Mar 2024) written through PriceDB2, as the program keeps them.
    ''' </summary>
    Private Sub NewDatabase(ByVal ParamArray Tickers() As Object)
        FCVar.EOD_PRICE_PATH = Path.Combine(TestEnv.NewFolder(), "EOD")
        CompanyDB2.clsShared.cCo.Clear()
        For i As Integer = 0 To Tickers.Length - 1 Step 2
            Dim db As New PriceDB2.clsEODDB
            ' Tickers alternate between a code and its array of closes. The Object element is
            ' assigned straight to a Double array.
            Dim closes() As Double = Tickers(i + 1)
            For d As Integer = 0 To closes.Length - 1
                Dim p As New PriceDB2.clsPrice
                p.DateOfTrade = #3/1/2024#.AddDays(d)
                ' Each bar's high and low sit one above and one below its close, so every bar has
                ' a range of 2.
                p.Open = closes(d) : p.High = closes(d) + 1 : p.Low = closes(d) - 1 : p.Close = closes(d)
                p.Volume = 1000
                db.AddPriceToRam(p, True)
            Next
            db.SavePriceFile(Tickers(i))
            CompanyDB2.clsShared.cCo.AddNewCompany(Tickers(i), Tickers(i) & " Ltd")
        Next
    End Sub

    <Fact>
    Public Sub FormulaTrueOnOneTickerFalseOnAnother()
        NewDatabase("UPP", New Double() {10, 11, 12, 13}, "DWN", New Double() {13, 12, 11, 10})
        ' With a 3-bar SMA1, UPP's last bar has an average of (11 + 12 + 13) / 3 = 12. Its close
        ' of 13 beats both 12 and the previous close, and SMA1 * 2 gives 24. On DWN the average is
        ' 11, giving 22, and the close of 10 fails both tests.
        SJVars.clsShared.cSettings.sSet("SMA1Period", 3)
        Dim test As New Parser.clsParser("Scan")
        Dim value As New Parser.clsParser("Value")
        test.SetFormula("CLOSE > SMA1 AND CLOSE > PREV CLOSE")
        Dim joined As New Parser.clsParser("Joined")
        ' The same test written with parentheses and no spaces around AND must parse to the same
        ' result.
        joined.SetFormula("(CLOSE > SMA1)AND(CLOSE > PREV CLOSE)")
        value.SetFormula("SMA1 * 2")
        Dim pd As New Parser.clsPriceData

        pd.LoadPrices("UPP", eFrequency.Daily, eSpan.ALL)
        Assert.True(test.Evaluate(pd, pd.AbsoluteLastRecord))
        Assert.True(joined.Evaluate(pd, pd.AbsoluteLastRecord))
        Assert.Equal(24.0, value.Evaluate(pd, pd.AbsoluteLastRecord))

        pd.LoadPrices("DWN", eFrequency.Daily, eSpan.ALL)
        Assert.False(test.Evaluate(pd, pd.AbsoluteLastRecord))
        Assert.False(joined.Evaluate(pd, pd.AbsoluteLastRecord))
        Assert.Equal(22.0, value.Evaluate(pd, pd.AbsoluteLastRecord))
        ' DWN's last close is 10, and 10 MOD 4 = 2, which squared gives 4.
        value.SetFormula("((CLOSE)MOD 4) ^ 2")
        Assert.Equal(4.0, value.Evaluate(pd, pd.AbsoluteLastRecord))
        ' CLOSE - 10 is 0, so DEG returns 0 and the result is 5. TAN(0) below is likewise 0, which
        ' is under 1.
        value.SetFormula("DEG(CLOSE - 10) + 5")
        Assert.Equal(5.0, value.Evaluate(pd, pd.AbsoluteLastRecord))
        test.SetFormula("TAN(CLOSE - 10) < 1")
        Assert.Equal(True, test.Evaluate(pd, pd.AbsoluteLastRecord))
    End Sub

    <Fact>
    Public Sub VFormulaReadAtEveryRecord()
        NewDatabase("UPP", New Double() {10, 11, 12, 13, 14})
        Dim pd As New Parser.clsPriceData
        ' The formula is set before LoadPrices, so V2 is worked out for each record as it loads. A
        ' second parser can then read V2 by name.
        pd.SetFormula(1, "V2: CLOSE * 2; V2 > 25")
        pd.LoadPrices("UPP", eFrequency.Daily, eSpan.ALL)
        Dim scan As New Parser.clsParser("Scan"), value As New Parser.clsParser("Value")
        scan.SetFormula("V2 > 21 AND CLOSE < 12")
        value.SetFormula("V2")
        ' Record 1 has a close of 11, so V2 is 22 and both conditions hold. Record 2 closes at 12
        ' and fails CLOSE < 12. The last record gives 14 * 2 = 28.
        Assert.True(scan.Evaluate(pd, 1))
        Assert.False(scan.Evaluate(pd, 2))
        Assert.Equal(28.0, value.Evaluate(pd, pd.AbsoluteLastRecord))
    End Sub

    <Fact>
    Public Sub CrossoverMacrosMarkTheBarOfTheCross()
        ' Falling closes, then a jump through the 3-bar averages on the last bar.
        NewDatabase("XYZ", New Double() {12, 11, 10, 9, 13})
        ' On the last bar the 3-bar SMA is (10 + 9 + 13) / 3, about 10.67. The close of 13 sits
        ' above it after 9 sat below the previous average of 10, so the cross lands on that bar
        ' and not on the one before.
        SJVars.clsShared.cSettings.sSet("SMA1Period", 3)
        SJVars.clsShared.cSettings.sSet("EMA1Period", 3)
        Dim pd As New Parser.clsPriceData
        pd.LoadPrices("XYZ", eFrequency.Daily, eSpan.ALL)
        Dim sma As New Parser.clsParser("SMA"), ema As New Parser.clsParser("EMA")
        sma.SetFormula("M_CLOSECROSSSMA1 = 1")
        ema.SetFormula("M_CLOSECROSSEMA1 = 1")
        Assert.True(sma.Evaluate(pd, pd.AbsoluteLastRecord))
        Assert.False(sma.Evaluate(pd, pd.AbsoluteLastRecord - 1))
        Assert.True(ema.Evaluate(pd, pd.AbsoluteLastRecord))
        Assert.False(ema.Evaluate(pd, pd.AbsoluteLastRecord - 1))
    End Sub

    <Fact>
    Public Sub HighestAndLowestOverAWindowAndAnotherTickersField()
        ' Twenty rising closes, 10 to 29: the window of 3 back ends at the last bar.
        Dim closes(19) As Double
        For i As Integer = 0 To 19
            closes(i) = 10 + i
        Next
        NewDatabase("UPP", closes, "DWN", New Double() {13, 12, 11, 10})
        Dim pd As New Parser.clsPriceData
        pd.LoadPrices("UPP", eFrequency.Daily, eSpan.ALL)
        Dim value As New Parser.clsParser("Value")
        value.SetFormula("HIGHEST_CLOSE[3]")
        ' The window reaches three bars back and includes the current bar, so it covers four
        ' closes: 26 to 29 at the last bar, and 16 to 19 at record 9.
        Assert.Equal(29.0, value.Evaluate(pd, pd.AbsoluteLastRecord))
        value.SetFormula("LOWESTWITHZERO_CLOSE[3]")
        Assert.Equal(26.0, value.Evaluate(pd, pd.AbsoluteLastRecord))
        value.SetFormula("LOWEST_CLOSE[3]")
        Assert.Equal(16.0, value.Evaluate(pd, 9))
        ' The other ticker's open one bar back, on 2 Mar.
        value.SetFormula("OTHER_DWN[1].OPENPRICE")
        Assert.Equal(12.0, value.Evaluate(pd, 2))
    End Sub

    <Fact>
    Public Sub MalformedFormulaIsRefused()
        ' A well-formed formula returns without throwing. A trailing AND and a non-numeric index
        ' must both throw.
        Parser.modTestFormula.TestFormula("CLOSE > 5")
        Assert.ThrowsAny(Of Exception)(Sub() Parser.modTestFormula.TestFormula("CLOSE > 5 AND"))
        Assert.ThrowsAny(Of Exception)(Sub() Parser.modTestFormula.TestFormula("CLOSE[X] > 5"))
    End Sub

    <Fact>
    Public Sub EntriesAndExitsFromASimpleRule()
        ' Bar 0 is never tested; rises enter and falls leave, in turn.
        NewDatabase("ABC", New Double() {10, 10, 12, 11, 13, 9})
        Dim pd As New Parser.clsPriceData
        pd.SetFormula(1, "CLOSE > PREV CLOSE")
        pd.SetFormula(2, "CLOSE < PREV CLOSE")
        pd.LoadPrices("ABC", eFrequency.Daily, eSpan.ALL)
        Assert.Equal(New Boolean() {False, False, True, False, True, False, False}, pd.LongEntry)
        Assert.Equal(New Boolean() {False, False, False, True, False, True, False}, pd.LongExit)
        Assert.Equal(2, pd.C1Matches)
        Assert.Equal(5.0, pd.C2Price)
    End Sub

    <Fact>
    Public Sub AdvanceDeclineOverThreeTickers()
        ' From 2 Mar (row 1, against 1 Mar's close): one up, one down, one unchanged; 3 Mar (row 2):
        ' two up, one down. Up and unchanged volume in slot 1, down volume in slot 2.
        NewDatabase("AAA", New Double() {10, 11, 12}, "BBB", New Double() {10, 9, 8}, "CCC", New Double() {10, 10, 11})
        ' The assertions read the up, down and unchanged counts for each row from columns 2 to 4.
        ' Every bar's volume is 1000, so slot 1 collects 2000 on each day, giving 4000, and slot 2
        ' collects 1000 a day, giving 2000.
        Dim ratios(3, 4) As Integer
        Dim volumes(2) As Long
        Dim ad As New Indicators.clsAdvanceDecline
        Assert.True(ad.CalcAD(ratios, volumes, 1, #3/2/2024#, #3/3/2024#, 0, 2))
        Assert.Equal({0, 0, 0}, {ratios(0, 2), ratios(0, 3), ratios(0, 4)})
        Assert.Equal({1, 1, 1}, {ratios(1, 2), ratios(1, 3), ratios(1, 4)})
        Assert.Equal({2, 1, 0}, {ratios(2, 2), ratios(2, 3), ratios(2, 4)})
        Assert.Equal({0L, 4000L, 2000L}, volumes)
    End Sub
    <Fact>
    Public Sub UDIReadByItsIDInAFormula()
        NewDatabase("UPP", New Double() {10, 11, 12, 13, 14})
        ' UDI1 is CLOSE - 11. On the last bar it is 14 - 11 = 3, which passes > 1, and CLOSE[3]
        ' reaches back to the close of 11. Three bars earlier the close is 11, so UDI1 is 0 there
        ' and the scan fails.
        Formulae.clsShared.UDIDB.AddUDI(New Formulae.clsUDI With {.ID = "UDI1", .Name = "Gain", .Text = "CLOSE - 11"})
        Dim scan As New Parser.clsParser("Scan"), back As New Parser.clsParser("Back")
        scan.SetFormula("UDI1 > 1")
        back.SetFormula("CLOSE[UDI1]")
        Dim pd As New Parser.clsPriceData
        pd.LoadPrices("UPP", eFrequency.Daily, eSpan.ALL)
        Assert.True(scan.Evaluate(pd, pd.AbsoluteLastRecord))
        Assert.False(scan.Evaluate(pd, pd.AbsoluteLastRecord - 3))
        Assert.Equal(11.0, back.Evaluate(pd, pd.AbsoluteLastRecord))
        Dim last As New Parser.clsParser("Last")
        last.SetFormula("LASTUDI1 = 3")
        Assert.True(last.Evaluate(pd, pd.AbsoluteLastRecord))
        Formulae.clsShared.UDIDB.AddUDI(New Formulae.clsUDI With {.ID = "UDI2", .Name = "Double", .Text = "CLOSE * 2"})
        ' Clears the UDI values already worked out on pd, so the newly added UDI2 is evaluated. It
        ' gives 28 on the last bar and 26 on the bar before.
        pd.ClearUDI()
        Dim second As New Parser.clsParser("Second")
        second.SetFormula("UDI2 > 27")
        Assert.True(second.Evaluate(pd, pd.AbsoluteLastRecord))
        Assert.False(second.Evaluate(pd, pd.AbsoluteLastRecord - 1))
    End Sub
End Class
