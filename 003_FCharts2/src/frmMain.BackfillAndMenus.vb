' Main-form menu and toolbar handlers that import price data, backfill tickers, download company
' data, open tool forms, relay updater events and manage chart windows. Chart windows live in
' colWindows, a one-based collection whose first entry becomes CurrentWindow and the one that
' cannot be closed whenever another window closes. Window IDs move between colIDUsed and
' colIDAvail, so an ID freed by a closed window is reused before a new one is looked up in
' settings. Each new window's events are wired back into this form, which fans changes such as a
' new ticker, a redraw or a layout change out to every window in colWindows. The import handlers
' switch the form's controls and status strip off when an import starts and back on when it
' finishes.
Imports Downloader
Imports FCGlobals
Imports System.IO
Imports Export
Imports Importer
Imports Spacejock
Imports SJVars
Imports Cleanup
Imports Diagnose
Imports WatchIndex

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passed to the shared link builders in CheckForUpdate, so the version and details links are
    ''' generated for this program name.
    ''' </summary>
    Private Const ProgName As String = "FCharts2SE"

#Region "Menu Handlers"

    ''' <summary>
    ''' Errors jump to the handler, which logs them and resumes at the next statement, so a failure
    ''' in one step does not stop the steps after it.
    ''' </summary>
    Private Sub ImportFromClipboard()
        On Error GoTo errhandler
        Dim s As String = My.Computer.Clipboard.GetText
        Dim TmpFile As String
        Dim msr As Integer
        ' An empty clipboard, or one holding no text, leaves without a prompt.
        If s = "" Then Exit Sub
        ' Only a comma or tab is checked for, so any text with one separator passes, e.g. "a,b" is
        ' accepted while "a b" is rejected.
        If Not (s.Contains(",") Or s.Contains(vbTab)) Then
            MsgBox("There doesn't appear to be any valid price data on the clipboard")
            Exit Sub
        End If
        msr = MsgBox("Do you want to import all the data on the clipboard?", MsgBoxStyle.YesNo)
        If msr = MsgBoxResult.No Then Exit Sub

        ' The clipboard text is written to a fixed temp file and then imported like any other
        ' file; a later import overwrites it.
        TmpFile = Path.Combine(FCVar.TEMP_DATA_PATH, "Clipdata.txt")
        clsShared.cFile.WriteTextFile(TmpFile, s, False)
        ' Controls are disabled around the import; the Finished handler also re-enables them, so
        ' EnableControls can run twice, which only sets the same state again.
        DisableControls()
        CreateImporter()
        NewImp.SingleImport(TmpFile)
        ' The temp file is removed as soon as the import returns, so SingleImport must have
        ' finished reading it by then.
        clsShared.cFile.EraseFile(TmpFile)
        EnableControls()

        RedrawALLWindows()
        Exit Sub
