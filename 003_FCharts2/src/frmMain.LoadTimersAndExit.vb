' Starts the main form, runs the timers behind auto-stepping and intraday refresh, and shuts the
' program down. Load finds the settings folder, reads program settings and picks a database file,
' then shows a splash while LoadDatabase reads that database's settings, companies, sectors, news,
' watchlists and formulae and opens the chart windows. AutoNext and AutoPrevious set shared flags
' that ShowCountdown turns into AutoShowTimer ticks, and each tick counts TimerCount down and
' moves the current window at zero. RefreshTimer polls the intraday store and redraws windows
' whose latest price changed. A user close is rerouted through UserExit, which saves window state
' and the database before ending.
Imports FCGlobals.FCVar
Imports System.Reflection
Imports System.Drawing.Printing
Imports System.Threading
Imports Spacejock

Imports Importer
Imports News
Imports CompanyDB2
Imports PriceDB2
Imports Lines
Imports Formulae
Imports FCGlobals
Imports WatchIndex
Imports System.IO
Imports FC1Importer
Imports Exporter
Imports Parser
Imports Downloader
Imports Portfolio
Imports Intraday
Imports SJVars.clsShared
Imports CompanyDB2.clsShared
Imports Formulae.clsShared
Imports Intraday.clsGlobal
Imports News.clsGlobals
Imports WatchIndex.clsGlobals



Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    'this is the main form

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Any exception during startup is shown and then ends the process with End, so the form is
        ' never left running half-initialised.
        Try
            ' The main panel stays disabled until LoadDatabase has finished and enables it again.
            PanelMainControls.Enabled = False

            Me.lblVersion.Text = "v" & Spacejock.App.Version


            ' Features marked with the Pro image are disabled here, and the list view and trade
            ' tester buttons get a tooltip saying why.
            Me.NewsToolStripMenuItem.Enabled = False
            Me.NewsToolStripMenuItem.Image = My.Resources.Pro
            Me.NewsToolStripMenuItem1.Enabled = False
            Me.NewsToolStripMenuItem1.Image = My.Resources.Pro

            'Disable Features

            'List View
            Me.cmdListView.Enabled = False
            ToolTip1.SetToolTip(Me.cmdListView, "Available in FCharts PRO only")

            'Tradetester
            Me.cmdTradeTester.Enabled = False
            ToolTip1.SetToolTip(Me.cmdTradeTester, "Available in FCharts PRO only")

            'Create Indexes
            Me.CreateEditIndexesToolStripMenuItem.Image = My.Resources.Pro
            Me.CreateEditIndexesToolStripMenuItem.Enabled = False

            'Unimplemented stuff
            Me.TradeTesterToolStripButton.Enabled = False

            Me.cmdPortfolio.Enabled = False
            Me.ListViewToolStripButton.Enabled = False

            Me.AboutFCSEToolStripMenuItem.Visible = True
            Me.AboutFChartsProToolStripMenuItem.Visible = True
            Me.tsbHoldings.Enabled = False

            ' Redraws stay suppressed for the whole of startup and are allowed again only on the
            ' last line of the Try block.
            SuppressRedraw = True
            CurrentSettingsFile = "FCharts2.ini"

            ' The settings folder is found by searching for the settings file name and is created
            ' if missing; the log file is then moved into the same folder.
            Dim cSettingsFolder As New clsFindSettingsFolder(cLog)
            APPLICATION_DATA_FOLDER = cSettingsFolder.FindSettingsFolder(CurrentSettingsFile, False)
            cFile.MkMissingDir(APPLICATION_DATA_FOLDER)
            SETTINGS_FILE_WITH_PATH = Path.Combine(APPLICATION_DATA_FOLDER, CurrentSettingsFile)
            cLog.OverrideLogFilename(Path.Combine(APPLICATION_DATA_FOLDER, "log.txt"))

            cFormFont.SetFormFont(Me, cFormFont.DefaultUIFont.Name, cFormFont.DefaultUIFont.Size)

            cFile = New Spacejock.clsFile(cLog)

            cSpecialFolders = New clsSpecialFolders(cLog) 'make special folders object first

            cMath = New clsMath(cLog)
            cHtml = New Spacejock.clsHtml(cLog)
            cWWW = New Spacejock.clsWww(cLog)


            ' These are program-wide settings; the per-database settings in cSettings are loaded
            ' later by LoadDatabase.
            cProgramSettings.LoadSettings(SETTINGS_FILE_WITH_PATH)
            If cProgramSettings.sGet("NOLOGGING", False) Then
                cLog.NOLOGGING = True
            End If

            UseMDI = cProgramSettings.sGet("UseMDI", True)

            ' The database is chosen in three steps: PrevDBFile from the settings, then
            ' Default.FCharts2 in the data folder if that file no longer exists, then any override
            ' from the command line. For example, a stored path to a deleted file falls back to
            ' the default.
            Dim sDefaultDBFile As String = Path.Combine(APPLICATION_DATA_FOLDER, "Default.FCharts2")
            DB_SETTINGS_FILEWITHPATH = cProgramSettings.sGet("PrevDBFile", sDefaultDBFile)
            If cFile.FileExists(DB_SETTINGS_FILEWITHPATH) = False Then DB_SETTINGS_FILEWITHPATH = sDefaultDBFile

            DB_SETTINGS_FILEWITHPATH = ReadFromCommandLine(DB_SETTINGS_FILEWITHPATH)

            ' Paths are set here from the chosen file, and LoadDatabase sets them again when it
            ' loads it.
            modSetupFilenames.SetDatabasePaths(DB_SETTINGS_FILEWITHPATH)

            cSubs.InIDE()

            tssVersion.Text = "FCharts " & cSubs.AppVersion

            cSubs.InIDE()      'This call defines the ShuttingDOwN variable


            TimerUpdate.Enabled = False

            Dim sLatest$ = ""

            LogStartupVars()
            ReadToolbarSettings()

            cLog.AddAction("Loading splash screen")
            ' The splash is shown and events are pumped so it paints before the slow loading steps
            ' block the UI thread.
            Splash = New frmSplashSE
            cLog.AddAction("Loaded splash screen")
            Splash.lblProgress.Text = "Initialising"
            Splash.Show()
            cDelay.DoEventsForced()
            ' Both auto-move and refresh timers are held off during startup; the refresh timer
            ' starts only after the splash is gone, and the update timer starts after that.
            AutoShowTimer.Enabled = False
            RefreshTimer.Enabled = False

            If cDateSubs.TranslateMonthNames() = True Then
                cLog.AddAction("Non-English version of Windows detected.")
            End If

            cLog.AddAction("Splash shown")

            'init the CO db
            If CoDB Is Nothing Then
                ' Startup cannot continue without the company database, so the program ends here.
                cLog.AddAction("Error Initialising COdb")
                EndProgram()
            End If
            cLog.AddAction("Initialising COdb")

            cCo = New clsCompanies
            If cCO Is Nothing Then
                cLog.AddAction("Error Initialising cCO")
                EndProgram()
            End If

            cSubs.BusyMouse()

            ' The intraday form and news object must exist before LoadDatabase, which calls
            ' cNews.LoadAllNews.
            IForm = New frmIntraday
            cNews = New clsNews

            Dim CopyComFile As Boolean = False

            Splash.lblProgress.Text = "Loading " & cFile.FileOnly(DB_SETTINGS_FILEWITHPATH)
            cDelay.DoEvents()
            ' ProgramStartup True makes LoadDatabase skip releasing tool forms, saving a previous
            ' database and redrawing all windows.
            LoadDatabase(DB_SETTINGS_FILEWITHPATH, True)

            LoadRecentFileList()

            cProgramSettings.ReadWindowSettings("FC2Main", Me, True)

            ShutDown = False

            ' The stored interval is clamped to 1 to 60 seconds and written back, so a bad value
            ' is corrected in the settings. For example 500 becomes 1000 and 120000 becomes 60000.
            RefreshTimerInterval = cSettings.sGet("RefreshTimerInterval", 5000)


            If RefreshTimerInterval < 1000 Then RefreshTimerInterval = 1000
            If RefreshTimerInterval > 60000 Then RefreshTimerInterval = 60000
            cSettings.sSet("RefreshTimerInterval", RefreshTimerInterval)

            Me.Text = "ALPHA FCharts2 SE by Lorbeto Software (www.lorbeto.com)"

            cLog.AddAction("Resetting LongestPeriod")
            Indicators.modSubs.SetLongestPeriod(0)

            ' The command line is acted on only after the database and its windows are loaded.
            ProcessCommandLine(Splash)


            Splash.lblProgress.Text = "Startup complete"

            cDelay.DoEvents()

            cDelay.DoEvents()      'This line needed in Win7 for Vista Calcs xml file - not sure why?

            ' Outside the IDE the splash is held by cDelay.Delay(3) before it hides; in the IDE
            ' the wait is skipped.
            If cSubs.InIDE() = False Then cDelay.Delay(3)

            Splash.Hide()
            Splash = Nothing

            cSubs.NormalMouse()
            StartRefreshTimer()

            cLog.AddAction("Setup complete")

            ' This flag is set only once every step above has run; the Catch path ends the program
            ' without setting it.
            STARTUPOK = True

            SetupLanguages()


            Me.Show()
            cDelay.DoEvents()      'This line needed in Win7 for Vista Calcs xml file - not sure why?


            ' The hint form is shown unless ShowHints has been turned off.
            If cProgramSettings.sGet("ShowHints", True) Then
                ShowHintForm()
            End If
            ' The updater must exist before TimerUpdate is enabled, since its tick calls into it.
            Updater = New frmUpdater(cProgramSettings, cLog)
            TimerUpdate.Enabled = True
            cSubs.InIDE()      'This call defines the ShuttingDOwN variable

            SetupForSE()
            DisplayAdvert()

            ' If LoadDatabase opened no chart windows, the user is told how to open the first one.
            If WindowCount() = 0 Then MsgBox("Click 'Window' then 'New' to open your first chart window")
            SuppressRedraw = False
        Catch ex As Exception
            cShowError.ShowErr(ex, MethodBase.GetCurrentMethod)
            End
        End Try
    End Sub


    ''' <summary>
    ''' Window placement is stored on every close. A close by the user is cancelled and handed to
    ''' UserExit, which ends the program itself; closes for any other reason go ahead.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        cProgramSettings.StoreWindowSettings("FC2Main", Me)

        If eventArgs.CloseReason = CloseReason.UserClosing Then
            eventArgs.Cancel = True
            UserExit()
        End If

    End Sub

    ''' <summary>
    ''' A chart picked in the scanner opens in a new window.
    ''' </summary>
    Private Sub Scanner_ShowChart(ByVal Ticker As String) Handles Scanner.ShowChart
        ShowNewWindow(Ticker)
    End Sub


    ''' <summary>
    ''' Redraws the current window with the scanner's ticker and brings the scanner back to the
    ''' front so the user can keep stepping through results.
    ''' </summary>
    Private Sub Scanner_ChangeChart(ByVal Ticker As String) Handles Scanner.ChangeMainChart
        Try
            CurrentWindow.DrawAllCharts(Ticker)
            Scanner.BringToFront()
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub ZoomChart()
        Try
            ShowNewWindow(CurrentWindow.CurrentCode)
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' The direct downloader is released on close, while the downloader below is only hidden and
    ''' kept.
    ''' </summary>
    Private Sub DirectDownloader_ClosedForm() Handles fDirectDownloader.CloseForm
        fDirectDownloader.Hide()
        fDirectDownloader = Nothing
    End Sub

    Private Sub Downloader_ClosedForm() Handles fDownloader.CloseForm
        fDownloader.Hide()
    End Sub

    Private Sub Scanner_FinishedScan() Handles Scanner.FinishedScan
        Scanner.BringToFront()
    End Sub

    Private Sub fBackfill_ShowDirectDownloader() Handles fBackfill.ShowDirectDownloader
        fBackfill.Hide()
        ShowDirectDownloader()
    End Sub

    ''' <summary>
    ''' The scanner is released after it closes; any error is logged and skipped.
    ''' </summary>
    Private Sub Scanner_ClosedForm(ByVal DidScan As Boolean) Handles Scanner.ClosedForm

        On Error GoTo DoError

        Scanner = Nothing

        Exit Sub
DoError:
        cLog.AddAction(Err, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub


    ''' <summary>
    ''' Turning this on clears AutoPreviousOn first, so only one direction runs at a time. The delay
    ''' and the starting ticker are stored for the tick handler, which uses the ticker to stop after
    ''' a full loop. Val of non-numeric text gives 0, which still starts a run; a negative value
    ''' saves the settings but starts nothing. Turning it off clears PrinterSelected so the next run
    ''' asks for a printer again.
    ''' </summary>
    Private Sub AutoNext()
        If AutoPreviousOn = True Then AutoPreviousOn = False

        Try
            If AutoNextOn = False Then
                cSettings.sSet("DelaySeconds", Val(txtDelayNew.Text))
                cSettings.sSet("AutoFirstTickerShown", CurrentWindow.CurrentCode)
                If Val(txtDelayNew.Text) >= 0 Then
                    AutoNextOn = True
                    ShowCountdown()
                End If
            Else
                AutoNextOn = False
                CancelAutoMove()
                PrinterSelected = False
            End If
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors AutoNext for the opposite direction, clearing AutoNextOn first.
    ''' </summary>
    Private Sub AutoPrevious()
        If AutoNextOn = True Then AutoNextOn = False

        Try
            If AutoPreviousOn = False Then
                cSettings.sSet("DelaySeconds", Val(txtDelayNew.Text))
                cSettings.sSet("AutoFirstTickerShown", CurrentWindow.CurrentCode)
                If Val(txtDelayNew.Text) >= 0 Then
                    AutoPreviousOn = True
                    ShowCountdown()
                End If
            Else
                AutoPreviousOn = False
                CancelAutoMove()
                PrinterSelected = False
            End If
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub


    ''' <summary>
    ''' Each tick counts down once. With DelaySeconds 3 and 1000 ms ticks TimerCount goes 2, 1, then
    ''' 0, which triggers a move, shows "A" and resets it to 3, so a move happens every 3 seconds.
    ''' With DelaySeconds 0 the 100 ms tick takes it to -1 and a move happens on every tick.
    ''' </summary>
    Private Sub AutoShowTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) _
                                                           Handles AutoShowTimer.Tick
        TimerCount -= 1
        lblCountdown.Text = ""

        Try
            Dim SaveImage As Boolean = False
            If AutoPreviousOn = True Then
                If TimerCount <= 0 Then
                    TimerCount = DelaySeconds
                    lblCountdown.Text = "A"
                    CurrentWindow.ShowPrevTicker()
                    If SaveImagesToolStripMenuItem.Checked OrElse chkExportCharts.Checked Then SaveImage = True
                Else
                    lblCountdown.Text = TimerCount
                End If
            End If

            If AutoNextOn = True Then
                If TimerCount <= 0 Then
                    TimerCount = DelaySeconds
                    lblCountdown.Text = "A"
                    If SaveImagesToolStripMenuItem.Checked OrElse chkExportCharts.Checked Then SaveImage = True
                    CurrentWindow.ShowNextTicker()
                Else
                    lblCountdown.Text = TimerCount
                End If
            End If

            ' After each move the charts shown are saved as an image or printed when ticked.
            If SaveImage Then CurrentWindow.SaveAllCharts(Imaging.ImageFormat.Png)
            ' TimerCount equals DelaySeconds only on the tick that just moved, so printing happens
            ' once per move.
            If chkPrintCharts.Checked AndAlso TimerCount = DelaySeconds Then PrintAutoChart()

            ' Without Repeat, auto-move stops after a move that comes back to the ticker stored in
            ' AutoFirstTickerShown. Only a move sets TimerCount back to DelaySeconds.
            If RepeatToolStripMenuItem.Checked = False AndAlso TimerCount = DelaySeconds Then
                If CurrentWindow.CurrentCode = cSettings.sGet("AutoFirstTickerShown", "") Then
                    CancelAutoMove()
                End If
            End If
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' The printer is chosen once per auto-move run, with the timer held meanwhile; a cancelled
    ''' choice stops the run.
    ''' </summary>
    Private Sub PrintAutoChart()
        ' AutoNext and AutoPrevious clear PrinterSelected when a run is switched off;
        ' CancelAutoMove does not, so a run stopped by the loop check reuses the chosen printer.
        If Not PrinterSelected Then
            StopAutoShowTimer()
            Dim PrintDlg As New PrintDialog
            ' The timer is stopped before the modal dialog, so no move happens while the user is
            ' choosing, and it is enabled again only after a choice is made.
            If PrintDlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                CancelAutoMove()
                Exit Sub
            End If
            AutoPrinterSettings = PrintDlg.PrinterSettings
            PrinterSelected = True
            AutoShowTimer.Enabled = True
        End If
        CurrentWindow.PrintChart(AutoPrinterSettings)
    End Sub

    ''' <summary>
    ''' Stops the timer, shows the delay box again and clears both direction flags; the chosen
    ''' printer is left as it is.
    ''' </summary>
    Private Sub CancelAutoMove()
        Try
            StopAutoShowTimer()
            HideCountDown()
            AutoPreviousOn = False
            AutoNextOn = False
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub


    ''' <summary>
    ''' A delay of 0 uses 100 ms ticks so moves run as fast as the timer allows; any other delay
    ''' uses one-second ticks, so TimerCount counts seconds.
    ''' </summary>
    Private Sub ShowCountdown()
        Try
            DelaySeconds = Val(txtDelayNew.Text)
            If DelaySeconds = 0 Then
                SetAutoShowTimer(100)
            Else
                SetAutoShowTimer(1000)
            End If

            TimerCount = DelaySeconds
            txtDelay.Visible = False
            lblCountdown.Visible = True
            lblCountdown.Text = DelaySeconds
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub HideCountDown()
        Try
            txtDelay.Visible = True
            lblCountdown.Visible = False
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Re-entry is blocked by CurrentlyRefreshingData and by stopping the timer for the pass. On
    ''' Error Resume Next means a failing step is logged and skipped, so the flag is still cleared
    ''' and the timer restarted at the end.
    ''' </summary>
    Private Sub RefreshTimer_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RefreshTimer.Tick
        'this timer checks if a refresh is needed

        On Error GoTo DoError

        Dim cPriceData As clsPriceData
        Dim cLastP As clsPrice

        If CurrentlyRefreshingData Then Exit Sub
        CurrentlyRefreshingData = True

        RefreshTimer.Stop()

        'check if the current chart needs a refresh
        Dim cIdb As New clsIntradayDB
        ' Only intraday windows with data loaded are checked. A window is refreshed and redrawn
        ' when the store's latest price for the current window's code differs from its most recent
        ' date or close.
        For Each frm As frmWindow In colWindows
            cPriceData = frm.PriceData
            If cPriceData.Intraday Then
                If cPriceData.Numberloaded > 0 Then
                    Dim nSpan As eSpan = cPriceData.Span
                    Dim Freq As eFrequency = cPriceData.Frequency
                    'forcerefresh will now do nothing if not intraday, but lets leave this
                    cLastP = cIdb.LatestPrice(CurrentWindow.CurrentCode)
                    If cLastP.DateOfTrade <> cPriceData.MostRecentDate Or cLastP.Close <> cPriceData.MostRecentPrice Then
                        cPriceData.ForceRefresh()
                        frm.DrawAllCharts(CurrentWindow.CurrentCode)
                        SuppressComboEvents = False

                        ' After a redraw, each chart with the INDICATOR12 overlay active plays
                        ' sound 1 for a long entry and sound 2 for a long exit on the last record,
                        ' so two such charts make the noise twice.
                        If cPriceData.AbsoluteLastRecord > 0 Then
                            For Each ch As Charting.clsChart In frm.cCharts
                                If ch.ChartSettings.Overlays.IsActive(Layouts.eOverlays.INDICATOR12OVERLAY) Then
                                    If cPriceData.LongEntry(cPriceData.AbsoluteLastRecord) Then MakeNoise(1)
                                    If cPriceData.LongExit(cPriceData.AbsoluteLastRecord) Then MakeNoise(2)
                                End If
                            Next
                        End If
                    End If
                    ' NewData is cleared for every intraday window with data, whether or not it
                    ' needed a refresh.
                    IForm.NewData = False
                End If
            End If
        Next

        CurrentlyRefreshingData = False
        RefreshTimer.Start()
        Exit Sub

DoError:
        cLog.AddAction(Err, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' The number picks the settings keys, for example 2 reads Sound2Opt, Sound2Wav and Exec2.
    ''' Option 0 does nothing, 1 beeps and 2 plays a wav file, falling back to default.wav beside
    ''' the executable when the stored file is missing. The Exec program runs only under option 2
    ''' and only if its file exists.
    ''' </summary>
    Private Sub MakeNoise(ByVal FormulaNum As Integer)
        On Error GoTo DoError

        Dim DefaultWav As String = Path.Combine(My.Application.Info.DirectoryPath, "default.wav")
        Dim WavFile As String
        Dim sBatch As String

        Select Case cSettings.sGet("Sound" & FormulaNum & "Opt", 0)
            Case 0      'no noise
            Case 1      'beep
                Beep()
                cDelay.DoEvents()
            Case 2      'wav file
                WavFile = cSettings.sGet("Sound" & FormulaNum & "Wav", DefaultWav)
                If cFile.FileExists(WavFile) = False Then
                    WavFile = DefaultWav
                End If
                cSounds.PlayWav(WavFile)

                sBatch = cSettings.sGet("Exec" & FormulaNum, "")
                If sBatch <> "" Then
                    If cFile.FileExists(sBatch) Then cFile.RunFile(sBatch)
                End If
        End Select

        Exit Sub

DoError:
        cLog.AddAction(Err, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Me.Controls holds only controls placed directly on the form, so buttons, combo boxes and
    ''' labels inside panels are not touched; events are then pumped so the change shows at once.
    ''' </summary>
    Private Sub EnableControls()
        On Error GoTo DoError

        For Each ctrl In Me.Controls
            If TypeOf ctrl Is Button Then ctrl.Enabled = True
            If TypeOf ctrl Is ComboBox Then ctrl.Enabled = True
            If TypeOf ctrl Is Label Then ctrl.Enabled = True
        Next

        cDelay.DoEventsForced()

        Exit Sub
DoError:
        Resume Next
    End Sub

    ''' <summary>
    ''' Same walk as EnableControls, but disabling; errors here are logged and skipped.
    ''' </summary>
    Private Sub DisableControls()
        On Error GoTo DoError

        For Each ctrl In Me.Controls
            If TypeOf ctrl Is Button Then ctrl.Enabled = False
            If TypeOf ctrl Is ComboBox Then ctrl.Enabled = False
            If TypeOf ctrl Is Label Then ctrl.Enabled = False
        Next

        cDelay.DoEventsForced()

        Exit Sub
