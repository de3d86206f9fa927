' A form that downloads price data from up to three configured URL and filename rows, or from a
' backfill URL for one stock code, and hands it to clsImportPrices for import. The constructor
' loads each row's settings from cSettings, and ExitForm writes them back when the user closes the
' form. A retrieve button sends its row through RetrieveAndImport, which expands date tokens and
' downloads into the temp data folder. A zip file is unpacked and bulk-imported, any other file is
' imported singly, and ForceRefresh is raised after either import. When an hour or minute offset
' is set, the scan button arms DownloadTimer instead, and its tick downloads row 0 once the start
' time has passed.
Imports SJVars.clsShared
Imports Importer
Imports PriceDB2
Imports Spacejock
Imports SJZip
Imports FCGlobals

Public Class frmDirectDownloader

    Private DownloadRunning As Boolean
    ''' <summary>
    ''' Full date and time at which DownloadTimer_Tick starts the scheduled download; set by
    ''' cmdRetrieveAndScan_Click as today's or tomorrow's date plus the chosen hour and minute.
    ''' </summary>
    Private AutoDownloadStartTime As Date
    Private AutoDownloadIndex As Integer
    Private WithEvents NewImp As clsImportPrices
    Private WithEvents PriceDB As clsPriceDB
    Private WithEvents cInet As clsInternet
    ''' <summary>
    ''' Each control array holds the three designer controls of one row; index 0 to 2 matches the
    ''' buttons' Tag and the 1 to 3 suffix of the settings keys.
    ''' </summary>
    Private cmdRetrieve() As System.Windows.Forms.Button
    Private cmdRetrieveAndScan() As System.Windows.Forms.Button
    Private txtRetrieveURL() As System.Windows.Forms.TextBox
    Private txtFilename() As System.Windows.Forms.TextBox
    Private cmdToday() As Button
    Private txtHourOffset() As TextBox
    Private txtMinOffset() As TextBox
    ''' <summary>
    ''' Raised by ExitForm after settings are saved; a user close is cancelled, so whoever handles
    ''' this event must close or hide the form.
    ''' </summary>
    Public Event CloseForm()
    Public Event ForceRefresh(ByVal MadeChanges As Boolean)
    ''' <summary>
    ''' Set by BackFill when the URL lacks its placemarker or the response is empty or not price
    ''' data; exposed through LastError and never cleared on success.
    ''' </summary>
    Private mvarLastError As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        cInet = New clsInternet(cLog)
        lblDownload.Text = ""

        ' The arrays must be built before DisableProFeatures and the settings loop below, because
        ' both index them.
        cmdRetrieve = New Button() {_cmdRetrieve_0, _cmdRetrieve_1, _cmdRetrieve_2}
        cmdRetrieveAndScan = New Button() {_cmdRetrieveAndScan_0, _cmdRetrieveAndScan_1, _cmdRetrieveAndScan_2}
        txtRetrieveURL = New TextBox() {_txtRetrieveURL_0, _txtRetrieveURL_1, _txtRetrieveURL_2}
        txtFilename = New TextBox() {_txtRetrieveFilename_0, _txtRetrieveFilename_1, _txtRetrieveFilename_2}
        cmdToday = New Button() {_cmdToday_0, _cmdToday_1, _cmdToday_2}
        txtHourOffset = New TextBox() {_txtHourOffset_0, _txtHourOffset_1, _txtHourOffset_2}
        txtMinOffset = New TextBox() {_txtMinOffset_0, _txtMinOffset_1, _txtMinOffset_2}
        ' Hides every row's hour and minute boxes and scan button, plus the "at" labels.
        DisableProFeatures()

        For I As Integer = 0 To 2
            txtRetrieveURL(I).Text = cSettings.sGet("Downloader_URL" & (I + 1), "")
            txtFilename(I).Text = cSettings.sGet("Downloader_File" & (I + 1), "")
            txtHourOffset(I).Text = cSettings.sGet("Downloader_Hour" & (I + 1), "0")
            txtMinOffset(I).Text = cSettings.sGet("Downloader_Minute" & (I + 1), "0")
        Next

        txtBackfillURL.Text = cSettings.sGet("Downloader_BackfillURL", "")
        Try

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub
    Public ReadOnly Property LastError() As String
        Get
            LastError = mvarLastError
        End Get
    End Property

    Private Sub cmdExit_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdExit.Click
        ExitForm()

    End Sub

    Private Sub cmdStopDL_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdStopDL.Click
        ' Errors from the cancel call are swallowed; the stop button is hidden before the call so
        ' it cannot be pressed twice.
        On Error Resume Next
        If cInet IsNot Nothing Then
            cmdStopDL.Visible = False
            cInet.Cancel()
        End If

    End Sub

    Private Sub cmdToday_Click(eventSender As Object, eventArgs As EventArgs) Handles _cmdToday_2.Click, _cmdToday_1.Click, _cmdToday_0.Click
        Dim Index As Integer
        Dim sDate As String
        ' The button's Tag holds its row index, converted late-bound to Integer.
        Index = eventSender.tag
        ' Produces an eight-digit year, month and day followed by ".csv", using the local clock.
        sDate = Format(Now(), "yyyyMMdd") & ".csv"
        txtFilename(Index).Text = sDate

    End Sub

    Private Sub cmdProxySetup_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdProxySetup.Click
        On Error GoTo ErrorHandler

        Dim FProxy As New frmProxy(cSettings, cLog)
        FProxy.ShowDialog()

        Exit Sub

