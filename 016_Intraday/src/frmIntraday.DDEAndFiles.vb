' Collects intraday prices from several feeds and stores or forwards them. On each DDE timer tick,
' every ticker slot is sampled by StoreDDEPrice, which folds the reading into that slot's
' open/high/low/close/volume for the current minute. When the minute changes, StoreDDEPrice calls
' WriteDDEPrice to save the finished bar, and WriteDDEPrices saves every slot at once. ReadFiles
' gathers text and CSV files from a source folder, optionally only those newer than the last scan,
' and passes them to the bulk importer. Other helpers fill the Excel sheet combo, load shared
' settings, tidy QT files and copy a watchlist into a QT portfolio over local HTTP requests.
Imports System.IO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports CompanyDB2
Imports Importer
Imports PriceDB2
Imports SJVars
Imports FCGlobals
Imports Scanner
Imports WatchIndex
Imports Spacejock

Partial Public Class frmIntraday
    Inherits System.Windows.Forms.Form

#Region " IB "

#End Region

#Region " Excel "

    ''' <summary>
    ''' Lists the worksheets of the workbook chosen in cmbXLFiles and selects the first one. Any
    ''' error jumps straight to the end, leaving the combo with whatever was added so far.
    ''' </summary>
    Private Sub FillXLSheetCombo()

        On Error GoTo exit_sub

        cmbXLSheets.Items.Clear()
        If m_objExcel IsNot Nothing Then
            ' XLBookIndex is 1-based and returns -1 when no workbook matches. The Workbooks(-1)
            ' lookup below then raises, and the error jump leaves the combo empty.
            Dim intXLWorkbookIndex As Integer = XLBookIndex()

            For i As Integer = 1 To m_objExcel.Application.Workbooks(intXLWorkbookIndex).worksheets.Count
                cmbXLSheets.Items.Add(m_objExcel.Application.Workbooks(intXLWorkbookIndex).worksheets(i).Name)
            Next i

            If cmbXLSheets.Items.Count > 0 Then
                cmbXLSheets.SelectedIndex = 0
            End If

        End If

        Exit Sub

