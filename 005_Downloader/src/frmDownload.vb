' Downloads price and fundamentals data for the non-deleted, non-ignored companies in batches
' built from a URL template, then hands the results to the importer classes. cmdDownload_Click
' checks the inputs and starts BackgroundWorker1, whose DoWork runs DoDownload off the UI thread.
' DoDownload writes raw batches to dated temp files, converts the price file's date column into a
' separate import file, then runs the fundamentals and price importers. The DownloadRunning and
' StopDownload flags are shared between the button and the loop, so a second click cancels.
' Progress from the worker and the importers reaches the controls through ProgressHandler, which
' uses Invoke; RunWorkerCompleted then resets the button, runs AfterImport and raises
' ForceRefresh.
Option Strict Off
Option Explicit On

Imports WatchIndex
Imports System.IO

Imports Spacejock
Imports SJVars.clsShared
Imports CompanyDB2
Imports FCGlobals

Public Class frmDownload

    ''' <summary>
    ''' Created in frmDownload_Load; DoDownload fetches through it, and the stop path calls Cancel
    ''' on it to abort the request in flight.
    ''' </summary>
    Private WithEvents cInternet As clsInternet
    Private WithEvents RIND As clsCustomIndexRebuild

    Event ShowListView()
    ''' <summary>
    ''' Carries whether an import changed data; raised after price imports, fundamentals imports and
    ''' worker completion.
    ''' </summary>
    Event ForceRefresh(ByVal MadeChanges As Boolean)
    Event CloseForm()
    Event ShowDownloader()
    Dim SuppressTickerTextChange As Boolean
    Dim mvarMadeChanges As Boolean
    Dim SuppressChange As Boolean
    Public SuppressWarnings As Boolean
    ''' <summary>
    ''' Set only by the stop click; DoDownload checks it before each company, and when it is set the
    ''' partial CSV is erased and no import runs.
    ''' </summary>
    Dim StopDownload As Boolean
    ''' <summary>
    ''' True from a start click until a stop click or RunWorkerCompleted; it turns the button into a
    ''' toggle and makes ExitForm refuse to hide the form.
    ''' </summary>
    Dim DownloadRunning As Boolean

    Sub cmdDownload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDownload.Click
        On Error Resume Next

        ' A click during a run acts as Stop: both flags end the loop, and Cancel cuts short the
        ' current request.
        If DownloadRunning = True Then
            StopDownload = True
            cLog.AddAction("Download stopped", "", "")
            DownloadRunning = False
            cmdDownload.Text = "Start Download"
            cInternet.Cancel()
            ProgressHandler("Download stopped", 0, 0)
            'eventually turn off progress bar
            Me.tssProgressBar1.Visible = False
            Exit Sub
        End If

        ' An empty suffix is allowed; a non-empty one must start with ".", so ".AX" passes and
        ' "AX" is rejected.
        If Trim(Me.txtSuffix.Text) = "" Then
        ElseIf Microsoft.VisualBasic.Left(Trim(Me.txtSuffix.Text), 1) <> "." Then
            MsgBox("The suffix field must be a full stop followed by the exchange code. E.g. '.Ax' for ASx")
            Exit Sub
        End If

        If chkYahooFund.Checked = False And chkYahooPrices.Checked = False Then
            MsgBox("You must tick 'Fetch Prices' and/or 'Fetch Fundamentals' before I can retrieve anything")
            Exit Sub
        End If

        ' RunWorkerAsync cannot start while a stopped run is still unwinding, so this waits for
        ' IsBusy to clear.
        If Me.BackgroundWorker1.IsBusy Then
            MsgBox("The previous download is still stopping. Please try again in a moment.")
            Exit Sub
        End If

        StopDownload = False
        DownloadRunning = True
        cLog.AddAction("Download started", "", "")
        cmdDownload.Text = "Stop"
        Me.cmdDownload.Enabled = True
        Me.tssProgressBar1.Visible = True

        '- start background thread
        Me.BackgroundWorker1.RunWorkerAsync()

    End Sub

    Sub DoDownload()
        Dim TotalRecord As Integer
        Dim FetchTicker As Boolean
        Dim Percent As Integer
        Dim AttemptedRecord As Integer
        Dim TickerList As String
        Dim Ticker As String
        Dim FilePrices As String
        Dim fileFund As String
        Dim DownloadData As String
        Dim IgnoreTickers As String
        Dim URL As String
        Dim URLFund As String
        Dim BatchCount As Integer
        Dim DownloadFund As Boolean
        Dim DownloadPrices As Boolean
        Dim C As clsCompany
        Dim CompanyCount As Integer
        Dim DivideDividends As Boolean
        Dim DownloadCSV As String
        Dim StoreData As String
        Dim SplitData() As String
        Dim FileImport As String
        Dim FS As StreamWriter
        Dim LinesData() As String
        Dim DateData() As String

        ' Read once here and passed to the fundamentals importer.
        DivideDividends = cSettings.sGet("DivideDividends", False)

        If chkYahooFund.Checked Then
            DownloadFund = True
        End If
        If chkYahooPrices.Checked Then
            DownloadPrices = True
        End If

        ProgressHandler("", 0, 1)
        cSubs.BackgroundMouse()

        TickerList = ""
        StoreData = ""
        Ticker = ""
        ' Padding both ends lets each ticker match as a whole word: " ABC XYZ " contains " ABC "
        ' but not " AB ".
        IgnoreTickers = " " & UCase(Me.txtIgnoreTickers.Text) & " "

        Try

            ' All three names use today's date, so a second run on the same day reuses the same
            ' files.
            DownloadCSV = Path.Combine(FCVar.TEMP_DATA_PATH, Format(Now, "yyyy-MM-dd") & ".csv")
            FilePrices = Path.Combine(FCVar.TEMP_DATA_PATH, Format(Now, "yyyy-MM-dd") & ".txt")
            fileFund = Path.Combine(FCVar.TEMP_DATA_PATH, Format(Now, "yyyy-MM-dd") & "_fund.csv")

            ' In the IDE a debug copy of the raw prices goes to the .txt file; erasing it first
            ' keeps only this run.
            If cSubs.InIDE = True Then
                cFile.EraseFile(FilePrices)
            End If

            ' The loops walk CompanyCopy instead of cCo directly.
            Dim CompanyCopy As New clsCompanies
            CompanyCopy.CopyFrom(CompanyDB2.clsShared.cCo, True)

            CompanyCount = CompanyCopy.Count

            ' TotalRecord is still 0 here, so this reads "Downloaded 0/N".
            Me.BackgroundWorker1.ReportProgress(0, "Downloaded " & TotalRecord & "/" & CompanyCount & " tickers")
            cLog.AddAction("Beginning data download", "", "")

            TotalRecord = 0

            ' This first pass finds the position, among non-deleted companies, of the last one not
            ' ignored, so the second loop knows where to flush the final partial batch. With five
            ' companies and the fifth ignored, LastFetchRecord is 4. If every ticker is ignored it
            ' stays 0 and no request is made.
            Dim CountedRecord As Integer = 0
            Dim LastFetchRecord As Integer = 0
            For Each C In CompanyCopy
                If C.Deleted = False Then
                    CountedRecord = CountedRecord + 1
                    If InStr(1, IgnoreTickers, " " & UCase(Trim(C.Ticker)) & " ", CompareMethod.Binary) = 0 Then LastFetchRecord = CountedRecord
                End If
            Next C

            For Each C In CompanyCopy
                If C.Deleted = False Then

                    TotalRecord = TotalRecord + 1
                    If StopDownload = True Then
                        Exit For
                    End If

                    ' CompanyCount includes deleted companies while TotalRecord does not, so
                    ' Percent may end below 100; 3 of 200 gives 1.5, which CInt rounds to 2.
                    Percent = CInt(TotalRecord / CompanyCount * 100)
                    FetchTicker = True
                    Ticker = UCase(Trim(C.Ticker))

                    ' A match in the padded ignore list clears FetchTicker.
                    If InStr(1, IgnoreTickers, " " & Ticker & " ", CompareMethod.Binary) > 0 Then FetchTicker = False

                    If FetchTicker = True Then
                        ' Tickers containing "^" are sent unchanged; with suffix ".AX", "ABC"
                        ' becomes "ABC.AX".
                        If InStr(Ticker, "^") = 0 Then
                            Ticker = Ticker & Me.txtSuffix.Text
                        End If

                        'Change any special characters to %xx equivalent
                        AttemptedRecord = AttemptedRecord + 1
                        ' TickerList is never cleared after a batch; it restarts here because
                        ' AttemptedRecord was reset to 0.
                        If AttemptedRecord = 1 Then
                            TickerList = cHtml.HtmlEncode(Ticker)
                        Else
                            TickerList = TickerList & "+" & cHtml.HtmlEncode(Ticker)
                        End If

                        ' A batch is sent at 50 tickers, when the encoded list passes 500
                        ' characters, or at the last company to be fetched.
                        If AttemptedRecord >= 50 Or TotalRecord = LastFetchRecord Or Len(TickerList) > 500 Then

                            ' The template's "@@@" placeholder receives the "+"-joined ticker
                            ' list.
                            URL = Me.txtDownloadURL.Text
                            URL = Replace(URL, "@@@", TickerList)

                            URLFund = Me.txtDownloadURL.Text
                            ' Keeps the template up to and including the placeholder, counting
                            ' from the first "@": ".../quotes.csv?s=@@@&f=..." becomes
                            ' ".../quotes.csv?s=@@@". The fundamentals field list is then appended
                            ' in its place.
                            URLFund = Microsoft.VisualBasic.Left(URLFund, InStr(URLFund, "@") + 2)
                            URLFund = Replace(URLFund, "@@@", TickerList)
                            URLFund = URLFund & "&f=srdeq&e=.csv"

                            AttemptedRecord = 0
                            BatchCount = BatchCount + 1
                            ' Only on the first batch: the old CSV is cleared and the fundamentals
                            ' file gets its header row.
                            If BatchCount = 1 Then
                                cFile.EraseFile(DownloadCSV)
                                If DownloadFund = True Then
                                    cFile.SaveTextFile(fileFund, "Ticker,PE,Dividend,EPS,ExDivDate" & vbNewLine, False)
                                End If
                            End If

                            If DownloadPrices = True Then
                                DownloadData = cInternet.DownloadToString(cSettings, URL)
                                ' Removes the exchange suffix from every position, ignoring case,
                                ' so stored tickers match the bare company codes; quotes are then
                                ' stripped.
                                DownloadData = Replace(DownloadData, Me.txtSuffix.Text, "", 1, -1, CompareMethod.Text)
                                DownloadData = Replace(DownloadData, """", "")
                                cText.EatCrapFromEnd(DownloadData)
                                cFile.AppendToTextFile(DownloadCSV, DownloadData, False)
                                If cSubs.InIDE = True Then
                                    cFile.AppendToTextFile(FilePrices, DownloadData, False)
                                End If
                                Me.BackgroundWorker1.ReportProgress(Percent, "Prices: " & TotalRecord & "/" & CompanyCount & " tickers")
                            End If

                            If DownloadFund = True Then
                                DownloadData = cInternet.DownloadToString(cSettings, URLFund)
                                DownloadData = Replace(DownloadData, Me.txtSuffix.Text, "", 1, -1, CompareMethod.Text)
                                DownloadData = Replace(DownloadData, """", "")
                                cText.EatCrapFromEnd(DownloadData)
                                ' Lone LFs become CRLF, and the CRLFs already present, which turn
                                ' into CR CR LF, collapse back to CRLF.
                                DownloadData = Replace(DownloadData, vbLf, vbNewLine)
                                DownloadData = Replace(DownloadData, vbCr & vbCr, vbCr)
                                cFile.AppendToTextFile(fileFund, DownloadData, False)
                                Me.BackgroundWorker1.ReportProgress(Percent, "Fundamentals: " & TotalRecord & "/" & CompanyCount & " tickers")
                            End If

                        End If
                    End If
                End If
                ' A stop click clears this flag; it is checked after every company, including
                ' skipped and deleted ones.
                If DownloadRunning = False Then
                    Exit For
                End If
            Next C

            cSubs.NormalMouse()

            ' A stopped run erases the partial price CSV and skips both imports;
            ' RunWorkerCompleted still follows when this returns.
            If StopDownload = True Then
                cFile.EraseFile(DownloadCSV)
                BackgroundWorker1.ReportProgress(0, "Download Stopped")
                cDelay.DoEvents()
                Exit Sub
            End If

            BackgroundWorker1.ReportProgress(0, "Download finished, starting import")

            cFile.ReadTextFile(DownloadCSV, StoreData)

            FileImport = Path.Combine(FCVar.TEMP_DATA_PATH, "Imp_" & Format(Now, "yyyy-MM-dd") & ".csv")
            cFile.EraseFile(FileImport)
            FS = cFile.OpenOutputStream(FileImport)

            If FS Is Nothing Then
                cLog.AddAction("Couldn't erase output file in Download.", "", "")
            Else
                'fix Yahoo changes
                SplitData = Split(StoreData, vbLf)

                ' TotalRecord is reused here as the line index.
                For TotalRecord = 0 To UBound(SplitData)
                    SplitData(TotalRecord) = Replace(SplitData(TotalRecord), "N/A", "0", 1, -1, CompareMethod.Text)
                    LinesData = Split(SplitData(TotalRecord), ",")

                    ' Lines with fewer than two fields are dropped.
                    If UBound(LinesData) > 0 Then
                        ' The second field is a month/day/year date rewritten as year, month, day
                        ' with zero padding: parts "3", "7" and year Y give Y & "03" & "07". Lines
                        ' without two slashes are dropped.
                        DateData = Split(LinesData(1), "/")
                        If UBound(DateData) > 1 Then 'skip market
                            LinesData(1) = DateData(2) & Format(Val(DateData(0)), "00") & Format(Val(DateData(1)), "00")
                            FS.WriteLine(Replace(Join(LinesData, ","), vbCr, ""))
                        End If
                    End If
                Next
                FS.Close()
                ' Outside the IDE the raw CSV is removed once converted.
                If cSubs.InIDE = False Then
                    cFile.EraseFile(DownloadCSV)
                End If
            End If

            ' Fundamentals are imported before prices, synchronously on this worker thread. The
            ' importer's events reach ProgressHandler, which marshals them to the UI, and
            ' FinishedImport. The handlers are removed once the call returns.
            If DownloadFund = True Then
                Dim importfund As New Importer.clsImportFundamentals

                AddHandler importfund.Progress, AddressOf ProgressHandler
                AddHandler importfund.Started, AddressOf StartedImport
                AddHandler importfund.Finished, AddressOf FinishedImport

                importfund.NewImportFD(fileFund, DivideDividends)

                RemoveHandler importfund.Progress, AddressOf ProgressHandler
                RemoveHandler importfund.Started, AddressOf StartedImport
                RemoveHandler importfund.Finished, AddressOf FinishedImport
                importfund = Nothing

            End If
            If DownloadPrices = True Then

                ' Prices are imported from the converted Imp_ file, not the raw CSV.
                Dim Imp As New Importer.clsImportPrices

                AddHandler Imp.Progress, AddressOf ProgressHandler
                AddHandler Imp.Finished, AddressOf ImpPrices_Finished

                Imp.SingleImport(FileImport)

                RemoveHandler Imp.Progress, AddressOf ProgressHandler
                RemoveHandler Imp.Finished, AddressOf ImpPrices_Finished
            End If
            CompanyCopy = Nothing
        Catch ex As Exception
            ' Any exception ends the run; it is logged, the worker still completes, and
            ' RunWorkerCompleted runs as usual.
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub cmdEditURL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditURL.Click
        ' No makes the URL box read-only and Yes makes it editable.
        If MsgBox("Changing the URL can lead to data problems. Are you sure you want to do this?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Me.txtDownloadURL.Enabled = False
        Else
            Me.txtDownloadURL.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' cInternet must exist before any download; on error the failure is logged and execution
    ''' resumes at the next statement.
    ''' </summary>
    Private Sub frmDownload_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0

        cInternet = New clsInternet(cLog)

        SetupForm()
        Exit Sub
L0:
        cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' A user close is always cancelled and routed through ExitForm, which hides the form only when
    ''' no download is running; other close reasons pass through.
    ''' </summary>
    Private Sub frmBackfill_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If eventArgs.CloseReason = CloseReason.UserClosing Then
            eventArgs.Cancel = True
            If DownloadRunning = False Then
                ExitForm()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Raised by the prices importer during SingleImport. After a successful import AfterImport and
    ''' ForceRefresh run here and again in RunWorkerCompleted.
    ''' </summary>
    Private Sub ImpPrices_Finished(ByVal Cancelled As Boolean)
        On Error GoTo L0
        If Cancelled Then
            ProgressHandler("Import Stopped", 0, 1)
            Exit Sub
        End If
        cSubs.BusyMouse()
        Call AfterImport()

        cSubs.NormalMouse()
        ProgressHandler("Import Finished", 1, 1) 'this shouldn't be necessary, but helps to compensate for bug
        mvarMadeChanges = True
        RaiseEvent ForceRefresh(mvarMadeChanges)
        Exit Sub
L0:
        cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    Private Sub RebuildPEYield(ByVal UseBothDiv As Boolean)
        ' OBSOLETE
        On Error GoTo L0

        Dim R As New Importer.clsRebuildYield
        R.RebuildPEYield(UseBothDiv)
        R = Nothing

        Exit Sub
L0:
        cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    Private Sub RebuildStoploss()
        'not implemented
    End Sub
    ''' <summary>
    ''' Matches Progress's signature so Invoke can call it on the UI thread.
    ''' </summary>
    Delegate Sub ProgressDelegate(ByVal Message As String, ByVal CurrentRecord As Integer, ByVal TotalRecords As Integer)


    Private Sub ProgressHandler(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
        ' Invoke blocks the caller until Progress has run on the UI thread, so the worker and the
        ' importers can report without touching the controls themselves.
        Me.Invoke(New ProgressDelegate(AddressOf Progress), StatusString, CurrentCount, TotalCount)
    End Sub

    Private Sub Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
        ' This is the sub that ProgressHandler calls to do the actual progress display

        Try
            Me.tssProgressBar1.Minimum = 0

            ' A TotalCount of 0 keeps the previous Maximum. A CurrentCount outside the bar's range
            ' makes the Value setter throw, so the label is not updated and the error is logged.
            If TotalCount > 0 Then
                Me.tssProgressBar1.Maximum = TotalCount
            End If

            Me.tssProgressBar1.Value = CurrentCount

            Me.lblProgress.Text = StatusString

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub


    Private Sub StoreSettings()
        cSettings.sSet("QUOTESURL", Me.txtDownloadURL.Text)
        ' The suffix is saved trimmed and lowercased; the download strips it from results ignoring
        ' case.
        cSettings.sSet("Suffix", Trim(LCase(Me.txtSuffix.Text)))

        cSettings.sSet("IgnoreTickers", Me.txtIgnoreTickers.Text)

    End Sub


    Private Sub SetupForm()

        ' An empty saved URL falls back to this template; the "@@@" placeholder is what DoDownload
        ' substitutes.
        Me.txtDownloadURL.Text = cSettings.sGet("QUOTESURL", "http://download.finance.yahoo.com/d/quotes.csv?s=@@@&f=sd1ohgl1v&e=.csv")
        If Me.txtDownloadURL.Text = "" Then
            Me.txtDownloadURL.Text = "http://download.finance.yahoo.com/d/quotes.csv?s=@@@&f=sd1ohgl1v&e=.csv"
        End If


        Me.txtSuffix.Text = cSettings.sGet("Suffix", "")
        ' Only displays the configured ticker length limits; nothing on this form enforces them.
        Me.lblTickerLenWarning.Text = "Ticker length " & cSettings.sGet("MinCodeLen", 1) & " to " & cSettings.sGet("MaxCodeLen", 40) & " only"
        Me.txtIgnoreTickers.Text = cSettings.sGet("IgnoreTickers", "")

    End Sub


    ' REINDEXING ***************************************************************



    Private Sub RebuildIndexes()

    End Sub


    ''' <summary>
    ''' Shows the internet class's error text, then sends it through ProgressHandler with 0 of 1,
    ''' which resets the bar.
    ''' </summary>
    Private Sub cInternet_Status(ByVal Message As String) Handles cInternet.ErrorMsg
        'shows on screen
        Me.lblProgress.Text = Message
        cDelay.DoEvents()
        ProgressHandler(Message, 0, 1)
    End Sub


    Private Sub AfterImport()
        cSubs.BusyMouse()
        If cSettings.sGet("RebuildIndexAfterImport", False) Then
            ProgressHandler("Rebuilding Custom Indexes", 0, 1)
            Call RebuildIndexes()
        End If

        ' Clears the status text whether or not the rebuild setting was on.
        ProgressHandler("", 0, 1)
        cSubs.NormalMouse()
    End Sub


    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Runs DoDownload on the worker thread; RunWorkerCompleted follows when it returns.
        DoDownload()

    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        '- updates the progress bar with e.progress value
        ProgressHandler(e.UserState.ToString, e.ProgressPercentage, 100)
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' - is completed

        cSubs.NormalMouse()

        ' Runs on the UI thread after every run, whether it finished, was stopped or failed, and
        ' always reports that changes were made. The caption becomes "Start", not the "Start
        ' Download" the stop path sets.
        DownloadRunning = False
        cmdDownload.Text = "Start"
        Call AfterImport()
        mvarMadeChanges = True
        RaiseEvent ForceRefresh(mvarMadeChanges)

    End Sub

    Private Sub DownloaderHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloaderHelpToolStripMenuItem.Click
        cHelp.ShowHelp("Downloader.html")
    End Sub

    Private Sub SwitchToDirectDownloaderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwitchToDirectDownloaderToolStripMenuItem.Click
        ' ShowDownloader is raised even when ExitForm then declines to hide the form because a
        ' download is running.
        RaiseEvent ShowDownloader()
        ExitForm()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ExitForm()
    End Sub

    Private Sub ExitForm()
        If DownloadRunning = True Then Exit Sub
        ' The form is hidden, not closed, and the settings are saved afterwards; raising CloseForm
        ' leaves it to the owner to close or dispose it.
        Me.Hide()
        cDelay.DoEvents()
        StoreSettings()
        RaiseEvent CloseForm()
    End Sub

    Private Sub StartedImport()

    End Sub

    Private Sub FinishedImport(ByVal Cancelled As Boolean)
        ' Raised by the fundamentals importer; a cancelled import reports no changes.
        If Cancelled = True Then
            mvarMadeChanges = False
        Else
            mvarMadeChanges = True
        End If
        RaiseEvent ForceRefresh(mvarMadeChanges)
    End Sub


End Class
