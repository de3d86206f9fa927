' Configures, starts, paces and stops intraday price collection for the feed chosen in cmbFeed,
' and merges incoming trades into per-ticker price files. On load, the form restores every feed's
' settings from clsShared.cSettings and selects the saved feed. StartCollect validates and saves
' that feed's fields, then starts it. TimerCollect then drives repeated pause, read and resume
' cycles, and StopCollect tears the feed down. The shared module-level CurrentFeed decides which
' branch each of these methods takes. StopCollect resets it to eFeeds.NOFEED, so StartCollect must
' read it again from the combo before every run.
Option Strict Off
Option Explicit On

Imports PriceDB2.Enums
Imports PriceDB2
Imports System.IO
Imports FC.Data
Imports SJVars
Imports Spacejock


Partial Public Class frmIntraday
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs in two stages: first it checks and persists the settings of the selected feed, leaving
    ''' early with a message on the first bad field, then from L0 onward it opens any link the feed
    ''' needs and schedules the first collection tick.
    ''' </summary>
    Private Sub StartCollect()
        ' On Error GoTo L1

        tssStatus.Text = ""

        ' Settings are reread before each start, so values changed elsewhere since the form loaded
        ' are in effect for this run.
        Call ReadSharedSettings()

        ' The QuoteTracker temp file is deleted whatever feed is chosen, so every run begins
        ' without it.
        If clsShared.cFile.FileExists(QT_TEMP_FILE) Then
            clsShared.cFile.EraseFile(QT_TEMP_FILE)
        End If

        ' The feed is identified by the item data stored on the combo entry, not by its index or
        ' text; for example index 2, "Excel", carries eFeeds.XLFEED as set up in the Load handler.
        CurrentFeed = Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbFeed, cmbFeed.SelectedIndex)

        If CurrentFeed = eFeeds.QTFEED Then
            ' Val turns empty or non-numeric text into 0, so blank delays fail this 1 to 60 check
            ' rather than reaching the timer.
            If Val(txtDelay.Text) < 1 Or Val(txtDelay.Text) > 60 Then
                MsgBox("Delay can only be 1 to 60 seconds")
                Exit Sub
            End If

            clsShared.cSettings.sSet("QTDelay", Val(txtDelay.Text))

            clsShared.cSettings.sSet("QTPort", txtQTPort.Text)

        ElseIf CurrentFeed = eFeeds.IBFEED Then

        ElseIf CurrentFeed = eFeeds.FileFeed Then
            If Val(txtFileFeedFreq.Text) < 1 Or Val(txtFileFeedFreq.Text) > 60 Then
                MsgBox("Delay can only be 1 to 60 minutes")
                Exit Sub
            End If

            clsShared.cSettings.sSet("FileFeedDelay", Val(txtFileFeedFreq.Text))

            clsShared.cSettings.sSet("FileFeedPath", txtSourcePath.Text)
            clsShared.cSettings.sSet("FileFeedChangedOnly", optChangedOnly.Checked)

        ElseIf CurrentFeed = eFeeds.DDEFEED Then
            ' SourceTickerCommandMode is set by the optDDE_STC and optDDE_SCT handlers; it picks
            ' which group of DDE fields is saved here and which is checked below.
            If SourceTickerCommandMode Then

                DebugLog("DDE", "DDE starting in Source|Ticker!Command mode", True)

                clsShared.cSettings.sSet("DDECloseField", txtCloseField.Text)
                clsShared.cSettings.sSet("DDEVolumeField", txtVolumeField.Text)
                clsShared.cSettings.sSet("DDEDateField", txtDateField.Text)
                clsShared.cSettings.sSet("DDETimeField", txtTimeField.Text)
                ' DDESTC is read back in the Load handler to reselect the matching option button
                ' on the next start.
                clsShared.cSettings.sSet("DDESTC", True)
            Else
                DebugLog("DDE", "DDE starting in Source|Command!Ticker mode", True)

                clsShared.cSettings.sSet("DDECommand", txtDDE_SCT_Command.Text)
                clsShared.cSettings.sSet("DDESTC", False)
            End If

            clsShared.cSettings.sSet("DDESource", txtDDESource.Text)
            clsShared.cSettings.sSet("DDESuffix", txtDDESuffix.Text)
            clsShared.cSettings.sSet("DDEPrefix", txtDDEPrefix.Text)

            clsShared.cSettings.sSet("DDEWriteFreq", txtDDEWriteFreq.Text)

            ' Val gives 0 for empty or non-numeric text, which the range check turns away.
            If Val(txtDDEWriteFreq.Text) < 1 Or Val(txtDDEWriteFreq.Text) > 60 Then
                MsgBox("DDE Write frequency must be 1 to 60")

                DebugLog("DDE", "DDE cancelled - frequency out of range 1 - 60", False)

                Exit Sub
            End If

            ' The fields are trimmed back into their text boxes, so the trimmed form is what the
            ' form shows from here on.
            If SourceTickerCommandMode Then
                txtDDESource.Text = Trim(txtDDESource.Text)

                If txtDDESource.Text = "" Then

                    DebugLog("DDE", "DDE cancelled - no source specified", False)

                    MsgBox("No DDE Source specified")
                    Exit Sub
                End If

                txtCloseField.Text = Trim(txtCloseField.Text)

                If txtCloseField.Text = "" Then

                    DebugLog("DDE", "DDE cancelled - Close field not specified", False)

                    MsgBox("Close field required")
                    Exit Sub
                End If
            Else
                txtDDE_SCT_Command.Text = Trim(txtDDE_SCT_Command.Text)

                If txtDDE_SCT_Command.Text = "" Then

                    DebugLog("DDE", "DDE cancelled - No DDE Command specified", False)

                    MsgBox("No DDE Command specified")
                    Exit Sub
                End If
            End If

            DebugLog("DDE", "DDE starting", False)
        ElseIf CurrentFeed = eFeeds.XLFEED Then
            If cmbXLFiles.Text = "" Then
                MsgBox("Please select an Excel file")
                Exit Sub
            End If

            If cmbXLSheets.Text = "" Then
                MsgBox("Please select a sheet within the file")
                Exit Sub
            End If

            If Val(txtXLDelay.Text) < 1 Or Val(txtXLDelay.Text) > 60 Then
                MsgBox("Excel poll delay can only be 1 to 60 seconds")
                Exit Sub
            End If

            ' Any value of 1 or more passes; no upper bound is applied to the first data row.
            If Val(txtXLFirstDataRow.Text) <= 0 Then
                MsgBox("First data row must be greater than 0")
                Exit Sub
            End If

            If Trim(txtXLTickerCol.Text) = "" Then
                MsgBox("Please specify a ticker column (e.g. 'A')")
                Exit Sub
            End If

            If Trim(txtXLDateCol.Text) = "" Then
                MsgBox("Please specify a date column (e.g. 'B')")
                Exit Sub
            End If

            If cmbXLSheets.Text = "" Then
                MsgBox("Please specify a worksheet to read from")
                Exit Sub
            End If

            ' Column letters are saved as typed; only the ticker and date columns must be
            ' non-blank.
            clsShared.cSettings.sSet("XLPollingFrequency", Val(txtXLDelay.Text))
            clsShared.cSettings.sSet("XLFirstDataRow", txtXLFirstDataRow.Text)
            clsShared.cSettings.sSet("XLTickerCol", txtXLTickerCol.Text)
            clsShared.cSettings.sSet("XLDateCol", txtXLDateCol.Text)
            clsShared.cSettings.sSet("XLTimeCol", txtXLTimeCol.Text)
            clsShared.cSettings.sSet("XLCloseCol", txtXLCloseCol.Text)
            clsShared.cSettings.sSet("XLVolumeCol", txtXLVolumeCol.Text)
            clsShared.cSettings.sSet("XLHighCol", txtXLHighCol.Text)
            clsShared.cSettings.sSet("XLLowCol", txtXLLowCol.Text)
            clsShared.cSettings.sSet("XLOpenCol", txtXLOpenCol.Text)
            clsShared.cSettings.sSet("XLFeedFile", cmbXLFiles.Text)
            clsShared.cSettings.sSet("XLFeedSheet", cmbXLSheets.Text)
        ElseIf CurrentFeed = eFeeds.QCFEED Then
        End If

' Reached by falling through once validation succeeds; each branch opens whatever link its feed
' uses before ResumeCollect(True) schedules the first tick at 100 ms.
L0:
        If CurrentFeed = eFeeds.QTFEED Then
            ResumeCollect(True)
        ElseIf CurrentFeed = eFeeds.IBFEED Then
            IBDDELinkStart()
            ResumeCollect(True)
        ElseIf CurrentFeed = eFeeds.FileFeed Then
            ' Unlike the other checks, the empty path check comes after the file-feed settings
            ' have already been saved.
            If Trim(txtSourcePath.Text) = "" Then
                MsgBox("Please specify the path to read data from")
                Exit Sub
            End If

            ResumeCollect(True)
        ElseIf CurrentFeed = eFeeds.DDEFEED Then
            DDELinkStart()
            ResumeCollect(True)
        ElseIf CurrentFeed = eFeeds.XLFEED Then
            ResumeCollect(True)
        ElseIf CurrentFeed = eFeeds.QCFEED Then
            ' QCollector is initialised and then registered; StopCollect undoes these in reverse
            ' order with QCUnRegister followed by QCTerminate.
            QCInitialise()
            QCRegister()
            ResumeCollect(True)
        End If

        Exit Sub

L1:
        ' Error numbers 282 and 285 go to the status bar with a message pump and no log entry,
        ' while any other error is logged and execution resumes at the next statement.
        If Err.Number = 282 Or Err.Number = 285 Then
            tssStatus.Text = Err.Description
            Call cDelay.DoEvents()
        Else
            clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
            Resume Next
        End If
    End Sub

    ''' <summary>
    ''' Calls ExamineExcel and then rebuilds the file list with FillXLFilesCombo, so the combo
    ''' reflects whatever that call found.
    ''' </summary>
    Private Sub cmdXLFilename_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdXLFilename.Click

        ExamineExcel()

        FillXLFilesCombo()

    End Sub

    ''' <summary>
    ''' Restores every feed's controls from saved settings, builds the feed list, selects the saved
    ''' feed and leaves the form in the stopped state, optionally starting collection straight away.
    ''' </summary>
    Private Sub frmIntraday_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' On Error GoTo L0

        Call ReadSharedSettings()

        ' The queue and the QuoteTracker importer are created once per form instance; closing only
        ' hides the form, so they live until the application ends.
        QCQueue = New Collection

        QTImport = New clsImportQT

        cmbFeed.Items.Clear()
        cmbFeed.Items.Add("QuoteTracker")
        ' Each SetItemData call ties a combo position to an eFeeds value, and StartCollect and the
        ' selection loop below rely on this mapping rather than on positions.
        Microsoft.VisualBasic.Compatibility.VB6.SetItemData(cmbFeed, 0, eFeeds.QTFEED)
        cmbFeed.Items.Add("MarketCast")
        Microsoft.VisualBasic.Compatibility.VB6.SetItemData(cmbFeed, 1, eFeeds.MKFEED)
        cmbFeed.Items.Add("Excel")
        Microsoft.VisualBasic.Compatibility.VB6.SetItemData(cmbFeed, 2, eFeeds.XLFEED)
        cmbFeed.Items.Add("DDE Link")
        Microsoft.VisualBasic.Compatibility.VB6.SetItemData(cmbFeed, 3, eFeeds.DDEFEED)
        cmbFeed.Items.Add("Ascii Files")
        Microsoft.VisualBasic.Compatibility.VB6.SetItemData(cmbFeed, 4, eFeeds.FileFeed)
        cmbFeed.Items.Add("QCollector")
        Microsoft.VisualBasic.Compatibility.VB6.SetItemData(cmbFeed, 5, eFeeds.QCFEED)

        txtDDEPrefix.Text = clsShared.cSettings.sGet("DDEPrefix", "")
        txtDDESuffix.Text = clsShared.cSettings.sGet("DDESuffix", "")
        txtDDESource.Text = clsShared.cSettings.sGet("DDESource", "SOURCE")
        txtCloseField.Text = clsShared.cSettings.sGet("DDECloseField", "CLOSE")
        txtVolumeField.Text = clsShared.cSettings.sGet("DDEVolumeField", "")
        txtDateField.Text = clsShared.cSettings.sGet("DDEDateField", "")
        txtTimeField.Text = clsShared.cSettings.sGet("DDETimeField", "")

        txtDelay.Text = CStr(clsShared.cSettings.sGet("QTDelay", "60"))
        txtQTPort.Text = clsShared.cSettings.sGet("QTPort", DefaultQTPort)

        ' Numeric defaults are stored as numbers and converted with CStr so the text boxes always
        ' receive strings.
        txtDDEWriteFreq.Text = CStr(clsShared.cSettings.sGet("DDEWriteFreq", 5))

        txtXLFirstDataRow.Text = clsShared.cSettings.sGet("XLFirstDataRow", 1)
        txtXLTickerCol.Text = clsShared.cSettings.sGet("XLTickerCol", "A")
        txtXLDateCol.Text = clsShared.cSettings.sGet("XLDateCol", "B")
        txtXLTimeCol.Text = clsShared.cSettings.sGet("XLTimeCol", "C")
        txtXLCloseCol.Text = clsShared.cSettings.sGet("XLCloseCol", "G")
        txtXLVolumeCol.Text = clsShared.cSettings.sGet("XLVolumeCol", "H")
        txtXLHighCol.Text = clsShared.cSettings.sGet("XLHighCol", "")
        txtXLOpenCol.Text = clsShared.cSettings.sGet("XLOpenCol", "")
        txtXLLowCol.Text = clsShared.cSettings.sGet("XLLowCol", "")

        XLFeedFile = clsShared.cSettings.sGet("XLFeedFile", "")
        XLFeedSheet = clsShared.cSettings.sGet("XLFeedSheet", "")
        txtXLDelay.Text = CStr(clsShared.cSettings.sGet("XLPollingFrequency", 5))

        txtNQPoll.Text = CStr(clsShared.cSettings.sGet("NQPollingFrequency", 5))
        txtFileFeedFreq.Text = CStr(clsShared.cSettings.sGet("FileFeedDelay", 5))
        txtSourcePath.Text = clsShared.cSettings.sGet("FileFeedPath", "")
        ' The two options form a pair: when "changed only" comes back False, the "all files"
        ' option is checked explicitly so that one of them is always selected.
        optChangedOnly.Checked = clsShared.cSettings.sGet("FileFeedChangedOnly", True)

        If optChangedOnly.Checked = False Then
            optAllFiles.Checked = True
        End If

        MKTProcessQty = CInt(clsShared.cSettings.sGet("MKTProcessQty", 60))
        MKTUpdateInterval = CInt(clsShared.cSettings.sGet("MKTUpdateInterval", 20))

        ' The saved integer is used directly as a CheckState, so the default of 1 shows the box as
        ' checked.
        chkMKTOffMarket.CheckState = CInt(clsShared.cSettings.sGet("MKTOffMarket", 1))

        txtMKTProcessQty.Text = CStr(MKTProcessQty)
        txtMKTUpdateInterval.Text = CStr(MKTUpdateInterval)

        IntradayPadding = clsShared.cSettings.sGet("IntradayPadding", True)

        If clsShared.cSettings.sGet("QTUpdateEOD", False) Then
            chkUpdateEOD.Checked = True
            QTUpdateEOD = True
        Else
            chkUpdateEOD.Checked = False
            QTUpdateEOD = False
        End If

        txtDDE_SCT_Command.Text = clsShared.cSettings.sGet("DDECommand", "DATAFEED")

        If clsShared.cSettings.sGet("DDESTC", True) Then
            optDDE_STC.Checked = True
        Else
            optDDE_SCT.Checked = True
        End If

        If clsShared.cFile.FileExists(QT_HOST_FILE) Then
            clsShared.cFile.LoadTextFile(QT_HOST_FILE, LocalHost, False)
            ' The loaded host text is passed through clsShared.cText.EatCrapFromEnd before it is
            ' used.
            clsShared.cText.EatCrapFromEnd(LocalHost)
        Else
            LocalHost = "127.0.0.1"
            clsShared.cFile.WriteTextFile(QT_HOST_FILE, LocalHost, False)
        End If

        MKTColl = New Collection

        ' Saved values of 0 or less, or not below the combo item count, fall back to QuoteTracker;
        ' anything else is then looked up by item data.
        CurrentFeed = CInt(clsShared.cSettings.sGet("CurrentFeed", 1))
        If CurrentFeed <= 0 Then
            CurrentFeed = eFeeds.QTFEED
        ElseIf CurrentFeed >= cmbFeed.Items.Count Then
            CurrentFeed = eFeeds.QTFEED
        End If

        ' Searches for the combo entry whose item data equals the saved feed; if none matches, the
        ' selection stays as it was.
        For Test As Integer = 1 To cmbFeed.Items.Count
            If Microsoft.VisualBasic.Compatibility.VB6.GetItemData(cmbFeed, Test - 1) = CurrentFeed Then
                cmbFeed.SelectedIndex = Test - 1
                Exit For
            End If
        Next

        ' StopCollect sets CurrentFeed to NOFEED, so it has to run after the combo selection
        ' above, which is where StartCollect later reads the feed from.
        Call StopCollect()

        Call FillQTWatchlist()
        Call FillQTPortfolioCombo()

        ' With auto-feed on, the form is shown and a message pump runs before it is minimised,
        ' then StartCollect takes the feed from the combo just selected.
        If clsShared.cSettings.sGet("IntradayAutoFeed", False) Then
            clsShared.cLog.AddAction("Auto-starting intraday data collection", "", "")

            Me.Show()
            cDelay.DoEvents()
            WindowState = System.Windows.Forms.FormWindowState.Minimized
            Call StartCollect()
        End If

        Exit Sub

L0:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Closing stops the feed, then cancels the close and hides the form instead, so the form
    ''' object and its settings survive to be shown again.
    ''' </summary>
    Private Sub frmIntraday_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Call StopCollect()

        Me.Hide()

        eventArgs.Cancel = True

    End Sub

    ''' <summary>
    ''' Forwards a status string to DisplayStatus.
    ''' </summary>
    Private Sub cQT_Status(ByVal Status As String)
        Call DisplayStatus(Status)
    End Sub

    Private Sub optDDE_SCT_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDDE_SCT.CheckedChanged
        ' Both option handlers act only for the button that became checked, because CheckedChanged
        ' also fires on the one being cleared.
        If eventSender.Checked Then
            Try
                fraDDE_STC.Visible = False
                fraDDE_SCT.Visible = True
                SourceTickerCommandMode = False
            Catch ex As Exception
                clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try
        End If
    End Sub

    Private Sub optDDE_STC_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optDDE_STC.CheckedChanged
        If eventSender.Checked Then
            Try
                fraDDE_STC.Visible = True
                fraDDE_SCT.Visible = False
                SourceTickerCommandMode = True
            Catch ex As Exception
                clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Each tick stops the timer, does the feed's work and restarts it with the configured delay;
    ''' this keeps a slow read from overlapping the next tick and times the interval from when the
    ''' read ends.
    ''' </summary>
    Private Sub TimerCollect_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerCollect.Tick

        Try

            If CurrentFeed = eFeeds.NOFEED Then
                ' A tick arriving after StopCollect has cleared the feed just stops the timer.
                Call PauseCollect()
            ElseIf CurrentFeed = eFeeds.QTFEED Then
                Call PauseCollect()

                ' If ReadQT, ReadXL or ReadFiles throws, the jump to Catch skips ResumeCollect, so
                ' the timer stays stopped until collection is started again.
                Call ReadQT()

                Call ResumeCollect()
            ElseIf CurrentFeed = eFeeds.XLFEED Then
                Call PauseCollect()

                Call ReadXL()

                Call ResumeCollect()
            ElseIf CurrentFeed = eFeeds.FileFeed Then
                Call PauseCollect()

                Call ReadFiles()

                Call ResumeCollect()

            ElseIf CurrentFeed = eFeeds.DDEFEED Then
                ' DDE, QCollector and IB ticks do no reading here; PauseCollect writes buffered
                ' DDE prices for the DDE and IB feeds, and the resume re-arms the timer.
                Call PauseCollect()
                Call ResumeCollect()
            ElseIf CurrentFeed = eFeeds.QCFEED Then
                Call PauseCollect()
                Call ResumeCollect()
            ElseIf CurrentFeed = eFeeds.IBFEED Then
                PauseCollect()
                ResumeCollect()
            End If

        Catch ex As Exception
            tssStatus.Text = ex.Message

            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' After each import, TimerImport is re-enabled, whatever state ImportStoredTrades left it in.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TimerImport.Tick
        Call ImportStoredTrades()

        TimerImport.Enabled = True
    End Sub

    ''' <summary>
    ''' Merges one trade into the price file for its ticker, as a minute bar when Intraday is True
    ''' or a daily bar otherwise, extending an existing bar or creating a new one.
    ''' </summary>
    Private Sub UpdatePriceRecord(ByRef MKTTrade As clsTrade, ByVal Intraday As Boolean)

        Dim PDB As New clsIntradayDB
        Dim p As clsPrice
        Dim MKTPrice As clsPrice
        Dim TickerCode As String
        Dim Volume As Double
        Dim tradeprice As Double
        Dim OpenPrice As Double
        Dim tradedate As Date
        Dim dateonly As Date
        Dim HighPrice As Double
        Dim LowPrice As Double

        TickerCode = MKTTrade.Ticker
        Volume = MKTTrade.Volume
        tradeprice = MKTTrade.Price
        OpenPrice = MKTTrade.OpenPrice

        tradedate = MKTTrade.dDate
        ' Fix drops the fractional, time-of-day part of the OLE date, so for example 45000.75
        ' becomes 45000, midnight of the same day, which keys the daily record.
        dateonly = Date.FromOADate(Fix(tradedate.ToOADate))
        HighPrice = MKTTrade.HighPrice
        LowPrice = MKTTrade.LowPrice

        ' Tickers whose length falls outside MinCodeLen to MaxCodeLen, and trades dated on or
        ' before DateCutoff, are skipped with no log entry.
        If Len(TickerCode) >= MinCodeLen And Len(TickerCode) <= MaxCodeLen Then
            If tradedate > DateCutoff Then

                With PDB
                    p = New clsPrice

                    If Intraday Then
                        ' Intraday bars are keyed to the minute by RemoveSeconds, so every trade
                        ' within one minute updates the same record.
                        p.DateOfTrade = clsShared.cDateSubs.RemoveSeconds(tradedate)
                    Else
                        p.DateOfTrade = dateonly
                    End If

                    Dim Exists As Boolean

                    ' The whole price file for the ticker is loaded on each call, before checking
                    ' whether a record already exists for the bar's date.
                    PDB.LoadPriceFile(TickerCode, True)
                    Exists = PDB.ContainsDate(p.DateOfTrade)

                    If Exists Then
                        Try
                            MKTPrice = PDB.PriceByDate(p.DateOfTrade)

                            ' A zero trade price leaves open, high, low and close untouched; only
                            ' the volume and the intraday flag are updated.
                            If tradeprice <> 0 Then
                                ' Example with an existing Low of 10 and High of 12 and a trade at
                                ' 11 with no low or high given: Low stays 10, High stays 12 and
                                ' Close becomes 11. A trade at 9.5 would lower Low to 9.5.
                                If LowPrice <> 0 And LowPrice <= tradeprice Then
                                    MKTPrice.Low = LowPrice
                                ElseIf tradeprice < MKTPrice.Low Then
                                    MKTPrice.Low = tradeprice
                                End If

                                If HighPrice > tradeprice Then
                                    MKTPrice.High = HighPrice
                                ElseIf tradeprice > MKTPrice.High Then
                                    MKTPrice.High = tradeprice
                                End If

                                MKTPrice.Close = tradeprice
                            End If

                            ' Volume replaces the stored value rather than adding to it, so the
                            ' trade is expected to carry a running total.
                            MKTPrice.Volume = Volume
                            MKTPrice.Intraday = Intraday

                            ' The inverse of DoNotOverwritePrices is passed as the second argument
                            ' to AddPriceToDisk, both here and for new records below.
                            PDB.AddPriceToDisk(MKTPrice, Not DoNotOverwritePrices)

                        Catch ex As Exception
                            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)

                        End Try
                    Else    'exists
                        Try
                            If tradeprice <> 0 Then
                                p.Ticker = TickerCode

                                ' For a new bar, a zero open, low or high falls back to the trade
                                ' price; for example a trade at 11 with low 10.5 and no open or
                                ' high gives Open 11, Low 10.5, High 11, Close 11.
                                If OpenPrice <> 0 Then
                                    p.Open = OpenPrice
                                Else
                                    p.Open = tradeprice
                                End If

                                If LowPrice <> 0 And LowPrice < tradeprice Then
                                    p.Low = LowPrice
                                Else
                                    p.Low = tradeprice
                                End If

                                If HighPrice > tradeprice Then
                                    p.High = HighPrice
                                Else
                                    p.High = tradeprice
                                End If

                                p.Close = tradeprice
                                p.Volume = Volume
                                p.Intraday = Intraday

                                ' A new record is written only when the trade price is non-zero;
                                ' otherwise nothing reaches disk for this bar.
                                Call PDB.AddPriceToDisk(p, Not DoNotOverwritePrices)
                            End If
                        Catch ex As Exception
                            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
                        End Try
                    End If 'exists
                End With
            End If
        End If 'length check
    End Sub

    ''' <summary>
    ''' Stops TimerCollect and marks the feed paused; for the DDE and IB feeds it also writes the
    ''' buffered DDE prices, so every timer tick flushes them.
    ''' </summary>
    Public Sub PauseCollect()

        ' On Error GoTo L0

        TimerCollect.Stop()

        If CurrentFeed = eFeeds.QTFEED Then
            tssStatus.Text = "Feed Paused"

        ElseIf CurrentFeed = eFeeds.XLFEED Then

            tssStatus.Text = "Feed Paused"
        ElseIf CurrentFeed = eFeeds.IBFEED Then
            tssStatus.Text = "Feed Paused"
            Call WriteDDEPrices()
        ElseIf CurrentFeed = eFeeds.QCFEED Then
            tssStatus.Text = "Feed Paused"
        ElseIf CurrentFeed = eFeeds.FileFeed Then
            tssStatus.Text = "Feed Paused"

            Call cDelay.DoEvents()
        ElseIf CurrentFeed = eFeeds.DDEFEED Then
            tssStatus.Text = "Feed Paused"
            Call WriteDDEPrices()
        End If

        Exit Sub

L0:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next

    End Sub

    ''' <summary>
    ''' Sets the collection interval for the current feed, enables the timer and locks the
    ''' configuration controls; Startup gives a 100 ms first tick instead of the configured delay.
    ''' </summary>
    Public Sub ResumeCollect(Optional ByVal Startup As Boolean = False)

        ' On Error GoTo L0

        If CurrentFeed = eFeeds.QTFEED Then
            If Startup Then
                TimerCollect.Interval = 100
            Else
                ' The delay box holds seconds, so for example "30" becomes an interval of 30000
                ' ms.
                TimerCollect.Interval = Val(txtDelay.Text) * 1000
            End If

            TimerCollect.Enabled = True

        ElseIf CurrentFeed = eFeeds.IBFEED Then
            If Startup Then
                TimerCollect.Interval = 100
            Else
                TimerCollect.Interval = Val(txtDDEWriteFreq.Text) * 1000
            End If

            TimerCollect.Enabled = True
            ' The DDE timer runs at a fixed 1000 ms whatever the write frequency is.
            TimerDDE.Interval = 1000
            TimerDDE.Enabled = True
        ElseIf CurrentFeed = eFeeds.QCFEED Then
            ' QCollector uses a fixed interval of 30000 ms; this branch does not set
            ' TimerCollect.Enabled.
            TimerCollect.Interval = 30000
        ElseIf CurrentFeed = eFeeds.FileFeed Then

            If Startup Then
                TimerCollect.Interval = 100
            Else
                TimerCollect.Interval = Val(txtFileFeedFreq.Text) * 1000
            End If

            TimerCollect.Enabled = True
        ElseIf CurrentFeed = eFeeds.DDEFEED Then
            If Startup Then
                TimerCollect.Interval = 100
            Else
                TimerCollect.Interval = Val(txtDDEWriteFreq.Text) * 1000
            End If

            TimerCollect.Enabled = True
            TimerDDE.Interval = 1000
            TimerDDE.Enabled = True
        ElseIf CurrentFeed = eFeeds.XLFEED Then
            If Startup Then
                TimerCollect.Interval = 100
            Else
                TimerCollect.Interval = Val(txtDelay.Text) * 1000
            End If

            TimerCollect.Enabled = True
        End If

        ' Configuration controls stay disabled while a feed runs, so settings saved by
        ' StartCollect cannot change mid-run; with no feed, StopCollect restores the stopped
        ' layout.
        If CurrentFeed <> eFeeds.NOFEED Then
            IntradaySettingsToolStripMenuItem.Enabled = False
            Me.cmbFeed.Enabled = False
            Me.cmdStart.Enabled = False
            Me.cmdStop.Enabled = True
            Me.txtDelay.Enabled = False
            cmdQTBackfillAll.Enabled = False
            txtNQFile.Enabled = False
            txtNQURL.Enabled = False
            txtNQPoll.Enabled = False
            cmdRescanQTPF.Enabled = False
        Else
            Call StopCollect()
        End If

        Exit Sub

L0:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next
    End Sub

    ''' <summary>
    ''' Tears down the running feed, restores the controls and clears CurrentFeed; it also runs at
    ''' form load and close, when it may find no feed active.
    ''' </summary>
    Public Sub StopCollect()

        ' On Error GoTo L1

        tssStatus.Text = "Feed Stopped"
        TimerDDE.Enabled = False
        TimerCollect.Stop()


        ' CurrentFeed is still the active feed here; it is cleared only after the feed-specific
        ' cleanup.
        If CurrentFeed = eFeeds.QTFEED Then
            If QTUpdateEOD Then
                tssStatus.Text = "WARNING! 'Update EOD' selected. At end of day you should import a genuine EOD file to maintain data consistency!"
            End If
        ElseIf CurrentFeed = eFeeds.QCFEED Then
            QCUnRegister()
            QCTerminate()
        ElseIf CurrentFeed = eFeeds.FileFeed Then

        ElseIf CurrentFeed = eFeeds.DDEFEED Then
            ' DDE and IB prices are written once more before the link closes, so buffered values
            ' are not left behind.
            Call WriteDDEPrices()
            Call DDELinkStop()
            tssStatus.Text = "Feed Stopped"
        ElseIf CurrentFeed = eFeeds.IBFEED Then
            Call WriteDDEPrices()
            Call IBDDELinkStop()
            tssStatus.Text = "Feed Stopped"
        ElseIf CurrentFeed = eFeeds.XLFEED Then
            ' Calls ImportStoredTrades until the trade queue is empty, keeping the collection
            ' timer off throughout.
            Do While MKTColl.Count > 0
                TimerCollect.Enabled = False

                ImportStoredTrades()
            Loop

            If Not m_objExcel Is Nothing Then
                ' Excel is quit only while its window is hidden; a visible instance is left
                ' running and only this form's reference to it is released.
                If m_objExcel.Visible = False Then
                    m_objExcel.Quit()

                End If

                m_objExcel = Nothing
            End If
        End If

' Every branch falls through to this point, so the control reset and the NOFEED state apply to
' each feed.
L0:
        TimerImport.Stop()

        Me.cmbFeed.Enabled = True
        Me.cmdStart.Enabled = True
        Me.cmdStop.Enabled = False
        Me.txtDelay.Enabled = True
        cmdQTBackfillAll.Enabled = True
        txtNQFile.Enabled = True
        txtNQURL.Enabled = True
        txtNQPoll.Enabled = True
        cmdRescanQTPF.Enabled = True

        IntradaySettingsToolStripMenuItem.Enabled = True

        ' With CurrentFeed at NOFEED, a tick still queued will only pause, and a later
        ' StartCollect must read the feed from the combo again.
        CurrentFeed = eFeeds.NOFEED

        Exit Sub

L1:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)

        Resume Next

    End Sub

End Class
