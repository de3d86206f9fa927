Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>
''' The program as a whole: frmMain started on a new database in a temporary settings folder,
''' a chart window for a ticker with prices, and the database saved and opened again.
''' </summary>
Public Class FCharts2Tests
    Private Shared Function Run(ByVal Main As Form, ByVal Name As String, ParamArray Args() As Object) As Object
        ' Finds a non-public instance method by the runtime types of the arguments. An argument of
        ' Nothing has no type, so a.GetType would throw. Calls that need a Nothing sender call
        ' GetMethod directly instead.
        Return Main.GetType.GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, Array.ConvertAll(Args, Function(a) a.GetType), Nothing).Invoke(Main, Args)
    End Function

    ''' <summary>
    ''' Starts frmMain (Friend in the program) as the program does, with its settings folder
    ''' under a new temporary folder, hints off and one chart window. Returns that folder.
    ''' </summary>
    Private Shared Function StartMain(ByRef Main As Form) As String
        ' XDG_CONFIG_HOME is pointed at a new folder before the settings folder is looked up, so
        ' every start gets its own settings and database.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", TestEnv.NewFolder())
        Dim SettingsFolder As String = New Spacejock.clsFindSettingsFolder(SJVars.clsShared.cLog).FindSettingsFolder("FCharts2.ini", True)
        ' Both files are written before frmMain is created, so it reads them on start. Hints stay
        ' off, and exactly one chart window opens.
        File.WriteAllText(Path.Combine(SettingsFolder, "FCharts2.ini"), "ShowHints=False" & vbCrLf)
        File.WriteAllText(Path.Combine(SettingsFolder, "Default.FCharts2"), "NumberOfWindows=1" & vbCrLf)
        ' frmMain is not public, so it is created by reflection with nonPublic True.
        Main = CType(Activator.CreateInstance(GetType(FCharts2.frmWindow).Assembly.GetType("FCharts2.frmMain"), True), Form)
        Main.Show()
        Return SettingsFolder
    End Function

    ''' <summary>
    ''' Adds each company with Days daily prices from 1 Jan 2024, open, high, low and close rising
    ''' by 1 a day from 10, 11, 9 and 10.
    ''' </summary>
    Private Shared Sub AddRisingPrices(ByVal Days As Integer, ByVal ParamArray Codes() As String)
        For Each Code As String In Codes
            CompanyDB2.clsShared.cCo.AddNewCompany(Code, Code)
            Dim DB As New PriceDB2.clsEODDB
            For d As Integer = 0 To Days - 1
                ' Day d, counted from 0 on 1 Jan 2024, has open 10 + d, high 11 + d, low 9 + d and
                ' close 10 + d. With 40 days, the last is 9 Feb with close 49.
                DB.AddPriceToRam(New PriceDB2.clsPrice With {.DateOfTrade = New Date(2024, 1, 1).AddDays(d), .Open = 10 + d, .High = 11 + d, .Low = 9 + d, .Close = 10 + d, .Volume = 1000}, True)
            Next
            DB.SavePriceFile(Code)
        Next
    End Sub

    <Fact>
    Public Sub MainFormStartsOnNewDatabaseAndChartsATicker()
        Dim Main As Form = Nothing
        Dim DBFolder As String = StartMain(Main)
        Try
            ' The database file is expected in the same folder that StartMain returned, which is
            ' why that folder is also used as the database folder.
            Assert.Equal(Path.Combine(DBFolder, "Default.FCharts2"), FCGlobals.FCVar.DB_SETTINGS_FILEWITHPATH)
            Assert.True(Directory.Exists(Path.Combine(DBFolder, "EOD")))
            Assert.Single(Main.MdiChildren)

            CompanyDB2.clsShared.cCo.AddNewCompany("BHP", "BHP Group")
            Dim DB As New PriceDB2.clsEODDB
            For d As Integer = 0 To 59
                ' 60 days from 1 Jan 2024, with the close at 10.5 + d. The chart window has to
                ' load all 60.
                DB.AddPriceToRam(New PriceDB2.clsPrice With {.DateOfTrade = New Date(2024, 1, 1).AddDays(d), .Open = 10 + d, .High = 11 + d, .Low = 9 + d, .Close = 10.5 + d, .Volume = 1000}, True)
            Next
            DB.SavePriceFile("BHP")
            Run(Main, "ShowNewWindow", "BHP")
            Dim Chart As FCharts2.frmWindow = Main.MdiChildren.OfType(Of FCharts2.frmWindow).Last
            Assert.Equal("BHP", Chart.CurrentCode)
            Assert.Equal(60, Chart.PriceData.Numberloaded)
            ' The default layout written on this first start holds the span the charts show.
            Dim Layout As String = File.ReadAllText(Path.Combine(FCGlobals.FCVar.LAYOUT_PATH, "DefaultSE.xml"))
            Assert.Contains("<Span>" & CInt(Chart.PriceData.Span) & "</Span>", Layout)
            ' The price chart's picture holds candles: pixels other than the background.
            Dim Img As Bitmap = Chart.cCharts(0).PB.Image
            Dim Background As Integer = Lines.modColours.BackgroundColour.ToArgb
            ' Passes if any column has any pixel that differs from the background colour, meaning
            ' something was drawn.
            Assert.Contains(Enumerable.Range(0, Img.Width), Function(x) Enumerable.Range(0, Img.Height).Any(Function(y) Img.GetPixel(x, y).ToArgb <> Background))
        Finally
            Main.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub ChartWindowShowButtonAndDoubleClickReachTheirCode()
        Dim Main As Form = Nothing
        StartMain(Main)
        Try
            For Each Ticker As String In {"BHP", "RIO"}
                CompanyDB2.clsShared.cCo.AddNewCompany(Ticker, Ticker)
                Dim DB As New PriceDB2.clsEODDB
                For d As Integer = 0 To 9
                    ' Only the close varies, 10 + d, over 10 days. Both tickers get the same
                    ' prices.
                    DB.AddPriceToRam(New PriceDB2.clsPrice With {.DateOfTrade = New Date(2024, 1, 1).AddDays(d), .Open = 10, .High = 11, .Low = 9, .Close = 10 + d, .Volume = 1000}, True)
                Next
                DB.SavePriceFile(Ticker)
            Next
            Run(Main, "ShowNewWindow", "BHP")
            Dim Chart As FCharts2.frmWindow = Main.MdiChildren.OfType(Of FCharts2.frmWindow).Last
            Chart.Controls.Find("cmbCode", True)(0).Text = "RIO"
            ' Typing a code and pressing Show must switch the window to that code.
            CType(Chart.Controls.Find("cmdShow", True)(0), Button).PerformClick()
            Assert.Equal("RIO", Chart.CurrentCode)
            ' The welcome text: double-clicking a chart shows the drawing tools.
            Dim Tools As Control = Chart.Controls.Find("ToolStripDrawing", True)(0)
            ' The state before the double-click is kept, because the test checks only that the
            ' double-click toggles it.
            Dim Shown As Boolean = Tools.Visible
            ' OnDoubleClick is protected on Control, so it is invoked by reflection on the chart's
            ' picture box to raise the same event a real double-click would.
            GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Chart.cCharts(0).PB, {EventArgs.Empty})
            Assert.NotEqual(Shown, Tools.Visible)

            ' A known ticker with no prices, shown after RIO (in watchlist 1) in two charts: the
            ' watchlist list is refilled for it, so RIO's tick goes.
            CompanyDB2.clsShared.cCo.CompanyByCode("RIO").AddToWatchByID(1)
            CompanyDB2.clsShared.cCo.AddNewCompany("NIL", "NIL")
            Run(Chart, "WatchlistsToolStripMenuItem_Click", Chart, EventArgs.Empty)
            CType(Chart.Controls.Find("cmdShow", True)(0), Button).PerformClick()
            Dim WLBox As CheckedListBox = Chart.Controls.Find("chkboxWL", True)(0)
            ' After the watchlist panel opens and RIO is shown again, RIO's membership of list 1
            ' gives exactly one checked item.
            Assert.Single(WLBox.CheckedItems)
            Chart.Controls.Find("cmbCode", True)(0).Text = "NIL"
            CType(Chart.Controls.Find("cmdShow", True)(0), Button).PerformClick()
            Assert.Equal("NIL", Chart.CurrentCode)
            ' NIL has no prices and belongs to no list, so the refilled list must have nothing
            ' checked.
            Assert.Empty(WLBox.CheckedItems)
        Finally
            Main.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub DatabaseSavedAndOpenedAgainKeepsItsCompanies()
        Dim Main As Form = Nothing
        Dim DBFolder As String = StartMain(Main)
        Try
            CompanyDB2.clsShared.cCo.AddNewCompany("RIO", "Rio Tinto")
            CompanyDB2.clsShared.cCo.AddNewCompany("WES", "Wesfarmers")
            ' Opening a new, empty database leaves no companies, and the two added here must have
            ' been saved to the default database when it was left.
            Run(Main, "LoadDatabase", Path.Combine(TestEnv.NewFolder(), "Other.FCharts2"), False)
            Assert.Equal(0, CompanyDB2.clsShared.cCo.Count)
            Run(Main, "LoadDatabase", Path.Combine(DBFolder, "Default.FCharts2"), False)
            ' Reopening the default database brings back both companies with their titles.
            Assert.Equal(2, CompanyDB2.clsShared.cCo.Count)
            Assert.Equal("Wesfarmers", CompanyDB2.clsShared.cCo.CompanyByCode("WES").Title)
        Finally
            Main.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub BackupHoldsTheSessionsCompaniesAndTheNews()
        Dim Main As Form = Nothing
        StartMain(Main)
        Try
            CompanyDB2.clsShared.cCo.AddNewCompany("RIO", "Rio Tinto")
            ' The news file gets known content, so the backup's copy can be compared byte for byte
            ' as text.
            File.WriteAllText(FCGlobals.FCVar.NEWS_PATH_AND_FILE, "<News />")
            Using New DialogAnswers(DialogAnswers.Press("OK"))
                Run(Main, "BackupToolStripMenuItem_Click", New Object, EventArgs.Empty)
            End Using
            ' The backup is named with today's date in yyyy-MM-dd form and lands in the automatic
            ' backup folder.
            Dim Zip As String = Path.Combine(FCGlobals.FCVar.AUTOBACKUPFOLDER, Format(Now, "yyyy-MM-dd") & " Full Backup.zip")
            Dim Unzip As New SJZip.clsUnzipToString
            Assert.Contains("Rio Tinto", Unzip.UnzipToString(Zip, Path.GetFileName(FCGlobals.FCVar.XML_COMPANY_FILENAME)))
            Assert.Equal("<News />", Unzip.UnzipToString(Zip, "News.xml"))
        Finally
            Main.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub AdvanceDeclineRowsByDateWithArmsAndExport()
        Dim folder As String = PriceEnv.NewDatabase("AAA", "BBB")
        PriceEnv.WritePrices("AAA", "2024-07-05,10,10,10,10,1000", "2024-07-08,11,11,11,11,1000", "2024-07-09,11,11,11,11,1000")
        PriceEnv.WritePrices("BBB", "2024-07-05,10,10,10,10,1000", "2024-07-08,9,9,9,9,1000", "2024-07-09,10,10,10,10,1000")
        Dim f As Object = Activator.CreateInstance(GetType(FCharts2.frmWindow).Assembly.GetType("FCharts2.frmAdvanceDecline"), True)
        f.Show()
        ' The range starts on Saturday 6 July, so Friday 5 July is the base day and the weekend
        ' gives no rows.
        f.lblDateFrom.Text = #7/6/2024#.ToShortDateString : f.lblDateTo.Text = #7/9/2024#.ToShortDateString
        f.cmdRecalc.PerformClick()
        ' Saturday and Sunday have no row; Monday counts against Friday's close.
        Dim rows() As String = CType(f.ListView1, ListView).Items.Cast(Of ListViewItem).Select(Function(i) String.Join(",", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))).ToArray
        ' On 7/8 AAA rises from 10 to 11 and BBB falls from 10 to 9: one up and one down of two.
        ' On 7/9 AAA stays at 11 and BBB rises from 9 to 10: one up and one unchanged. Totals add
        ' these up, 4 issues, 2 up, 1 down and 1 unchanged, with their percentages.
        Assert.Equal({#7/8/2024#.ToShortDateString & ",2,1,50.00,1,50.00,0,0.00", #7/9/2024#.ToShortDateString & ",2,1,50.00,0,0.00,1,50.00", "Totals,4,2,50.00,1,25.00,1,25.00", "ARMS index:,0.667"}, rows)
        Dim Csv As String = Path.Combine(folder, "AD.csv")
        Using New DialogAnswers(DialogAnswers.ChooseFile(Csv, "Save"), DialogAnswers.Press("OK"))
            f.cmdExport.PerformClick()
        End Using
        ' The export has the dated rows and the totals, three lines, and leaves out the ARMS line.
        Assert.Equal(rows.Take(3), File.ReadAllLines(Csv))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub CompanyDataDownloadFetchesUrl1()
        Dim Main As Form = Nothing
        Dim Served As String = Path.Combine(StartMain(Main), "Served")
        Directory.CreateDirectory(Served)
        File.WriteAllText(Path.Combine(Served, "list1.csv"), "Company name,ASX code,GICS industry group" & vbLf & "BHP Group Limited,BHP,Materials" & vbLf)
        Dim Port As Integer
        Dim Server As Process = DownloaderTests.StartQuoteServer(Served, Port)
        Try
            SJVars.clsShared.cSettings.sSet("ManualFundURL1", "http://127.0.0.1:" & Port & "/list1.csv")
            ' URL2 is switched off, so only the list at URL1 is fetched.
            SJVars.clsShared.cSettings.sSet("ManualFundURL2Checked", False)
            Using New DialogAnswers(DialogAnswers.Press("OK"))
                ' Invoked directly rather than through Run, because the sender is Nothing and Run
                ' cannot take a type from it.
                Main.GetType.GetMethod("DownloadAndImportCompanyDataToolStripMenuItem_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, {Nothing, EventArgs.Empty})
            End Using
        Finally
            Server.Kill()
            Main.Hide()
        End Try
        Assert.Equal("BHP Group Limited", CompanyDB2.clsShared.cCo.CompanyByCode("BHP").Title)
    End Sub

    <Fact>
    Public Sub DownloadedUpdateIsRunOnExit()
        Dim Main As Form = Nothing
        Dim Served As String = Path.Combine(StartMain(Main), "Served")
        Directory.CreateDirectory(Served)
        ' A served version of 99.0 counts as newer, so the update offer appears and is answered
        ' with Download.
        File.WriteAllText(Path.Combine(Served, "FCharts2SE_Version.txt"), "99.0")
        File.WriteAllText(Path.Combine(Served, "FCharts2SEUpd.exe"), "update")
        Dim Port As Integer
        Dim Server As Process = DownloaderTests.StartQuoteServer(Served, Port)
        Try
            FCGlobals.FCVar.cProgramSettings.sSet("UpdateURL", "http://127.0.0.1:" & Port & "/")
            Using New DialogAnswers(DialogAnswers.Press("Download"))
                Run(Main, "CheckForUpdate", False, False)
            End Using
        Finally
            Server.Kill()
            Main.Hide()
        End Try
        ' RunOnExit is read by reflection from the program's module. It has to hold the path of
        ' the downloaded update, whose content is the served text.
        Dim RunOnExit As String = GetType(FCharts2.frmWindow).Assembly.GetType("FCharts2.modVar").GetField("RunOnExit").GetValue(Nothing)
        Assert.Equal("update", File.ReadAllText(RunOnExit))
    End Sub

    <Fact>
    Public Sub ChartWindowMenusMomentumUDIsAndAllWatchlist()
        Dim Main As Form = Nothing
        ' DATAPATH is set to the settings folder, so the UDI and all-data exports land where the
        ' assertions look.
        FCGlobals.FCVar.DATAPATH = StartMain(Main)
        Try
            AddRisingPrices(40, "BHP", "CBA")
            CompanyDB2.clsShared.cCo.CompanyByCode("BHP").AddToWatchByID(1)
            Run(Main, "ShowNewWindow", "BHP")
            Dim Chart As FCharts2.frmWindow = Main.MdiChildren.OfType(Of FCharts2.frmWindow).Last
            Run(Chart, "mnuMomentum_Click", Chart, EventArgs.Empty)
            Assert.Equal(FCGlobals.eChartTypes.ctMomentum, Chart.cCharts(0).ChartSettings.ChartType)

            ' UDI2 chosen after UDI1 is charted; both exported beside the date.
            Formulae.clsShared.UDIDB.AddUDI(New Formulae.clsUDI With {.ID = "UDI1", .Name = "A", .Text = "CLOSE - 10"})
            Formulae.clsShared.UDIDB.AddUDI(New Formulae.clsUDI With {.ID = "UDI2", .Name = "B", .Text = "CLOSE * 2"})
            For Each ID As String In {"UDI1", "UDI2"}
                ' Each call passes a menu item tagged with a UDI ID as the sender, the same way
                ' the menu would. The second choice replaces the first.
                Run(Chart, "ctxUDIChart_Click", New ToolStripMenuItem With {.Tag = ID}, EventArgs.Empty)
            Next
            Assert.Equal("UDI2", Chart.cCharts(0).ChartSettings.UDIID)
            Using New DialogAnswers(DialogAnswers.Press("OK"))
                Run(Chart, "mnuExportUDI_Click", Chart, EventArgs.Empty)
            End Using
            ' The last record, day 39, closes at 49. UDI1 gives 49 - 10 = 39 and UDI2 gives 49 * 2
            ' = 98.
            Assert.EndsWith(",39,98", File.ReadAllLines(Path.Combine(FCGlobals.FCVar.DATAPATH, "BHP_UDI.txt")).Last)
            ' All prices and indicators: each record's prices, then its 11 indicator values.
            Using New DialogAnswers(DialogAnswers.Press("OK"))
                Run(Chart, "mnuExport_Click", Chart, EventArgs.Empty)
            End Using
            Dim All() As String = File.ReadAllLines(Path.Combine(FCGlobals.FCVar.DATAPATH, "BHP_All.txt"))
            ' 41 lines for 40 price records.
            Assert.Equal(41, All.Length)
            Assert.StartsWith("20240209,49,50,48,49,1000,", All.Last)
            ' The date, five price fields and eleven indicator values give 17 fields.
            Assert.Equal(17, All.Last.Split(","c).Length)

            ' "All" after watchlist 1 keeps "All" and the stock shown, also when it is drawn again.
            Chart.ChangeWatchlist(1)
            Chart.ChangeWatchlist(0)
            Chart.DrawAllCharts("BHP")
            ' WatchID 0 is "All", and the current code must not change when switching back from
            ' list 1 or when redrawing.
            Assert.Equal(0, Chart.WLP.WatchID)
            Assert.Equal("BHP", Chart.CurrentCode)

            ' The chart's watchlist request for CBA, in no watchlist, shows "None" in red ink on
            ' the status strip.
            Chart.DrawAllCharts("CBA")
            Run(Chart, "Chart_DisplayRelevantWatchlists", 0)
            Dim Status As Bitmap = CType(Chart.Controls.Find("picStatus", True)(0), PictureBox).Image
            ' Looks for any pixel whose red channel is more than 40 above both green and blue,
            ' meaning red ink is on the strip.
            Assert.Contains(Enumerable.Range(0, Status.Width), Function(x) Enumerable.Range(0, Status.Height).Any(Function(y) Status.GetPixel(x, y).R > Status.GetPixel(x, y).G + 40 And Status.GetPixel(x, y).R > Status.GetPixel(x, y).B + 40))
        Finally
            Main.Hide()
        End Try
    End Sub
    <Fact>
    Public Sub ChartWindowBoxes34PointFigureWMAsCompareAndFibSetup()
        Dim Main As Form = Nothing
        StartMain(Main)
        Try
            AddRisingPrices(40, "BHP")
            Run(Main, "ShowNewWindow", "BHP")
            Dim Chart As FCharts2.frmWindow = Main.MdiChildren.OfType(Of FCharts2.frmWindow).Last
            Dim Boxes34 As Control = Chart.Controls.Find("TableLayout3And4", True)(0)
            Run(Chart, "Show34FormulaBoxesToolStripMenuItem_Click", Chart, EventArgs.Empty)
            Assert.True(Boxes34.Visible)
            Run(Chart, "cmdHide3and4_Click", Chart, EventArgs.Empty)
            Assert.False(Boxes34.Visible)

            Run(Chart, "mnuPFInt_Click", New ToolStripMenuItem, EventArgs.Empty)
            Assert.Equal(FCGlobals.eChartTypes.ctPointFig, Chart.cCharts(0).ChartSettings.ChartType)
            ' F4 widens the reversal by one box.
            Dim Reversal As Integer = Chart.cCharts(0).ChartSettings.PFReversalBoxes
            ' The handler is called directly with an F4 KeyEventArgs, so the key does not need
            ' window focus.
            Run(Chart, "frmChart_KeyUp", Chart, New KeyEventArgs(Keys.F4))
            Assert.Equal(Reversal + 1, Chart.cCharts(0).ChartSettings.PFReversalBoxes)

            ' WMA2 alone, then all three on, then all three off.
            Dim Ov As Layouts.clsOverlays = Chart.cCharts(0).ChartSettings.Overlays
            Run(Chart, "mnuMainWMA_Click", New ToolStripMenuItem With {.Tag = "2"}, EventArgs.Empty)
            ' The tag "2" switches on WMA2 only.
            Assert.True(Ov.IsActive(Layouts.eOverlays.WMA2OVERLAY) And Not Ov.IsActive(Layouts.eOverlays.WMA1OVERLAY))
            ' The first all-WMA press switches all three on, and the second switches them all off.
            Run(Chart, "mnuMainAllWMA_Click", Chart, EventArgs.Empty)
            Assert.True(Ov.IsActive(Layouts.eOverlays.WMA1OVERLAY) And Ov.IsActive(Layouts.eOverlays.WMA3OVERLAY))
            Run(Chart, "mnuMainAllWMA_Click", Chart, EventArgs.Empty)
            Assert.False(Ov.IsActive(Layouts.eOverlays.WMA2OVERLAY))

            ' Compare to: the code typed becomes the second stock, in place of the sector.
            Using New DialogAnswers(Sub(f)
                                        ' The first text box of the dialog gets a lower-case code.
                                        ' SecondCode must come back upper-cased.
                                        f.Controls.OfType(Of TextBox).First.Text = "cba"
                                        DialogAnswers.Press("OK")(f)
                                    End Sub)
                Run(Chart, "mnuCompareTo_Click", Chart, EventArgs.Empty)
            End Using
            Assert.Equal("CBA", Chart.PriceData.SecondCode)
            Assert.True(Ov.IsActive(Layouts.eOverlays.SECONDSTOCKOVERLAY))

            ' The Fib button opens the fib setup beside the chart.
            Run(Chart, "tsbFibSetup_Click", Chart, EventArgs.Empty)
            ' The setup form is looked up by name among the open forms.
            Dim Fib As Form = Application.OpenForms("frmFibSetup")
            Assert.True(Fib.Visible)
            Fib.Close()
        Finally
            Main.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub FormulaBoxChosenWrittenSavedAndMarked()
        Dim Main As Form = Nothing
        FCGlobals.FCVar.FORMULA_DB_FILE = Path.Combine(StartMain(Main), "Formulae.xml")
        Try
            AddRisingPrices(40, "BHP")
            Dim Store As Formulae.clsFormulaDB = Formulae.clsShared.FormulaDB
            ' The library file is loaded before adding, so the added formula is the first entry,
            ' the one that Save Formula later writes over.
            Store.Load(FCGlobals.FCVar.FORMULA_DB_FILE)
            Store.AddFormula(New Formulae.clsFormula With {.Name = "Above", .Text = "CLOSE > 40"})
            Run(Main, "ShowNewWindow", "BHP")
            Dim Chart As FCharts2.frmWindow = Main.MdiChildren.OfType(Of FCharts2.frmWindow).Last
            Dim Box1 As TextBox = Chart.Controls.Find("txtFormula1", True)(0)

            ' Choose Formula puts the library formula into box 1, and its entry is marked.
            Using New DialogAnswers(Sub(f)
                                        f.Controls.OfType(Of ListView).First.Items(0).Selected = True
                                        DialogAnswers.Press("Choose")(f)
                                    End Sub)
                Run(Chart, "mnuChooseFormula_Click", Chart, EventArgs.Empty)
            End Using
            Assert.Equal("CLOSE > 40", Box1.Text)
            ' With records counted from 0, record 31 closes at 10 + 31 = 41, the first close above
            ' 40.
            Assert.True(Chart.PriceData.LongEntry(31))

            ' Write Formula edits the box; Save Formula writes it over the library formula, and
            ' Save Formula As adds it as a new one.
            Using New DialogAnswers(Sub(f)
                                        f.Controls.OfType(Of TextBox).First.Text = "CLOSE > 45"
                                        DialogAnswers.Press("OK")(f)
                                    End Sub)
                Run(Chart, "mnuBuildFormula_Click", Chart, EventArgs.Empty)
            End Using
            Assert.Equal("CLOSE > 45", Box1.Text)
            Run(Chart, "mnuSaveFormula_Click", Chart, EventArgs.Empty)
            Box1.Text = "CLOSE < 20"
            Using New DialogAnswers(Sub(f)
                                        f.Controls.OfType(Of TextBox).First.Text = "Below"
                                        DialogAnswers.Press("OK")(f)
                                    End Sub)
                Run(Chart, "mnuSaveFormulaAs_Click", Chart, EventArgs.Empty)
            End Using
            Store.Load(FCGlobals.FCVar.FORMULA_DB_FILE)
            Assert.Equal("CLOSE > 45", Store.Formula(1).Text)
            ' Save Formula As leaves the box's Tag pointing at the new entry, so the Tag is used
            ' as the entry index.
            Assert.Equal("Below", Store.Formula(Box1.Tag).Name)
            Assert.Equal("CLOSE < 20", Store.Formula(2).Text)

            ' A syntax error in a box is shown as the chart marks the formulas.
            Box1.Text = "CLOSE > > 40"
            Using Answers As New DialogAnswers(DialogAnswers.Press("OK"))
                Chart.DrawAllCharts("BHP")
                ' AllUsed shows the OK answer was taken, so an error dialog did appear while
                ' drawing.
                Assert.True(Answers.AllUsed)
            End Using
        Finally
            Main.Hide()
        End Try
    End Sub

    ''' <summary>
    ''' List view: Sector Not Defined lists the companies without a sector; a date field shows each
    ''' company's date; a double-click on a row shows that company.
    ''' </summary>
    <Fact>
    Public Sub ListViewUnsectoredCompaniesDatesAndDoubleClick()
        PriceEnv.NewDatabase("BHP", "CBA")
        ' The first ticker has an empty sector. The second has a sector text equal to the first
        ' ticker's code, so it is not counted as having no sector.
        CompanyDB2.clsShared.cCo.CompanyByCode("BHP").Sector = ""
        CompanyDB2.clsShared.cCo.CompanyByCode("BHP").LastDate = #3/4/2024#
        CompanyDB2.clsShared.cCo.CompanyByCode("CBA").Sector = "BHP"
        Using f As New FCharts2.frmListView
            Dim Shown As String = ""
            AddHandler f.ChangeTicker, Sub(Ticker) Shown = Ticker
            f.Show()
            ' List 1 is expected to be "Sector Not Defined".
            f.SetCurrentList(1)
            Assert.Equal("Sector Not Defined", f.cmbSelect.Text)
            Assert.Equal({"BHP"}, f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))

            f.txtFundField.Text = "LastDate"
            f.cmdFund.PerformClick()
            ' The date field shows in the third column in dd/MMM/yyyy form.
            Assert.Equal(Format(#3/4/2024#, "dd/MMM/yyyy"), f.ListView1.Items(0).SubItems(2).Text)

            ' The double-click acts on the focused row, so the row is focused before the protected
            ' OnDoubleClick is raised by reflection.
            f.ListView1.Items(0).Focused = True
            GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.ListView1, New Object() {EventArgs.Empty})
            Assert.Equal("BHP", Shown)
        End Using
    End Sub

    ''' <summary>
    ''' With no chart window left, the Edit Company and Portfolio buttons do nothing.
    ''' </summary>
    <Fact>
    Public Sub CompanyButtonsWithNoChartWindowDoNothing()
        Dim Main As Form = Nothing
        StartMain(Main)
        Try
            ' All windows are closed first, so both buttons run with no chart window to take a
            ' company from.
            Run(Main, "CloseAllWindows")
            Run(Main, "cmdEditCompany_Click", Main, EventArgs.Empty)
            Run(Main, "cmdPortfolio_Click", Main, EventArgs.Empty)
            Assert.DoesNotContain("frmCompanyDetails", Application.OpenForms.Cast(Of Form).Select(Function(f) f.GetType.Name))
        Finally
            Main.Hide()
        End Try
    End Sub

    ''' <summary>
    ''' Company details: with the issued shares box empty the figures are still worked out; Next
    ''' from a company not held, or not yet in the window's list, goes to the first one.
    ''' </summary>
    <Fact>
    Public Sub CompanyDetailsEmptyIssuedSharesAndNextFromOutsideTheList()
        PriceEnv.NewDatabase("BHP", "CBA", "RIO")
        CompanyDB2.clsShared.cCo.CompanyByCode("CBA").QtyHeld = 100
        CompanyDB2.clsShared.cCo.CompanyByCode("RIO").QtyHeld = 100
        Dim f As Object = Activator.CreateInstance(GetType(FCharts2.frmWindow).Assembly.GetType("FCharts2.frmCompanyDetails"), True)
        Try
            f.ShowCompany("BHP")
            f.txtIssuedShares.Text = ""
            ' The issued shares box is empty, and the figures must still come out: a break-even of
            ' 2 is shown as the calculated break-even.
            f.txtBreakEven.Text = "2"
            f.txtTotalHolding.Text = "1000"
            Assert.Equal("2", f.txtCalcBreakeven.Text)
            ' BHP is not held, so Next Holding goes to the first held company, CBA.
            f.cmdNextHolding.PerformClick()
            Assert.Equal("CBA", f.CurrentCode)
            CompanyDB2.clsShared.cCo.AddNewCompany("XYZ", "XYZ Ltd")
            f.ShowCompany("XYZ")
            ' XYZ was added after the window took its list, so Next Ticker goes back to the first
            ' ticker.
            f.cmdNextTicker.PerformClick()
            Assert.Equal("BHP", f.CurrentCode)
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' List view: a sector that is only a code, no company having it as ticker, lists its
    ''' members; a field then sorts them highest first, also when they come in rising order.
    ''' </summary>
    <Fact>
    Public Sub ListViewCodeOnlySectorSortedByAField()
        PriceEnv.NewDatabase("AAA", "BBB", "CCC")
        With CompanyDB2.clsShared.cCo
            ' No company has the code MINING, so the sector exists only as a text shared by two
            ' companies, with PE values of 1 and 2.
            .CompanyByCode("AAA").Sector = "MINING" : .CompanyByCode("AAA").PE = 1
            .CompanyByCode("BBB").Sector = "MINING" : .CompanyByCode("BBB").PE = 2
        End With
        Using f As New FCharts2.frmListView
            f.Show()
            f.SetCurrentList(1)
            f.cmbSelect.SelectedIndex = f.cmbSelect.FindStringExact("MINING")
            Dim Rows = Function() f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray
            Assert.Equal({"AAA", "BBB"}, Rows())
            f.txtFundField.Text = "PE"
            f.cmdFund.PerformClick()
            ' AAA and BBB arrive in rising PE order, and sorting by PE must reverse them to
            ' highest first.
            Assert.Equal({"BBB", "AAA"}, Rows())
        End Using
    End Sub

    ''' <summary>
    ''' After Watchlists > Setup, and after a rename in the chart window's Edit Watchlists, the
    ''' window's watchlist combo shows the lists as they now stand.
    ''' </summary>
    <Fact>
    Public Sub WatchlistDialogsRefillTheChartWindowsCombo()
        Dim Main As Form = Nothing
        StartMain(Main)
        Try
            AddRisingPrices(10, "BHP", "XYZ")
            WatchIndex.clsGlobals.cWLs.LoadWatchlists()
            Dim ID As Integer = WatchIndex.clsGlobals.cWLs.AddWL("Miners")
            WatchIndex.clsGlobals.cWLs.SaveWatchlists()
            Run(Main, "ShowNewWindow", "BHP")
            Dim Chart As FCharts2.frmWindow = Main.MdiChildren.OfType(Of FCharts2.frmWindow).Last
            Dim Combo As ComboBox = Chart.Controls.Find("cmbWatchList", True)(0)
            Dim Shown = Function() Combo.Items.Cast(Of Object).Select(Function(i) Combo.GetItemText(i)).ToList
            CompanyDB2.clsShared.cCo.CompanyByCode("BHP").AddToWatchByID(ID)

            ' The answer closes the Setup form at once. Only the refill of the chart window's
            ' combo that follows is under test.
            Using New DialogAnswers(Sub(f) f.Close())
                Run(Main, "mnuSetupWatchIndex_Click", Main, EventArgs.Empty)
            End Using
            Assert.Contains("Miners (1)", Shown())

            ' With the window on Miners, a member added in Setup is also stepped to by >.
            Combo.SelectedIndex = Combo.FindStringExact("Miners (1)")
            CompanyDB2.clsShared.cCo.CompanyByCode("XYZ").AddToWatchByID(ID)
            Using New DialogAnswers(Sub(f) f.Close())
                Run(Main, "mnuSetupWatchIndex_Click", Main, EventArgs.Empty)
            End Using
            ' XYZ joined the list after the window chose it. Stepping forward must reach XYZ,
            ' which shows that the window's member list was refreshed when Setup closed.
            Run(Chart, "cmdNext_Click", Chart, EventArgs.Empty)
            Assert.Equal("XYZ", Chart.Controls.Find("cmbCode", True)(0).Text)

            Using New DialogAnswers(Sub(f)
                                        Dim List As ListBox = f.Controls.Find("ListWatch", True)(0)
                                        List.SelectedIndex = List.FindStringExact("Miners")
                                        ' Posted, so the rename's own dialog comes up after this answer returns.
                                        f.BeginInvoke(Sub()
                                                          DialogAnswers.Press("Edit")(f)
                                                          f.Close()
                                                      End Sub)
                                    End Sub,
                                    Sub(f)
                                        f.Controls.OfType(Of TextBox).First.Text = "Metals"
                                        DialogAnswers.Press("OK")(f)
                                    End Sub)
                Run(Chart, "EditWatchlistsToolStripMenuItem_Click", Chart, EventArgs.Empty)
            End Using
            Assert.Contains("Metals (2)", Shown())
        Finally
            Main.Hide()
        End Try
    End Sub
End Class
