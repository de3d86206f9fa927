' Drives the intraday form's feed selection, start and stop buttons, exit handling and
' QuoteTracker backfill. Changing the feed combo hides every feed panel and then shows the one for
' the chosen feed. Each backfill handler pauses the collection timer if it is running and asks the
' local QuoteTracker HTTP port for time-and-sales text. QTBackfill turns that text into clsTrade
' objects queued in MKTColl, then drains the queue through ImportStoredTrades before collection
' resumes. Most handlers use On Error GoTo PROC_ERR, which logs the error and resumes at the
' statement after the failing one.
Option Strict Off
Option Explicit On
Imports System.IO
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports SJVars.clsShared
Imports Spacejock

Partial Public Class frmIntraday
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region

    Private Sub chkPad1MinCharts_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error GoTo PROC_ERR
        Exit Sub
PROC_ERR:
        cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub chkUpdateEOD_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkUpdateEOD.CheckStateChanged
        On Error GoTo PROC_ERR
        ' Mirrors the checkbox into QTUpdateEOD, which ExitForm saves to settings.
        If chkUpdateEOD.Checked = True Then
            QTUpdateEOD = True
        Else
            QTUpdateEOD = False
        End If
        Exit Sub
PROC_ERR:
        cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub cmbFeed_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbFeed.SelectedIndexChanged
        On Error GoTo PROC_ERR

        ' CurrentFeed takes the selected entry's item data, not its index, so it can be compared
        ' with the eFeeds values below.
        CurrentFeed = GetItemData(cmbFeed, cmbFeed.SelectedIndex)

        ' Every panel is hidden first, so at most one is visible afterwards; a feed with no branch
        ' below leaves all of them hidden.
        FileFeedFrame.Visible = False
        QT.Visible = False
        MKT.Visible = False
        Netquote.Visible = False
        DDE.Visible = False
        Excel.Visible = False
        QCollect.Visible = False
        IB.Visible = False
        If CurrentFeed = eFeeds.QTFEED Then
            QT.Visible = True
        ElseIf CurrentFeed = eFeeds.QCFEED Then
            QCollect.Visible = True
        ElseIf CurrentFeed = eFeeds.DDEFEED Then
            DDE.Visible = True
        ElseIf CurrentFeed = eFeeds.IBFEED Then
            IB.Visible = True
        ElseIf CurrentFeed = eFeeds.XLFEED Then
            Excel.Visible = True
        ElseIf CurrentFeed = eFeeds.FileFeed Then
            FileFeedFrame.Visible = True
        End If
        Exit Sub
PROC_ERR:
        cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub cmbXLFiles_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbXLFiles.SelectedIndexChanged
        FillXLSheetCombo()
    End Sub

    Private Sub ExitForm()
        On Error GoTo PROC_ERR

        ' A nonzero CurrentFeed counts as an active feed, so Stop is clicked to end collection
        ' before settings are saved.
        If CurrentFeed Then cmdStop.PerformClick()
        cSettings.sSet("SubtractIntradayVol", SubtractIntradayVolume)
        ' Saves the combo's current item data rather than the CurrentFeed variable.
        cSettings.sSet("CurrentFeed", GetItemData(cmbFeed, cmbFeed.SelectedIndex))
        cSettings.sSet("QTUpdateEOD", QTUpdateEOD)

        ' Hiding and pumping events first lets the form vanish before the file cleanup runs.
        Me.Hide()
        cDelay.DoEvents()
        CleanUpQTFiles()
        Exit Sub
PROC_ERR:
        cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub cmdQTBackfillSingle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQTBackfillSingle.Click
        On Error GoTo PROC_ERR

        ReadSharedSettings()
        Dim OffsetTime As DateTime
        Dim Ticker As String = Trim(txtQTTicker.Text)
        If Ticker = "" Then MsgBox("Please enter a ticker") : Exit Sub
        ' Refuses to backfill while QTConnected is set.
        If QTConnected Then
            tssStatus.Text = "Already reading from Quotetracker"
            cDelay.DoEvents()
            Exit Sub
        End If
        Dim CollectPaused As Boolean
        ' The timer is paused so backfilled imports do not interleave with live collection;
        ' CollectPaused records whether to resume afterwards.
        If TimerCollect.Enabled Then
            CollectPaused = True
            PauseCollect()
        End If

        ' GetOffset is read as an OLE Automation date value, and QTBackfill adds it to every trade
        ' timestamp.
        OffsetTime = DateTime.FromOADate(GetOffset)
        cSubs.BusyMouse()
        cmdQTBackfillSingle.Enabled = False
        Dim TradesRead = QTBackfill(OffsetTime, Ticker)
        If TradesRead = 0 Then
            tssStatus.Text = "Backfill complete, no prices found"
        Else
            tssStatus.Text = "Backfill complete, " & TradesRead & " prices added"
            cLog.AddDebug("Backfill complete, " & TradesRead & " prices added")
        End If
        cDelay.DoEvents()
        cmdQTBackfillSingle.Enabled = True
        cSubs.NormalMouse()
        If CollectPaused Then ResumeCollect(False)
        Exit Sub
