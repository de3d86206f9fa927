' Shows and edits the share transactions of one company, chosen by the ticker in txtTicker, and
' shows totals for that holding. Every handler reads the current ticker from txtTicker, and each
' list row's Tag carries its transaction ID for edit and delete. ShowHoldings, cmdShow and the
' Prev/Next buttons set the ticker and then fill the list and totals. Buy, sell, dividend, edit
' and delete all finish through TransactionsChanged. Closing only hides the window after saving
' its layout, so the same instance and its ListInitialised flag live on.
Option Strict On
Option Explicit On
Imports CompanyDB2
Imports SJVars
Imports FCGlobals
Public Class frmCompanyTrans

    ''' <summary>
    ''' Raised by TransactionsChanged after every change, and by the three payment, receipt and
    ''' capital-return buttons; what it refreshes is up to the handlers outside this form.
    ''' </summary>
    Event ForceRefresh()

    ''' <summary>
    ''' Gives the last closing price of a ticker, used both when the list is filled and for the
    ''' totals.
    ''' </summary>
    Private cReadLastClose As New clsReadLastClose

    ''' <summary>
    ''' Stays True for the form's lifetime, because FormClosing only hides the window and the
    ''' instance is reused.
    ''' </summary>
    Private ListInitialised As Boolean = False

    'Used to step though tickers alphabetically
    Private cIndex As New clsCompanyIndex

    ''' <summary>
    ''' The ticker is trimmed and upper-cased before the list is filled, so "bhp " is shown as
    ''' "BHP".
    ''' </summary>
    Public Sub ShowHoldings(ByVal Ticker As String)

        txtTicker.Text = Ticker.Trim.ToUpper
        FillTranList()

    End Sub

    Private Sub cmdBuy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBuy.Click

        EnterTrade(eTranTypes.BuyShares)

    End Sub

    Private Sub cmdSell_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSell.Click

        EnterTrade(eTranTypes.SellShares)

    End Sub

    ''' <summary>
    ''' A new purchase or sale of the ticker shown, entered in frmStockTran. It is added on its date
    ''' and kept only when the user saved.
    ''' </summary>
    Private Sub EnterTrade(ByVal TranType As eTranTypes)

        Dim cpy As clsCompany = cCo.CompanyByCode(txtTicker.Text.Trim)
        Dim frmST As New frmStockTran
        Dim cTran As New clsTran

        ' This check is what stops the trade for an unknown ticker before cpy is used.
        If Not cCo.TickerExists(txtTicker.Text.Trim) Then
            MsgBox("Unknown ticker")
            Exit Sub
        End If

        If TranType = eTranTypes.BuyShares Then
            frmST.EnterNewPurchase(cpy.Title)
        Else
            frmST.EnterNewSale(cpy.Title)
        End If
        ' A cancelled dialog leaves the company untouched, since nothing has been added yet.
        If frmST.Cancelled Then Exit Sub

        cTran.TranDate = frmST.TranDate
        ' cTran.ID is read only after AddTrans, and FormToData writes the dialog's values into the
        ' transaction with that ID inside cpy.
        cpy.AddTrans(cTran, True)
        frmST.FormToData(cpy, cTran.ID)
        ' Holdings are recalculated after FormToData, because quantity and price arrive only after
        ' the transaction was added.
        cpy.RecalcHoldings()
        TransactionsChanged()

    End Sub

    Private Sub cmdDividend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDividend.Click

        Dim cpy As clsCompany = cCo.CompanyByCode(txtTicker.Text.Trim)
        Dim frmD As New frmDividend
        Dim cTran As New clsTran

        If Not cCo.TickerExists(txtTicker.Text.Trim) Then
            MsgBox("Unknown ticker")
            Exit Sub
        End If

        ' Dated today on the shares now held; the dialog's date label changes the date.
        cTran.TranType = eTranTypes.DividendPaid
        cTran.TranDate = Now.Date
        ' The dividend's quantity is the number of shares held at the moment the button is
        ' pressed.
        cTran.Qty = cpy.QtyHeld
        frmD.DataToForm(cpy, cTran)
        ' Any result other than OK discards the new dividend.
        If frmD.ShowDialog <> DialogResult.OK Then Exit Sub

        frmD.FormToData(cTran)
        cpy.AddTrans(cTran, False)
        TransactionsChanged()

    End Sub

    Private Sub cmdEditTran_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditTran.Click

        EditTransaction()

    End Sub

    Private Sub cmdDeleteTran_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteTran.Click

        ' 0 means no row has focus, so nothing is deleted or refreshed.
        If ClickedTranID() = 0 Then Exit Sub
        cCo.CompanyByCode(txtTicker.Text.Trim).DeleteTranByID(CStr(ClickedTranID()), False)
        TransactionsChanged()

    End Sub

    Private Sub EditTransaction()

        Dim TranID As Integer = ClickedTranID()
        Dim cpy As clsCompany = cCo.CompanyByCode(txtTicker.Text.Trim)
        Dim cTrans As New clsTransactions

        Try
            If TranID = 0 Then Exit Sub
            cTrans.EditTransaction(cpy.Ticker, TranID)

            ' Added again, so a changed date takes the transaction to its place in date order.
            Dim cTran As clsTran = cpy.TranByID(CStr(TranID))
            cpy.DeleteTranByID(CStr(TranID), True)
            cpy.AddTrans(cTran, False)
            TransactionsChanged()
        Catch ex As Exception
            ' On an error the list is not refilled and the company is not marked dirty.
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Uses the focused row rather than the selected one, and reads its Tag as the ID. The result
    ''' stays 0 when no row has focus or the Tag cannot be converted; the conversion error is
    ''' logged.
    ''' </summary>
    Private Function ClickedTranID() As Integer

        Dim lvi As ListViewItem

        Try

            ClickedTranID = 0

            If listTrans.FocusedItem IsNot Nothing Then
                lvi = listTrans.FocusedItem
                ClickedTranID = CType(lvi.Tag, Integer)
            End If

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function

    ''' <summary>
    ''' After an entry, edit or delete: the company list is marked to be saved, the list is filled
    ''' again and the charts are redrawn.
    ''' </summary>
    Private Sub TransactionsChanged()
        cCo.Dirty = True
        FillTranList()
        RaiseEvent ForceRefresh()
    End Sub

    Private Sub FillTranList()

        Dim cTrans As New clsTransactions
        Dim Ticker As String = txtTicker.Text.Trim

        Try
            ' SetupListView reads the saved column layout, so the columns are made once.
            If Not ListInitialised Then
                cTrans.SetupListView(listTrans)
                ListInitialised = True
            End If

            ' Cleared before the ticker check, so an unknown ticker leaves an empty list.
            listTrans.Items.Clear()
            If cCo.TickerExists(Ticker) Then
                cTrans.FillTransactionList(listTrans, cCo.CompanyByCode(Ticker), cReadLastClose.ReadLastClose(Ticker), True, False, "-1")
            End If
            DisplayTotals()
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' The holding of the ticker shown: shares held, what they cost against their value at the last
    ''' close, the gain, realised profit and dividends.
    ''' </summary>
    Private Sub DisplayTotals()

        Dim cpy As clsCompany = cCo.CompanyByCode(txtTicker.Text.Trim)
        Dim LastClose As Double = cReadLastClose.ReadLastClose(txtTicker.Text.Trim)
        ' Market value of the holding, e.g. 200 shares at a last close of 3.50 gives 700.
        Dim Value As Double = cpy.QtyHeld * LastClose

        lblTranHeld.Text = CStr(cpy.QtyHeld)
        ' Cost is shown first with the market value in brackets, and below it the price paid each
        ' with the last close in brackets.
        lblTranCost.Text = MoneyFormat(cpy.TotalPaid, 0) & " (" & MoneyFormat(Value, 0) & ")"
        lblPaidEa.Text = MoneyFormat(cpy.Paid, 3) & " (" & MoneyFormat(LastClose, 3) & ")"
        ' Gain is value less cost, e.g. 700 - 800 = -100, which SetRedGreen colours red since 700
        ' < 800.
        lblGain.Text = MoneyFormat(Value - cpy.TotalPaid, 0)
        SetRedGreen(lblGain, Value, cpy.TotalPaid)
        lblProfits.Text = MoneyFormat(cpy.AutoNetProfit, 0)
        SetRedGreen(lblProfits, cpy.AutoNetProfit, 0)
        lblDividends.Text = MoneyFormat(cpy.AutoTotalDivs, 2)

    End Sub

    ''' <summary>
    ''' Red when Value1 is below Value2, green when above, and the normal text colour when equal. If
    ''' either value is NaN every comparison is False and the colour is left as it was.
    ''' </summary>
    Private Sub SetRedGreen(ByRef lbl As Label, ByVal Value1 As Double, ByVal Value2 As Double)

        If Value1 < Value2 Then
            lbl.ForeColor = Color.Red
        ElseIf Value1 = Value2 Then
            lbl.ForeColor = SystemColors.WindowText
        ElseIf Value1 > Value2 Then
            lbl.ForeColor = Color.Green
        End If

    End Sub

    Private Sub frmTransactions_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Saved under the same keys "Trans" and "ListTrans" that Load reads back.
        cProgramSettings.StoreWindowSettings("Trans", Me)
        cSettings.StoreColumnSettings("ListTrans", listTrans)

        Me.Hide()

        'Never close
        e.Cancel = True

    End Sub

    Private Sub frmTransactions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        cProgramSettings.ReadWindowSettings("Trans", Me, True)
        cSettings.ReadColumnSettings("ListTrans", listTrans)

    End Sub

    Private Sub listTrans_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listTrans.DoubleClick

        EditTransaction()

    End Sub

    Private Sub cmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click

        ShowHoldings(txtTicker.Text.Trim)

    End Sub

    Private Sub lblTranCost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTranCost.Click


    End Sub

    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click

        NextTicker(txtTicker.Text, True)

    End Sub

    ''' <summary>
    ''' The index is rebuilt on each call, so companies added since the last step are included. From
    ''' the current ticker it walks one step at a time, skipping companies with no transactions. It
    ''' stops when PrevIndex/NextIndex returns the same index, which marks the end of the list. With
    ''' A, B, C where only B has no transactions, Next from A lands on C. If nothing is found the
    ''' ticker stays unchanged, and the function returns True in every case.
    ''' </summary>
    Private Function NextTicker(ByVal CurrentTicker As String, ByVal MoveBackwards As Boolean) As Boolean

        Dim cpy As clsCompany = Nothing
        Dim idx As Integer
        Dim NewIdx As Integer
        Dim NewTicker As String
        Dim Found As Boolean = False

        cIndex.CreateIndex()
        idx = cIndex.FindTicker(CurrentTicker)

        Do

            'Get next one in the list
            If MoveBackwards Then
                NewIdx = cIndex.PrevIndex(idx)
            Else
                NewIdx = cIndex.NextIndex(idx)
            End If

            If NewIdx = idx Then
                'End of the list - exit
                Exit Do
            Else
                'Get the ticker for the index
                NewTicker = cIndex.TickerByIndex(NewIdx)
                cpy = cCo.CompanyByCode(NewTicker)
                If cpy.TranCount > 0 Then
                    Found = True
                    Exit Do
                End If
            End If

            ' Moves the start point on, so the end-of-list test compares against the last index
            ' visited.
            idx = NewIdx

        Loop

        If Found Then
            ' FillTranList is called directly here, so the ticker is taken as cpy stores it,
            ' without ShowHoldings' upper-casing.
            txtTicker.Text = cpy.Ticker
            FillTranList()
        End If

        Return True

    End Function

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click

        NextTicker(txtTicker.Text, False)

    End Sub

    Private Sub cmdPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPayment.Click
        MsgBox("Not implemented")
        RaiseEvent ForceRefresh()
    End Sub

    Private Sub cmdReceipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReceipt.Click
        MsgBox("Not implemented")
        RaiseEvent ForceRefresh()
    End Sub

    Private Sub cmdCapReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCapReturn.Click

        MsgBox("Not Implemented")
        RaiseEvent ForceRefresh()

    End Sub

    Private Sub txtTicker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTicker.Click

        ' Selecting all on click lets a new ticker be typed over the old one.
        txtTicker.SelectAll()

    End Sub

    Private Sub txtTicker_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTicker.Enter

    End Sub

    Private Sub txtTicker_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTicker.GotFocus

    End Sub

    Private Sub txtTicker_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTicker.TextChanged

    End Sub

    Private Sub listTrans_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listTrans.SelectedIndexChanged

    End Sub

End Class