errhandler:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub Displaykeys()
        clsShared.cHelp.ShowHelp("Keyboard")
    End Sub


    ''' <summary>
    ''' Runs a backfill on the UI thread through the shared backfill form, creating that form only
    ''' the first time. A blank or all-space ticker does nothing. All windows are redrawn
    ''' afterwards, not only the one showing the ticker.
    ''' </summary>
    Private Sub BackFill(ByVal Ticker As String)
        Try
            If Not Ticker.Trim = "" Then
                If fBackfill Is Nothing Then fBackfill = New frmBackfill()
                fBackfill.Show()
                tssStatus.Text = "Backfilling " & Ticker.Trim
                fBackfill.SingleBackFill(Ticker.Trim)
                tssStatus.Text = "Backfill of " & Ticker.Trim & " complete"
                RedrawALLWindows()
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the backfill on a BackgroundWorker so the UI stays responsive. Nothing but the status
    ''' text is set here; completion is reported through BackFill2Complete.
    ''' </summary>
    Private Sub BackFill2(ByVal Ticker As String)
        tssStatus.Text = "Backfilling " & Ticker.Trim
        Dim BGW As New System.ComponentModel.BackgroundWorker
        AddHandler BGW.DoWork, AddressOf BGW_BackFill2
        BGW.RunWorkerAsync(Ticker)
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. The downloader form is only used for its BackFill call and is
    ''' never shown. On success the redraw is marshalled to the UI thread with Invoke, because the
    ''' charts and status strip belong to that thread.
    ''' </summary>
    Private Sub BGW_BackFill2(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim Ticker As String = CType(e.Argument, String)
            If Not Trim(Ticker) = "" Then
                Dim bfB As New Downloader.frmDirectDownloader
                If bfB.BackFill(Ticker.Trim) Then
                    Me.Invoke(New Action(Of String)(AddressOf BackFill2Complete), Ticker.Trim)
                Else
                    MsgBox("Backfill failed: " & bfB.LastError)
                End If
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike BackFill, only windows whose CurrentCode equals the trimmed ticker exactly (case
    ''' included) are redrawn.
    ''' </summary>
    Private Sub BackFill2Complete(ByVal Ticker As String)
        tssStatus.Text = "Backfill of " & Ticker & " complete"
        For Each frm As frmWindow In colWindows
            If frm.CurrentCode = Ticker Then
                frm.RedrawCharts(True)
            End If
        Next
    End Sub

    Private Sub mnuOnlineForum_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOnlineForum.Click, OnlineForumToolStripMenuItem.Click
        clsShared.cWWW.WebSiteVisit("http://www.fcharts-software.example/forum/")
    End Sub

    ''' <summary>
    ''' Drops the reference once the company form reports it has closed, so the next handler that
    ''' checks it finds Nothing.
    ''' </summary>
    Private Sub fCompany_ClosedForm() Handles fCompany.ClosedForm
        fCompany = Nothing
    End Sub


    Private Sub fCompany_EditWatchList() Handles fCompany.EditWatchLists
        Dim w As New frmEditWatchlists
        ' The company form's watch list choices are refilled only when the editor is confirmed
        ' with OK.
        If w.ShowDialog = Windows.Forms.DialogResult.OK Then
            fCompany.FillWL()
        End If
    End Sub

    Private Sub fCompany_ShowListView() Handles fCompany.ShowListView
        ' Reuses the menu handler, so a list view opened from the company form gets the same event
        ' wiring.
        ListViewToolStripMenuItem_Click(Nothing, EventArgs.Empty)
    End Sub
#End Region

    Private Sub mnuDiagnose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DiagnosticToolStripMenuItem.Click, mnuDiagnose.Click
        Dim fD As frmDiagnose
        Try
            fD = New frmDiagnose
            fD.ShowDialog()
            fD = Nothing
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try


    End Sub
    ''' <summary>
    ''' AUTOSHOW may appear anywhere in the joined arguments and is matched without regard to case,
    ''' e.g. "myprog.exe /autoshow" starts the show. Splash is not used by the code below.
    ''' </summary>
    Private Sub ProcessCommandLine(ByRef Splash As Object)
        On Error GoTo errhandler
        Dim AutoShowAt As Integer
        If My.Application.CommandLineArgs.Count = 0 Then Exit Sub
        ' The arguments are copied into an array so String.Join can turn them into one searchable
        ' string.
        Dim ArgList(My.Application.CommandLineArgs.Count - 1) As String
        My.Application.CommandLineArgs.CopyTo(ArgList, 0)
        AutoShowAt = InStr(1, String.Join(" ", ArgList), "AUTOSHOW", CompareMethod.Text)
        If Not AutoShowAt = 0 Then
            clsShared.cLog.AddAction("Beginning AUTOSHOW", "", "")
            ' The watch list is rewound before the form is shown, then the Next button is clicked
            ' in code so AutoNext runs just as if the user had pressed it.
            CurrentWindow.WL.MoveFirst()
            ' Pending messages are processed before showing the form so that earlier UI work is
            ' handled first.
            cDelay.DoEvents()
            Me.Show()
            tsbAutoNext.PerformClick()
            CurrentWindow.DrawAllCharts()
        End If
        Exit Sub

errhandler:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Writes the startup log entries: the version, the exe's file date and compile date, and the
    ''' paths the program resolved. These show where the exe, the start-in folder and the data
    ''' actually are when a problem is reported.
    ''' </summary>
    Private Sub LogStartupVars()
        Dim AppFN As String
        Try
            ' Assumes the exe sits in the application folder under the assembly name with a .exe
            ' extension; FileDate is read from that path.
            AppFN = Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName & ".exe")
            clsShared.cLog.LogEvent("Beginning startup", True)
            ' The startup event is written out first so the following actions are grouped after
            ' it.
            clsShared.cLog.WriteActionsToLog()
            clsShared.cLog.AddAction("App version: " & clsShared.cSubs.AppVersion, "", "")
            clsShared.cLog.AddAction("Exe date: " & clsShared.cFile.FileDate(AppFN), "", "")
            clsShared.cLog.AddAction("Compiled: " & FCGlobals.modFCPDate.CompileDate, "", "")
            clsShared.cLog.AddAction("App path (exe location): " & My.Application.Info.DirectoryPath, "", "")
            clsShared.cLog.AddAction("Curdir: (start-in location):" & FileSystem.CurDir, "", "")
            clsShared.cLog.AddAction("Database file: " & FCVar.DB_SETTINGS_FILEWITHPATH, "", "")
            clsShared.cLog.AddAction("Datapath (where data and settings are stored): " & FCVar.DATAPATH, "", "")
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub TransferSettingsToMenus()
        On Error GoTo errhandler
        clsShared.cLog.AddAction("Init cap limits", "", "")
        Exit Sub

errhandler:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub SetupLanguages()
        On Error GoTo errhandler
        Exit Sub
errhandler:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

#Region "Other Menu Subs"

    ''' <summary>
    ''' Menu and toolbar items that share a Handles clause run the same code from either control.
    ''' </summary>
    Private Sub PortfolioToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PortfolioToolStripMenuItem.Click
        ShowBasicHoldings()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        UserExit()
    End Sub

    Private Sub ViewManualToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ViewManualToolStripMenuItem.Click, HelpToolStripButton.Click
        clsShared.cHelp.ShowHelp("Index.html")
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutFCSEToolStripMenuItem.Click
        Try
            Dim fA As New frmAbout(clsShared.cLog)
            fA.HideDonate()
            fA.ShowDialog()
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub UpdatePageToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdatePageToolStripMenuItem.Click
        clsShared.cWWW.VisitLorbetoCom("FCharts2SE_Version.html")
    End Sub

    Private Sub tsbAutoPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbAutoPrev.Click
        AutoPrevious()
    End Sub

    Private Sub tsbAutoNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbAutoNext.Click
        AutoNext()
    End Sub

    Private Sub ImportFromClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportFromClipboardToolStripMenuItem.Click
        ImportFromClipboard()
    End Sub

    Private Sub ScannerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScannerToolStripMenuItem.Click, ScannerToolStripButton.Click
        ClickedScanner()
    End Sub

    ''' <summary>
    ''' A new list view is created on every click. Its events are routed to this form's handlers, so
    ''' choosing a ticker in the list behaves like typing it in the main code box.
    ''' </summary>
    Private Sub ListViewToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewToolStripMenuItem.Click, ListViewToolStripButton.Click
        Try
            Dim fList As New frmListView
            AddHandler fList.ChangeTicker, AddressOf ChangeTicker
            AddHandler fList.EditCompany, AddressOf ShowEditCompany
            AddHandler fList.CreateExternal, AddressOf MDIChild_NewChart
            ' Settings changed in the list view redraw every chart window.
            AddHandler fList.ChangedSettings, AddressOf RedrawALLWindows
            fList.Show()
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub TradeTesterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TradeTesterToolStripMenuItem.Click, TradeTesterToolStripButton.Click
        ClickedTradeTester()
    End Sub

    Private Sub UtilsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UtilsToolStripMenuItem.Click
    End Sub

    ''' <summary>
    ''' Each time the Utils menu opens, the trade tester item is disabled, overriding any earlier
    ''' Enabled state.
    ''' </summary>
    Private Sub UtilsToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles UtilsToolStripMenuItem.DropDownOpening
        TradeTesterToolStripMenuItem.Enabled = False
    End Sub

#End Region

#Region "Data Acquisition Menu Handlers"

    Private Sub BackfillToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackfillToolStripMenuItem.Click
        ShowBackfill()
    End Sub

    ''' <summary>
    ''' Keeps one backfill form. If it already exists it is restored from minimized and brought
    ''' forward rather than duplicated.
    ''' </summary>
    Private Sub ShowBackfill()
        Try
            If fBackfill Is Nothing Then
                fBackfill = New Downloader.frmBackfill
                fBackfill.Show()
            Else
                fBackfill.WindowState = FormWindowState.Normal
                fBackfill.Show()
                fBackfill.BringToFront()
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try


    End Sub

    Private Sub DirectDownloaderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DirectDownloaderToolStripMenuItem.Click

    End Sub
    Private Sub mnuDownloader_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDownloader.Click
        ShowDownloader()
    End Sub

    ''' <summary>
    ''' Shown modally, so the main form waits until the hints are dismissed.
    ''' </summary>
    Private Sub ShowHintForm()
        Try
            Dim fH As frmHints
            fH = New frmHints
            fH.ShowDialog()
            fH = Nothing
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub ShowHintToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowHintToolStripMenuItem.Click
        ShowHintForm()
    End Sub

#End Region

    Private Sub FChartsHomePageToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FChartsHomePageToolStripMenuItem.Click
        clsShared.cWWW.WebSiteVisit("http://www.fcharts-software.example/FCharts2SE.html")
    End Sub

    Private Sub EmailTheProgrammerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EmailTheProgrammerToolStripMenuItem.Click
        clsShared.cWWW.WebSiteVisit("mailto:programmer@fcharts-software.example?subject=FCharts2%20SE")
    End Sub

    Private Sub ChangeRegistrationDetailsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ShowRegoForm()
    End Sub

    Private Sub IntradayToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles IntradayToolStripMenuItem.Click, IntradayToolStripButton.Click
        ClickedIntraday()
    End Sub

    Private Sub LinksToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinksToolStripMenuItem.Click
        ' Opening the Links menu hides the forum item; it stays hidden for the rest of the session
        ' because nothing here shows it again.
        mnuOnlineForum.Visible = False
    End Sub

    Private Sub ExportToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        ClickedExport()
    End Sub

    Private Sub fExporter_Closeform() Handles fExporter.CloseForm
        If fExporter Is Nothing Then Exit Sub

    End Sub


    Private Sub ShowRegoForm()
        Dim fP As New frmAboutPro
        fP.ShowDialog()
        fP = Nothing
    End Sub

    ''' <summary>
    ''' Company data is kept in the company database; its download goes through the temp folder,
    ''' made here when missing.
    ''' </summary>
    Private Sub CreateFundamentalsDB()
        clsShared.cFile.MkMissingDir(FCVar.TEMP_DATA_PATH)
    End Sub

    ''' <summary>
    ''' Reads the checked sources from the URL dialog, then downloads and imports each selected
    ''' source in turn through one importer, and finally redraws the charts.
    ''' </summary>
    Private Sub DownloadAndImportCompanyDataToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DownloadAndImportCompanyDataToolStripMenuItem.Click
        Dim Downloaded As Boolean

        Dim Allow() As Boolean, n As Integer, AllownHi As Integer
        CreateFundamentalsDB()
        Dim Confirmed As Boolean
        Dim SettingName As String
        Dim TmpFN As String

        Dim Buf As String
        Dim fi As Downloader.frmUrls
        Dim FundImp As clsImportFundamentals
        Dim DivideDividends As Boolean

        ' The setting is read as a string with "False" as default and converted implicitly to
        ' Boolean, so a stored value that is not True or False raises an error here, outside the
        ' Try.
        DivideDividends = clsShared.cSettings.sGet("DivideDividends", "False")
        Try
            fi = New frmUrls
            fi.ShowDialog()
            ' The checkboxes are read even when the dialog was cancelled; the exit happens only
            ' after the form reference is released.
            If fi.ClickedOK Then Confirmed = True
            AllownHi = fi.txtFundURL.Length
            ' Allow is one-based, with slot n matching checkbox n-1, e.g. three URL boxes give
            ' Allow(0..3) with slots 1 to 3 used and slot 0 always False.
            ReDim Allow(AllownHi)
            For n = 1 To AllownHi
                If fi.chkDoThisOne(n - 1).Checked Then Allow(n) = True
            Next

            fi = Nothing
            If Not Confirmed Then Exit Sub

            FundImp = New clsImportFundamentals
            ' The importer's events are handled by the same handlers as the clipboard importer, so
            ' status text and control disabling look the same for both paths.
            AddHandler FundImp.Progress, AddressOf ImportProgress
            AddHandler FundImp.Started, AddressOf StartedImport
            AddHandler FundImp.Finished, AddressOf FinishedImport
            clsShared.cSubs.BusyMouse()


            cInternet = New clsInternet(clsShared.cLog)
            For n = 1 To AllownHi
                ' Source n reads "ManualFundURL" and its number, as frmUrls saves it, e.g. with three
                ' sources: ManualFundURL1, ManualFundURL2, ManualFundURL3.
                If n = 1 Then
                    ' For source 1 both branches give the same name.
                    SettingName = "ManualFundURL1"
                Else
                    SettingName = "ManualFundURL" & n
                End If
                Buf = clsShared.cSettings.sGet(SettingName, "")
                ' A source is skipped when no URL is stored under its setting or when its checkbox
                ' was left clear.
                If Not Buf = "" Then
                    If Allow(n) Then
                        ' Every source downloads to the same temp file, so each import must finish
                        ' before the next download overwrites it.
                        TmpFN = Path.Combine(FCVar.TEMP_DATA_PATH, "TempFundamentals.csv")

                        ImportProgress("Downloading " & clsShared.cFile.FileOnly(Buf), 0, 0)
                        Try
                            Downloaded = cInternet.DownloadFile(clsShared.cSettings, Buf, TmpFN, False)
                        Catch ex As Exception
                            ' An exception during download counts as a failed download; 0 converts
                            ' to False, so the import step is skipped for that source.
                            Downloaded = 0
                        End Try
                        If Downloaded Then
                            ImportProgress("Importing from " & clsShared.cFile.FileOnly(Buf), 0, 0)
                            ' DivideDividends is read once before the loop and passed unchanged to
                            ' every source's import.
                            FundImp.NewImportFD(TmpFN, DivideDividends)
                        End If
                    End If
                End If
            Next
            cInternet = Nothing


            ClearExcluded()
            KeepRequiredOnly()


            clsShared.cSubs.NormalMouse()
            ' The handlers are removed so the discarded importer no longer calls into this form.
            RemoveHandler FundImp.Progress, AddressOf ImportProgress
            RemoveHandler FundImp.Started, AddressOf StartedImport
            RemoveHandler FundImp.Finished, AddressOf FinishedImport
            FundImp = Nothing
            RedrawALLWindows()
        Catch ex As Exception
            ' Any error escaping the steps above is reported as a minor error; the cleanup lines
            ' after the failing step are then skipped.
            clsShared.cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod, False)
        End Try

    End Sub

    ''' <summary>
    ''' Handles both the clipboard importer's Finished event and the company-data importer's event,
    ''' wired with AddHandler. It hides the progress bar, redraws and re-enables controls whether or
    ''' not the import was cancelled.
    ''' </summary>
    Private Sub FinishedImport(ByVal Cancelled As Boolean) Handles NewImp.Finished
        If Cancelled Then
            tssStatus.Text = "Import Cancelled"
        Else
            tssStatus.Text = "Import Finished"
        End If

        tssProgress.Visible = False
        RedrawALLWindows()
        EnableControls()
    End Sub
    ''' <summary>
    ''' Counterpart of FinishedImport: controls stay disabled until Finished is raised.
    ''' </summary>
    Private Sub StartedImport() Handles NewImp.Started
        DisableControls()
        tssStatus.Text = "Starting Import"
        tssProgress.Visible = True
    End Sub

    Private Sub TradePositionSizerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TradePositionSizerToolStripMenuItem.Click
        ' Needs an active chart window with a non-blank ticker; otherwise nothing opens.
        If CurrentWindow Is Nothing Then Exit Sub
        If Not CurrentWindow.CurrentCode.Trim = "" Then
            Dim fPS As TradeTester.frmPositionSizer
            fPS = New TradeTester.frmPositionSizer
            fPS.SetTicker(CurrentWindow.CurrentCode)
            fPS.ShowDialog()
        End If
    End Sub

    Private Sub BackupThisDatabaseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackupThisDatabaseToolStripMenuItem.Click
    End Sub

    Protected Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNewDatabase.Click
        ' An empty result means the user cancelled the file dialog.
        Dim f As String = clsShared.cFileSel.GetOutputFilename("Enter your .Fcharts2 file", My.Computer.FileSystem.SpecialDirectories.MyDocuments, "New Database.fcharts2", "*.fcharts2")
        If f = "" Then Exit Sub
        ' A folder already holding an EOD subfolder is treated as existing chart data and refused;
        ' otherwise all windows are closed before the new database loads.
        If clsShared.cFile.FolderExists(Path.Combine(clsShared.cFile.PathOnly(f), "EOD")) Then
            MsgBox("You must create the Fcharts2 file in an empty folder. (No existing FCharts data)")
            f = ""
        Else
            CloseAllWindows()
            LoadDatabase(f, False)
        End If

    End Sub

#Region "MDI Code"

    ''' <summary>
    ''' Picks a window ID before creating the form: the first ID freed by a closed window if any,
    ''' else the stored WindowID setting for the next slot, e.g. with one window open the key is
    ''' WindowID2. Addition binds tighter than &amp;, so the number is computed first. NewWindowID
    ''' supplies the default when nothing is stored.
    ''' </summary>
    Private Function NewChartForm(ByVal Ticker As String) As frmWindow
        Dim ID As String
        If colIDAvail.Count > 0 Then
            ID = colIDAvail(1)
            colIDAvail.Remove(ID)
        Else
            ID = clsShared.cSettings.sGet("WindowID" & WindowCount() + 1, NewWindowID())
        End If
        Try
            ' Removing before adding avoids a duplicate-key error in the collection; any other
            ' failure is ignored.
            If colIDUsed.Contains(ID) Then colIDUsed.Remove(ID)
            colIDUsed.Add(ID, ID)
        Catch ex As Exception
        End Try
        Return NewChartForm(ID, Ticker)
    End Function

    ''' <summary>
    ''' Limits the program to two chart windows and returns Nothing beyond that, so callers must
    ''' check for Nothing. The ID has already been moved to colIDUsed by the other overload before
    ''' this check.
    ''' </summary>
    Private Function NewChartForm(ByVal ID As String, ByVal Ticker As String) As frmWindow
        If WindowCount() >= 2 Then
            MsgBox("FCharts SE only allows 2 chart windows. FCharts Pro allows unlimited windows.")
            Return Nothing
        End If
        Try
            Dim f As New frmWindow(ID, Ticker)
            ' Kept hidden until the caller draws and shows it.
            f.Visible = False
            colWindows.Add(f)
            ' Saves the ID under ChartID plus the count WindowCount returns after the add.
            clsShared.cSettings.sSet("ChartID" & WindowCount(), ID)
            AddHandler f.ChartActivated, AddressOf ChartActivated
            AddHandler f.BackFill, AddressOf BackFill
            AddHandler f.BackFill2, AddressOf BackFill2
            AddHandler f.QuickQuote, AddressOf QuickQuote
            AddHandler f.mnuMyNotes.Click, AddressOf mnuMyNotes_Click
            AddHandler f.ShowIndicatorSettings, AddressOf ShowIndicatorSettings
            AddHandler f.ShowCompany, AddressOf ShowEditCompany
            AddHandler f.ChangeTicker, AddressOf ChangeTicker
            AddHandler f.ClosedForm, AddressOf MDIChild_ClosedForm
            AddHandler f.AddedLayout, AddressOf AddedLayout
            AddHandler f.DeletedLayout, AddressOf DeletedLayout
            ' Each window forwards its own events to this form, e.g. a key press inside a chart
            ' reaches the main KeyDown handler and a ticker change reaches the main code box.
            AddHandler f.KeyDownEvent, AddressOf frmMain_KeyDown
            AddHandler f.ChangeAllWindows, AddressOf ChangeALLWindows
            AddHandler f.NewChart, AddressOf MDIChild_NewChart
            AddHandler f.StopRefreshTimer, AddressOf MDIChild_StopRefreshTimer
            AddHandler f.StartRefreshTimer, AddressOf MDIChild_StartRefreshTimer

            ' The first window is always an MDI child. Later ones are children only when UseMDI is
            ' set; otherwise they are top-level forms with their own taskbar buttons.
            If colWindows.Count = 1 Or UseMDI Then
                f.MdiParent = Me
                f.ShowInTaskbar = False
            Else
                f.MdiParent = Nothing
                f.WindowState = FormWindowState.Normal
                f.ShowInTaskbar = True
                f.BringToFront()
            End If
            If colWindows.Count = 1 Then
                ' The first window is marked as not closable, so at least one chart stays open.
                f.CannotClose = True
                LayoutMdi(MdiLayout.TileHorizontal)
            End If
            Return f
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try


    End Function

    Private Sub MDIChild_ClosedForm(ByVal ID As String)
        Dim Found As Boolean
        Dim n As Integer
        ' Returns the closed window's ID to the free pool so NewChartForm reuses it before reading
        ' a new one from settings.
        If colIDUsed.Contains(ID) Then colIDUsed.Remove(ID)
        If Not colIDAvail.Contains(ID) Then colIDAvail.Add(ID, ID)
        n = 0
        ' n counts from 1 to match colWindows' one-based index. When no window matches, Found
        ' stays False and nothing is removed.
        For Each frm As frmWindow In colWindows
            n = n + 1
            If frm.ID = ID Then
                Found = True
                Exit For
            End If
        Next
        If Found Then
            Dim f As frmWindow = colWindows(n)
            colWindows.Remove(n)
            f = Nothing
        End If
        If colWindows.Count > 0 Then
            ' The first remaining window becomes current, is put back under this form as an MDI
            ' child and made unclosable, even if it was a top-level window before.
            CurrentWindow = colWindows(1)
            CurrentWindow.MdiParent = Me
            CurrentWindow.CannotClose = True
            If colWindows.Count = 1 Then
                ' A single remaining window is maximized to fill the MDI area.
                CurrentWindow.WindowState = FormWindowState.Maximized
            End If
        Else
            CurrentWindow = Nothing
        End If
    End Sub

    Private Sub ShowNewWindow(ByVal Ticker As String)
        Dim f As frmWindow
        ' NewChartForm returns Nothing at the window limit or on a creation error; the window is
        ' drawn before it is shown.
        f = NewChartForm(Ticker)
        If f Is Nothing Then Exit Sub
        f.DrawAllCharts(Ticker)
        f.Show()
    End Sub

#End Region


    Private Sub CheckForUpdate(ByVal SuppressForm As Boolean, ByVal Beta As Boolean)
        Dim UpdateLink As String
        Dim VersionInfoLink As String
        Dim UpdateFN As String
        UpdateLink = clsShared.cWWW.GenVersionLink(ProgName, Beta)
        VersionInfoLink = clsShared.cWWW.GenDetailsLink(ProgName, Beta)
        ' Beta selects the beta installer name; the link builders get the same flag.
        If Beta = True Then UpdateFN = "FCharts2SEBetaUpd.exe" Else UpdateFN = "FCharts2SEUpd.exe"

        ' Passes the running version and product name; the updater reports back through the events
        ' handled below.
        Updater.CheckForUpdate(SuppressForm, UpdateLink, VersionInfoLink, UpdateFN, FCVar.DATAPATH, My.Application.Info.Version.ToString, My.Application.Info.ProductName)
    End Sub

    Private Sub Updater_NewVersionAvailable(ByVal VersionString As String) Handles Updater.NewVersionAvailable
        tssStatus.Text = VersionString + " is available. Click here for details."
    End Sub

    Sub Updater_Finished() Handles Updater.Finished
        clsShared.cLog.LogEvent("Updater has finished.", False)
    End Sub

    Sub Updater_Status(ByVal Message As String) Handles Updater.Status
        tssStatus.Text = Message
    End Sub

    Sub Updater_InstallFile(ByVal SaveToFolder As String, ByVal UpdateFilename As String) Handles Updater.InstallFile
        ' Only records the installer path in RunOnExit; nothing here launches it.
        RunOnExit = Path.Combine(SaveToFolder, UpdateFilename)
    End Sub

    ''' <summary>
    ''' Keeps CurrentWindow and the main code box in step with the chart that last gained focus.
    ''' </summary>
    Private Sub ChartActivated(ByVal Chart As frmWindow)
        CurrentWindow = Chart
        cmbCode.Text = Chart.cmbCode.Text
    End Sub

    Private Sub SetALLToLastTickerUsed()
        For Each frm As frmWindow In colWindows
            frm.SetToLastTickerUsed()
        Next
    End Sub

    Private Sub RedrawALLWindows()
        For Each frm As frmWindow In colWindows
            frm.RefreshAndDraw()
        Next
    End Sub

    ''' <summary>
    ''' Sends the new ticker to every window, not only the active one.
    ''' </summary>
    Private Sub ChangeALLWindows(ByVal NewTicker As String)
        For Each frm As frmWindow In colWindows
            frm.DrawAllCharts(NewTicker)
        Next
    End Sub

    Private Sub ChangeTicker(ByVal NewTicker As String)
        cmbCode.Text = NewTicker
    End Sub

    Private Sub QuickQuote(ByVal Ticker As String)
        Dim YLink As String
        Dim l As String

        ' The quote link is a setting template in which "@@@" stands for the ticker, e.g. " ABC "
        ' is trimmed and inserted as "ABC". The default template is used when no setting is
        ' stored.
        YLink = clsShared.cSettings.sGet("YHSingleURL", "http://finance.yahoo.com/q?s=@@@.ax&d=v1")

        l = Replace(YLink, "@@@", Ticker.Trim)
        clsShared.cWWW.WebSiteVisit(l)
    End Sub

    Private Sub CheckForBetaUpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckForBetaUpdateToolStripMenuItem.Click
        CheckForUpdate(False, True)
    End Sub

    ''' <summary>
    ''' Compares tickers case-insensitively and returns the first match, or Nothing when no window
    ''' shows the ticker.
    ''' </summary>
    Private Function FindWindowMatching(ByVal Ticker As String) As frmWindow
        For Each frm As frmWindow In colWindows
            If frm.CurrentCode.ToLower = Ticker.ToLower Then
                FindWindowMatching = frm
                Exit Function
            End If
        Next
    End Function

    Private Function FirstChartWindow() As frmWindow
        ' Returns Nothing when there are no windows; otherwise the window at index 1 of the
        ' one-based collection.
        If colWindows.Count > 0 Then FirstChartWindow = colWindows(1)
    End Function

    ''' <summary>
    ''' A layout added in one window is offered to all windows; AddLayoutIfMissing is called on
    ''' each, including the window that raised the event.
    ''' </summary>
    Private Sub AddedLayout(ByVal NewLayoutName As String)
        For Each frm As frmWindow In colWindows
            frm.AddLayoutIfMissing(NewLayoutName)
        Next
    End Sub

    ''' <summary>
    ''' Every window is told of the deletion so each can react to the removed layout.
    ''' </summary>
    Private Sub DeletedLayout(ByVal DeletedLayoutName As String)
        For Each frm As frmWindow In colWindows
            frm.LayoutWasDeleted(DeletedLayoutName)
        Next
    End Sub

    Private Sub frmMain_GiveFeedback(ByVal sender As System.Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles Me.GiveFeedback

    End Sub

    Protected Sub CascadeWindows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileVertical)

    End Sub

    Private Sub ArrangeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrangeToolStripMenuItem.Click
        LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

End Class