PROC_ERR:
        cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub cmdQTBackfillAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQTBackfillAll.Click
        On Error GoTo PROC_ERR

        ReadSharedSettings()

        If QTConnected Then
            tssStatus.Text = "Already reading from Quotetracker"
            cDelay.DoEvents()
            Exit Sub
        End If
        Dim CollectPaused As Boolean
        If TimerCollect.Enabled Then
            CollectPaused = True
            PauseCollect()
        End If

        Dim Iter As Integer, TradesRead As Integer

        Dim OffsetTime As DateTime
        OffsetTime = DateTime.FromOADate(GetOffset)

        cSubs.BusyMouse()

        Dim TickerList As String, WatchlistURL As String, Tickers() As String
        Dim TickerCount As Integer

        ' EnumSymbols replies with an "OK" status line, followed after the first line feed by
        ' comma-separated symbols.
        WatchlistURL = "http://" & LocalHost & ":" & Trim(txtQTPort.Text) & "/req?EnumSymbols"
        cLog.AddDebug("Reading ticker list for QT backfill")
        TickerList = cQT.DownloadToString(BlankSettings, WatchlistURL)
        If Not TickerList.StartsWith("OK") Then
            tssStatus.Text = "Failed to connect to Quotetracker"
            cSubs.NormalMouse()
            cDelay.DoEvents()
            If CollectPaused Then ResumeCollect(False)
            Exit Sub
        End If

        cmdQTBackfillAll.Enabled = False
        cmdQTBackfillSingle.Enabled = False
        ' Drops the status line, so "OK" + vbLf + "AAA,BBB" gives Tickers {AAA, BBB}, UBound 1,
        ' and a log entry of 2 tickers.
        TickerList = Mid(TickerList, InStr(TickerList, vbLf) + 1)
        Tickers = Split(TickerList, ",")
        TickerCount = UBound(Tickers)
        cLog.AddDebug(TickerCount + 1 & " tickers")
        ' Backfills each symbol in turn, summing the imported counts.
        For Iter = 0 To TickerCount
            TradesRead = TradesRead + QTBackfill(OffsetTime, Tickers(Iter))
        Next
        tssStatus.Text = "Backfill complete, " & TradesRead & " prices added"
        cLog.AddDebug("Backfill complete, " & TradesRead & " prices added")
        cDelay.DoEvents()
        cmdQTBackfillAll.Enabled = True
        cmdQTBackfillSingle.Enabled = True
        cSubs.NormalMouse()
        If CollectPaused Then ResumeCollect(False)
        Exit Sub
