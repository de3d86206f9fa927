' Provides the price and company database cleanup window. Most buttons confirm with the user, then
' delete or reset data in one of two ways: directly, through the PriceDB2 intraday or end-of-day
' price objects and the shared CompanyDB2 company collection, or by handing the job to a
' clsPriceCleanup instance. Radio buttons choose whether date-based erasures hit intraday or daily
' prices, and clickable labels hold the dates those erasures use. Direct jobs wrap their work in
' DisableControls and EnableControls. Jobs run through the Cleanup field rely on its events
' instead, which are marshalled onto the form's thread before they touch the status strip. Two
' bulk company removals gather tickers into a clsTickers list, drop protected ones and show a
' preview before erasing; settings are loaded on Load and saved with the company database by
' ExitForm.
#Region "ImportsSet"

Imports FCGlobals.FCVar
Imports FCGlobals.FCSubs
Imports SJVars
Imports Spacejock
#End Region

Public Class frmPriceCleanup

    ''' <summary>
    ''' Shared cleanup worker whose Started, Progress, Finished and Cancelled events are handled at
    ''' the bottom of this form; those handlers busy the mouse, disable controls and drive the
    ''' status strip, so buttons that call Cleanup do not do that work themselves.
    ''' </summary>
    Private WithEvents Cleanup As New clsPriceCleanup

    ''' <summary>
    ''' Delegate signatures used with Me.Invoke so that Cleanup's events run their UI updates on the
    ''' thread that owns the form.
    ''' </summary>
    Delegate Sub ProgressDelegate(ByVal Message As String, ByVal CurrentRecord As Integer, ByVal TotalRecords As Integer)
    Delegate Sub StartedDelegate()

    ''' <summary>
    ''' Clears sectors in memory only; nothing is written here, and the change reaches disk when
    ''' ExitForm writes the company database.
    ''' </summary>
    Private Sub cmdClearSectors_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearSectors.Click
        If MsgBox("This will clear the sector value from all companies. Are you sure?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        CompanyDB2.clsShared.cCo.ClearSectors()
    End Sub

    ''' <summary>
    ''' Runs straight away with no confirmation; any busy state and re-enabling come from Cleanup's
    ''' event handlers.
    ''' </summary>
    Private Sub cmdDelCompWithoutPrices_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelCompWithoutPrices.Click
        Cleanup.DelCompWithoutPrices()
    End Sub

    Private Sub cmdEraseBeforeWithTicker_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEraseBeforeWithTicker.Click

        ' Any failure below shows an error, re-enables controls and resumes at the statement after
        ' the one that failed, so the handler carries on rather than stopping.
        On Error GoTo cmdEraseBeforeWithTicker_Error

        Dim bIsIntra As Boolean
        Dim PDB As PriceDB2.clsPriceDB
        Dim sMsg As String
        Dim dtBefore As Date
        Dim sTicker As String = txtBeforeDateTicker.Text.Trim
        ' The cutoff date is parsed from the label text, which lblBeforeDateAndTicker_Click keeps
        ' in short date format; the default is 365 days before the form loaded.
        dtBefore = DateValue(lblBeforeDateAndTicker.Text)
        bIsIntra = optIntradayPrices.Checked
        If sTicker = "" Then
            MsgBox("Please enter a ticker")
            Exit Sub
        End If
        ' The erasure includes the cutoff day itself, as the message tells the user.
        sMsg = "This will erase all " & WhichType() & " prices for ticker '" & sTicker & "' before (and including) " & dtBefore & ".  Are you sure?"
        If MsgBox(sMsg, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub

        ' The radio button picks the price store: intraday prices go through clsIntradayDB and
        ' daily prices through clsEODDB, both used through the common clsPriceDB type.
        If bIsIntra Then
            PDB = New PriceDB2.clsIntradayDB
        Else
            PDB = New PriceDB2.clsEODDB
        End If

        If bIsIntra Then
            PDB.DeletePricesBefore(sTicker, dtBefore)
        Else
            PDB.DeletePricesBefore(sTicker, dtBefore)
        End If

        Exit Sub

cmdEraseBeforeWithTicker_Error:

        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodInfo.GetCurrentMethod, "index.htm")
        EnableControls()
        Resume Next

    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        ExitForm()
    End Sub

    Private Sub cmdZeroStoploss_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZeroStoploss.Click
        ' The prompt lives here so that ClearStoploss, being Public, can also be called without
        ' asking the user.
        If MsgBox("This will reset all company stoploss values to zero. Are you sure?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ClearStoploss()
        End If
    End Sub
    ''' <summary>
    ''' Sets StopLoss to zero on every company in the shared collection, then writes the company
    ''' file only if the collection reports itself Dirty.
    ''' </summary>
    Public Sub ClearStoploss()

        On Error GoTo cmdZeroStoploss_Click_Error

        clsShared.cSubs.BusyMouse()
        Dim c As CompanyDB2.clsCompany
        For Each c In CompanyDB2.clsShared.cCo
            c.StopLoss = 0
        Next

        If CompanyDB2.clsShared.cCo.Dirty Then
            CompanyDB2.clsShared.CoDB.WriteDatabase(CompanyDB2.clsShared.cCo, XML_COMPANY_FILENAME)
        End If
        clsShared.cSubs.NormalMouse()

        Exit Sub

cmdZeroStoploss_Click_Error:

        clsShared.cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        ' Errors are logged and skipped, so one failing company does not stop the rest from being
        ' zeroed.
        Resume Next

    End Sub

    Private Sub cmdDelZeroVol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelZeroVol.Click

        On Error GoTo cmdDelZeroVol_Click_Error

        ' An empty reply, which is what a cancelled InputBox returns, aborts the whole operation;
        ' "1000" is offered as the default ceiling.
        Dim sTxt As String = InputBox("First specify the maximum price", "Prices above this value will not be deleted", "1000")
        If sTxt = "" Then Exit Sub

        ' Val reads the leading number and ignores the rest, so "12.5x" gives 12.5 and non-numeric
        ' text gives 0.
        Dim dMaxPrice As Decimal = CDec(Val(sTxt))

        Dim iResp As Integer = MsgBox("This will erase prices where Volume is zero and close is less than " & MoneyFormat(dMaxPrice) & ".  Are you sure?", MsgBoxStyle.OkCancel)
        Dim c As CompanyDB2.clsCompany
        ' Both stores are created before the answer is checked, but they are only used after an
        ' OK.
        Dim iDB As New PriceDB2.clsIntradayDB
        Dim eDB As New PriceDB2.clsEODDB
        If iResp = MsgBoxResult.Ok Then
            clsShared.cSubs.BusyMouse()
            DisableControls()

            ' Every company is visited, including ones flagged Deleted, and zero-volume rows are
            ' removed from both its intraday and its daily prices.
            For Each c In CompanyDB2.clsShared.cCo
                iDB.DeleteZeroVolumes(c.StockCode, dMaxPrice)
                eDB.DeleteZeroVolumes(c.StockCode, dMaxPrice)
            Next

            clsShared.cSubs.NormalMouse()
            EnableControls()
        End If

        Exit Sub

cmdDelZeroVol_Click_Error:

        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodInfo.GetCurrentMethod, "index.htm")
        EnableControls()
        Resume Next

    End Sub

    Private Sub frmPriceCleanup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LoadSettings()
    End Sub

    Private Sub frmPriceCleanup_FormClosing(ByVal Sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A user close (not one that ExitForm's DialogResult starts) runs ExitForm, which saves the
        ' settings and the company database; a modal showing then ends. Other close reasons skip it.
        If e.CloseReason = CloseReason.UserClosing And Me.DialogResult = System.Windows.Forms.DialogResult.None Then
            e.Cancel = Not Me.Modal
            ExitForm()
        End If
    End Sub

    Private Sub lblBeforeDateAndTicker_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblBeforeDateAndTicker.Click

        On Error GoTo lblBeforeDateAndTicker_Click_Error

        ' The picker opens on the date currently shown in the label.
        Dim dtDate As Date = clsShared.cGetDate.GetDate("Enter date", DateValue(lblBeforeDateAndTicker.Text))
        ' A returned date whose OLE Automation value rounds to zero is treated as a cancelled
        ' pick, and the label keeps its old date.
        If CLng(dtDate.ToOADate) = 0 Then Exit Sub
        lblBeforeDateAndTicker.Text = clsShared.cDateSubs.ShortFormatDate(dtDate)

        Exit Sub

lblBeforeDateAndTicker_Click_Error:

        clsShared.cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Sub

    Private Sub lblEraseOnDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblEraseOnDate.Click

        Dim dtDate As Date

        Try
            dtDate = clsShared.cGetDate.GetDate("Enter date", DateValue(lblEraseOnDate.Text))
            ' Same cancel test as the other date labels; here failures are caught with Try rather
            ' than On Error.
            If CLng(dtDate.ToOADate) = 0 Then Exit Sub
            lblEraseOnDate.Text = clsShared.cDateSubs.ShortFormatDate(dtDate)
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub

    Private Sub lblBeforeThisDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblBeforeThisDate.Click

        On Error GoTo lblBeforeThisDate_Click_Error

        Dim dtDate As Date = clsShared.cGetDate.GetDate("Enter date", DateValue(lblBeforeThisDate.Text))
        If CLng(dtDate.ToOADate) = 0 Then Exit Sub
        lblBeforeThisDate.Text = clsShared.cDateSubs.ShortFormatDate(dtDate)

        Exit Sub

lblBeforeThisDate_Click_Error:

        clsShared.cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Sub

    Private Sub lblAfterThisDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblAfterThisDate.Click

        On Error GoTo lblAfterThisDate_Click_Error

        Dim dtDate As Date = clsShared.cGetDate.GetDate("Enter date", DateValue(lblAfterThisDate.Text))
        If CLng(dtDate.ToOADate) = 0 Then Exit Sub
        lblAfterThisDate.Text = clsShared.cDateSubs.ShortFormatDate(dtDate)

        Exit Sub

lblAfterThisDate_Click_Error:

        clsShared.cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Sub

    Private Sub optEODPrices_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optEODPrices.CheckedChanged
        ' CheckedChanged fires on both the button being unchecked and the one being checked, so
        ' only the newly checked button acts.
        If CBool(eventSender.Checked) Then
            On Error GoTo optEODPrices_CheckedChanged_Error

            If optEODPrices.Checked Then
                ' Clearing between times only applies to intraday prices, so it is unavailable
                ' while daily prices are chosen.
                cmdClearIntradayBetweenTimes.Enabled = False
            End If

            Exit Sub

optEODPrices_CheckedChanged_Error:

            clsShared.cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
            Resume Next

        End If
    End Sub

    Private Sub optIntradayPrices_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optIntradayPrices.CheckedChanged
        ' Mirror of the daily handler: choosing intraday prices makes the between-times clear
        ' available again.
        If optIntradayPrices.Checked Then
            cmdClearIntradayBetweenTimes.Enabled = True
        End If
    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click

        On Error GoTo cmdDelete_Click_Error

        Dim bIsIntra As Boolean
        bIsIntra = optIntradayPrices.Checked
        Dim sON As String = lblEraseOnDate.Text
        ' The label text is used twice: parsed into a date for the deletion, and shown as-is in
        ' the confirmation message.
        Dim dtON As Date = DateValue(sON)
        Dim iResp As Integer = CInt(MsgBox("This will erase all " & WhichType() & " prices on " & sON & ".  Are you sure?", MsgBoxStyle.OkCancel))

        If iResp = MsgBoxResult.Ok Then
            DisableControls()
            ' The job goes through Cleanup, so its Finished or Cancelled handler also re-enables
            ' controls and resets the status strip.
            If Cleanup.DeletePricesOn(dtON, bIsIntra) Then
            End If
            EnableControls()
        End If

        Exit Sub

cmdDelete_Click_Error:

        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodInfo.GetCurrentMethod, "index.htm")
        EnableControls()
        Resume Next

    End Sub

    Private Sub cmdEraseAfter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEraseAfter.Click

        On Error GoTo cmdEraseAfter_Click_Error

        Dim bIsIntra As Boolean = optIntradayPrices.Checked
        Dim iResp As Integer
        Dim sAfter As String
        Dim PDB As PriceDB2.clsPriceDB
        ' The store is chosen before the prompt so that the WhichType text and the target store
        ' both come from the same radio button state.
        If bIsIntra Then
            PDB = New PriceDB2.clsIntradayDB
        Else
            PDB = New PriceDB2.clsEODDB
        End If

        iResp = CInt(MsgBox("This will erase all " & WhichType() & " prices after (and including) " & lblAfterThisDate.Text & ".  Are you sure?", MsgBoxStyle.OkCancel))
        If iResp = MsgBoxResult.Ok Then
            clsShared.cSubs.BusyMouse()
            DisableControls()
            Dim c As CompanyDB2.clsCompany
            Dim tkr As String
            sAfter = lblAfterThisDate.Text
            Dim dtAfter As Date = DateValue(sAfter)
            For Each c In CompanyDB2.clsShared.cCo
                ' Companies flagged Deleted are skipped, and tickers are trimmed before use as
                ' keys, so padded codes still match their prices.
                If c.Deleted = False Then
                    tkr = Trim$(c.Ticker)
                    PDB.DeletePricesAfter(tkr, dtAfter)
                End If
            Next
            clsShared.cSubs.NormalMouse()
            EnableControls()
        End If
        PDB = Nothing
        Exit Sub

cmdEraseAfter_Click_Error:

        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodInfo.GetCurrentMethod, "index.htm")
        EnableControls()
        Resume Next

    End Sub

    Private Sub cmdEraseBefore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEraseBefore.Click

        ' The date goes to Cleanup as the label's text rather than a parsed Date.
        Dim sBefore As String = lblBeforeThisDate.Text
        Dim msgboxresponse As MsgBoxResult
        Dim bIsIntradayDatabase As Boolean = optIntradayPrices.Checked

        msgboxresponse = MsgBox("This will erase all " & WhichType() & " prices before (and including) " & lblBeforeThisDate.Text & ".  Are you sure?", MsgBoxStyle.OkCancel)
        ' There is no DisableControls or error handler here; busy state comes only from Cleanup's
        ' Started, Finished and Cancelled handlers.
        If msgboxresponse = MsgBoxResult.Ok Then Cleanup.DeletePricesBefore(sBefore, bIsIntradayDatabase)

    End Sub

    Private Sub cmdClearIntradayBetweenTimes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearIntradayBetweenTimes.Click

        On Error GoTo cmdClearIntradayBetweenTimes_Click_Error

        DisableControls()

        ' Both times must be at least five characters, so "09:30" passes and "9:30" does not; a
        ' short entry raises error 25, which jumps to the handler with the format message.
        If Len(txtStartTime.Text) < 5 Then
            Err.Raise(25)
        End If

        If Len(txtEndTime.Text) < 5 Then
            Err.Raise(25)
        End If

        ' A time TimeValue cannot parse also lands in the error handler, which reports every
        ' failure as a format problem.
        Dim dtStart As Date = TimeValue(txtStartTime.Text)
        Dim dtEnd As Date = TimeValue(txtEndTime.Text)

        ' A separate worker is used with only Progress attached, so the form's Started and
        ' Finished handlers never run for this job; that is why it calls DisableControls and
        ' EnableControls itself.
        Dim cln As New clsPriceCleanup

        AddHandler cln.Progress, AddressOf Event_Progress
        cln.DeleteBetweenTimes(dtStart, dtEnd)

        cln = Nothing

        EnableControls()

        Exit Sub

cmdClearIntradayBetweenTimes_Click_Error:

        ' There is no Resume, so any error ends the operation after controls are re-enabled and
        ' the user is told the required HH:MM format.
        EnableControls()
        MsgBox("Please ensure both time fields are in the format HH:MM")

    End Sub

    Private Sub cmdEraseOldCo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEraseOldCo.Click

        On Error GoTo cmdEraseOldCo_Click_Error

        Dim c As New CompanyDB2.clsCompany
        Dim dtDate As Date = DateValue(lblOldCoDate.Text)
        ' Round-tripping through text keeps only the date part of the label value.
        Dim dt As Date = DateValue(CStr(dtDate))
        ' The cutoff must be at least 30 days before now; the default of 60 days set in
        ' LoadSettings passes, while a date 29 days back is refused.
        If dt > Date.FromOADate(Now.ToOADate - 30) Then
            MsgBox("You must specify a date which is at least 30 days ago.  (This is to protect your database)")
            Exit Sub
        End If

        Dim tl As New CompanyDB2.clsTickers

        clsShared.cSubs.BusyMouse()
        DisableControls()

        For Each c In CompanyDB2.clsShared.cCo
            ' A company with no stored last close first has ReadLastPriceIntoCompany called for
            ' it, before its LastDate is compared with the cutoff.
            If c.LastClose = 0 Then ReadLastPriceIntoCompany(c.Ticker)
            ' A company whose last price date is on or before the cutoff becomes a deletion
            ' candidate; AskAndEraseCompaniesAndPrices then filters and previews the list.
            If c.LastDate <= dtDate Then
                tl.AddToList(c.Ticker)
            End If
        Next

        clsShared.cSubs.NormalMouse()

        AskAndEraseCompaniesAndPrices(tl)

        clsShared.cSubs.NormalMouse()
        EnableControls()

        Exit Sub

cmdEraseOldCo_Click_Error:

        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodInfo.GetCurrentMethod, "index.htm")
        EnableControls()
        ' After reporting an error the routine exits rather than resuming, unlike the other
        ' buttons.
        Exit Sub
        Resume Next

    End Sub

    Private Sub lblOldCoDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblOldCoDate.Click

        On Error GoTo lblOldCoDate_Click_Error

        ' Same cancel rule as the other date labels: a date that rounds to OLE Automation zero
        ' leaves the label as it was.
        Dim dtDate As Date = clsShared.cGetDate.GetDate("Enter date", DateValue(lblOldCoDate.Text))
        If CLng(dtDate.ToOADate) = 0 Then Exit Sub
        lblOldCoDate.Text = clsShared.cDateSubs.ShortFormatDate(dtDate)

        Exit Sub

lblOldCoDate_Click_Error:

        clsShared.cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Sub

    Private Sub cmdEraseLongCodes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEraseLongCodes.Click

        On Error GoTo cmdEraseLongCodes_Click_Error

        ' Zero, negative and non-numeric entries are refused, because Val turns text into 0.
        If Val(txtDelLongerThan.Text) <= 0 Then
            MsgBox("Please enter a number from 1 to " & CStr(40))
            Exit Sub
        End If

        Dim c As CompanyDB2.clsCompany
        Dim tl As New CompanyDB2.clsTickers
        Dim sTicker As String
        Dim iLen As Integer = CInt(Val(txtDelLongerThan.Text))

        clsShared.cSubs.BusyMouse()
        DisableControls()

        For Each c In CompanyDB2.clsShared.cCo
            If Not c.Deleted Then
                sTicker = Trim(c.Ticker)
                ' The comparison is greater-than-or-equal, so an entry of 5 selects "ABCDE" as
                ' well as longer codes; only companies not flagged Deleted are considered.
                If Len(sTicker) >= iLen Then
                    tl.AddToList(sTicker)
                End If
            End If
        Next

        AskAndEraseCompaniesAndPrices(tl)

        clsShared.cSubs.NormalMouse()
        EnableControls()

        Exit Sub

cmdEraseLongCodes_Click_Error:

        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodInfo.GetCurrentMethod, "index.htm")
        EnableControls()
        Resume Next

    End Sub

    Private Sub cmdEraseCompany_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEraseCompany.Click

        On Error GoTo cmdEraseCompany_Click_Error

        If Trim(txtDeleteThisCode.Text) = "" Then
            Exit Sub
        Else
            ' The entered code is passed untrimmed, although an all-blank entry is refused above.
            Dim iResp As Integer = CInt(MsgBox("This will erase all price records, transactions and history for '" & txtDeleteThisCode.Text & "'.  Are you sure?", MsgBoxStyle.YesNo))
            If iResp = MsgBoxResult.Yes Then
                DisableControls()
                EraseCompanyAndPrices(txtDeleteThisCode.Text)
                EnableControls()
            End If
        End If

        Exit Sub

cmdEraseCompany_Click_Error:

        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodInfo.GetCurrentMethod, "index.htm")
        EnableControls()
        Resume Next

    End Sub

    Private Sub cmdDelComp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelComp.Click


        On Error GoTo cmdDelComp_Click_Error

        'DELETES LACKDATA COMPANIES ONLY

            Dim iResp As Integer = CInt(MsgBox("This will erase ALL companies in the 'Lack Data' list (along with the prices).  Are you sure?", MsgBoxStyle.OkCancel))
            Dim c As CompanyDB2.clsCompany
            If iResp = MsgBoxResult.Ok Then
                clsShared.cSubs.BusyMouse()
                DisableControls()
                For Each c In CompanyDB2.clsShared.cCo
                    ' A Rating of 1 marks a company as being in the 'Lack Data' list; such
                    ' companies are flagged Deleted and the collection is marked Dirty, so
                    ' WipeOrphanPrices can then remove their prices.
                    If c.Rating = 1 Then
                        c.Deleted = True
                        CompanyDB2.clsShared.cCo.Dirty = True
                    End If
                Next
                Cleanup.WipeOrphanPrices()
                EnableControls()
                clsShared.cSubs.NormalMouse()
            End If

        ' Runs whether or not the user confirmed, so any pending Dirty changes to the company
        ' collection are written here too.
        If CompanyDB2.clsShared.cCo.Dirty Then
            CompanyDB2.clsShared.CoDB.WriteDatabase(CompanyDB2.clsShared.cCo, XML_COMPANY_FILENAME)
        End If

        Exit Sub

cmdDelComp_Click_Error:

        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodInfo.GetCurrentMethod, "index.htm")
        EnableControls()
        Resume Next


    End Sub

    Private Sub cmdClearUnwanted_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearUnwanted.Click

        On Error GoTo cmdClearUnwanted_Click_Error

        Dim cl As New clsCodeList
        ' The last folder used is remembered under the CLEARPATH setting, with DATAPATH as the
        ' first-time default.
        Dim sPath As String = clsShared.cSettings.sGet("CLEARPATH", DATAPATH)
        Dim sFilename As String = clsShared.cFileSel.AskForFilename("Choose your 'KEEP' file", sPath, "*.txt")
        If sFilename = "" Then Exit Sub

        Dim iResp As Integer = CInt(MsgBox("You are about to erase ALL prices and companies not specifically listed in " & sFilename & ".  Are you absolutely sure?", MsgBoxStyle.OkCancel))

        If iResp = MsgBoxResult.Ok Then
            clsShared.cSubs.BusyMouse()
            DisableControls()
            ' The keep list is loaded only after confirmation; KeepAllInList then removes every
            ' stock not named in it.
            cl.LoadList(sFilename)
            cl.KeepAllInList()
            EnableControls()
            clsShared.cSubs.NormalMouse()
            MsgBox("All stocks not listed in " & sFilename & " have been deleted.")
        End If

        ' The chosen file's folder is stored even when the user cancels at the confirmation.
        sPath = clsShared.cFile.PathOnly(sFilename)
        clsShared.cSettings.sSet("CLEARPATH", sPath)

        cl = Nothing

        Exit Sub

cmdClearUnwanted_Click_Error:

        ' No Resume follows, so an error ends the operation once controls are back on.
        clsShared.cShowError.ShowErrObj(Err, "Error while clearing stocks", System.Reflection.MethodInfo.GetCurrentMethod)
        EnableControls()

    End Sub

    Private Sub cmdCompactDB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCompactDB.Click

        Dim iResp As Integer = CInt(MsgBox("About to compact the database. Are you sure?", MsgBoxStyle.OkCancel))
        If iResp = MsgBoxResult.Ok Then
            ' Compacting is passed to Cleanup.Reindex; its event handlers manage the busy state.
            Cleanup.Reindex()
        End If

    End Sub

    Private Sub cmdEraseDatabase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEraseDatabase.Click

        On Error GoTo cmdEraseDatabase_Click_Error

        Dim iResp As Integer = CInt(MsgBox("This will erase everything except your settings.  Are you sure?", MsgBoxStyle.OkCancel))
        If iResp = MsgBoxResult.Ok Then
            Dim iPDB As New PriceDB2.clsIntradayDB
            Dim ePDB As New PriceDB2.clsEODDB
            Dim c As CompanyDB2.clsCompany
            clsShared.cSubs.BusyMouse()
            DisableControls()
            ' Both the intraday and the daily price data are deleted for each company before the
            ' company collection itself is emptied.
            For Each c In CompanyDB2.clsShared.cCo
                iPDB.DeleteDB(c.StockCode)
                ePDB.DeleteDB(c.StockCode)
            Next
            ' The emptied collection is written to disk by ExitForm when the window closes, not
            ' here.
            CompanyDB2.clsShared.cCo.Clear()
            EnableControls()
            clsShared.cSubs.NormalMouse()
        End If

        Exit Sub

cmdEraseDatabase_Click_Error:

        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodInfo.GetCurrentMethod, "index.htm")
        EnableControls()
        Resume Next

    End Sub

    Private Sub cmdClearIntraDay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearIntraDay.Click


        On Error GoTo cmdClearIntraDay_Click_Error

        Dim iResp As Integer = CInt(MsgBox("This will erase all intra-day prices.  Are you sure?", MsgBoxStyle.OkCancel))
        Dim iPDB As New PriceDB2.clsIntradayDB
        If iResp = MsgBoxResult.Ok Then
            DisableControls()
            Dim c As CompanyDB2.clsCompany
            clsShared.cSubs.BusyMouse()
            ' Only intraday data is deleted, once per company in the collection.
            For Each c In CompanyDB2.clsShared.cCo
                iPDB.DeleteDB(c.StockCode)
            Next
            clsShared.cSubs.NormalMouse()
            EnableControls()
        End If

        iPDB = Nothing

        Exit Sub

cmdClearIntraDay_Click_Error:

        ' Error 53, file not found, is skipped silently, so a company without an intraday file
        ' does not interrupt the loop.
        If Err.Number = 53 Then Resume Next

        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodInfo.GetCurrentMethod, "index.htm")
        EnableControls()
        Resume Next

    End Sub

    Private Sub cmdEraseWith0Price_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEraseWith0Price.Click

        Dim c As CompanyDB2.clsCompany

        ' The prompt is shown before the Try block, so the only work outside it is EnableControls,
        ' which runs on every path, including a cancelled prompt.
        Dim iResp As Integer = CInt(MsgBox("This will erase every price where O, C, L or H is zero.  Are you sure?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question))
        Try
            Dim iPDB As New PriceDB2.clsIntradayDB
            Dim ePDB As New PriceDB2.clsEODDB
            If iResp = MsgBoxResult.Ok Then
                Dim Cnt As Integer = 0
                Dim TotCnt As Integer = CompanyDB2.clsShared.cCo.Count
                ' Both stores' own Progress events feed the same status bar as the per-company
                ' updates, so the bar and text can switch between the two sources during the loop.
                AddHandler iPDB.Progress, AddressOf Event_Progress
                AddHandler ePDB.Progress, AddressOf Event_Progress
                clsShared.cSubs.BusyMouse()
                DisableControls()
                For Each c In CompanyDB2.clsShared.cCo
                    Cnt += 1
                    ' Calling the handler directly reports company-level progress, such as record
                    ' 3 of 120, before that company's zero prices are removed.
                    Event_Progress("Checking " & c.StockCode, Cnt, TotCnt)
                    iPDB.DeleteZeroPrices(c.StockCode)
                    ePDB.DeleteZeroPrices(c.StockCode)
                Next
                RemoveHandler iPDB.Progress, AddressOf Event_Progress
                RemoveHandler ePDB.Progress, AddressOf Event_Progress
                clsShared.cSubs.NormalMouse()
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        EnableControls()

    End Sub

    Private Sub cmdWipeOrphan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWipeOrphan.Click

        On Error GoTo cmdWipeOrphan_Click_Error

        ' Orphans are prices whose code has no company in the shared collection; the work is done
        ' by Cleanup.WipeOrphanPrices.
        Dim iResp As Integer = CInt(MsgBox("This will erase all prices which do not belong to a company in your companies database.  Are you sure?", MsgBoxStyle.OkCancel))
        If iResp = MsgBoxResult.Ok Then
            clsShared.cSubs.BusyMouse()
            DisableControls()
            Cleanup.WipeOrphanPrices()
            EnableControls()
            clsShared.cSubs.NormalMouse()
        End If

        Exit Sub

cmdWipeOrphan_Click_Error:

        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodInfo.GetCurrentMethod, "index.htm")
        EnableControls()
        Resume Next

    End Sub

    ''' <summary>
    ''' Returns "DAILY" or "INTRADAY" for the confirmation messages, matching the radio button that
    ''' also chooses the target store.
    ''' </summary>
    Private Function WhichType() As String

        On Error GoTo WhichType_Error

        If optEODPrices.Checked Then
            WhichType = "DAILY"
        Else
            WhichType = "INTRADAY"
        End If

        Exit Function

WhichType_Error:

        clsShared.cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Function

    Private Sub EnableControls()

        On Error GoTo EnableControls_Error

        Dim o As Object
        ' Only the form's top-level Controls collection is walked, so controls nested inside
        ' containers keep their state.
        For Each o In Me.Controls
            If TypeOf o Is Button Then
                o.Enabled = True
            End If
            If TypeOf o Is ComboBox Then
                o.Enabled = True
            End If
            If TypeOf o Is Label Then
                o.Enabled = True
            End If
            If TypeOf o Is CheckBox Then
                o.Enabled = True
            End If
            If TypeOf o Is TextBox Then
                o.Enabled = True
            End If
        Next
        ' Re-applies the intraday-only rule after the blanket enable, so the between-times button
        ' stays off while daily prices are chosen.
        If optEODPrices.Checked Then
            cmdClearIntradayBetweenTimes.Enabled = False
        Else
            cmdClearIntradayBetweenTimes.Enabled = True
        End If

        cDelay.DoEvents()

        clsShared.cSubs.NormalMouse()

        Exit Sub

EnableControls_Error:

        ' Errors are ignored without logging, so one control failing to enable does not stop the
        ' rest.
        Resume Next

    End Sub

    Private Sub DisableControls()

        On Error GoTo DisableControls_Error

        Dim o As Object
        ' Labels are left enabled here, although EnableControls covers them, so the date labels
        ' stay clickable during a job.
        For Each o In Me.Controls
            If TypeOf o Is System.Windows.Forms.Button Then
                o.Enabled = False
            End If
            If TypeOf o Is System.Windows.Forms.ComboBox Then
                o.Enabled = False
            End If
            If TypeOf o Is System.Windows.Forms.CheckBox Then
                o.Enabled = False
            End If
            If TypeOf o Is System.Windows.Forms.TextBox Then
                o.Enabled = False
            End If
        Next

        cDelay.DoEvents()

        Exit Sub

DisableControls_Error:

        clsShared.cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Sub

    ''' <summary>
    ''' Filters a candidate ticker list, shows the user what remains, and erases those companies
    ''' with their prices if the user accepts; the company file is written afterwards if anything
    ''' changed.
    ''' </summary>
    Private Sub AskAndEraseCompaniesAndPrices(ByRef TL As CompanyDB2.clsTickers)

        Try

            Dim iCount As Integer
            Dim v As Object

            ' The list is walked from the last index down, so any renumbering caused by a removal
            ' only affects entries already checked.
            For iCount = TL.TickerCount To 1 Step -1
                v = TL.TickerByIndex(iCount)
                ' A code of four or more characters that appears inside the IDX1 to IDX10 string
                ' is kept off the list; because this is a substring test, "IDX1" and "X1.I" both
                ' count as found.
                If Len(v) >= 4 And Not InStr("IDX1.IDX2.IDX3.IDX4.IDX5.IDX6.IDX7.IDX8.IDX9.IDX10", CStr(v)) = 0 Then
                    TL.DeleteFromList(CStr(v))
                ElseIf CompanyDB2.clsShared.cCo.CompanyByCode(CStr(v)).TranCount > 0 Then
                    TL.DeleteFromList(CStr(v))
                ElseIf Val(v) <> 0 Then
                    'Protect index codes
                    If Len(v) > 4 Then
                        ' A numeric code longer than four characters is spared when its first four
                        ' characters read above 1000, so "1234A" is kept but "0050AB" stays a
                        ' candidate; a numeric code of four characters or fewer is always spared.
                        If Val(Strings.Left(CStr(v), 4)) > 1000 Then
                            TL.DeleteFromList(CStr(v))
                        End If
                    Else
                        TL.DeleteFromList(CStr(v))
                    End If
                End If
            Next

            If TL.TickerCount > 0 Then
                Dim f As New frmTickerPreview
                For Each v In TL.TickersUnsorted
                    ' Each preview line shows the ticker in brackets followed by the company
                    ' title.
                    f.List1.Items.Add("[" & v & "] - " & CompanyDB2.clsShared.cCo.CompanyTitle(CStr(v)))
                Next
                f.lblShow.Text = "These tickers will be deleted. Click OK or Cancel."
                clsShared.cSubs.NormalMouse()
                f.ShowDialog()
                ' Nothing is erased unless the preview dialog was accepted; the mouse is returned
                ' to normal before the dialog opens.
                If f.Accepted Then
                    clsShared.cSubs.BusyMouse()
                    For Each v In TL.TickersUnsorted
                        EraseCompanyAndPrices(CStr(v))
                    Next
                End If
                f = Nothing

                If CompanyDB2.clsShared.cCo.Dirty Then
                    CompanyDB2.clsShared.CoDB.WriteDatabase(CompanyDB2.clsShared.cCo, XML_COMPANY_FILENAME)
                End If

            Else
                MsgBox("Nothing to delete")
            End If

        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Saves settings and sets DialogResult before hiding, which ends a modal ShowDialog and also
    ''' stops FormClosing from calling ExitForm again.
    ''' </summary>
    Private Sub ExitForm()

        SaveSettings()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Hide()

        Spacejock.cDelay.DoEvents()
        ' The company database is written on every exit, Dirty or not; events are pumped first so
        ' the hidden window is gone before the write starts.
        CompanyDB2.clsShared.CoDB.WriteDatabase(CompanyDB2.clsShared.cCo, XML_COMPANY_FILENAME)

    End Sub

    Private Sub Frame10_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Cancelled and Finished do the same cleanup with different status text: they hide the
    ''' progress bar, restore the mouse and controls, and force pending events so the screen updates
    ''' at once.
    ''' </summary>
    Private Sub Cleanup_Cancelled() Handles Cleanup.Cancelled
        tssStatus.Text = "Process Cancelled"
        tssProgressBar1.Visible = False
        clsShared.cSubs.NormalMouse()
        EnableControls()
        Spacejock.cDelay.DoEventsForced()
    End Sub

    Private Sub Cleanup_Finished() Handles Cleanup.Finished
        tssStatus.Text = "Process Complete"
        tssProgressBar1.Visible = False
        clsShared.cSubs.NormalMouse()
        EnableControls()
        Spacejock.cDelay.DoEventsForced()
    End Sub

    Private Sub Event_Progress(ByVal Message As String, ByVal CurrentRecord As Integer, ByVal TotalRecords As Integer) Handles Cleanup.Progress
        ' Invoke runs Progress on the form's thread and waits for it, so the status strip is never
        ' touched from another thread.
        Me.Invoke(New ProgressDelegate(AddressOf Progress), Message, CurrentRecord, TotalRecords)
    End Sub

    Private Sub Progress(ByVal Message As String, ByVal CurrentRecord As Integer, ByVal TotalRecords As Integer)
        Try
            tssProgressBar1.Minimum = 0
            ' Maximum is set before Value so the new value is checked against the current total.
            tssProgressBar1.Maximum = TotalRecords
            Try
                ' A value outside 0 to TotalRecords is rejected by the bar and quietly ignored
                ' here, so the status text below still updates.
                tssProgressBar1.Value = CurrentRecord
            Catch ex As Exception
            End Try
            tssStatus.Text = Message
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    Private Sub Cleanup_Started() Handles Cleanup.Started
        ' Marshalled like Progress, because Started touches the mouse cursor and controls.
        Me.Invoke(New StartedDelegate(AddressOf Started))
    End Sub

    Private Sub Started()
        clsShared.cSubs.BusyMouse()
        DisableControls()
        tssProgressBar1.Visible = True
    End Sub

    Private Sub chkDoNotEraseCoWithTrans_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDoNotEraseCoWithTrans.CheckedChanged

    End Sub

    Private Sub SaveSettings()
        Try
            ' The checkbox state is stored under DoNotEraseCoWithTrans and read back by
            ' LoadSettings, where it defaults to True.
            clsShared.cSettings.sSet("DoNotEraseCoWithTrans", chkDoNotEraseCoWithTrans.Checked)
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    Private Sub LoadSettings()
        Try
            chkDoNotEraseCoWithTrans.Checked = clsShared.cSettings.sGet("DoNotEraseCoWithTrans", True)

            'dates
            txtDeleteThisCode.MaxLength = 40
            ' Between-times stays off until the intraday option is chosen, matching the rule
            ' applied in EnableControls.
            cmdClearIntradayBetweenTimes.Enabled = False
            lblEraseOnDate.Text = CStr(Now.Date)
            ' Date defaults: erase-before and the ticker erase start 365 days back, erase-on and
            ' erase-after use today, and old-company cleanup uses 60 days back, which passes the
            ' 30-day check in cmdEraseOldCo_Click.
            lblBeforeThisDate.Text = clsShared.cDateSubs.ShortFormatDate(Date.FromOADate(Now.ToOADate - 365))
            lblBeforeDateAndTicker.Text = clsShared.cDateSubs.ShortFormatDate(Date.FromOADate(Now.ToOADate - 365))
            lblAfterThisDate.Text = CStr(Now.Date)
            lblOldCoDate.Text = clsShared.cDateSubs.ShortFormatDate(Date.FromOADate(Now.ToOADate - 60))
            cmdClearIntraDay.Visible = True
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    Private Sub txtStartTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStartTime.TextChanged

    End Sub

    Private Sub tssProgressBar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tssProgressBar1.Click

    End Sub

End Class
