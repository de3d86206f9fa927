' Loads one company's stored record into the detail form, works out price-based figures from it,
' and writes the edited fields back into the shared company record. CurrentCode picks the record.
' CompanyRecordToForm fills the controls, RecalcFields derives value, profit and loss from the
' last close, and SaveDetails copies the controls back into the object returned by
' cCo.CompanyByCode. The navigation routines save the current record, switch CurrentCode, reload
' and recalculate, wrapping around a ticker list. A shared SuppressChange flag makes the
' TextChanged handlers skip recalculation while fields are filled in bulk. Menu and button
' handlers start imports and exports or raise events so the subscriber can open other views.
Imports FCGlobals.FCVar
Imports FCGlobals.FCSubs
Imports WatchIndex
Imports WatchIndex.clsGlobals
Imports CompanyDB2
Imports CompanyDB2.clsShared
Imports SJVars.clsShared
Imports Spacejock.clsMath
Imports Spacejock.clsSubs
Imports Spacejock.clsDateSubs
Imports Spacejock.clsGetDate
Imports Spacejock.clsFileSel
Imports Spacejock.cColours
Imports Spacejock.cDelay
Imports Cleanup.modSubs

Partial Friend Class frmCompanyDetails
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Delegate types for the form's outward notifications, such as ClosedForm, ShowListView,
    ''' EditWatchLists and ShowTrans, which this form raises; ShowTrans passes the ticker to show.
    ''' </summary>
    Public Delegate Sub ApplyChangesEventHandler()
    Public Delegate Sub ClosedFormEventHandler()
    Public Delegate Sub EditWatchListsEventHandler()
    Public Delegate Sub ShowListViewEventHandler()
    Public Delegate Sub ShowTransEventHandler(ByVal Ticker As String)

    'sets form to record c
    Private Sub CompanyRecordToForm()
        Dim CompanyRecord As clsCompany

        Try

            ' Every field below reads from this one object, the same one SaveDetails later writes
            ' into for the same CurrentCode.
            CompanyRecord = cCo.CompanyByCode(CurrentCode)

            ' Held True while the boxes are filled, so the TextChanged handlers on sell line,
            ' holding and paid don't run RecalcFields once per assignment; it is reset after the
            ' Try so an exception can't leave it stuck.
            SuppressChange = True
            txtStoplossformula.Visible = False
            txtStoplossformula.Text = CompanyRecord.StopLossFormula
            ' Set before DisplayHoldingQty, because that routine picks manual or auto holding
            ' figures from this checkbox.
            chkAutoCopyToHoldings.Checked = cSettings.sGet("AutoCopyTransToHolding", False)

            'fill qty held boxes from transactions or direct
            DisplayHoldingQty()

            lblCode.Text = "[" & CompanyRecord.Ticker & "]"
            txtTargetBuy.Text = CompanyRecord.TargetBuy
            txtBreakEven.Text = CompanyRecord.BreakEven
            txtStopLoss.Text = CompanyRecord.StopLoss
            txtSellLine.Text = CompanyRecord.TargetSell
            txtCompanyTitle.Text = CompanyRecord.Title
            txtComments.Text = CompanyRecord.Comments
            txtSector.Text = UCase$(CompanyRecord.Sector)
            ' An ex-div date equal to FromOADate(0) is treated as 'no date' and shown as an empty
            ' label; SaveDetails turns an empty label back into the same value.
            If CompanyRecord.ExDivDate = System.DateTime.FromOADate(0) Then
                lblExDivDate0.Text = ""
            Else
                lblExDivDate0.Text = cDateSubs.ShortFormatDate(CompanyRecord.ExDivDate)
            End If
            If CompanyRecord.ExDivDate2 = System.DateTime.FromOADate(0) Then
                lblExDivDate1.Text = ""
            Else
                lblExDivDate1.Text = cDateSubs.ShortFormatDate(CompanyRecord.ExDivDate2)
            End If
            ' The sector code is looked up through cCo.CompanyTitle; an empty title result is
            ' shown as an unknown-sector prompt, and an empty sector skips the lookup.
            If txtSector.Text <> "" Then
                lblMarketSector.Text = cCo.CompanyTitle(txtSector.Text)
                If lblMarketSector.Text = "" Then
                    lblMarketSector.Text = "Unknown sector (Please add)"
                End If
            End If
            txtDiv0.Text = Math.Round(CompanyRecord.Dividend, 2)
            txtDiv1.Text = Math.Round(CompanyRecord.Dividend2, 2)
            TxtEarn.Text = Math.Round(CompanyRecord.Earnings, 2)
            txtPE.Text = Math.Round(CompanyRecord.PE, 2)
            txtYld.Text = Math.Round(CompanyRecord.Yield, 2)
            txtNTA.Text = Math.Round(CompanyRecord.NTA, 2)
            FillWL()

            Dim j As Integer
            ' Checkbox j shows index j+1, so the ten boxes 0..9 map to IndexTitle and InIndex
            ' positions 1..10; SaveDetails uses the same offset.
            For j = 0 To 9
                chkIndex(j).Text = IndexTitle(j + 1)
                If CompanyRecord.InIndex(j + 1) Then
                    chkIndex(j).Checked = True
                Else
                    chkIndex(j).Checked = False
                End If
            Next j

            If CompanyRecord.OptionsExpiry = System.DateTime.FromOADate(0) Then
                lblExpiryDate.Text = ""
            Else
                lblExpiryDate.Text = ShortFormatDate(CompanyRecord.OptionsExpiry)
            End If
            txtExercise.Text = CompanyRecord.OptionsExercise
            txtOptionsIssued.Text = CompanyRecord.OptionsIssued
            ' Options type is stored as a string: "0" shows as "Put", anything else as blank;
            ' SaveDetails writes "0" for "Put" and "1" otherwise.
            If CompanyRecord.OptionsType = "0" Then
                cmbOptionType.Text = "Put"
            Else
                cmbOptionType.Text = ""
            End If
            txtROE.Text = CompanyRecord.ROE
            txtEPSGrowth.Text = CompanyRecord.EPSGrowth
            txtDebtEquity.Text = CompanyRecord.DebtEquity
            txtLastNTA.Text = CompanyRecord.LastNTA
            txtIssuedShares.Text = CompanyRecord.IssuedShares
            ' A stored multiplier of 0 is shown as 1, so the calculated break-even in RecalcFields
            ' is not forced to zero.
            If CompanyRecord.BreakEvenMultiplier = 0 Then
                txtMultiplier.Text = 1
            Else
                txtMultiplier.Text = CompanyRecord.BreakEvenMultiplier
            End If
            txtCGVI.Text = CompanyRecord.CGVI
            cHeldTickers.AddToList(CurrentCode)


        Catch ex As Exception
            ' On failure the error is logged and the derived labels are blanked, so figures from a
            ' previous record are not left showing.
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            lblCurrentValue.Text = ""
            lblDate.Text = ""
            lblLastClose.Text = ""
            lblPriceEa.Text = ""
            lblGrossProfit.Text = ""
            lblPotentialLoss.Text = ""
        End Try
        SuppressChange = False
    End Sub


    'gets bid value from price database
    Private Sub RecalcFields()
        Dim Bid As Double
        Dim LastCoDate As Date

        Try
            ' Returns 0 for an empty CurrentCode, which makes every price-based result below come
            ' out as zero.
            Bid = ReadLastClose(CurrentCode)

            LastCoDate = cCo.CompanyByCode(CurrentCode).LastDate

            SuppressChange = True

            ' Both totals must be nonzero to avoid dividing by zero. Example: paid 1000, holding
            ' 400 gives a price each of 2.5, rounded to three places.
            If fCur(txtTotalPaid.Text) <> 0 And fCur(txtTotalHolding.Text) <> 0 Then
                lblPriceEa.Text = Math.Round(fCur(txtTotalPaid.Text) / fCur(txtTotalHolding.Text), 3)
            Else : lblPriceEa.Text = Math.Round(0.0, 2)
            End If
            ' Example: bid 2.75 and holding 400 give a current value of 1100; with paid 1000 the
            ' gross profit below is 100 and is coloured green.
            lblCurrentValue.Text = Math.Round(Bid * fCur(txtTotalHolding.Text), 2)
            If CurrentCode = "" Then
                lblDate.Text = ""
            Else
                lblDate.Text = "on " & LastCoDate.Date
            End If
            lblLastClose.Text = Bid
            'gross profit/loss
            lblGrossProfit.Text = Math.Round(fCur(lblCurrentValue.Text) - fCur(txtTotalPaid.Text), 2)
            'change colour red if negative
            If CDbl(lblGrossProfit.Text) >= 0 Then
                lblGrossProfit.ForeColor = DarkGreenInk
                lblPercentage.ForeColor = DarkGreenInk
            Else
                lblGrossProfit.ForeColor = RedInk
                lblPercentage.ForeColor = RedInk
            End If

            ' Loss if sold at the stop: with paid 1000, stop 2.2 and holding 400 this is 1000 -
            ' 880 = 120; a negative result is replaced by "N/A" below.
            lblPotentialLoss.Text = Math.Round(fCur(txtTotalPaid.Text) - (fCur(txtStopLoss.Text) * fCur(txtTotalHolding.Text)), 2)

            ' Example: 50,000,000 issued shares at a bid of 2.75 give 50 * 2.75 = 137.5, shown as
            ' "137.5m".
            lblMarketCap.Text = Math.Round(fCur(txtIssuedShares.Text) / 1000000 * Bid, 3) & "m"

            'no negative values allowed in these fields
            If fCur(lblPotentialLoss.Text) < 0 Then lblPotentialLoss.Text = "N/A"
            'watch out for divide by zero and display percentage change
            If fCur(lblCurrentValue.Text) <> 0 Then
                ' With a current value but nothing paid, the percentage is shown as a fixed
                ' "(100%)" instead of calling Percentage with a zero base.
                If fCur(txtTotalPaid.Text) = 0 Then
                    lblPercentage.Text = "(100%)"
                Else
                    lblPercentage.Text = "(" & Math.Round(Percentage(fCur(lblCurrentValue.Text), fCur(txtTotalPaid.Text)) * 100, 2) & "%)"
                End If


                'potential profit
                lblPotentialProfit.Text = Math.Round(fCur(txtSellLine.Text * fCur(txtTotalHolding.Text)) - fCur(txtTotalPaid.Text), 2)
                If fCur(lblPotentialProfit.Text) < 0 Then lblPotentialProfit.Text = "N/A"
            Else
                lblPercentage.Text = Math.Round(0.0, 2)
                lblPotentialProfit.Text = Math.Round(0.0, 2)
            End If


            'check if custom break even multiplier exist and apply
            txtCalcBreakeven.Text = MyRound(fCur(txtBreakEven.Text) * fCur(txtMultiplier.Text))
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            ' The labels are blanked only for error number 23000; any other error leaves whatever
            ' this pass had already written.
            If Err.Number = 23000 Then
                lblCurrentValue.Text = ""
                lblDate.Text = ""
                lblLastClose.Text = ""
                lblPriceEa.Text = ""
                lblGrossProfit.Text = ""
            End If
        End Try
        SuppressChange = False
    End Sub

    Private Sub lblExDivDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' The label to edit is taken from the sender, so one handler can serve either ex-div
        ' label.
        Dim ExDivLabel As Label = CType(eventSender, Label)
        Dim ExDivDate As Date
        Try
            ' The picker starts from the label's date, or today when the label is empty or holds
            ' the zero date.
            If ExDivLabel.Text = "" Then
                ExDivDate = Now.Date
            Else
                ExDivDate = DateValue(ExDivLabel.Text)
                If ExDivDate = System.DateTime.FromOADate(0) Then ExDivDate = Now.Date
            End If

            ExDivDate = GetDate("Set ex-div date", ExDivDate)

            ' A picked date whose OLE date number rounds to zero clears the label, which
            ' SaveDetails then stores as 'no date'.
            If CLng(ExDivDate.ToOADate) <> 0 Then
                ExDivLabel.Text = ShortFormatDate(ExDivDate)
            Else
                ExDivLabel.Text = ""
            End If
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub lblExpiryDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblExpiryDate.Click
        Dim ExpiryDate As Date
        Try
            ' Unlike the ex-div labels, the picker always starts at today, and a zero result
            ' leaves the existing expiry text unchanged.
            ExpiryDate = GetDate("Set expiry date", Now.Date)
            If CLng(ExpiryDate.ToOADate) <> 0 Then
                lblExpiryDate.Text = ShortFormatDate(ExpiryDate)
            End If
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub txtSellLine_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSellLine.TextChanged
        ' Skips the recalculation while a bulk fill holds SuppressChange; the same guard is used
        ' in the two handlers below.
        If SuppressChange Then Exit Sub
        RecalcFields()
    End Sub

    Private Sub txtTotalHolding_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotalHolding.TextChanged
        If SuppressChange Then Exit Sub
        RecalcFields()
    End Sub

    Private Sub txtTotalPaid_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTotalPaid.TextChanged
        If SuppressChange Then Exit Sub
        RecalcFields()
    End Sub

    'copies form values into the company record
    Private Sub SaveDetails()
        Dim CompanyRecord As clsCompany

        ' With Resume Next, a field that fails to convert is logged and skipped, and the remaining
        ' fields are still saved.
        On Error GoTo LocalErr

        SuppressChange = True

        ' Refreshes the derived labels first. RecalcFields sets SuppressChange back to False on
        ' exit, so the flag is not held through the rest of this save.
        RecalcFields()
        CompanyRecord = cCo.CompanyByCode(CurrentCode)

        ' The auto-copy choice is a global setting, not part of the company record.
        cSettings.sSet("AutoCopyTransToHolding", chkAutoCopyToHoldings.Checked)
        CompanyRecord.StopLossFormula = txtStoplossformula.Text
        ' These read the text boxes as shown, so when auto-copy is on the auto-derived quantity
        ' and cost are what get stored into QtyHeld and TotalPaid.
        CompanyRecord.QtyHeld = fCur(txtTotalHolding.Text)
        CompanyRecord.TotalPaid = fCur(txtTotalPaid.Text)
        CompanyRecord.Yield = fCur(txtYld.Text)
        CompanyRecord.NTA = fCur(txtNTA.Text)
        CompanyRecord.Dividend = fCur(txtDiv0.Text)
        CompanyRecord.Dividend2 = fCur(txtDiv1.Text)
        CompanyRecord.Earnings = fCur(TxtEarn.Text)
        CompanyRecord.PE = fCur(txtPE.Text)
        CompanyRecord.StopLoss = fCur(txtStopLoss.Text)
        CompanyRecord.TargetSell = fCur(txtSellLine.Text)
        CompanyRecord.Sector = txtSector.Text
        CompanyRecord.TargetBuy = fCur(txtTargetBuy.Text)
        CompanyRecord.BreakEven = fCur(txtBreakEven.Text)
        CompanyRecord.Comments = Trim(txtComments.Text)
        ' An empty label or the text "0" both store the zero-date value meaning 'no ex-div date'.
        If lblExDivDate0.Text <> "" And lblExDivDate0.Text <> "0" Then
            CompanyRecord.ExDivDate = DateValue(lblExDivDate0.Text)
        Else
            CompanyRecord.ExDivDate = System.DateTime.FromOADate(0)
        End If
        If lblExDivDate1.Text <> "" And lblExDivDate1.Text <> "0" Then
            CompanyRecord.ExDivDate2 = DateValue(lblExDivDate1.Text)
        Else
            CompanyRecord.ExDivDate2 = System.DateTime.FromOADate(0)
        End If
        ' A zero holding forces the stored total paid to zero too, so a sold-out position keeps no
        ' leftover cost.
        If CompanyRecord.QtyHeld = 0 Then
            CompanyRecord.TotalPaid = 0
        End If
        'code to save watchlist
        CompanyRecord.ClearWatchLists()
        Dim i As Integer
        For i = 0 To ListWatch.CheckedItems.Count - 1
            CompanyRecord.AddToWatchByID(ListWatch.CheckedItems(i).id)
        Next
        Dim j As Integer
        For j = 0 To 9
            If chkIndex(j).Checked = True Then
                CompanyRecord.InIndex(j + 1) = True
            Else
                CompanyRecord.InIndex(j + 1) = False
            End If
        Next j

        ' A label that fCur reads as zero is stored as the zero-date 'no expiry' value; otherwise
        ' the label text is parsed as a date.
        If fCur(lblExpiryDate.Text) = 0 Then
            CompanyRecord.OptionsExpiry = System.DateTime.FromOADate(0)
        Else
            CompanyRecord.OptionsExpiry = DateValue(lblExpiryDate.Text)
        End If
        CompanyRecord.OptionsExercise = fCur(txtExercise.Text)
        CompanyRecord.OptionsIssued = fCur(txtOptionsIssued.Text)
        CompanyRecord.EPSGrowth = fCur(txtEPSGrowth.Text)
        CompanyRecord.ROE = fCur(txtROE.Text)
        CompanyRecord.DebtEquity = fCur(txtDebtEquity.Text)
        CompanyRecord.LastNTA = fCur(txtLastNTA.Text)
        If cmbOptionType.Text = "Put" Then
            CompanyRecord.OptionsType = "0"
        Else
            CompanyRecord.OptionsType = "1"
        End If
        CompanyRecord.CGVI = fCur(txtCGVI.Text)
        CompanyRecord.BreakEvenMultiplier = fCur(txtMultiplier.Text)
        CompanyRecord.IssuedShares = fCur(txtIssuedShares.Text)
        ' A blank title box never overwrites the stored title.
        If Trim(txtCompanyTitle.Text) <> "" Then CompanyRecord.Title = txtCompanyTitle.Text

        ' Lets pending window messages run before the suppression flag is cleared.
        DoEvents()
        SuppressChange = False

        Exit Sub

