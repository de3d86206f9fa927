' Edits one dividend payment in a dialog. The caller fills it with DataToForm, shows it, and after
' an OK result reads the edits back with FormToData; OK and Cancel only hide the form, so its
' controls stay readable. Changes to the amount boxes and the reinvestment checkbox rerun
' CalcFields, which derives the gross, franked, net and reinvestment remainder amounts from the
' typed text. The SuppressUpdate flag keeps those recalculations off while fields are being
' filled.
Imports CompanyDB2
Imports FCGlobals
Imports FCGlobals.FCSubs
Imports SJVars.clsShared

Public Class frmDividend
    ''' <summary>
    ''' Starts True so TextChanged events raised before DataToForm, or while it fills the boxes, do
    ''' not run CalcFields on half-loaded text.
    ''' </summary>
    Private SuppressUpdate As Boolean = True
    Private Sub frmDividend_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    Public Sub DataToForm(ByVal cCompany As CompanyDB2.clsCompany, ByVal cTran As clsTran)
        SuppressUpdate = True
        txtTickerRO.Text = cCompany.Ticker
        txtTitleRO.Text = cCompany.Title
        lblDate.Text = cTran.TranDate.Date
        txtDivPerShare.Text = cTran.DividendPerShare
        txtShares.Text = cTran.Qty
        ' The stored franked amount shows only until CalcFields below replaces it with subtotal
        ' minus unfranked.
        txtFrankedRO.Text = cTran.FrankedAmount
        txtUnfranked.Text = cTran.UnfrankedAmount
        txtFrankingCredit.Text = cTran.FrankingCredit
        txtTax.Text = cTran.Tax
        chkDRP.Checked = cTran.DRPShares
        txtDRPEa.Text = cTran.DRPEa
        txtDRPQty.Text = cTran.DRPQty
        ' Recalculation is enabled only after every box is set, then run once so the read-only
        ' boxes match the loaded values.
        SuppressUpdate = False
        CalcFields()
    End Sub

    ''' <summary>
    ''' Text goes into the transaction through implicit conversion, so a non-numeric box throws
    ''' here. TotalDividendAmount takes the subtotal that CalcFields computed.
    ''' </summary>
    Public Sub FormToData(ByRef cTran As clsTran)
        cTran.DividendPerShare = txtDivPerShare.Text
        cTran.Qty = txtShares.Text
        cTran.FrankedAmount = txtFrankedRO.Text
        cTran.UnfrankedAmount = txtUnfranked.Text
        cTran.FrankingCredit = txtFrankingCredit.Text
        cTran.Tax = txtTax.Text
        cTran.TranDate = DateValue(lblDate.Text)
        cTran.TotalDividendAmount = txtSubtotalRO.Text
        cTran.TranType = eTranTypes.DividendPaid
        If cTran.TranType = eTranTypes.DividendPaid Then
            If chkDRP.Checked Then
                cTran.DRPShares = True
                cTran.DRPEa = txtDRPEa.Text
                cTran.DRPQty = txtDRPQty.Text
            Else
                cTran.DRPShares = False
                ' Without reinvestment, the price and quantity are zeroed so stale values are not
                ' saved.
                cTran.DRPEa = 0
                cTran.DRPQty = 0
            End If
        End If

    End Sub
    Private Sub CalcFields()
        If SuppressUpdate Then Exit Sub
        ' Arithmetic on text relies on implicit conversion. A non-numeric box throws, the
        ' exception is ignored, and the boxes not yet reached keep their old values.
        Try
            ' Example: 0.50 per share on 1000 shares gives gross 500.00; with 100 unfranked,
            ' franked is 400.00; with 50 tax, net is 450.00.
            txtGrossRO.Text = MoneyFormat(txtDivPerShare.Text * txtShares.Text, "0.00")
            txtSubtotalRO.Text = txtGrossRO.Text

            txtFrankedRO.Text = Format((txtSubtotalRO.Text - txtUnfranked.Text), "0.00")
            txtNetAmtRO.Text = Format((txtGrossRO.Text - txtTax.Text), "0.00")
        Catch ex As Exception

        End Try

        Try
            If chkDRP.Checked Then
                ' Continuing the example, 20 shares at 22.00 cost 440, which leaves 10 of the 450
                ' net. This runs in its own Try, so it still runs after a failure above, using the
                ' old net.
                txtDRPRemainder.Text = txtNetAmtRO.Text - (txtDRPQty.Text * txtDRPEa.Text)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtShares_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtShares.TextChanged, txtDRPQty.TextChanged
        CalcFields()
    End Sub

    Private Sub txtDivPerShare_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDivPerShare.Enter
        txtDivPerShare.SelectAll()
    End Sub

    Private Sub txtDivPerShare_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDivPerShare.TextChanged, txtDRPEa.TextChanged
        CalcFields()

    End Sub

    Private Sub txtUnfranked_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnfranked.Enter
        txtUnfranked.SelectAll()

    End Sub

    Private Sub txtUnfranked_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUnfranked.TextChanged

        CalcFields()
    End Sub

    Private Sub txtFrankingCredit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFrankingCredit.TextChanged
        CalcFields()
    End Sub

    Private Sub txtTax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTax.TextChanged
        CalcFields()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try
            ' If either box is not numeric, the check is skipped and the dialog still closes with
            ' OK.
            If txtFrankedRO.Text > 0 And txtFrankingCredit.Text = 0 Then
                ' Yes keeps the dialog open with focus on the credit box; No accepts a zero
                ' credit.
                If MsgBox("Did you forget the franking credit?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    txtFrankingCredit.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception

        End Try

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Hide()
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub lblDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDate.Click
        Dim dt As Date
        Try
            dt = cGetDate.GetDate("Enter date of dividend", DateValue(lblDate.Text))
            ' A result equal to the zero OLE date counts as no date chosen, so the label keeps its
            ' date.
            If dt <> Date.FromOADate(0) Then
                lblDate.Text = cDateSubs.ShortFormatDate(dt)
            End If
            Exit Sub
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub chkDRP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDRP.CheckedChanged
        If chkDRP.Checked = True Then
            GroupBox1.Visible = True
        Else
            GroupBox1.Visible = False
        End If
        CalcFields()
    End Sub

    Private Sub txtFrankedRO_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFrankedRO.Enter

    End Sub

    Private Sub txtFrankedRO_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFrankedRO.TextChanged

    End Sub

    Private Sub cmdMoveDiv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveDiv.Click
        Dim a As Double
        ' Moves the whole dividend between franked and unfranked, because writing txtUnfranked
        ' fires CalcFields, which sets franked to subtotal minus unfranked. With a subtotal of 500
        ' and unfranked at 0, unfranked becomes 500 and franked becomes 0.00; otherwise unfranked
        ' goes to 0 and franked returns to 500.00.
        If txtUnfranked.Text = 0 And txtFrankedRO.Text > 0 Then
            a = txtFrankedRO.Text
            txtUnfranked.Text = a
        Else
            a = txtUnfranked.Text
            txtUnfranked.Text = 0
        End If

    End Sub
End Class