exit_sub:
    End Sub

    ''' <summary>
    ''' Returns the 1-based position of the open workbook whose name equals cmbXLFiles.Text,
    ''' attaching to the running application first if no object is held yet. It gives -1 when
    ''' nothing matches, or on any error, and then also shows a status message.
    ''' </summary>
    Private Function XLBookIndex() As Integer

        On Error GoTo HandleError

        Dim i As Integer
        Dim thisname As String
        Dim intReturn As Integer

        intReturn = -1

        ' grab the running instance of excel
        If m_objExcel Is Nothing Then
            ' GetObject with no path attaches to an instance that is already running rather than
            ' starting one. If none is running it raises, and the error handler returns -1.
            m_objExcel = GetObject(, "Excel.Application")
        End If

        For i = 1 To m_objExcel.Application.Workbooks.Count
            thisname = m_objExcel.Application.Workbooks(i).Name
            If thisname = cmbXLFiles.Text Then
                Return i
            End If
        Next i

        Return intReturn

HandleError:
        intReturn = -1
        tssStatus.Text = "Error loading Excel file"
        cDelay.DoEvents()
        Return intReturn

    End Function

#End Region

#Region "Intercapital DDE"

    Private Sub DDELinkStop()
        cLog.AddAction("Stub", Reflection.MethodBase.GetCurrentMethod)
    End Sub

    Private Sub IBDDELinkStart()
    End Sub

    Private Sub IBDDELinkStop()
    End Sub

    Private Sub DDELinkStart()
        cLog.AddAction("Stub", Reflection.MethodBase.GetCurrentMethod)
    End Sub

    ''' <summary>
    ''' Folds the current DDE reading for ticker slot Index into that slot's one-minute bar. Each
    ''' bar is keyed by date plus time truncated to the minute. Example: a slot holds a 10:31 bar
    ''' with O=5, H=5.2, L=4.9, C=5.1. A reading of 5.3 stamped 10:32 first writes the 10:31 bar,
    ''' then resets the slot so that O=H=L=C=5.3.
    ''' </summary>
    Private Sub StoreDDEPrice(ByVal Index As Integer)

        Dim strTicker As String
        Dim dtThisDate As Date
        Dim dtThisTime As Date

        On Error GoTo HandleError

        strTicker = CStr(txtDDECloseLink(Index).Tag)

        ' While collection is paused, readings are dropped entirely, so no bar is started, updated
        ' or written.
        If TimerCollect.Enabled = False Then
            GoTo ExitSub
        End If

        ' Outside command mode only the close link is used. The field boxes are cleared and the
        ' timestamp comes from the clock, with "HH:MM" discarding the seconds.
        If Not SourceTickerCommandMode Then
            'just use the current date & time
            txtDateField.Text = ""
            txtTimeField.Text = ""
            txtVolumeField.Text = ""
            dtThisDate = DateValue(cDateSubs.ShortFormatDate(Now))
            dtThisTime = TimeValue(VB6.Format(Now, "HH:MM"))
        Else
            ' In command mode, an empty date or time field name falls back to the clock. Otherwise
            ' this slot's linked date or time text box supplies the value, which
            ' DateValue/TimeValue must be able to parse or the error handler runs.
            If txtDateField.Text = "" Then
                dtThisDate = DateValue(cDateSubs.ShortFormatDate(Now))
            Else
                dtThisDate = DateValue(txtDDEDateLink(Index).Text)
            End If
            If txtTimeField.Text = "" Then
                dtThisTime = TimeValue(VB6.Format(Now, "HH:MM"))
            Else
                dtThisTime = TimeValue(txtDDETimeLink(Index).Text)
            End If
        End If
        DebugLog("DDE", "DDEDates(" & CStr(Index) & ") is " & CStr(DDEDates(Index)))
        ' A date of FromOADate(0) marks a slot never stamped, so the first reading only starts a
        ' bar and writes nothing.
        If (DDEDates(Index) <> Date.FromOADate(dtThisDate.ToOADate + dtThisTime.ToOADate)) And (DDEDates(Index) <> Date.FromOADate(0)) Then
            'time has rolled over to next price slot
            'so write out the last stored price
            DebugLog("DDE", "Entered new minute. Writing price for  " & strTicker)
            WriteDDEPrice(Index)
            DebugLog("DDE", "Resetting DDE prices in (" & CStr(Index) & ") to 0")
            DDEOpens(Index) = 0
            DDEHighs(Index) = 0
            DDELows(Index) = 0
            DDECloses(Index) = 0
            DDEVolumes(Index) = 0
        Else
            DebugLog("DDE", "Time for " & CStr(Index) & " still in same minute.")
        End If
        ' Adding the OA values joins the whole-day part of the date and the day fraction of the
        ' time into one timestamp.
        DDEDates(Index) = Date.FromOADate(dtThisDate.ToOADate + dtThisTime.ToOADate)
        DebugLog("DDE", "DDEDates(" & CStr(Index) & ") changed to " & CStr(DDEDates(Index)))

        If SourceTickerCommandMode Then
            DebugLog("DDE", "(" & strTicker & ") C: " & txtDDECloseLink(Index).Text & " V: " & txtDDEVolLink(Index).Text & " D: " & txtDDEDateLink(Index).Text & " T: " & txtDDETimeLink(Index).Text)
        Else
            DebugLog("DDE", "(" & strTicker & ") C: " & txtDDECloseLink(Index).Text)
        End If

        ' Volume is only taken in command mode with a volume field named. It replaces the slot's
        ' volume rather than adding to it, and Val yields 0 for text that is not numeric.
        If SourceTickerCommandMode Then
            If txtVolumeField.Text = "" Then
                DDEVolumes(Index) = 0
            Else
                DDEVolumes(Index) = Val(DDECleanString(txtDDEVolLink(Index).Text))
            End If
        Else
            DDEVolumes(Index) = 0
        End If

        DebugLog("DDE", strTicker & " DDECloses(" & CStr(Index) & ") changed from " & CStr(DDECloses(Index)) & " to " & CStr(Val(txtDDECloseLink(Index).Text)))
        ' Zero doubles as "unset" for open and low. The first reading of a bar becomes its open,
        ' and a zero low is always replaced, so a genuine zero price cannot be told apart from no
        ' price.
        DDECloses(Index) = Val(txtDDECloseLink(Index).Text)
        If DDEOpens(Index) = 0 Then
            DDEOpens(Index) = DDECloses(Index)
        End If
        If (DDECloses(Index) < DDELows(Index)) Or (DDELows(Index) = 0) Then
            DDELows(Index) = DDECloses(Index)
        End If
        If DDECloses(Index) > DDEHighs(Index) Then
            DDEHighs(Index) = DDECloses(Index)
        End If
        DebugLog("DDE", "Updated price of " & strTicker & " to O:" & CStr(DDEOpens(Index)) & " H:" & CStr(DDEHighs(Index)) & " L:" & CStr(DDELows(Index)) & " C:" & CStr(DDECloses(Index)))

ExitSub:

        Exit Sub

HandleError:

        DebugLog("DDE", Err.Description & " in StoreDDEPrice")
        tssStatus.Text = Err.Description
        cDelay.DoEvents()

        GoTo ExitSub

        Resume Next

    End Sub

    ''' <summary>
    ''' Trims the text and removes carriage returns, so a trailing CR in the link text does not
    ''' reach Val. On an error it logs and carries on, returning whatever was built so far.
    ''' </summary>
    Private Function DDECleanString(ByVal DirtyString As String) As String

        On Error GoTo HandleError

        Dim strReturn As String

        strReturn = cText.cTrim(DirtyString)
        strReturn = Replace(strReturn, vbCr, "")

ExitFunction:

        Return strReturn

HandleError:

        cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Function

    ''' <summary>
    ''' Writes the in-progress bar of every slot from 0 to TickerCount-1. The arrays are not reset
    ''' here, so a slot's bar can be written again when its minute ends in StoreDDEPrice.
    ''' </summary>
    Private Sub WriteDDEPrices()

        Dim i As Integer

        On Error GoTo HandleError

        DebugLog("DDE", "Writing prices for " & CStr(cDDET.TickerCount) & " tickers")

        tssStatus.Text = "Writing..."
        cDelay.DoEvents()

        For i = 0 To cDDET.TickerCount - 1
            WriteDDEPrice(i)
        Next i

        tssStatus.Text = "Disk Write: " & VB6.Format(Now, "HH:MM:SS")
        DebugLog("DDE", "Wrote prices at " & VB6.Format(Now, "HH:MM:SS"))
        cDelay.DoEvents()

ExitSub:

        Exit Sub

HandleError:

        cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    ''' <summary>
    ''' Builds an intraday price record from slot Index and hands it to the intraday DB. Zero close,
    ''' high or low are filled from the open. Example: O=5, H=0, L=0, C=0 is written as 5/5/5/5.
    ''' When the open is also zero, nothing is written.
    ''' </summary>
    Private Sub WriteDDEPrice(ByVal Index As Integer)

        Dim cIDB As clsIntradayDB
        Dim cP As clsPrice

        On Error GoTo HandleError

        cIDB = New clsIntradayDB

        '-- Update DDE Prices

        cP = New clsPrice

        cP.Ticker = CStr(txtDDECloseLink(Index).Tag)
        cP.DateOfTrade = DDEDates(Index)
        cP.Open = DDEOpens(Index)
        cP.High = DDEHighs(Index)
        cP.Low = DDELows(Index)
        cP.Close = DDECloses(Index)
        cP.Volume = DDEVolumes(Index)
        cP.Intraday = True

        'only update price if we have actually received a valid price (give close a valid value)
        If cP.Close = 0 Then
            cP.Close = cP.Open
        End If

        If cP.High = 0 Then
            cP.High = cP.Open
        End If

        If cP.Low = 0 Then
            cP.Low = cP.Open
        End If

        If cP.Close <> 0 Then
            DebugLog("DDE", "Writing price for: " & cP.Ticker)
            DebugLog("DDE", "D: " & CStr(cP.DateOfTrade) & " O: " & CStr(cP.Open) & " H:" & CStr(cP.High) & " L: " & CStr(cP.Low) & " C: " & CStr(cP.Close) & " V: " & CStr(cP.Volume))
            cIDB.AddPriceToDisk(cP, True)
        Else
            DebugLog("DDE", "Not writing price for: " & cP.Ticker & " - Close is 0")
        End If

