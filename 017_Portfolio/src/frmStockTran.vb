''' <summary>
''' Dialog for entering a new share purchase or sale, or editing an existing share transaction.
''' EnterNewPurchase and EnterNewSale set TransactionType and TranString, ask for a date first, load
''' the default brokerage and show the form modally; they store nothing themselves, so the values
''' stay on the form and in TranDate and Cancelled after the dialog returns. EditTransaction looks
''' up the company and transaction, sends dividend entries to a separate dialog, and otherwise fills
''' the form with DataToForm, shows it, and writes it back with FormToData unless Cancelled is set.
''' Recalc uses TransactionType to decide whether duty and brokerage add to or subtract from the
''' subtotal. Cancelled is set by Cancel, by a visible user close and by a dismissed date prompt,
''' and is cleared only by Save.
''' </summary>
Public Class frmStockTran
    ''' <summary>
    ''' Defaults to False, so it reads as saved until something sets it; cmdSave_Click clears it
    ''' again only after the time check passes.
    ''' </summary>
    Public Cancelled As Boolean
    Public TranDate As Date
    Private TranString As String
    Private TransactionType As FCGlobals.eTranTypes
    ''' <summary>
    ''' Reloaded from the Brokerage setting on load and in both new-entry methods; it is only used
    ''' to fill txtBrokerage for new entries.
    ''' </summary>
    Private mvarBrokerage As Double = 19.95!

    ''' <summary>
    ''' The ID goes to TranByID as a string; a failed lookup, or Nothing from either lookup, throws
    ''' at the next member access and is only logged, with no dialog shown.
    ''' </summary>
    Friend Sub EditTransaction(ByVal Ticker As String, ByVal TranID As Integer)
        Dim cCo As CompanyDB2.clsCompany
        Dim cTran As CompanyDB2.clsTran

        Try
            cCo = CompanyDB2.clsShared.cCo.CompanyByCode(Ticker)
            cTran = cCo.TranByID(TranID.ToString)

            ' Dividends use their own form, whose changes are written only when it returns OK.
            If cTran.TranType = FCGlobals.eTranTypes.DividendPaid Then
                Dim frmD As New frmDividend
                frmD.DataToForm(cCo, cTran)
                If frmD.ShowDialog = Windows.Forms.DialogResult.OK Then
                    frmD.FormToData(cTran)
                End If
            Else
                DataToForm(cCo, cTran)
                Me.ShowDialog()
                ' Save sets Cancelled False, while Cancel or a user close sets it True, so this
                ' reads the outcome of the dialog just shown.
                If Not Cancelled Then
                    FormToData(cCo, TranID)
                End If
            End If
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Sub EnterNewPurchase(ByVal StockTitle As String)
        ' After logging, Resume Next continues at the statement after the failing one, so a failed
        ' step does not stop the dialog from showing.
        On Error GoTo L0

        TranString = "Purchase"
        TransactionType = FCGlobals.eTranTypes.BuyShares
        lblType.Text = TranString
        lblType.ForeColor = Spacejock.cColours.DarkGreenInk

        TranDate = SJVars.clsShared.cGetDate.GetDate(TranString & " Date", Now)
        ' A result equal to Date.FromOADate(0) means the date prompt was dismissed; the form is
        ' then never shown.
        If TranDate = Date.FromOADate(0) Then
            Cancelled = True
            Exit Sub
        End If

        mvarBrokerage = SJVars.clsShared.cSettings.sGet("Brokerage", 19.95!)
        txtBrokerage.Text = Format(mvarBrokerage, "0.00")
        lblDate.Text = SJVars.clsShared.cDateSubs.ShortFormatDate(TranDate)
        lblCompanyTitle.Text = StockTitle

        Me.ShowDialog()

        Exit Sub
L0:
        SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Sub EnterNewSale(ByVal StockTitle As String)
        Try
            TranString = "Sale"
            TransactionType = FCGlobals.eTranTypes.SellShares
            lblType.Text = TranString
            lblType.ForeColor = Spacejock.cColours.DarkRedInk

            ' The sale path loads brokerage before asking for the date, unlike the purchase path,
            ' but the end state is the same.
            mvarBrokerage = SJVars.clsShared.cSettings.sGet("Brokerage", 19.95!)
            txtBrokerage.Text = Format(mvarBrokerage, "0.00")

            TranDate = SJVars.clsShared.cGetDate.GetDate(TranString & " Date", Now)
            If TranDate = Date.FromOADate(0) Then
                Cancelled = True
                Exit Sub
            End If

            lblDate.Text = SJVars.clsShared.cDateSubs.ShortFormatDate(TranDate)
            lblCompanyTitle.Text = StockTitle

            Me.ShowDialog()
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub chkTime_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkTime.CheckStateChanged

        If chkTime.Checked Then
            txtTime.Visible = True
        Else
            txtTime.Visible = False
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Try
            Cancelled = True
            Me.Hide()
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click

        ' Only the shape is checked: "9:30" (length 4) is rejected while "09:30" passes; the
        ' content is parsed later by TimeValue in FormToData.
        If chkTime.Checked AndAlso (Len(txtTime.Text) < 5 Or Not txtTime.Text.Contains(":")) Then
            MsgBox("Please ensure the time field is in the format HH:MM")
            Exit Sub
        End If

        Try
            Cancelled = False

            SJVars.clsShared.cSettings.sSet("TradeBrokerage", txtBrokerage.Text)

            Recalc()

            ' Handlers of Saved run while the form is still visible and before DialogResult is
            ' set.
            RaiseEvent Saved()
            Me.Hide()
            ' Setting DialogResult on a modal form ends ShowDialog in the caller.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub cmdUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUpdate.Click
        Recalc()
    End Sub

    Private Sub Recalc()
        Try
            ' Val reads only the leading number and gives 0 for text, so "1,000" counts as 1;
            ' price 2.50 times quantity 100 gives 250.00.
            lblSubTotal.Text = Format(Val(txtPriceEa.Text) * Val(txtQty.Text), "0.00")

            If TransactionType = FCGlobals.eTranTypes.BuyShares Then
                ' The subtotal is re-read from the formatted label, so it is rounded to two places
                ' first; with duty 0 and brokerage 19.95 a purchase totals 269.95 and a sale
                ' 230.05.
                lblTotalCost.Text = Format(Val(lblSubTotal.Text) + Val(txtDuty.Text) + Val(txtBrokerage.Text), "0.00")
            Else
                lblTotalCost.Text = Format(Val(lblSubTotal.Text) - Val(txtDuty.Text) - Val(txtBrokerage.Text), "0.00")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub frmStockTran_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            lblLeft.Text = CStr(txtComment.MaxLength)

            ' The time box defaults to the current time unless the time option is already checked.
            If Not chkTime.Checked Then txtTime.Text = Format(Now, "HH:mm")
            mvarBrokerage = SJVars.clsShared.cSettings.sGet("Brokerage", 19.95!)

            txtTime.Visible = chkTime.Checked
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub frmStockTran_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Cancel is written back unchanged, so closing is never blocked. A user close only marks
        ' the entry cancelled. Under Mono a dialog that Save or Cancel has hidden also closes as
        ' UserClosing, so only a close of the visible window counts.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        If UnloadMode = Windows.Forms.CloseReason.UserClosing AndAlso Me.Visible Then
            Cancelled = True
        End If

        eventArgs.Cancel = Cancel

    End Sub

    Private Sub lblDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblDate.Click
        Dim NewDate As Date

        Try
            ' A dismissed prompt keeps the previous date and label.
            NewDate = SJVars.clsShared.cGetDate.GetDate("Enter date of " & TranString, TranDate)
            If NewDate <> Date.FromOADate(0) Then
                lblDate.Text = SJVars.clsShared.cDateSubs.ShortFormatDate(NewDate)
                TranDate = NewDate
            End If

        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub txtComment_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtComment.TextChanged

        Try
            ' Shows the characters remaining; errors are ignored so typing is never interrupted.
            lblLeft.Text = CStr(txtComment.MaxLength - Len(txtComment.Text))
        Catch ex As Exception
        End Try

    End Sub

    Sub DataToForm(ByRef cCompany As CompanyDB2.clsCompany, ByRef cTran As CompanyDB2.clsTran)
        ' Set before Recalc below, because it chooses between adding and subtracting charges.
        TransactionType = cTran.TranType

        lblLeft.Visible = False

        Try
            If TransactionType = FCGlobals.eTranTypes.BuyShares Then
                TranString = "Purchase"
                lblType.Text = "EDITING " & TranString
                lblType.ForeColor = Spacejock.cColours.DarkGreenInk
            Else
                TranString = "Sale"
                lblType.Text = "EDITING " & TranString
                lblType.ForeColor = Spacejock.cColours.DarkRedInk
                lblLeft.Visible = False
            End If

            txtBrokerCode.Text = cTran.BrokerCode
            txtComment.Text = Trim(cTran.Desc)
            txtDuty.Text = CStr(cTran.Duty)
            txtBrokerage.Text = CStr(cTran.Brokerage)
            txtPriceEa.Text = CStr(cTran.Ea)
            txtQty.Text = CStr(cTran.Qty)
            TranDate = cTran.TranDate
            txtPortfolioCode.Text = cTran.PortfolioCode.Trim

            ' The time box is shown only when the stored hour is non-zero; otherwise the entry
            ' loads as date-only.
            If Hour(cTran.TranDate) <> 0 Then
                chkTime.Checked = True
                txtTime.Visible = True
                txtTime.Text = Format(cTran.TranDate, "HH:mm")
            End If

            ' Called after the fields are filled, so the totals reflect the stored values.
            Recalc()
            lblDate.Text = SJVars.clsShared.cDateSubs.ShortFormatDate(TranDate)
            lblCompanyTitle.Text = cCompany.Title
        Catch ex As Exception
            SJVars.clsShared.cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod(), False)
        End Try

        ' Runs even if filling failed, so the button always reads as an edit.
        cmdSave.Text = "Save Changes"

    End Sub

    Sub FormToData(ByRef cCompany As CompanyDB2.clsCompany, ByVal TranID As Integer)
        Dim cTran As CompanyDB2.clsTran

        ' The transaction is fetched again by ID and changed in place.
        cTran = cCompany.TranByID(TranID.ToString)

        If chkTime.Checked Then
            ' TimeValue returns a date on day zero, whose OADate is only the day fraction, so
            ' 12:00 adds 0.5 to the whole-day value of the date.
            TranDate = Date.FromOADate(DateValue(lblDate.Text).ToOADate + TimeValue(txtTime.Text).ToOADate)
        Else
            ' The date is parsed back from the label's display text, so the short format must
            ' parse in the current culture.
            TranDate = DateValue(lblDate.Text)
        End If

        Try
            cTran.Desc = txtComment.Text
            cTran.BrokerCode = txtBrokerCode.Text.Trim
            cTran.PortfolioCode = txtPortfolioCode.Text.Trim
            cTran.TranDate = TranDate
        Catch ex As Exception
            SJVars.clsShared.cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod(), False)
        End Try

        ' A separate Try keeps a failure in the numeric fields from losing the text fields written
        ' above, and the reverse.
        Try
            ' CInt rounds half to even, so "10.5" stores 10 and "11.5" stores 12.
            cTran.Qty = CInt(Val(txtQty.Text))
            cTran.Ea = Val(txtPriceEa.Text)
            cTran.Brokerage = Val(txtBrokerage.Text)
            cTran.Duty = Val(txtDuty.Text)
        Catch ex As Exception
            SJVars.clsShared.cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod(), False)
        End Try

        ' Outside both Try blocks, so the type is written even if a field failed.
        cTran.TranType = TransactionType

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub cmdDelBrokerage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelBrokerage.Click
        ' Totals are not recalculated here; they update on Update or Save.
        txtBrokerage.Text = "0.00"
    End Sub

    Private Sub cmdDelDuty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelDuty.Click
        txtDuty.Text = "0.00"
    End Sub

    Private Sub cmdDefaultBrokerage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultBrokerage.Click
        ' Restores the Brokerage setting, falling back to 19.95, without touching mvarBrokerage.
        txtBrokerage.Text = CStr(SJVars.clsShared.cSettings.sGet("Brokerage", 19.95!))
    End Sub

    Public Event Saved()

End Class