ErrorHandler:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdRetrieveAndScan_Click(eventSender As Object, eventArgs As EventArgs) Handles _cmdRetrieveAndScan_2.Click, _cmdRetrieveAndScan_1.Click, _cmdRetrieveAndScan_0.Click
        On Error GoTo ErrorHandler
        Dim Index As Integer

        ' Tag selects the row, so the same handler serves all three scan buttons.
        Index = eventSender.tag

        If Trim$(txtRetrieveURL(Index).Text) = "" Then
            MsgBox("Please supply a URL", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        If Trim$(txtFilename(Index).Text) = "" Then
            MsgBox("Please supply a filename to use locally", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' Scheduling happens only when either offset is non-zero; Val reads the leading number, so
        ' blank or non-numeric text counts as 0 and falls through to an immediate download with
        ' DoScan True.
        If Val(txtHourOffset(Index).Text) <> 0 Or Val(txtMinOffset(Index).Text) <> 0 Then
            If Val(txtHourOffset(Index).Text) < 0 Or Val(txtHourOffset(Index).Text) > 23 Then
                MsgBox("You can only enter 0 to 23 in the hour box", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            If Val(txtMinOffset(Index).Text) < 0 Or Val(txtMinOffset(Index).Text) > 59 Then
                MsgBox("You can only enter 00 to 59 in the Minutes box", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            ' The validated offsets are saved right away as numbers, so they persist even if the
            ' download never runs.
            cSettings.sSet("Downloader_Hour" & (Index + 1), Val(txtHourOffset(Index).Text))
            cSettings.sSet("Downloader_Minute" & (Index + 1), Val(txtMinOffset(Index).Text))
            ' TimeSerial gives a time on day zero, so it can be compared with the current time of
            ' day; for example, offset 6:30 at 14:00 is earlier, so tomorrow's date is added,
            ' while at 05:00 today's date is added.
            AutoDownloadStartTime = TimeSerial(CInt(Val(CStr(Val(txtHourOffset(Index).Text)))), CInt(Val(txtMinOffset(Index).Text)), 0)
            If AutoDownloadStartTime < TimeSerial(Hour(Now), Minute(Now), Second(Now)) Then
                ' Adding OADate values joins the time-of-day fraction to the day number of
                ' midnight; DateSerial with Day + 1 rolls over month and year ends.
                AutoDownloadStartTime = DateTime.FromOADate(AutoDownloadStartTime.ToOADate + DateSerial(Year(Now), Month(Now), Day(Now) + 1).ToOADate)
            Else
                AutoDownloadStartTime = DateTime.FromOADate(AutoDownloadStartTime.ToOADate + DateSerial(Year(Now), Month(Now), Day(Now)).ToOADate)
            End If

            AutoDownloadIndex = 0
            ' The timer polls twice a second rather than waiting the whole interval, so the start
            ' is checked against the clock on each tick.
            DownloadTimer.Interval = 500
            DownloadTimer.Start()
            lblDownload.Text = "Download of " & txtFilename(Index).Text & " will start at " & AutoDownloadStartTime & ". Closing this form will cancel."
            cDelay.DoEvents()
            Exit Sub
        End If

        RetrieveAndImport(txtRetrieveURL(Index).Text, txtFilename(Index).Text, True)

        Exit Sub

ErrorHandler:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub DownloadTimer_Tick(eventSender As Object, eventArgs As EventArgs) Handles DownloadTimer.Tick
        On Error GoTo ErrorHandler

        ' Once the clock passes the start time the timer stops, so the download runs once; it uses
        ' the row 0 controls whichever scan button armed it.
        If Now > AutoDownloadStartTime Then
            DownloadTimer.Stop()
            RetrieveAndImport(_txtRetrieveURL_0.Text, _txtRetrieveFilename_0.Text, True)
        End If

        Exit Sub

ErrorHandler:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    Private Sub RetrieveAndImport(Url As String, Filename As String, Optional DoScan As Boolean = False)
        ' Stopping the timer first keeps a pending scheduled download from firing while this one
        ' runs.
        DownloadTimer.Stop()

        Dim Path As String
        Dim strTempFile As String
        Dim strTempText As String = ""

        If Trim$(Url) = "" Then
            MsgBox("Please supply a URL", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        If Trim$(Filename) = "" Then
            MsgBox("Please supply a filename$", MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        cmdStopDL.Enabled = True : cmdStopDL.Visible = True

        Try
            ' The base URL gets a trailing slash because the filename is appended to it below.
            Url = cFile.AddForwardSlashIfMissing(Url)
            ' The order matters: @YESTERDAY@ first, then YYYY before YY so a four-digit year is
            ' not eaten as two YY tokens. Replace is case-sensitive here, so only upper-case
            ' tokens expand, but any literal MM, DD or YY in the text is also replaced.
            Url = Replace(Url, "@YESTERDAY@", Format(Now().AddDays(-1), "yyyyMMdd"))
            Url = Replace(Url, "YYYY", Format(Now(), "yyyy"))
            Url = Replace(Url, "YY", Format(Now(), "yy"))
            Url = Replace(Url, "MM", Format(Now(), "MM"))
            Url = Replace(Url, "DD", Format(Now(), "dd"))
        Catch ex As Exception
            cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod, False)
            Exit Sub
        End Try

        Try
            ' A leading slash is dropped so the joined URL does not end up with a double slash
            ' after the one added above.
            If Strings.Left(Filename, 1) = "/" Then
                Filename = Mid$(Filename, 2)
            End If
            Filename = Replace(Filename, "@YESTERDAY@", Format(Now().AddDays(-1), "yyyyMMdd"))
            Filename = Replace(Filename, "YYYY", Format(Now(), "yyyy"))
            Filename = Replace(Filename, "YY", Format(Now(), "yy"))
            Filename = Replace(Filename, "MM", Format(Now(), "MM"))
            Filename = Replace(Filename, "DD", Format(Now(), "dd"))
        Catch ex As Exception
            cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod, False)
            Exit Sub
        End Try

        cSubs.BusyMouse()

        lblDownload.Text = "Attempting Download"
        cDelay.DoEvents()

        Url = Url & Filename

        ' Only the file part of the expanded filename is used locally, so subfolders in the remote
        ' name do not create folders under the temp data path.
        strTempFile = IO.Path.Combine(FCVar.TEMP_DATA_PATH, cFile.FileOnly(Filename))

        Dim Success As Integer
        Try
            Try
                ' Any exception from the download is treated the same as a zero return, meaning
                ' failure.
                Success = cInet.DownloadFile(cSettings, Url, strTempFile, False)
            Catch ex As Exception
                Success = 0
            End Try

            If Success = 0 Then
                lblDownload.Text = "Download error"
                ' A failed or partial download is erased so it cannot be imported later.
                cFile.EraseFile(strTempFile)
                DoScan = False
                cmdStopDL.Visible = False
            Else
                cmdStopDL.Visible = False
                lblDownload.Text = "Download complete"
                cDelay.DoEvents()

                NewImp = New clsImportPrices
                If cFile.ExtOnly(strTempFile).ToLower = "zip" Then
                    'we need to unzip it!
                    Dim UnZip As SJZip.clsUnZip
                    ' The Unzip folder is emptied and recreated before unpacking because the whole
                    ' folder is handed to BulkImportFromPath, and files left from an earlier run
                    ' would otherwise be imported again.
                    Path = IO.Path.Combine(FCVar.TEMP_DATA_PATH, "Unzip")
                    cFile.EraseFolder(Path, False)
                    cFile.MkMissingDir(Path)
                    lblDownload.Text = "Unpacking ZIP file"
                    UnZip = New SJZip.clsUnZip(strTempFile)
                    UnZip.UnPackAll(Path)
                    UnZip = Nothing
                    ' The zip is erased after unpacking, whereas a plain downloaded file is kept
                    ' in the temp folder, as the final status text reports.
                    cFile.EraseFile(strTempFile)
                    lblDownload.Text = "Importing data from Unzip folder"
                    NewImp.BulkImportFromPath(Path, True)
                    RaiseEvent ForceRefresh(True)
                Else

                    cFile.LoadTextFile(strTempFile, strTempText, False)
                    ' A case-insensitive search for "<HTML>" catches servers that return an error
                    ' page with a success status.
                    If InStr(1, strTempText, "<HTML>", CompareMethod.Text) <> 0 Then
                        MsgBox("File does not contain data - server sent an html page instead", MsgBoxStyle.OkOnly)
                        cFile.EraseFile(strTempFile)
                        DoScan = False
                    Else
                        lblDownload.Text = "Importing data"
                        cDelay.DoEvents()
                        NewImp.SingleImport(strTempFile)
                        RaiseEvent ForceRefresh(True)
                        lblDownload.Text = "Data downloaded and imported.  (And also saved to " & strTempFile & ")"
                        cDelay.DoEvents()
                    End If

                End If
            End If

            NewImp = Nothing
        Catch ex As Exception
            cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod, False)
            Exit Sub
        End Try

        cSubs.NormalMouse()
    End Sub
    ''' <summary>
    ''' Returns True only when the download succeeded, passed the content checks and was imported;
    ''' otherwise it returns False, either with mvarLastError set or after the exception has been
    ''' shown through ShowMinorError.
    ''' </summary>
    Public Function BackFill(StockCode As String) As Boolean
        Dim URL As String
        Dim TempText As String = ""
        Dim Path As String

        Dim bResult As Boolean
        Dim bError As Boolean

        ' Every "@@@" in the backfill URL is replaced by the stock code, so the check needs at
        ' least one.
        If InStr(txtBackfillURL.Text, "@@@") = 0 Then
            mvarLastError = "The Backfill URL must contain '@@@' as a placemarker for the stock code you wish to download"
            Exit Function
        End If

        cSubs.BusyMouse()
        Try
            ' The stock code is HTML-encoded before substitution, so characters special in markup
            ' are escaped in the URL.
            URL = Replace(txtBackfillURL.Text, "@@@", cHtml.HtmlEncode(StockCode))
        Catch ex As Exception
            cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod, False)
            Exit Function
        End Try

        Try
            ' The response is held in memory rather than saved, so the checks below can inspect
            ' the text before anything is written.
            TempText = cInet.DownloadToString(cSettings, URL)
        Catch ex As Exception
            cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod, False)
            Exit Function
        End Try

        lblDownload.Text = "Download complete"
        cDelay.DoEvents()
        Try
            NewImp = New clsImportPrices
            If TempText.Length = 0 Then
                cSubs.NormalMouse()
                mvarLastError = "No data in downloaded file"
            Else
                ' Responses mentioning "server error" or containing "<html" in any case are
                ' rejected as not being price data.
                If InStr(1, TempText, "server error", CompareMethod.Text) > 0 Or InStr(1, TempText, "<html", CompareMethod.Text) > 0 Then
                    cSubs.NormalMouse()
                    mvarLastError = "Downloaded file does not contain price data"
                Else
                    lblDownload.Text = "Importing data"
                    cDelay.DoEvents()
                    ' SingleImport takes a path, so the text goes to a fixed temp file that is
                    ' erased after import; each call overwrites it.
                    Path = IO.Path.Combine(FCVar.TEMP_DATA_PATH, "BackFill2.txt")
                    cFile.WriteTextFile(Path, TempText, False)
                    NewImp.SingleImport(Path)
                    bError = False
                    cSubs.NormalMouse()
                    cFile.EraseFile(Path)
                    bResult = True
                End If
            End If
        Catch ex As Exception
            cSubs.NormalMouse()
            cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod, False)
            Exit Function
        End Try
        cSubs.NormalMouse()

        Return bResult
    End Function
    ''' <summary>
    ''' Enables the buttons and combo boxes in this form's own Controls collection, hides the
    ''' progress box and clears the status text.
    ''' </summary>
    Private Sub EnableControls()
        On Error GoTo ErrorHandler

        Dim Control As Object

        For Each Control In Me.Controls
            If TypeOf Control Is Button Then Control.Enabled = True
            If TypeOf Control Is ComboBox Then Control.Enabled = True
        Next
        picStatus.Visible = False
        lblDownload.Text = ""
        cDelay.DoEvents()
        Exit Sub

ErrorHandler:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Disables the form's own buttons so another retrieve cannot start during a download; combo
    ''' boxes are set enabled.
    ''' </summary>
    Private Sub DisableControls()
        On Error GoTo ErrorHandler

        Dim Control As Object

        For Each Control In Me.Controls
            If TypeOf Control Is Button Then Control.Enabled = False
            If TypeOf Control Is ComboBox Then Control.Enabled = True

        Next

        lblDownload.Text = ""
        cDelay.DoEvents()

        Exit Sub

ErrorHandler:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub frmFCDownloader_FormClosing(eventSender As Object, eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a user close is intercepted: it is cancelled, the settings are saved and CloseForm
        ' is raised, while other close reasons go ahead without saving.
        If eventArgs.CloseReason = CloseReason.UserClosing Then
            eventArgs.Cancel = True
            ExitForm()
        End If


    End Sub

    Private Sub NewImp_Progress(StatusString As String, CurrentCount As Integer, TotalCount As Integer) Handles NewImp.Progress
        On Error GoTo ErrorHandler
        ' The progress box is shown on the first progress report and redrawn with the current and
        ' total counts on each later one.
        If picStatus IsNot Nothing Then
            picStatus.Visible = True
            cProgress.ShowProgressString(picStatus, CurrentCount, TotalCount, StatusString)
        End If
        Exit Sub

ErrorHandler:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub RIND_Progress(StatusString As String, CurrentCount As Integer, TotalCount As Integer)
        On Error GoTo ErrorHandler
        picStatus.Visible = True
        cProgress.ShowProgressString(picStatus, CurrentCount, TotalCount, StatusString)

        Exit Sub

ErrorHandler:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    Private Sub PriceDB_Progress(StatusString As String, CurrentCount As Integer, TotalCount As Integer) Handles PriceDB.Progress
        Try
            ' Shows the progress box on first use, then draws the counts and status text in it.
            If picStatus.Visible = False Then
                picStatus.Visible = True
            End If
            cProgress.ShowProgressString(picStatus, CurrentCount, TotalCount, StatusString)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub cInet_Status(StatusString As String)
        Try
            lblDownload.Text = StatusString
            cDelay.RegularDoEvents()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' Manual retrieve imports without DoScan; controls are disabled around the call and re-enabled
    ''' afterwards, even when an exception is logged.
    ''' </summary>
    Private Sub cmdRetrieve_Click(eventSender As Object, eventArgs As EventArgs) Handles _cmdRetrieve_0.Click, _cmdRetrieve_1.Click, _cmdRetrieve_2.Click
        Dim Index As Integer

        DisableControls()
        Try
            Index = eventSender.tag
            RetrieveAndImport(txtRetrieveURL(Index).Text, txtFilename(Index).Text)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        EnableControls()
    End Sub
    Private Sub ExitForm()
        Dim Index As Integer

        ' The backfill URL is saved here under a key spelled Downloader_BackFillURL.
        cSettings.sSet("Downloader_BackFillURL", txtBackfillURL.Text)
        For Index = 0 To 2
            cSettings.sSet("Downloader_URL" & (Index + 1), txtRetrieveURL(Index).Text)
            cSettings.sSet("Downloader_File" & (Index + 1), txtFilename(Index).Text)
            ' Hour and minute are saved as the raw box text here, whereas the scan handler saves
            ' them as Val numbers.
            cSettings.sSet("Downloader_Hour" & (Index + 1), txtHourOffset(Index).Text) '9/06 added
            cSettings.sSet("Downloader_Minute" & (Index + 1), txtMinOffset(Index).Text) '9/06 added
        Next

        RaiseEvent CloseForm()
    End Sub

    ''' <summary>
    ''' Hides the scheduling controls of all three rows, so only the plain retrieve buttons and the
    ''' backfill URL stay visible.
    ''' </summary>
    Private Sub DisableProFeatures()
        For I As Integer = 0 To 2
            txtHourOffset(I).Visible = False
            txtMinOffset(I).Visible = False
            cmdRetrieveAndScan(I).Visible = False
        Next
        _lblAt_0.Visible = False
        _lblAt_1.Visible = False
        _lblAt_2.Visible = False
    End Sub
End Class