ExitSub:

        ' Both objects are released even after an error, because Resume Next carries on down to
        ' this point.
        cP = Nothing
        cIDB = Nothing

        Exit Sub

HandleError:

        cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

#End Region

#Region "QC Hard Code"

    Private Sub QCInitialise()
        cLog.AddAction("Stub", Reflection.MethodBase.GetCurrentMethod)
    End Sub

    Private Sub QCTerminate()
        cLog.AddAction("Stub", Reflection.MethodBase.GetCurrentMethod)
    End Sub

    Private Sub QCRegister()
        cLog.AddAction("Stub", Reflection.MethodBase.GetCurrentMethod)
    End Sub

    Private Sub QCUnRegister()
        cLog.AddAction("Stub", Reflection.MethodBase.GetCurrentMethod)
    End Sub

#End Region

#Region " Shared DDE Tick "

    ''' <summary>
    ''' Samples every ticker slot once per tick. The timer is switched off during the loop so that
    ''' the DoEvents calls inside StoreDDEPrice cannot fire this handler again mid-loop. After the
    ''' loop the status bar shows the last ticker's value.
    ''' </summary>
    Private Sub TimerDDE_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerDDE.Tick

        Dim i As Integer

        On Error GoTo HandleError

        TimerDDE.Enabled = False

        For i = 0 To cDDET.TickerCount - 1

            StoreDDEPrice(i)
            tssStatus.Text = (txtDDECloseLink(i).Tag & ": " & txtDDECloseLink(i).Text)

        Next i

        cDelay.DoEvents()
        ' With Resume Next, an error in the loop still reaches this line, so sampling resumes on
        ' the next tick.
        TimerDDE.Enabled = True

ExitSub:

        Exit Sub

HandleError:

        cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    Private Sub txtQCData_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtQCData.TextChanged

        On Error GoTo HandleError

        ' Every text change queues the whole current text of the box as a separate item.
        QCQueue.Add(txtQCData.Text)

ExitSub:

        Exit Sub

HandleError:

        cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

#End Region

#Region " Shared Debug Log "

    ''' <summary>
    ''' Logs only when DebugMode is on. It writes a timestamped line to the file named by FilePrefix
    ''' plus "log.txt" in DATAPATH; for example "DDE" gives DDElog.txt. The file is opened and
    ''' closed on each call. DeleteFirst recreates the file and writes a header line with the
    ''' application name and version first.
    ''' </summary>
    Private Sub DebugLog(ByVal FilePrefix As String, ByVal Message As String, Optional ByVal DeleteFirst As Boolean = False)

        Dim strLogFile As String
        Dim fs As StreamWriter

        On Error GoTo LogError

        If Not DebugMode Then
            GoTo ExitSub
        End If

        strLogFile = Path.Combine(DATAPATH, FilePrefix & "log.txt")

        If DeleteFirst Then
            fs = cFile.CreateOutputFile(strLogFile)
            If fs Is Nothing Then GoTo ExitSub
            fs.WriteLine(Now & vbTab & My.Application.Info.AssemblyName & " " & cSubs.AppVersion)
        Else
            fs = cFile.OpenAppendFile(strLogFile)
        End If

        If fs Is Nothing Then GoTo ExitSub
        fs.WriteLine(Now & vbTab & Message)
        fs.Close()

ExitSub:
        Exit Sub

LogError:
        cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

#End Region

#Region " Quote Tracker"

    ''' <summary>
    ''' Shows progress at most about once a second. Timer counts seconds since midnight. After a
    ''' message is shown at t, the stored value becomes t+0.5, so calls with t &lt;= Timer &lt; t+1
    ''' are skipped. Example: shown at 100.0, the next shown is at 101.0 or later. The lower bound
    ''' means that when Timer wraps back near zero at midnight, the next call is shown at once.
    ''' </summary>
    Private Sub QTImport_Progress(ByVal ProgressString As String) Handles QTImport.Progress

        Static dblLastSecond As Single

        On Error GoTo HandleError

        If Timer < dblLastSecond + 0.5 And Timer >= dblLastSecond - 0.5 Then Exit Sub
        dblLastSecond = CSng(Timer + 0.5)
        tssStatus.Text = ProgressString
        cDelay.DoEvents()

        Exit Sub

HandleError:

        cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)

        Resume Next

    End Sub

#End Region ' Quote Tracker

#Region " Display Status "

    ''' <summary>
    ''' Same throttling as QTImport_Progress but with 0.25. After a message is shown at t, calls
    ''' with t &lt;= Timer &lt; t+0.5 are skipped, which gives the half-second limit described
    ''' below.
    ''' </summary>
    Private Sub DisplayStatus(ByVal StringToShow As String)

        ' Call from then import progress functions so that the main program loop gets called
        ' At most every half second.  At earlier versions of the code, the message loop
        ' was getting too many calls and never processing them.

        Static dblLastSecond As Single

        If Timer < dblLastSecond + 0.25 And Timer >= dblLastSecond - 0.25 Then Exit Sub
        dblLastSecond = CSng(Timer + 0.25)
        tssStatus.Text = StringToShow
        cDelay.DoEvents()

    End Sub

