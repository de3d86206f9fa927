Imports System.IO
Imports Xunit
Imports FCGlobals

Public Class IntradayTests
    ''' <summary>
    ''' A fresh database folder with companies AAA and BBB.
    ''' </summary>
    Private Shared Function NewDatabase() As String
        ' Every price and data path points into a new folder, so each test starts with no stored
        ' bars or settings from another test.
        Dim folder As String = TestEnv.NewFolder()
        FCVar.DATAPATH = folder
        FCVar.INTRADAY_PRICE_PATH = Path.Combine(folder, "Intraday")
        FCVar.EOD_PRICE_PATH = Path.Combine(folder, "EOD")
        ' Resets the shared company collection so that only AAA and BBB exist.
        CompanyDB2.clsShared.cCo.Clear()
        CompanyDB2.clsShared.cCo.AddNewCompany("AAA", "AAA Ltd")
        CompanyDB2.clsShared.cCo.AddNewCompany("BBB", "BBB Ltd")
        Return folder
    End Function

    ''' <summary>
    ''' Writes one flat bar, with open, high, low and close all equal to C, straight to disk. A
    ''' later load or scan therefore reads it from the file.
    ''' </summary>
    Private Shared Sub StoreBar(ByVal Ticker As String, ByVal D As Date, ByVal C As Double)
        Dim p As New PriceDB2.clsPrice
        p.Ticker = Ticker : p.DateOfTrade = D
        p.Open = C : p.High = C : p.Low = C : p.Close = C : p.Volume = 100
        Call New PriceDB2.clsIntradayDB().AddPriceToDisk(p, True)
    End Sub

    ''' <summary>
    ''' Polls Done while pumping Windows messages, so the form's timers and handlers can run on the
    ''' test thread. After ten seconds it stops without failing, and the assertions that follow
    ''' report the failure instead.
    ''' </summary>
    Private Shared Sub PumpUntil(ByVal Done As Func(Of Boolean))
        Dim Until As Date = Now.AddSeconds(10)
        While Not Done() AndAlso Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' Writes the quote files (name, text, ...) into a folder served by the quote stand-in on a
    ''' free loopback port, and runs Steps on a shown intraday window that finds it through QTPort.
    ''' </summary>
    Private Shared Sub OnQuoteServer(ByVal Steps As Action(Of Intraday.frmIntraday), ByVal ParamArray Files() As String)
        Dim quotes As String = Path.Combine(NewDatabase(), "quotes")
        Directory.CreateDirectory(quotes)
        ' Files are read as pairs of file name and file text, so an odd count would index past the
        ' end.
        For i As Integer = 0 To Files.Length - 1 Step 2
            File.WriteAllText(Path.Combine(quotes, Files(i)), Files(i + 1))
        Next

        Dim port As Integer
        ' StartQuoteServer serves the quotes folder and gives back the port it chose.
        Dim server As Process = DownloaderTests.StartQuoteServer(quotes, port)
        Dim f As New Intraday.frmIntraday
        Try
            ' Stored before the form is shown, so the window finds the server on that port.
            SJVars.clsShared.cSettings.sSet("QTPort", port)
            f.Show()
            Steps(f)
        Finally
            f.Dispose()
            server.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub QuotesForTwoTickersFetchedAndStoredAsBars()
        OnQuoteServer(Sub(f)
                          f.cmdStart.PerformClick()
                          Dim aaa As New PriceDB2.clsIntradayDB, bbb As New PriceDB2.clsIntradayDB
                          ' The plain And makes both files load on every poll. AndAlso then checks
                          ' the counts only once both loads have succeeded.
                          PumpUntil(Function() aaa.LoadPriceFile("AAA", True) And bbb.LoadPriceFile("BBB", True) AndAlso aaa.Count > 0 And bbb.Count > 0)
                          ' Stops the feed before asserting, so no further bars are written while
                          ' the results are read.
                          f.cmdStop.PerformClick()

                          ' AAA's file holds a header and rows at 10:00 and 10:01, but only the
                          ' 10:00 row is expected as a stored bar.
                          Assert.Equal(1, aaa.Count)
                          Assert.Equal(#12/14/2026 10:00:00 AM#, aaa.PriceByIndex(0).DateOfTrade)
                          Assert.Equal(1.05, aaa.PriceByIndex(0).Close)
                          ' BBB's file has no header line, yet its single row is still stored.
                          Assert.Equal(20.5, bbb.PriceByIndex(0).Close)
                          Assert.True(bbb.PriceByIndex(0).Intraday)
                      End Sub,
                      "AAA.csv", "Date,Time,Open,High,Low,Close,Volume" & vbLf & "2026-12-14,10:00,1.00,1.10,0.95,1.05,1000" & vbLf & "2026-12-14,10:01,1.05,1.20,1.00,1.15,500" & vbLf,
                      "BBB.csv", "2026-12-14,10:00,20,21,19,20.5,300" & vbLf)
    End Sub

    ''' <summary>
    ''' Backfill of one ticker: a second trade in a bar's minute updates the stored bar.
    ''' </summary>
    <Fact>
    Public Sub BackfillUpdatesTheBarOfASecondTradeInItsMinute()
        OnQuoteServer(Sub(f)
                          f.txtQTTicker.Text = "AAA"
                          f.cmdQTBackfillSingle.PerformClick()

                          Dim aaa As New PriceDB2.clsIntradayDB
                          aaa.LoadPriceFile("AAA", True)
                          ' The trades at 10:00:05 and 10:00:40 share the 10:00 minute and so make
                          ' one bar. That bar is built from the trade closes, not from the files'
                          ' 1.00 open, high and low: it opens at the first close, 1.05, ends at
                          ' the last, 1.15, with the high at 1.15 and the low at 1.05.
                          Assert.Equal(1, aaa.Count)
                          Assert.Equal(#12/14/2026 10:00:00 AM#, aaa.PriceByIndex(0).DateOfTrade)
                          Assert.Equal(New Double() {1.05, 1.15, 1.05, 1.15}, New Double() {aaa.PriceByIndex(0).Open, aaa.PriceByIndex(0).High, aaa.PriceByIndex(0).Low, aaa.PriceByIndex(0).Close})
                      End Sub,
                      "AAA.csv", "2026-12-14,10:00:05,1,1,1,1.05,1000" & vbLf & "2026-12-14,10:00:40,1,1,1,1.15,500" & vbLf)
    End Sub

    ''' <summary>
    ''' Starting the DDE and Excel feeds stores what is typed in their boxes; an empty DDE
    ''' write frequency is refused with a message.
    ''' </summary>
    <Fact>
    Public Sub FeedStartKeepsTheTypedSettings()
        NewDatabase()
        Dim f As New Intraday.frmIntraday
        Try
            f.Show()
            ' The feed is chosen by its display text, so renaming the list entry breaks this test.
            f.cmbFeed.SelectedIndex = f.cmbFeed.FindStringExact("DDE Link")
            f.optDDE_STC.Checked = True
            f.txtDDESource.Text = "SRC"
            f.txtCloseField.Text = "LAST"
            f.txtDDEWriteFreq.Text = "5"
            ' The settings are checked after Start, so they are saved when the feed starts.
            f.cmdStart.PerformClick()
            f.cmdStop.PerformClick()
            Assert.Equal("SRC", SJVars.clsShared.cSettings.sGet("DDESource", ""))
            Assert.Equal("LAST", SJVars.clsShared.cSettings.sGet("DDECloseField", ""))
            Assert.Equal("5", CStr(SJVars.clsShared.cSettings.sGet("DDEWriteFreq", "")))

            f.txtDDEWriteFreq.Text = ""
            ' The refusal opens a message box. DialogAnswers presses OK on it so the test does not
            ' block.
            Using New DialogAnswers(DialogAnswers.Press("OK"))
                f.cmdStart.PerformClick()
            End Using

            f.cmbFeed.SelectedIndex = f.cmbFeed.FindStringExact("Excel")
            ' The file and sheet lists are filled by hand with names only.
            f.cmbXLFiles.Items.Add("quotes.xls")
            f.cmbXLFiles.SelectedIndex = 0
            f.cmbXLSheets.Items.Add("Sheet1")
            f.cmbXLSheets.SelectedIndex = 0
            f.txtXLTickerCol.Text = "C"
            f.txtXLFirstDataRow.Text = "2"
            f.cmdStart.PerformClick()
            f.cmdStop.PerformClick()
            Assert.Equal("C", SJVars.clsShared.cSettings.sGet("XLTickerCol", ""))
            Assert.Equal("2", CStr(SJVars.clsShared.cSettings.sGet("XLFirstDataRow", "")))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TimeFilterDropsBarOutsideItsHours()
        NewDatabase()
        Dim f As New Intraday.frmIntradayTimeFilters
        f.Show()
        f.chkDay(1).Checked = True  ' Monday, 10:00 to 16:00
        f.txtIntradayCutoff(6).Text = "10:00"
        f.txtIntradayCutoff(7).Text = "16:00"
        f.cmdOk.PerformClick()
        f.Dispose()
        ' The day of these bars is a Monday, so the Monday window from 10:00 to 16:00 applies. The
        ' 9:30 bar falls outside it.
        StoreBar("AAA", #12/14/2026 9:30:00 AM#, 9.5)
        StoreBar("AAA", #12/14/2026 10:30:00 AM#, 10.5)
        StoreBar("AAA", #12/14/2026 10:31:00 AM#, 10.6)

        Dim pd As New Parser.clsPriceData
        pd.LoadPrices("AAA", eFrequency.OneMinute, eSpan.ALL)
        Assert.DoesNotContain(pd.DateOfTrade, Function(d) d.TimeOfDay < New TimeSpan(10, 0, 0))
        ' The 10:31 bar lies inside the window and stays as the last record.
        Assert.Equal(10.6, pd.Close(pd.AbsoluteLastRecord))
    End Sub

    <Fact>
    Public Sub AlertRaisedWhenPriceCrossesItsLevel()
        NewDatabase()
        Formulae.clsShared.FormulaDB.AddFormula(New Formulae.clsFormula With {.ID = "1", .Name = "Above 10", .Text = "CLOSE > 10"})
        ' A close of 9.5 fails CLOSE > 10, so starting the scanner raises no alert.
        StoreBar("AAA", #12/14/2026 10:00:00 AM#, 9.5)
        Dim alerts As New List(Of String)
        Dim f As New Scanner.frmIntradayScanner
        AddHandler f.PriceAlert, Sub(t) alerts.Add(t)
        Try
            f.Show()
            f.cmbFormula.SelectedIndex = f.cmbFormula.FindStringExact("Above 10")
            f.txtDelay.Text = "1"
            f.cmdStart.PerformClick()
            Assert.Empty(alerts)

            ' This bar crosses above 10, and the scanner has to notice it on a later pass, so the
            ' test pumps messages until an alert arrives.
            StoreBar("AAA", #12/14/2026 10:01:00 AM#, 10.5)
            PumpUntil(Function() alerts.Count > 0)
            ' The alert carries the ticker. BBB has no bars, so only AAA is reported.
            Assert.Equal({"AAA"}, alerts)
        Finally
            ' Stops the scanner even if an assertion failed, before the form is disposed.
            f.cmdStop.PerformClick()
            f.Dispose()
        End Try
    End Sub
End Class
