''' <summary>
''' Downloads daily price files for each company in the shared company list into the temp data
''' folder, then bulk-imports them. ClickBackfill checks the URL template and suffix, optionally
''' clears old temp files, and passes the chosen watch-list ID to BackgroundWorker1. DoBackfill runs
''' on the worker, filters companies and fetches one or more date segments per ticker through
''' cInternet. Worker reports reach ProgressHandler through ReportProgress, and ProgressHandler
''' re-raises them to the host. On completion the temp folder is imported through ImpPrices, and the
''' flags BackfillRunning, StopBackfill, BackfillOneTicker and SuppressWarnings, shared across these
''' steps, are reset.
''' </summary>
Public Class frmBackfill

    Private Exporting As Boolean
    ''' <summary>
    ''' Performs each HTTP download in DoBackfill; Cancel is called on it when a running backfill is
    ''' stopped.
    ''' </summary>
    Private WithEvents cInternet As New Spacejock.clsInternet(SJVars.clsShared.cLog)
    ''' <summary>
    ''' Bulk importer for the temp folder; its Progress event goes straight to ProgressHandler and
    ''' its Finished event to ImpPrices_Finished.
    ''' </summary>
    Private WithEvents ImpPrices As New Importer.clsImportPrices

    Private SuppressTickerTextChange As Boolean
    Private mvarMadeChanges As Boolean
    ''' <summary>
    ''' Set True while SetupForm fills the controls and cleared when it finishes.
    ''' </summary>
    Private SuppressChange As Boolean
    ''' <summary>
    ''' Set when the user stops a run; RunWorkerCompleted reads it so Finished is not raised a
    ''' second time after the stop path already raised Finished(True).
    ''' </summary>
    Private StopBackfill As Boolean
    ''' <summary>
    ''' True from the start of a run until stop or completion; ClickBackfill uses it to toggle
    ''' between start and stop, and DoBackfill polls it after each company to exit early.
    ''' </summary>
    Private BackfillRunning As Boolean
    ''' <summary>
    ''' When True, old temp price files are erased without asking. Set by SingleBackFill or copied
    ''' from the delete-before checkbox, and reset to False after each run.
    ''' </summary>
    Public SuppressWarnings As Boolean
    ''' <summary>
    ''' Set by SingleBackFill so DoBackfill accepts only the ticker equal to txtFirstLetter and
    ''' skips the range and watch-list filters; cleared on completion.
    ''' </summary>
    Private BackfillOneTicker As Boolean

    ''' <summary>
    ''' Events for the hosting code; Started, Progress, Finished, ForceRefresh and CloseForm are
    ''' raised in this class.
    ''' </summary>
    Public Event ShowListView()
    Public Event ForceRefresh(ByVal MadeChanges As Boolean)
    Public Event Progress(ByVal Status As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
    Public Event CloseForm()
    Public Event ShowDirectDownloader()
    Public Event Started()
    Public Event Finished(ByVal Cancelled As Boolean)

    Private Sub cmdEditBackfillURL_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditBackfillURL.Click
        ' Answering No locks the URL box again, so it becomes editable only after an explicit Yes.
        If MsgBox("Changing the URL can lead to data problems. Are you sure you want to do this?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            txtBackfillURL.Enabled = False
            Exit Sub
        End If
        txtBackfillURL.Enabled = True
    End Sub

    Private Sub cmdBackfill_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBackfill.Click
        ClickBackfill()
    End Sub


    ''' <summary>
    ''' Toggles a run: if one is running it stops it, otherwise it validates input, optionally
    ''' clears the temp folder and starts BackgroundWorker1 with the chosen watch-list ID. Errors
    ''' are logged and execution resumes at the following line.
    ''' </summary>
    Public Sub ClickBackfill()
        On Error GoTo Err_
        Dim i, WatchID As Integer
        Dim clit As WatchIndex.clsWatchListItem
        Dim FileCol As New Collection
        If BackfillRunning Then
            'Stop and exit routine
            StopBackfill = True
            SJVars.clsShared.cLog.AddAction("Backfill stopped", "", "")
            BackfillRunning = False
            cmdBackfill.Text = "Start"
            cInternet.Cancel()
            ProgressHandler("Download Stopped", 0, 0)
            RaiseEvent Finished(True)
            Exit Sub
        End If
        ' Prevents a second run from starting while the worker from a stopped run is still
        ' finishing.
        If BackgroundWorker1.IsBusy Then Exit Sub
        ' This only switches warnings off, never back on, so a True set earlier by SingleBackFill
        ' survives.
        If SuppressWarnings = False Then SuppressWarnings = chkDeleteTempBefore.Checked
        ' A non-blank suffix such as '.AX' must begin with a full stop; DoBackfill appends it to
        ' tickers other than indices and currencies.
        If Trim(txtBackfillSuffix.Text) <> "" Then
            If Not Trim(txtBackfillSuffix.Text).StartsWith(".") Then
                MsgBox("The suffix field must either be blank, or a full stop followed by the exchange code. E.g. '.AX' for ASx")
                Exit Sub
            End If
        End If
        txtBackfillURL.Text = Trim(txtBackfillURL.Text)
        ' DoBackfill replaces '@@@' with each ticker, so without it every company would fetch the
        ' same URL.
        If InStr(txtBackfillURL.Text, "@@@") = 0 Then
            MsgBox("The URL must contain '@@@' as a placemarker for the stock code you wish to download")
            Exit Sub
        End If
        ' FileCol receives bare file names, which is why each one is combined with the temp path
        ' before erasing.
        SJVars.clsShared.cFile.FillFiles(FCGlobals.FCVar.TEMP_DATA_PATH, "*.txt;*.csv", FileCol)
        If FileCol.Count > 0 Then
            ' With SuppressWarnings True the files are erased with no prompt; answering No keeps
            ' them.
            If SuppressWarnings OrElse (Not SuppressWarnings AndAlso MsgBox("There are " & FileCol.Count & " price files in the temporary folder. Would you like to clear them before proceeding?" & vbCrLf & "(Recommend YES. If you don't clear them, they will be imported along with any new data.)", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                'Fresh backfill. Clear prices out of temp folder
                For i = 1 To FileCol.Count
                    SJVars.clsShared.cFile.EraseFile(System.IO.Path.Combine(FCGlobals.FCVar.TEMP_DATA_PATH, FileCol(i)))
                Next
            End If
        End If
        FileCol.Clear()
        StopBackfill = False
        BackfillRunning = True
        SJVars.clsShared.cLog.AddAction("Download started", "", "")
        cmdBackfill.Text = "Stop"
        cmdBackfill.Enabled = True
        ' With no watch list selected WatchID is 0, which DoBackfill treats as no watch-list
        ' filter.
        clit = cmbBackfillWL.SelectedItem
        If clit Is Nothing Then
            WatchID = 0
        Else
            WatchID = clit.ID
        End If
        RaiseEvent Started()
        ' Started is raised before the worker begins, so the host sees it before any worker
        ' progress.
        BackgroundWorker1.RunWorkerAsync(WatchID)
        Exit Sub
Err_:
        SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub frmBackfill_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            SetupForm()
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub frmBackfill_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If eventArgs.CloseReason = CloseReason.UserClosing Then
            eventArgs.Cancel = True
            StoreSettings()
            RaiseEvent CloseForm()
        End If
    End Sub


    Private Sub lblYahooEnd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblYahooEnd.Click
        On Error GoTo Err_
        Dim tDate As Date
        tDate = SJVars.clsShared.cGetDate.GetDate("Enter end date", Now)
        ' A zero OLE date from GetDate counts as no choice and leaves the label unchanged.
        If tDate.ToOADate <> 0 Then lblYahooEnd.Text = tDate.Date
        Exit Sub
Err_:
        SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub lblYahooStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblYahooStart.Click
        On Error GoTo Err_
        Dim tDate As Date
        ' The picker defaults to two days before now, while SetupForm first shows three days back.
        tDate = SJVars.clsShared.cGetDate.GetDate("Enter earliest date", Date.FromOADate(Now.ToOADate - 2))
        If tDate.ToOADate <> 0 Then lblYahooStart.Text = tDate.Date
        Exit Sub
Err_:
        SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub


    ''' <summary>
    ''' A finished import shows a full bar (1 of 1); a cancelled one passes a total of 0, so
    ''' ProgressHandler leaves the bar value alone.
    ''' </summary>
    Private Sub ImpPrices_Finished(ByVal Cancelled As Boolean) Handles ImpPrices.Finished
        On Error GoTo Err_
        If Cancelled = True Then
            ProgressHandler("Import Stopped", 1, 0)
        Else
            ProgressHandler("Import Finished", 1, 1)
        End If
        Spacejock.cDelay.DoEvents()
        Exit Sub
Err_:
        SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub


    ''' <summary>
    ''' Creates a clsRebuildYield, runs one rebuild with the given dividend flag and releases the
    ''' instance.
    ''' </summary>
    Private Sub RebuildPEYield(ByVal UseBothDiv As Boolean)
        On Error GoTo Err_
        Dim cPEYield As Importer.clsRebuildYield
        cPEYield = New Importer.clsRebuildYield
        cPEYield.RebuildPEYield(UseBothDiv)
        cPEYield = Nothing
        Exit Sub
Err_:
        SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub RebuildStoploss()
    End Sub


    ''' <summary>
    ''' Progress sink for worker reports, the importer's Progress event and direct calls. Maximum is
    ''' set to TotalCount first, and Value is written only when CurrentCount lies in 0..TotalCount,
    ''' so a call such as (1, 0) updates only the label and the re-raised Progress event.
    ''' </summary>
    Private Sub ProgressHandler(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer) Handles ImpPrices.Progress
        Try
            Me.tssProgressBar1.Minimum = 0
            Me.tssProgressBar1.Maximum = TotalCount
            If (CurrentCount >= 0) And (CurrentCount <= TotalCount) Then Me.tssProgressBar1.Value = CurrentCount
            lblProgress.Text = StatusString
            RaiseEvent Progress(StatusString, CurrentCount, TotalCount)
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the form's values when the user closes it; the suffix is stored lower-cased. CInt
    ''' raises on non-numeric delay text, and the two checkbox settings after it are then not saved.
    ''' </summary>
    Private Sub StoreSettings()
        Try
            SJVars.clsShared.cSettings.sSet("BackfillSuffix", txtBackfillSuffix.Text.Trim.ToLower)
            SJVars.clsShared.cSettings.sSet("NewBackfillURL", txtBackfillURL.Text.Trim)
            SJVars.clsShared.cSettings.sSet("IgnoreTickers", txtIgnoreTickers.Text.Trim)
            SJVars.clsShared.cSettings.sSet("BackfillDelay", CInt(txtDelay.Text))
            SJVars.clsShared.cSettings.sSet("DeleteBeforeImport", chkDeleteTempBefore.Checked)
            SJVars.clsShared.cSettings.sSet("DeleteAfterImport", chkDelTempAfter.Checked)
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the controls from settings at form load. The On Error handler shows an error and
    ''' resumes at the next line, so one failing step does not stop the rest.
    ''' </summary>
    Private Sub SetupForm()
        Dim clit As WatchIndex.clsWatchListItem
        Dim MaxLen, MinLen As Integer
        On Error GoTo Err_
        SuppressChange = True
        ' The start date defaults to three days ago and the end date to today; DoBackfill parses
        ' these label texts with DateValue.
        lblYahooStart.Text = Now().Date.AddDays(-3)
        lblYahooEnd.Text = Now().Date
        cmbBackfillWL.Items.Clear()
        cmbBackfillWL.DisplayMember = "TitleWithCount"
        For Each clit In WatchIndex.clsGlobals.cWLs
            cmbBackfillWL.Items.Add(clit)
        Next
        ' Selects the first watch list; if cWLs is empty this raises an error that the handler
        ' shows before continuing.
        cmbBackfillWL.SelectedIndex = 0
        ' The template holds '@@@' for the ticker and '%%%' for the date parameters DoBackfill
        ' builds; a stored blank value falls back to the same default below.
        txtBackfillURL.Text = SJVars.clsShared.cSettings.sGet("NewBackfillURL", "http://ichart.finance.yahoo.com/table.csv?s=@@@%%%&ignore=.csv")
        If txtBackfillURL.Text = "" Then
            txtBackfillURL.Text = "http://ichart.finance.yahoo.com/table.csv?s=@@@%%%&ignore=.csv"
        End If
        txtDelay.Text = SJVars.clsShared.cSettings.sGet("BackfillDelay", 10)
        txtBackfillSuffix.Text = SJVars.clsShared.cSettings.sGet("BackfillSuffix", "")
        txtIgnoreTickers.Text = SJVars.clsShared.cSettings.sGet("IgnoreTickers", "")
        chkDeleteTempBefore.Checked = SJVars.clsShared.cSettings.sGet("DeleteBeforeImport", False)
        chkDelTempAfter.Checked = SJVars.clsShared.cSettings.sGet("DeleteAfterImport", False)
        ' The code-length limits are only displayed here and are not applied in this form.
        MaxLen = SJVars.clsShared.cSettings.sGet("MaxCodeLen", 40)
        MinLen = SJVars.clsShared.cSettings.sGet("MinCodeLen", 1)
        lblTickerLenWarning.Text = "Importing tickers from " & MinLen & " to " & MaxLen & " letters in length"
        SuppressChange = False
        Exit Sub
Err_:
        SJVars.clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
        Resume Next
    End Sub

    Private Function RebuildIndexes() As Boolean
        Dim RetVal As Boolean = False
        Return RetVal
    End Function

    ''' <summary>
    ''' Converts the downloader's percentage to a 0..100 count, e.g. 37.6 becomes 38.
    ''' </summary>
    Private Sub cInternet_Progress(ByVal Progresspercent As Single, ByVal Message As String)
        lblProgress.Text = Message
        ProgressHandler(Message, CInt(Progresspercent), 100)
    End Sub

    Private Sub cInternet_Status(ByVal Message As String)
        lblProgress.Text = Message
        Spacejock.cDelay.DoEvents()
    End Sub


    ''' <summary>
    ''' Runs on the worker thread. It parses the date range, works out how many date segments each
    ''' download needs, then walks a copy of the company list, filtering each company and
    ''' downloading its segments into TEMP_DATA_PATH as &lt;code&gt;.txt. A failure for one company
    ''' is logged and reported, and the loop moves on.
    ''' </summary>
    Private Sub DoBackfill(ByVal WatchID As Integer)
        Dim cCo As CompanyDB2.clsCompany
        Dim StockCode As String
        Dim ThisURL, IgnoreTickers As String
        Dim RetVal As Integer
        Dim CurrentCount, TotalCount As Integer
        Dim FilePath, Temp As String
        Dim ScanDate, EndDate As Double
        Dim UseStockCode, StartCode, EndCode As String
        Dim Delay As Integer
        Dim TotalSegments, Segments As Integer
        Dim lStartDate As Date
        Dim DownloadedText As String = ""
        Dim CollectionCopy As CompanyDB2.clsCompanies
        Dim ThisTicker As String
        Dim DownloadURL, StatusText As String
        Dim Percent As Integer

        ' A negative delay falls back to 10; zero skips the pause between companies.
        Delay = CInt(txtDelay.Text)
        If Delay < 0 Then Delay = 10
        Try
            ' If a date label cannot be parsed, the run ends before anything is downloaded.
            ScanDate = DateValue(lblYahooStart.Text).ToOADate
            EndDate = DateValue(lblYahooEnd.Text).ToOADate
        Catch ex As Exception
            SJVars.clsShared.cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod, False)
            Exit Sub
        End Try
        Try
            'Work out how many bits we need to break the download into
            TotalSegments = 1
            ' Segments are used only when the URL has a '%%%' date slot and the range exceeds 200
            ' days. For 300 days, 300 \ 200 = 1 with remainder 100, giving 2 segments; 400 days
            ' gives exactly 2.
            If (InStr(txtBackfillURL.Text, "%%%") > 0) AndAlso (EndDate - ScanDate > 200) Then
                TotalSegments = CInt(EndDate - ScanDate) \ 200
                If ((EndDate - ScanDate) Mod 200) <> 0 Then TotalSegments += 1
            End If
        Catch ex As Exception
            SJVars.clsShared.cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod, False)
            Exit Sub
        End Try
        Try
            StartCode = UCase(Trim(txtFirstLetter.Text))
            EndCode = UCase(Trim(txtLastLetter.Text))
            SJVars.clsShared.cLog.AddAction("Downloading " & Date.FromOADate(ScanDate) & " to " & Date.FromOADate(EndDate), "", "")
        Catch ex As Exception
            SJVars.clsShared.cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod, False)
            Exit Sub
        End Try

        Try
            ' Padding with spaces makes each ticker match only as a whole space-separated word:
            ' 'abc xyz' becomes ' ABC XYZ ', which contains ' XYZ ' but not ' XY '.
            IgnoreTickers = " " & UCase(txtIgnoreTickers.Text) & " "
            SJVars.clsShared.cSubs.BusyBGmouse()
            CurrentCount = 0
            CollectionCopy = New CompanyDB2.clsCompanies
            ' The loop runs over a new clsCompanies filled from the shared list, not over the
            ' shared list itself.
            CollectionCopy.CopyFrom(CompanyDB2.clsShared.cCo, True)
            TotalCount = CollectionCopy.Count
            For Each cCo In CollectionCopy
                Try
                    If cCo.Deleted = False Then
                        CurrentCount += 1
                        ' Percent is based on the full copy count, e.g. company 50 of 200 reports
                        ' 25.
                        Percent = CInt(CurrentCount / TotalCount * 100)
                        Dim Ok As Boolean = True
                        ThisTicker = UCase(Trim(cCo.Ticker))
                        If cCo.Deleted Then Ok = False
                        If Ok AndAlso (Trim(cCo.Ticker) = "-") Then Ok = False
                        If Ok AndAlso (InStr(1, IgnoreTickers, " " & ThisTicker & " ", CompareMethod.Text) > 0) Then Ok = False
                        ' In single-ticker mode only an exact match with the start code passes.
                        If Ok AndAlso (BackfillOneTicker And Not SJVars.clsShared.cText.StringsEqual(ThisTicker, StartCode)) Then Ok = False
                        If Ok AndAlso Not BackfillOneTicker Then
                            If EndCode <> "" Then
                                ' Range checks compare only the ticker prefix that has the bound's
                                ' length. With bounds 'B' to 'D', the ticker 'DXS' passes because
                                ' 'D' is not greater than 'D', and tickers starting with 'E' fail.
                                If Strings.Left(ThisTicker, Len(EndCode)) > EndCode Then Ok = False
                            End If
                            If StartCode <> "" Then
                                If Strings.Left(ThisTicker, Len(StartCode)) < StartCode Then Ok = False
                            End If
                            ' WatchID 0 means every company; otherwise only members of that watch
                            ' list pass.
                            If WatchID > 0 Then
                                If cCo.InWatchByID(WatchID) = False Then Ok = False
                            End If
                        End If
                        If Ok Then
                            ThisURL = SJVars.clsShared.cHtml.HtmlEncode(ThisTicker)
                            UseStockCode = ThisTicker
                            StockCode = FCGlobals.FCSubs.CleanStockCode(ThisTicker)
                            ' The final file is erased first so this run's segments rebuild it
                            ' from scratch; each segment downloads into the separate _temp file.
                            FilePath = System.IO.Path.Combine(FCGlobals.FCVar.TEMP_DATA_PATH, (StockCode & ".txt"))
                            SJVars.clsShared.cFile.EraseFile(FilePath)
                            Temp = System.IO.Path.Combine(FCGlobals.FCVar.TEMP_DATA_PATH, (StockCode & "_temp.txt"))
                            Segments = 1
                            If Delay > 0 Then Spacejock.cDelay.Sleep(Delay)
                            lStartDate = Date.FromOADate(ScanDate)
                            'Indices (^) and currencies (=) get no market suffix
                            If (InStr(ThisTicker, "^") = 0) And (InStr(ThisTicker, "=") = 0) Then
                                ThisURL = ThisURL & txtBackfillSuffix.Text
                                ' UseStockCode replaces '@@@' and gets the suffix only when the
                                ' URL template contains 'yahoo'; otherwise the bare ticker is
                                ' requested.
                                If InStr(txtBackfillURL.Text, "yahoo", CompareMethod.Text) > 0 Then
                                    UseStockCode = UseStockCode & txtBackfillSuffix.Text
                                End If
                            End If
                            For CurrentSegment As Integer = 1 To TotalSegments
                                Dim StartDate, FileEndDate As Date
                                Dim PartialURL As String
                                ' Multi-segment windows are 225 days long, and each starts where
                                ' the previous one ended. For 300 days from day 0, segment 1
                                ' covers 0..225, and segment 2 would end at 450 so it is clipped
                                ' to 300. When a window is clipped, lStartDate moves to 20 days
                                ' before the end.
                                If TotalSegments = 1 Then
                                    StartDate = Date.FromOADate(ScanDate)
                                    FileEndDate = Date.FromOADate(EndDate)
                                Else
                                    StartDate = lStartDate
                                    FileEndDate = Date.FromOADate(StartDate.ToOADate + 200 + 25)
                                    If FileEndDate > Date.FromOADate(EndDate) Then
                                        FileEndDate = Date.FromOADate(EndDate)
                                        lStartDate = FileEndDate.Subtract(New TimeSpan(20, 0, 0, 0))
                                    Else
                                        lStartDate = FileEndDate
                                    End If
                                End If

                                ' Months are written zero-based with two digits, so an end date in
                                ' March gives d=02. d/e/f carry the end date, a/b/c the start
                                ' date, and the whole string replaces '%%%'.
                                PartialURL = "&d=" & Format(FileEndDate.Month - 1, "00") & "&e=" & FileEndDate.Day & "&f=" & FileEndDate.Year
                                PartialURL &= "&g=d"
                                PartialURL &= "&a=" & Format(StartDate.Month - 1, "00") & "&b=" & StartDate.Day & "&c=" & StartDate.Year
                                DownloadURL = txtBackfillURL.Text
                                DownloadURL = Replace(DownloadURL, "%%%", PartialURL)
                                DownloadURL = Replace(DownloadURL, "@@@", UseStockCode)
                                If CurrentSegment > 1 Then
                                    StatusText = "Retrieving [" & ThisTicker & "] " & cCo.Title & " segment " & CurrentSegment
                                Else
                                    StatusText = "Retrieving [" & ThisTicker & "] " & cCo.Title
                                End If
                                ' ReportProgress hands the status text to ProgressChanged on the
                                ' UI thread.
                                BackgroundWorker1.ReportProgress(Percent, StatusText)
                                Spacejock.cDelay.RegularDoEvents()

                                Try
                                    ' A thrown exception takes the same failed path as a False
                                    ' result.
                                    RetVal = cInternet.DownloadFile(SJVars.clsShared.cSettings, DownloadURL, Temp, False)
                                Catch ex As Exception
                                    RetVal = False
                                End Try
                                If Not RetVal Then
                                    BackgroundWorker1.ReportProgress(Percent, "No data in this file")
                                    SJVars.clsShared.cFile.EraseFile(Temp)
                                    Spacejock.cDelay.RegularDoEvents()
                                Else
                                    SJVars.clsShared.cFile.LoadTextFile(Temp, DownloadedText, False)
                                    ' A response that is shorter than 40 characters after
                                    ' trimming, or contains any of these phrases or an html tag,
                                    ' is treated as header-only and is not written to the price
                                    ' file.
                                    If Len(Trim(DownloadedText)) < 40 Or _
                                        (InStr(1, DownloadedText, "no data", CompareMethod.Text) <> 0) Or _
                                        (InStr(1, DownloadedText, "no prices", CompareMethod.Text) <> 0) Or _
                                        (InStr(1, DownloadedText, "error", CompareMethod.Text) <> 0) Or _
                                        (InStr(1, DownloadedText, "invalid time header", CompareMethod.Text) <> 0) Or _
                                        (InStr(1, DownloadedText, "<html>", CompareMethod.Text) <> 0) Then
                                        StatusText = StatusText & " (Error: Received header only)"
                                        BackgroundWorker1.ReportProgress(Percent, StatusText)
                                    Else
                                        StatusText = StatusText & " (Saving data)"
                                        BackgroundWorker1.ReportProgress(Percent, StatusText)
                                        Spacejock.cDelay.RegularDoEvents()
                                        SJVars.clsShared.cHtml.StripHTML(DownloadedText)
                                        If SJVars.clsShared.cFile.FileExists(FilePath) Then
                                            ' When an earlier segment already wrote the file, the
                                            ' text up to the first line feed (the column header)
                                            ' is dropped and the last character removed before
                                            ' appending, so the file keeps a single header.
                                            DownloadedText = Mid(DownloadedText, InStr(DownloadedText, vbLf) + 1)
                                            If Trim(DownloadedText) <> "" Then DownloadedText = Strings.Left(DownloadedText, Len(DownloadedText) - 1)
                                            SJVars.clsShared.cFile.AppendToTextFile(FilePath, DownloadedText, False)
                                        Else
                                            SJVars.clsShared.cFile.WriteTextFile(FilePath, DownloadedText, False)
                                        End If
                                    End If
                                End If
                                ' The temp file is erased after every segment, successful or not,
                                ' so the next download starts with no file.
                                SJVars.clsShared.cFile.EraseFile(Temp)
                            Next
                        End If

                    End If
                    ' Checked after each company, so a stop takes effect once the current
                    ' company's segments end or its download is cancelled.
                    If BackfillRunning = False Then Exit Sub
                Catch ex As Exception
                    SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
                    ' A failure for one company is reported with its ticker, and the loop
                    ' continues with the next.
                    BackgroundWorker1.ReportProgress(Percent, cCo.Ticker & " " & ex.Message)
                End Try
            Next cCo
        Catch ex As Exception
            SJVars.clsShared.cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod, False)
        End Try
    End Sub

    ''' <summary>
    ''' Imports every file in the temp folder through ImpPrices, passing a flag that follows the
    ''' delete-after checkbox; progress during the import arrives through ImpPrices.Progress.
    ''' </summary>
    Private Sub BulkImportAfterYahoo()
        Try
            ProgressHandler("Bulk importing from " & FCGlobals.FCVar.TEMP_DATA_PATH, 1, 0)
            If chkDelTempAfter.Checked Then
                ImpPrices.BulkImportFromPath(FCGlobals.FCVar.TEMP_DATA_PATH, True)
            Else
                ImpPrices.BulkImportFromPath(FCGlobals.FCVar.TEMP_DATA_PATH, False)
            End If
            ProgressHandler("Bulk import complete", 0, 0)
            Spacejock.cDelay.DoEvents()
            Exit Sub
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Backfills one ticker over the last 365 days. It puts the code in both range boxes and turns
    ''' on single-ticker mode and SuppressWarnings, so old temp files are erased with no prompt,
    ''' then goes through ClickBackfill; if a run is already in progress, that call stops it
    ''' instead.
    ''' </summary>
    Public Sub SingleBackFill(ByVal StockCode As String)
        On Error GoTo Err_
        SJVars.clsShared.cSubs.BusyMouse()
        SuppressWarnings = True
        txtFirstLetter.Text = StockCode
        txtLastLetter.Text = StockCode
        lblYahooStart.Text = Now.AddDays(-365).Date
        lblYahooEnd.Text = Now.Date
        BackfillOneTicker = True
        ClickBackfill()
        Exit Sub