#End Region

#Region " File Feed "

    ''' <summary>
    ''' Imports every .txt and .csv file from the source folder, or only those newer than the last
    ''' scan when the changed-only option is set. File names are joined to the folder path in a
    ''' separate Snapshot, which is passed to the bulk importer. With no files it only sets the
    ''' status and returns.
    ''' </summary>
    Private Sub ReadFiles()

        Dim clsIPFiles As clsImportPrices
        Dim FileNames As Collection
        Dim Snapshot As Collection
        Dim intFiles, i As Integer
        Dim blnChangedOnly As Boolean

        'Read all the .txt and .csv files in from the source folder
        txtSourcePath.Text = Trim$(cFile.AddSlashIfMissing(txtSourcePath.Text))

        FileNames = New Collection
        blnChangedOnly = optChangedOnly.Checked
        If blnChangedOnly Then
            'Newer option
            Dim dtReadStart As Date = Now
            cFile.FillFilesAfterDate(txtSourcePath.Text, "*.txt;*.csv", FileNames, FILEFEEDLastReadTime)
            FILEFEEDLastReadTime = dtReadStart
            lblFileFeedCutoff.Text = "Must be newer than " & cDateSubs.ShortFormatDate(FILEFEEDLastReadTime) & " " & VB6.Format(FILEFEEDLastReadTime, "HH:MM:SS")
        Else
            'Old option
            cFile.FillFiles(txtSourcePath.Text, "*.txt;*.csv", FileNames)
        End If

        intFiles = FileNames.Count

        Snapshot = New Collection

        If intFiles = 0 Then
            If blnChangedOnly Then
                tssStatus.Text = "No new files in source folder"
            Else
                tssStatus.Text = "No files in source folder"
            End If
            cDelay.DoEvents()
            Exit Sub
        End If

        tssStatus.Text = "Importing " & intFiles & " files"
        cDelay.DoEvents()
        For i = 1 To intFiles
            Snapshot.Add(Path.Combine(txtSourcePath.Text, CStr(FileNames(i))))
        Next i

        FileNames.Clear()

        clsIPFiles = New clsImportPrices
        clsIPFiles.BulkImportFiles(Snapshot, False)
        clsIPFiles = Nothing
        tssStatus.Text = "Last import: " & VB6.Format(Now, "HH:MM:SS")
        cDelay.DoEvents()

        Snapshot.Clear()

    End Sub