LocalErr:
        cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdClearAllWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearAllWatch.Click
        Dim i As Integer
        For i = 0 To ListWatch.Items.Count - 1
            ListWatch.SetItemChecked(i, False)
        Next
    End Sub

    Private Sub cmdSelectAllWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectAllWatch.Click
        Dim i As Integer
        For i = 0 To ListWatch.Items.Count - 1
            ListWatch.SetItemChecked(i, True)
        Next
    End Sub


    Private Sub NewImp_Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer) Handles NewImp.Progress
        tssStatus.Text = StatusString
        ' Kept in separate Try blocks so a rejected Maximum or Value is ignored without losing the
        ' status text or the other update, e.g. a count of 120 against a total of 100.
        Try
            tssProgress.Minimum = 0
            tssProgress.Maximum = TotalCount
        Catch ex As Exception
        End Try
        Try
            tssProgress.Value = CurrentCount
        Catch ex As Exception
        End Try
    End Sub

    'move to the previous or next held record holding
    Private Sub FindHolding(ByVal MoveNext As Boolean)
        Dim Index As Integer
        Dim newcode As String

        On Error GoTo LocalErr

        ' The ticker list is walked by position from 1 to TickerCount; -1 means the current code
        ' is not in the list.
        Index = cHeldTickers.IndexOfTicker(CurrentCode)

        ' Nothing to move to when the code is absent and the list has at most one entry.
        If Index = -1 And cHeldTickers.TickerCount <= 1 Then
            Exit Sub
        End If

        Dim i As Integer
        Dim FoundNext As Boolean
        FoundNext = False
        i = Index
        newcode = ""

        ' Steps one place in the chosen direction with wrap-around: from position 5 of 5, next
        ' gives 6, which wraps to 1. From -1, next lands on 1 and previous wraps to TickerCount.
        ' With a single held ticker at position 1, the step wraps back to 1, which equals Index,
        ' so the loop ends with nothing found.
        Do
            If MoveNext Then
                i = i + 1
                If i > cHeldTickers.TickerCount Or i < 1 Then i = 1
            Else
                i = i - 1
                If i < 1 Then i = cHeldTickers.TickerCount
            End If

            If i <> Index Then
                newcode = Trim$(cHeldTickers.TickerByIndex(i))
                FoundNext = True
                Exit Do
            End If
        Loop Until i = Index

        ' The current record is saved before CurrentCode changes, so edits go to the record they
        ' were made on; then the new record is loaded and recalculated.
        If FoundNext Then
            BusyMouse()
            SaveDetails()
            CurrentCode = newcode
            CompanyRecordToForm()
            RecalcFields()
            NormalMouse()
        End If

        Exit Sub