Err_:
        SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Runs the custom-index step only when the RebuildIndexAfterImport setting is on, then clears
    ''' the status text.
    ''' </summary>
    Private Sub AfterImport()
        Try
            If SJVars.clsShared.cSettings.sGet("RebuildIndexAfterImport", False) Then
                ProgressHandler("Rebuilding Custom Indexes", 1, 0)
                RebuildIndexes()
            End If
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        ProgressHandler("", 1, 0)
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' The argument is the WatchID passed to RunWorkerAsync in ClickBackfill.
        DoBackfill(CInt(e.Argument))
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' Worker percentages are shown against a fixed total of 100.
        ProgressHandler(e.UserState, e.ProgressPercentage, 100)
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoBackfill returns, whether the run finished or was stopped. The
    ''' bulk import runs first, then the flags are reset so a new run can start, and the index step
    ''' is skipped in single-ticker mode. Finished(False) is raised only for a run that was not
    ''' stopped, because the stop path already raised Finished(True).
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            SJVars.clsShared.cSubs.NormalMouse()
            BulkImportAfterYahoo()
            BackfillRunning = False
            Me.cmdBackfill.Text = "Start"
            If Not BackfillOneTicker Then
                SJVars.clsShared.cSubs.BusyMouse()
                AfterImport()
                SJVars.clsShared.cSubs.NormalMouse()
            End If
            BackfillOneTicker = False
            SuppressWarnings = False
            ' MadeChanges is set True on every completion, so ForceRefresh always asks the host to
            ' refresh.
            mvarMadeChanges = True
            If Not StopBackfill Then RaiseEvent Finished(False)
            RaiseEvent ForceRefresh(mvarMadeChanges)
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub BackfillHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackfillHelpToolStripMenuItem.Click
        SJVars.clsShared.cHelp.ShowHelp("Backfill")
    End Sub

    Private Sub chkDelTempAfter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDelTempAfter.CheckedChanged
    End Sub

    Private Sub chkDeleteTempBefore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDeleteTempBefore.CheckedChanged
    End Sub
End Class