#End Region

#Region " DB Independent "

    Private Sub ReadSharedSettings()

        ' Sets the paths and globals used by the rest of the form. DebugMode is read here, so
        ' DebugLog writes nothing until this has run.
        QT_HOST_FILE = Path.Combine(DATAPATH, "QTHOST.ini")
        QT_TEMP_FILE = Path.Combine(DATAPATH, "qtdata.csv")
        QT_BACKUP_FILE = Path.Combine(DATAPATH, "backup.csv")
        MaxCodeLen = CInt(cSettings.sGet("MaxCodeLen", 40))
        MinCodeLen = CInt(cSettings.sGet("MinCodeLen", 1))
        DoNotOverwritePrices = cSettings.sGet("DoNotOverwritePrices", False)
        SubtractIntradayVolume = cSettings.sGet("IntradaySubtractVolume", True)
        DateCutoff = cSettings.sGet("DateCutoff", Date.FromOADate(0))
        DoNotAddNewCompanies = cSettings.sGet("DoNotAddNewCompanies", False)
        DebugMode = cSettings.sGet("IntradayDebug", False)
        HourOffset = CInt(cSettings.sGet("IntradayHourOffset", 0))
        MinuteOffset = CInt(cSettings.sGet("IntradayMinuteOffset", 0))

    End Sub

    ''' <summary>
    ''' Deletes the QT temp and backup files if they exist. A failure on the first is logged and the
    ''' second is still tried.
    ''' </summary>
    Private Sub CleanUpQTFiles()

        On Error GoTo HandleError

        If cFile.FileExists(QT_TEMP_FILE) Then
            cFile.EraseFile(QT_TEMP_FILE)
        End If

        If cFile.FileExists(QT_BACKUP_FILE) Then
            cFile.EraseFile(QT_BACKUP_FILE)
        End If

ExitSub:

        Exit Sub