LocalErr:
        cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub


    'move to the previous or next record
    Private Sub FindRecordInAll(ByVal MoveNext As Boolean)
        Dim Index As Integer
        Dim newcode As String

        On Error GoTo LocalErr

        ' Same wrap-around walk as FindHolding, but over every ticker instead of only held ones.
        Index = cAllTickers.IndexOfTicker(CurrentCode)

        If Index = -1 And cAllTickers.TickerCount <= 1 Then
            Exit Sub
        End If

        Dim i As Integer
        Dim FoundNext As Boolean
        FoundNext = False
        i = Index
        newcode = ""

        Do
            If MoveNext Then
                i = i + 1
                If i > cAllTickers.TickerCount Or i < 1 Then i = 1
            Else
                i = i - 1
                If i < 1 Then i = cAllTickers.TickerCount
            End If

            If i <> Index Then
                newcode = Trim$(cAllTickers.TickerByIndex(i))
                FoundNext = True
                Exit Do
            End If
        Loop Until i = Index

        If FoundNext Then
            BusyMouse()
            SaveDetails()
            CurrentCode = newcode
            CompanyRecordToForm()
            RecalcFields()
            NormalMouse()
        End If

        Exit Sub

LocalErr:
        cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    'closes up the current form
    Private Sub ExitForm()

        'save window details
        cProgramSettings.StoreWindowSettings("CompanyView", Me)

        'hide forms
        Hide()
        DoEvents()

        'tell everybody that we are hidden
        RaiseEvent ClosedForm()
    End Sub

    Private Sub ShowHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowHelpToolStripMenuItem.Click
        cHelp.ShowHelp("EditCo")
    End Sub

    Private Sub ImportFilesForSelectedCompanyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImportFiles.Click
        Dim FileToImport As String
        Dim Path As String

        Try
            ' Starts in the last folder used for single imports, falling back to DATAPATH when
            ' that folder no longer exists.
            Path = cSettings.sGet("SINGLEIMPORTPATH", DATAPATH)
            If cFile.FolderExists(Path) = False Then Path = DATAPATH
            FileToImport = AskForFilename("Choose a file to import", Path, "*.TXT;*.ALL;*.CSV;*.FC;*.CSF")
            If FileToImport <> "" Then
                ' A fresh importer is assigned to NewImp, so its Progress events reach
                ' NewImp_Progress through the Handles clause.
                NewImp = New Importer.clsImportPrices
                If cFile.FileExists(FileToImport) Then
                    Path = cFile.PathOnly(FileToImport)
                    ' The chosen file's folder is remembered only when the file exists.
                    cSettings.sSet("SINGLEIMPORTPATH", Path)
                    NewImp.SingleImport(FileToImport)
                End If
            Else
                MsgBox("You must select a file to import.")
            End If

        Catch ex As Exception
            cLog.ShowMinorError(ex, Reflection.MethodBase.GetCurrentMethod, False)
        End Try
    End Sub

    Private Sub ListViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmListView.Click
        RaiseEvent ShowListView()
    End Sub

    Private Sub SectorListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSectorList.Click
        ' The list view opens on its Sectors source.
        RaiseEvent ShowListView()
    End Sub

    Private Sub ListWatch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListWatch.SelectedIndexChanged
    End Sub

    Private Sub cmdEditWatchlists_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditWatchlists.Click
        RaiseEvent EditWatchLists()
    End Sub

    Private Sub ExportTransactionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmExportTransactions.Click
        Try
            cTranImpExp.ExportTransactions(CurrentCode)
        Catch ex As Exception
            cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub ImportTransactionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmImportTransactions.Click
        Try
            cTranImpExp.ImportTransactions()
            ' After the import the transaction view is opened for the current ticker.
            RaiseEvent ShowTrans(CurrentCode)
        Catch ex As Exception
            cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    'fill Qty held boxes from auto tarnsactions or from data
    Private Sub DisplayHoldingQty()
        Try
            Dim CompanyRecord As clsCompany

            CompanyRecord = cCo.CompanyByCode(CurrentCode)

            ' Unchecked shows the holding entered directly on the record; checked shows the
            ' quantity and cost the record derives from its transactions.
            If chkAutoCopyToHoldings.Checked = False Then
                txtTotalHolding.Text = CompanyRecord.QtyHeld
                txtTotalPaid.Text = Math.Round(CompanyRecord.TotalPaid, 2)
            Else
                txtTotalHolding.Text = CompanyRecord.AutoQtyHeld
                txtTotalPaid.Text = Math.Round(CompanyRecord.AutoTotalPaid, 2)
            End If
        Catch ex As Exception
            cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub TransactionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTransactions.Click
        RaiseEvent ShowTrans(CurrentCode)
    End Sub

    Private Function ReadLastClose(ByVal Ticker As String) As Double

        Try
            If Ticker = "" Then
                Return 0
            End If

            ' A cached close of 0 is taken as 'not loaded yet', so the last price is read into the
            ' company record and then read back.
            If cCo.CompanyByCode(Ticker).LastClose = 0 Then
                ReadLastPriceIntoCompany(Ticker)
            End If

            Return cCo.CompanyByCode(Ticker).LastClose

        Catch ex As Exception
            ReadLastClose = 0
            cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function

    Private Sub Frame3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Frame3.Enter
    End Sub

    Private Sub _lblExDivDate_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExDivDate1.Click
    End Sub

    Public Sub FillWL()
        Dim CompanyRecord As clsCompany
        ' With no current code the list is left as it was and the event is logged.
        If CurrentCode = "" Then
            cLog.AddAction("Currentcode is empty", Reflection.MethodBase.GetCurrentMethod)
            Exit Sub
        End If
        Try
            CompanyRecord = cCo.CompanyByCode(CurrentCode)
            ListWatch.Items.Clear()

            For Each WL As clsWatchListItem In cWLs
                ' Only watch lists with a positive ID are offered, each added as its object with
                ' its tick set from the record's membership.
                If WL.ID > 0 Then
                    ListWatch.Items.Add(WL, CompanyRecord.InWatchByID(WL.ID))
                End If
            Next

        Catch ex As Exception
            cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Previous and next buttons walk all tickers, saving the current record before moving.
    ''' </summary>
    Private Sub cmdPrevTicker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrevTicker.Click
        FindRecordInAll(False)
    End Sub

    Private Sub cmdNextTicker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNextTicker.Click
        FindRecordInAll(True)
    End Sub

End Class