PROC_ERR:
        ' QTBackfill raises 23575 when the user cancels its debug message box. The remaining
        ' tickers are skipped, the buttons and mouse are restored, and collection resumes. Other
        ' errors are logged and execution resumes at the next line.
        If Err.Number = 23575 Then
            tssStatus.Text = "Cancelled by user"
            cSubs.NormalMouse()
            cmdQTBackfillAll.Enabled = True
            cmdQTBackfillSingle.Enabled = True
            If CollectPaused Then ResumeCollect(False)
            Exit Sub
        End If
        cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub

    ''' <summary>
    ''' Returns the sum of ImportStoredTrades results. It has no error handler of its own, so a
    ''' raised 23575 reaches the caller's PROC_ERR.
    ''' </summary>
    Private Function QTBackfill(OffSetTime As DateTime, Ticker As String) As Integer
        Dim EncodedTicker, LocalURL As String, TradesRead As Integer
        Dim TimeSalesText As String, Lines As Integer, Elems() As String
        Dim TradeDate As String, sLines() As String
        Dim T As clsTrade
        Dim LocalVolume As Double

        TimeSalesText = ""
        ' The ticker is HTML-encoded before being embedded in the GetTimeSales(ticker,0,0)
        ' request.
        EncodedTicker = cHtml.HtmlEncode(Ticker)
        LocalURL = "http://" & LocalHost & ":" & Trim(txtQTPort.Text) & "/req?GetTimeSales(" & EncodedTicker & ",0,0)"
        cLog.AddAction("Backfilling with " & LocalURL, "", "")
        ' Download exceptions are swallowed. TimeSalesText then stays "", which fails the "OK"
        ' test below and is reported as a failed read.
        Try
            TimeSalesText = cQT.DownloadToString(BlankSettings, LocalURL)
        Catch ex As Exception
        End Try
        If Not TimeSalesText.StartsWith("OK") Then
            DisplayStatus("Failed to read " & Ticker)
            cLog.AddAction("QT failed to read " & EncodedTicker, Reflection.MethodInfo.GetCurrentMethod())
        Else
            ' In DebugMode the raw reply is shown, and choosing Cancel aborts the backfill by
            ' raising error 23575.
            If DebugMode Then
                cSubs.NormalMouse()
                If MsgBox("Data for " & Ticker & ": " & vbCr & TimeSalesText, vbOKCancel) = vbCancel Then
                    Err.Raise(23575, , "QTBackFill Cancelled")
                End If
                cSubs.BusyMouse()
            End If
            ' Removes the status line up to the first line feed.
            TimeSalesText = Mid(TimeSalesText, InStr(TimeSalesText, vbLf) + 1)
            ' Without a comma no row can hold trade fields.
            If InStr(TimeSalesText, ",") = 0 Then
                DisplayStatus("No suitable data for " & Ticker)
                cLog.AddAction("No suitable data for " & EncodedTicker, Reflection.MethodInfo.GetCurrentMethod())
            Else
                sLines = Split(TimeSalesText, vbCrLf)
                Lines = sLines.Length
                If Lines > 0 Then
                    For TradesRead = 0 To Lines - 1
                        T = New clsTrade
                        Elems = Split(sLines(TradesRead), ",")
                        ' Rows with five or fewer fields are skipped, but the loop counter still
                        ' advances. After the loop TradesRead equals the line count, so the status
                        ' message counts skipped and blank lines too.
                        If Elems.Length > 5 Then
                            ' The date field is read as month in characters 1-2, day in 4-5 and
                            ' year in the last four. It is rebuilt as day, abbreviated month name
                            ' and year with the local separator, so DateValue parses it whatever
                            ' the regional day/month order.
                            TradeDate = Mid(Elems(0), 4, 2) & cDateSubs.DateSeparator() & MonthName(CInt(Strings.Left(Elems(0), 2)), True) & cDateSubs.DateSeparator() & Strings.Right(Elems(0), 4)
                            ' The timestamp is the sum of the date, the time of field 1 and the
                            ' offset, all as OLE Automation values.
                            T.dDate = DateTime.FromOADate(DateValue(TradeDate).ToOADate + TimeValue(Elems(1)).ToOADate + OffSetTime.ToOADate)
                            T.Ticker = cHtml.HtmlDecode(Ticker)
                            ' Volume is cumulative. The first row gets 0 and each later row adds
                            ' its field 5, so sizes 50, 100, 200 give volumes 0, 100, 300.
                            If TradesRead = 0 Then
                                T.Volume = 0
                                LocalVolume = 0
                            Else
                                LocalVolume += Val(Elems(5))
                                T.Volume = LocalVolume
                            End If
                            T.Price = Val(Elems(2))
                            MKTColl.Add(T)
                            ' Counts each queued trade in TotalMKTPending.
                            TotalMKTPending += 1
                        End If
                    Next
                    DisplayStatus("Read " & TradesRead & " records for " & Ticker)
                    cLog.AddAction("Read " & TradesRead & " records for " & EncodedTicker, Reflection.MethodInfo.GetCurrentMethod())
                    ' Calls ImportStoredTrades until MKTColl is empty, adding each call's count to
                    ' the result.
                    While MKTColl.Count > 0
                        QTBackfill = QTBackfill + ImportStoredTrades
                    End While
                End If
            End If
        End If
        ' Also runs on the failure and no-data paths, so any trades already queued in MKTColl are
        ' imported there as well.
        While MKTColl.Count > 0
            QTBackfill = QTBackfill + ImportStoredTrades
        End While
    End Function

    Private Sub cmdQTDefaults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQTDefaults.Click
        On Error GoTo PROC_ERR
        Dim Response As MsgBoxResult
        Response = MsgBox("Reset QuoteTracker settings to defaults?", vbYesNo)
        If Response = vbNo Then Exit Sub
        ' Setting chkUpdateEOD fires its CheckStateChanged handler, which also clears QTUpdateEOD.
        txtQTPort.Text = DefaultQTPort
        txtDelay.Text = "60"
        chkUpdateEOD.Checked = False
        Exit Sub
PROC_ERR:
        cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub cmdStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStop.Click
        On Error GoTo PROC_ERR
        ' ExitForm also reaches this handler through PerformClick when a feed is active.
        StopCollect()
        Exit Sub
PROC_ERR:
        cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub cmdStart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStart.Click
        ' PauseCollect always runs before StartCollect, so a click during collection passes
        ' through the pause path first.
        PauseCollect()
        StartCollect()
    End Sub
End Class