HandleError:

        cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    ''' <summary>
    ''' The combo holds the watchlist objects themselves and displays their TitleWithCount.
    ''' cmdCreateQTPFFrom_Click casts SelectedItem back to clsWatchListItem.
    ''' </summary>
    Private Sub FillQTWatchlist()

        Dim objThisItem As clsWatchListItem

        cmbWL.Items.Clear()
        cmbWL.DisplayMember = "TitleWithCount"
        For Each objThisItem In cWLs
            cmbWL.Items.Add(objThisItem)
        Next

    End Sub

    ''' <summary>
    ''' Turns the portfolio text from ReadQTPortfolios into combo entries, one per line with exactly
    ''' two comma-separated fields, holding the ID and Title trimmed. Lines with any other field
    ''' count are skipped, so a title containing a comma is dropped. Any exception leaves the combo
    ''' empty and reports the failure.
    ''' </summary>
    Private Sub FillQTPortfolioCombo()

        Dim objNextPF As clsQTPF
        Dim strLines(), strLine As String
        Dim strOne() As String
        Dim strResult As String = ""

        cmbQTPortfolio.Items.Clear()

        Try
            tssStatus.Text = "Reading QT Portfolios"
            strResult = ReadQTPortfolios()

            strLines = strResult.Split(ControlChars.CrLf)

            For Each strLine In strLines
                strOne = strLine.Split(CChar(","))
                If strOne.Length = 2 Then
                    objNextPF = New clsQTPF
                    objNextPF.ID = strOne(0).Trim
                    objNextPF.Title = strOne(1).Trim
                    cmbQTPortfolio.Items.Add(objNextPF)
                End If
            Next

            cmbQTPortfolio.DisplayMember = "Title"
            If cmbQTPortfolio.Items.Count > 0 Then
                cmbQTPortfolio.SelectedIndex = 0
            End If

        Catch ex As Exception
            tssStatus.Text = "Unable to read portfolio data from Quotetracker"
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the tickers of the selected QT portfolio with those of the companies in the
    ''' selected watchlist. It first sends a remove request with the portfolio's current list, then
    ''' an add request with the new list. A response starting "OK" counts as success; anything else
    ''' is shown in the status bar. Both combos need a selection.
    ''' </summary>
    Private Sub cmdCreateQTPFFrom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCreateQTPFFrom.Click

        'this will add the content from the selected watchlist to the selected portfolio
        Dim qtpf As clsQTPF
        Dim wLI As clsWatchListItem
        Dim strScript As String
        Dim strResult As String
        Dim strPortID, strOldTickers, strNewTickers As String
        Dim co As clsCompany

        If cmbQTPortfolio.SelectedIndex < 0 Then Exit Sub
        If cmbWL.SelectedIndex < 0 Then Exit Sub
        qtpf = CType(cmbQTPortfolio.SelectedItem(), clsQTPF)

        'Blank existing tickers first
        strPortID = qtpf.ID
        strOldTickers = ReadTickerList(strPortID)
        ' An empty current list skips the remove request altogether. A failed removal is shown but
        ' does not stop the add.
        If strOldTickers <> "" Then
            strScript = "http://" & LocalHost & ":" & Trim$(txtQTPort.Text) & "/req?RemoveStocksFromPort(" & strPortID & "," & strOldTickers & ")"
            strResult = cQT.DownloadToString(BlankSettings, strScript)
            If Not strResult.StartsWith("OK") Then
                tssStatus.Text = strResult
            End If
        End If

        wLI = CType(cmbWL.SelectedItem(), clsWatchListItem)
        strNewTickers = ""
        For Each co In cCo
            If co.InWatchByID(wLI.ID) Then
                strNewTickers = strNewTickers & co.Ticker & ","
            End If
        Next
        ' Drops the trailing comma; for example, companies A and B give "A,B". If no company is in
        ' the watchlist, the add request is still sent, with an empty list.
        If strNewTickers.EndsWith(",") Then strNewTickers = strNewTickers.Remove(strNewTickers.Length - 1, 1)

        strScript = "http://" & LocalHost & ":" & Trim$(txtQTPort.Text) & "/req?AddStocksToPort(" & strPortID & "," & strNewTickers & ")"
        strResult = cQT.DownloadToString(BlankSettings, strScript)
        If strResult.StartsWith("OK") Then
            tssStatus.Text = "Portfolio created"
        Else
            tssStatus.Text = strResult
        End If

    End Sub

#End Region

End Class
