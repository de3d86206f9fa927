Imports System.IO
Imports Xunit

Public Class ExportTests
    <Fact>
    Public Sub PricesExportedToFileFromStartDate()
        PriceEnv.NewDatabase("BHP", "RIO")
        ' The first ticker has a day before the start date (3/1) and a day whose fields are all
        ' zero (3/5). The export should keep only 3/4 and 3/6.
        PriceEnv.WritePrices("BHP", "2024-03-01,9,10,8,9.5,50", "2024-03-04,10,11,9,10.5,100", "2024-03-05,0,0,0,0,0", "2024-03-06,11,12,10,11.5,300")
        PriceEnv.WritePrices("RIO", "2024-03-04,10,11,9,10.5,100")

        Dim exporter As New Export.clsExportPrices
        ' The start date 3/2/2024 excludes the 3/1 row. Passing the ticker limits the export to
        ' that company, which is why no file for the second ticker may appear.
        exporter.ExportToEod(False, #3/2/2024#, True, 0, "BHP")

        ' The price with no close is left out, and only the ticker asked for is written.
        Assert.Equal({"BHP,20240304,10,11,9,10.5,100", "BHP,20240306,11,12,10,11.5,300"}, File.ReadAllLines(Path.Combine(FCGlobals.FCVar.OUTPUT_PATH, "BHP.txt")))
        Assert.False(File.Exists(Path.Combine(FCGlobals.FCVar.OUTPUT_PATH, "RIO.txt")))
    End Sub

    <Fact>
    Public Sub ExcelReportCellsWritten()
        Dim book As String = Path.Combine(TestEnv.NewFolder(), "Report.csv")
        ' The report class is not public, so it is created by reflection with nonPublic True and
        ' driven through late binding on Object.
        Dim report As Object = Activator.CreateInstance(GetType(Export.clsExportPrices).Assembly.GetType("Export.clsExcelReport"), True)

        ' Excel is reached through CreateObject("Excel.Application"); text with a "/" goes in as a date.
        report.CreateWorkbook(book, True)
        report.InsertRow("Ticker,Close,Date")
        report.InsertRow("BHP,10.5," & #1/3/2024#.ToShortDateString)
        report.CloseExcel()

        ' The date inserted in short-date form is read back in the file as yyyy-MM-dd.
        Assert.Equal({"Ticker,Close,Date", "BHP,10.5,2024-01-03"}, File.ReadAllLines(book))
    End Sub

    <Fact>
    Public Sub LatestDayAndOnDateFilesHoldThatDay()
        PriceEnv.NewDatabase("BHP", "RIO")
        PriceEnv.WritePrices("BHP", "2024-03-01,9,10,8,9.5,50", "2024-03-04,10,11,9,10.5,100", "2024-03-06,11,12,10,11.5,300")
        PriceEnv.WritePrices("RIO", "2024-03-04,20,21,19,20.5,400")
        Dim output As String = FCGlobals.FCVar.OUTPUT_PATH
        Dim exporter As New Export.clsExportPrices

        ' Latest EOD prices: a file a company with its last day only.
        exporter.ExportToEod(True, Date.FromOADate(0), True, 0)
        Assert.Equal({"BHP,20240306,11,12,10,11.5,300"}, File.ReadAllLines(Path.Combine(output, "BHP.txt")))
        ' On this date: one file with each company's price of that day (prices run oldest first).
        exporter.CreateEodFile(output, #3/4/2024#, False, 0)
        Assert.Equal({"<TICKER>,<DATE>,<OPEN>,<HIGH>,<LOW>,<CLOSE>,<VOLUME>", "BHP,20240304,10,11,9,10.5,100", "RIO,20240304,20,21,19,20.5,400"},
                     File.ReadAllLines(Path.Combine(output, "20240304.csv")))
    End Sub

    <Fact>
    Public Sub IntradayExportsKeepTheDayAndTheClock()
        PriceEnv.NewDatabase("BHP")
        ' The intraday rows are dated today, because the intraday export and the
        ' last-intraday-to-EOD step work on today's bars.
        Dim day As String = Now.ToString("yyyy-MM-dd"), ymd As String = Now.ToString("yyyyMMdd")
        Dim file As String = New PriceDB2.clsIntradayDB().PriceFileWithPath("BHP")
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        ' Two bars, 13:00 and 15:59. Each row is date and time, open, high, low, close, volume and
        ' a trailing 0.
        IO.File.WriteAllLines(file, {day & " 13:00:00,5,5.5,4.5,5.2,10,0", day & " 15:59:00,5.2,6,5.1,5.8,20,0"})
        ' The output folder is named as the program names it.
        Dim output As String = Path.Combine(FCGlobals.FCVar.DATAPATH, "FC2Output")
        FCGlobals.FCVar.OUTPUT_PATH = output
        Dim exporter As New Export.clsExportPrices

        exporter.ExportToIntraday(False, Date.FromOADate(0), 0)
        ' Skip(1) drops the file's first line. The bars then come newest first: 15:59 before
        ' 13:00, with the time kept as HH:mm.
        Assert.Equal({"BHP,I," & ymd & ",15:59,5.2,6,5.1,5.8,20,0", "BHP,I," & ymd & ",13:00,5,5.5,4.5,5.2,10,0"}, IO.File.ReadAllLines(Path.Combine(output, "I_BHP.txt")).Skip(1))
        exporter.CreateEodFile(output, Now, True, 0)
        Assert.Equal("BHP," & ymd & ",13:00,5,5.5,4.5,5.2,10", IO.File.ReadAllLines(Path.Combine(output, "I_" & ymd & ".csv"))(1))

        ' Today's intraday to EOD: the day's bar, its open from the first bar, in the output folder.
        WatchIndex.clsGlobals.cWLs.LoadWatchlists()
        Dim frm As New Export.frmExport
        PriceEnv.PressOnForm(frm, frm.cmdExportLastIntradayToEOD, DialogAnswers.Press("Yes"))
        ' The day's bar takes its open from the 13:00 bar (5), its high from the larger high (6),
        ' its low from the smaller low (4.5) and its close from the 15:59 bar (5.8).
        Assert.Equal({"BHP," & ymd & ",5,6,4.5,5.8,20"}, IO.File.ReadAllLines(Path.Combine(output, ymd & ".txt")))
    End Sub

    <Fact>
    Public Sub EodExportInAWatchlistWritesOnlyItsMembers()
        Dim folder As String = PriceEnv.NewDatabase("BHP", "RIO")
        PriceEnv.WritePrices("BHP", "2024-03-04,10,11,9,10.5,100")
        PriceEnv.WritePrices("RIO", "2024-03-04,20,21,19,20.5,400")
        FCGlobals.FCVar.WATCHLIST_FILE = Path.Combine(folder, "Watch.xml")
        WatchIndex.clsGlobals.cWLs.LoadWatchlists()
        ' AddWL returns the new list's ID, and only the first ticker is placed in it.
        CompanyDB2.clsShared.cCo.CompanyByCode("BHP").AddToWatchByID(WatchIndex.clsGlobals.cWLs.AddWL("Miners"))

        ' The combo shows "Miners (1)"; the list chosen is the item, not a title of that text.
        Dim frm As New Export.frmExport
        frm.Show()
        frm.chkInWatch.Checked = True
        frm.optAllPrices.Checked = True
        Dim watch As ComboBox = frm.Controls.Find("cmbExportWL", True)(0)
        ' The new list is the last item in the combo, and it is chosen by index rather than by its
        ' displayed text.
        watch.SelectedIndex = watch.Items.Count - 1
        PriceEnv.PressOnForm(frm, frm.cmdExportEOD, DialogAnswers.Press("Yes"))

        Assert.True(File.Exists(Path.Combine(FCGlobals.FCVar.OUTPUT_PATH, "BHP.txt")))
        Assert.False(File.Exists(Path.Combine(FCGlobals.FCVar.OUTPUT_PATH, "RIO.txt")))
    End Sub

    <Fact>
    Public Sub CompanyDataWrittenAfterItsHeader()
        Dim file As String = Path.Combine(PriceEnv.NewDatabase("BHP"), "Fundamentals.csv")
        CompanyDB2.clsShared.cCo.CompanyByCode("BHP").PE = 12.5

        Dim exporter As New Export.clsExportOther
        ' Expects a header line and then one line for the only company. Fields are separated by ",
        ' ", so the PE of 12.5 appears between two separators.
        exporter.NewExportFundamentals(file)
        Dim lines() As String = IO.File.ReadAllLines(file)
        Assert.Equal(2, lines.Length)
        Assert.StartsWith("BHP, ", lines(1))
        Assert.Contains(", 12.5, ", lines(1))
    End Sub

    <Fact>
    Public Sub IndicatorsOverDateRangeIntoOneFileForChosenWatchlist()
        Dim folder As String = PriceEnv.NewDatabase("BHP", "RIO")
        PriceEnv.WritePrices("BHP", "2024-03-04,10,11,9,10.5,100", "2024-03-05,11,12,10,11.5,300")
        PriceEnv.WritePrices("RIO", "2024-03-04,20,21,19,20.5,400", "2024-03-05,20,21,19,20.5,400")
        FCGlobals.FCVar.WATCHLIST_FILE = Path.Combine(folder, "Watch.xml")
        WatchIndex.clsGlobals.cWLs.LoadWatchlists()
        CompanyDB2.clsShared.cCo.CompanyByCode("BHP").AddToWatchByID(WatchIndex.clsGlobals.cWLs.AddWL("Miners"))
        Dim file As String = Path.Combine(folder, "Indicators.csv")
        ' Builds a fresh indicators form on each call, since the form is not public and has to be
        ' created by reflection. It fills the fields by control name and then presses Export,
        ' answering the save dialog with the given file name.
        Dim exportRange = Sub(singleFile As Boolean, name As String)
                                Dim frm As Form = Activator.CreateInstance(GetType(Export.frmExport).Assembly.GetType("Export.frmExportIndicators"), True)
                                frm.Show()
                                Dim ctl = Function(c As String) frm.Controls.Find(c, True)(0)
                                ctl("txtVariables").Text = "CLOSE"
                                CType(ctl("optBetween"), RadioButton).Checked = True
                                ctl("lblFirstDate").Text = #3/4/2024#.ToShortDateString
                                ctl("lblLastDate").Text = #3/5/2024#.ToShortDateString
                                CType(ctl("chkSingleFile"), CheckBox).Checked = singleFile
                                Dim watch As ComboBox = ctl("cmbWatchlist")
                                ' Items read "N) name", where N here equals the last index, so the
                                ' text built from Items.Count - 1 matches the newly added list.
                                watch.SelectedIndex = watch.FindStringExact(watch.Items.Count - 1 & ") Miners")
                                PriceEnv.PressOnForm(frm, ctl("cmdExport"), DialogAnswers.ChooseFile(name, "Save"))
                            End Sub

        exportRange(True, file)
        ' Only the watchlist's single member is exported. Each date from 3/4 to 3/5 gives one row
        ' of its close.
        Assert.Equal({"Ticker,Date,CLOSE", "BHP," & #3/4/2024#.Date & ",10.5", "BHP," & #3/5/2024#.Date & ",11.5"}, IO.File.ReadAllLines(file))

        ' A file a date: the second date's header still shows the name as typed.
        exportRange(False, Path.Combine(folder, "Each.csv"))
        ' With a file for each date, the date is added to the typed name before the extension. The
        ' 3/5 file holds only that day's row.
        Assert.Equal({"Ticker,Date,CLOSE", "BHP," & #3/5/2024#.Date & ",11.5"}, IO.File.ReadAllLines(Path.Combine(folder, "Each 2024-03-05.csv")))
    End Sub
End Class