DoError:
        cLog.AddAction(Err, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub


    Private Sub OpenPFChart()
        cLog.AddAction("Stub", MethodBase.GetCurrentMethod)
        Exit Sub
    End Sub

    ''' <summary>
    ''' TimerUpdate fires once: it disables itself before doing anything. No check runs when the
    ''' updater says automatic checks are off.
    ''' </summary>
    Private Sub TimerUpdate_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerUpdate.Tick
        TimerUpdate.Enabled = False

        Try
            If Updater.NoAutoCheck() Then Exit Sub
            If Updater.DoCheckNow Then CheckForUpdate(True, False)
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub txtDelay_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDelay.Enter
        txtDelay.SelectAll()
    End Sub

    Private Sub StopAutoShowTimer()
        AutoShowTimer.Stop()
    End Sub

    ''' <summary>
    ''' WinForms timers reject intervals below 1, so a value of zero or less becomes 100 ms.
    ''' </summary>
    Private Sub SetAutoShowTimer(ByVal Interval As Integer)
        If Interval <= 0 Then Interval = 100
        AutoShowTimer.Interval = Interval
        AutoShowTimer.Enabled = True
    End Sub

    Private Sub StopRefreshTimer()
        RefreshTimer.Stop()
    End Sub

    ''' <summary>
    ''' As above, a value of zero or less becomes 1000 ms.
    ''' </summary>
    Private Sub SetRefreshTimer(ByVal Interval As Integer)
        If Interval <= 0 Then Interval = 1000
        RefreshTimer.Interval = Interval
        RefreshTimer.Enabled = True
    End Sub


    ''' <summary>
    ''' When switching databases, tool forms and the internet object are released and the current
    ''' database is saved before the new one is read. Windows are closed and paths reset before
    ''' cSettings.LoadSettings, so the settings come from the new file.
    ''' </summary>
    Private Sub LoadDatabase(ByVal DatabaseFile As String, ByVal ProgramStartup As Boolean)
        On Error GoTo DoError

        AddToMRU(DatabaseFile)

        If ProgramStartup = False Then
            fBackfill = Nothing
            fDownloader = Nothing
            fImporter = Nothing
            Scanner = Nothing
            fTrans = Nothing
            fCoImporter = Nothing
            fExporter = Nothing
            IndicatorSettings = Nothing
            fFormulae = Nothing
            fCompany = Nothing
            fDirectDownloader = Nothing

            cInternet = Nothing

            SaveDatabase()

        End If

        CloseAllWindows()

        DB_SETTINGS_FILEWITHPATH = DatabaseFile

        modSetupFilenames.SetDatabasePaths(DB_SETTINGS_FILEWITHPATH)

        'restore current settings/database

        cSettings.LoadSettings(DB_SETTINGS_FILEWITHPATH)

        ' LastBackup defaults to yesterday, so a database with no stamp is backed up on its first
        ' load and then stamped with today's date; after that it backs up at most once per day.
        If cSettings.sGet("LastBackup", Now.Date.AddDays(-1)) < Now.Date Then
            AutoBackup(False)
            cSettings.sSet("LastBackup", Now.Date)
        End If


        CopyLoadedSettingsToVariables()
        TransferSettingsToMenus()

        CoDB.ReadDatabase(cCo, XML_COMPANY_FILENAME)
        CSecDB.ReadDatabase(cSec, XML_SECTORS_FILENAME)

        BourseName = cSettings.sGet("BourseCode", "ASX")

        ' News is skipped, with a log entry, when no news path has been set.
        If NEWS_PATH_AND_FILE = "" Then
            cLog.AddAction("You must set the news filename before trying to load it. (Startup)")
        Else
            cNews.LoadAllNews(NEWS_PATH_AND_FILE, True)

        End If

        cWLs.LoadWatchlists()

        FormulaDB.Load(FORMULA_DB_FILE)
        UDIDB.Load(UDI_DB_FILE)

        ' The auto-move delay box is restored from the database settings, defaulting to 3 seconds.
        txtDelayNew.Text = cSettings.sGet("DelaySeconds", 3)
        SetALLToLastTickerUsed()

        ShowInitialWindows()
        PanelMainControls.Enabled = True
        ' At startup the redraw is skipped because the windows were just opened.
        If ProgramStartup = False Then
            RedrawALLWindows()
        End If

        Exit Sub

DoError:
        ' Any load error is logged and shown, and then the process ends.
        cLog.AddAction(Err, MethodBase.GetCurrentMethod)
        cShowError.ShowErrObj(Err, MethodBase.GetCurrentMethod, "index.htm")
        End
        Resume Next
    End Sub


    Private Sub StartRefreshTimer()
        SetRefreshTimer(RefreshTimerInterval)
    End Sub

    Private Sub UserExit()
        On Error GoTo DoError

        'so as to catch only legitimate user closes
        Dim nLoop As Integer

        ' ShutDown is set first. Open windows are then numbered from 1, so two windows store
        ' WindowID1, WindowTicker1, WindowID2, WindowTicker2 and NumberOfWindows 2, all before
        ' SaveDatabase writes them out.
        ShutDown = True
        For Each frm As frmWindow In colWindows
            nLoop += 1
            'save which windows were open
            cSettings.sSet("WindowID" & nLoop, frm.ID)
            cSettings.sSet("WindowTicker" & nLoop, frm.CurrentCode)
        Next

        cSettings.sSet("NumberOfWindows", nLoop)

        SaveDatabase()

        Me.Hide()
        ' The toolbar's delay box and the status bar's progress bar are let go here: under Mono, left
        ' to the finalizers at End, they lay out their disposed strips again and the exit fails.
        txtDelay.Dispose()
        tssProgress.Dispose()
        ' So are the message boxes that Mono leaves owned by this form.
        For Each Owned As Form In OwnedForms
            Owned.Dispose()
        Next

        ' EndProgram is reached only after the database has been saved and the form hidden.
        EndProgram()

        Exit Sub
DoError:
        cLog.AddAction(Err, MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
End Class
