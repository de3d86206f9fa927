Imports System.IO
Imports Xunit
Imports FCGlobals

Public Class PortfolioTests
    ''' <summary>
    ''' Adds a transaction of the type and date given and fills it in through its edit dialog, as the
    ''' program edits a transaction; Fill answers the dialog.
    ''' </summary>
    Private Shared Function EnterTran(ByVal Ticker As String, ByVal TranType As eTranTypes, ByVal TranDate As Date, ByVal Fill As Action(Of Form)) As CompanyDB2.clsTran
        ' The transaction starts with only its type and date. The edit dialog, answered by Fill,
        ' supplies the rest. AllUsed proves the dialog actually opened and took every queued
        ' answer.
        Dim tran As New CompanyDB2.clsTran With {.TranType = TranType, .TranDate = TranDate}
        CompanyDB2.clsShared.cCo.CompanyByCode(Ticker).AddTrans(tran, True)
        Using dlg As New DialogAnswers(Fill)
            Dim trans As New Portfolio.clsTransactions
            trans.EditTransaction(Ticker, tran.ID)
            Assert.True(dlg.AllUsed)
        End Using
        Return tran
    End Function

    ''' <summary>
    ''' Fills quantity, price each and brokerage on the stock transaction form, then saves.
    ''' </summary>
    Private Shared Function Trade(ByVal Qty As Integer, ByVal Ea As Double, ByVal Brokerage As Double) As Action(Of Form)
        Return Sub(f)
                   Dim st As Portfolio.frmStockTran = CType(f, Portfolio.frmStockTran)
                   st.txtQty.Text = CStr(Qty)
                   st.txtPriceEa.Text = CStr(Ea)
                   st.txtBrokerage.Text = CStr(Brokerage)
                   st.cmdSave.PerformClick()
               End Sub
    End Function

    Private Shared Function Report(ByVal Folder As String) As String
        ' Single requires exactly one HTML report in the folder, so each test starts from a new
        ' folder.
        Return File.ReadAllText(Directory.GetFiles(Folder, "*.html").Single)
    End Function

    <Fact>
    Public Sub BuyThenPartialSellLeavesHoldingAndGain()
        Dim folder As String = PriceEnv.NewDatabase("ABC")
        EnterTran("ABC", eTranTypes.BuyShares, #3/1/2024#, Trade(1000, 2, 20))
        EnterTran("ABC", eTranTypes.SellShares, #6/3/2024#, Trade(400, 3, 20))
        Dim co As CompanyDB2.clsCompany = CompanyDB2.clsShared.cCo.CompanyByCode("ABC")
        ' Holdings are recalculated before reading QtyHeld: 1000 bought less 400 sold gives 600.
        co.RecalcHoldings()
        Assert.Equal(600, co.QtyHeld)

        ' Sold 400 for 1200 less 20; they cost 400 x 2 plus 400/1000 of the 20 brokerage.
        Using dlg As New DialogAnswers(DialogAnswers.PickDates(#1/1/2024#, #12/31/2024#))
            Dim cg As New Portfolio.clsPrintCapGains
            cg.CGReport()
        End Using
        Dim html As String = Report(folder)
        ' Worked: proceeds 400 x 3 = 1200 less 20 gives 1180. Cost 400 x 2 = 800 plus 20 x 400 /
        ' 1000 = 8 gives 808. Gain is 1180 - 808 = 372. The Replace makes "<td>" and "<td >" cells
        ' both match.
        Assert.Contains("<td >ABC</td><td align=right>400</td><td align=right>1180</td><td align=right>808</td>", html.Replace("<td>", "<td >"))
        Assert.Contains(">372.00</font>", html)
    End Sub

    <Fact>
    Public Sub DividendInTheDividendReport()
        Dim folder As String = PriceEnv.NewDatabase("ABC")
        EnterTran("ABC", eTranTypes.DividendPaid, #4/2/2024#,
                  Sub(f)
                      ' Each entry is "control=value", split at "=" into the control name and the
                      ' text it receives.
                      For Each field In {"txtShares=1000", "txtDivPerShare=0.25", "txtUnfranked=50", "txtFrankingCredit=85.71"}
                          f.Controls.Find(field.Split("="c)(0), True)(0).Text = field.Split("="c)(1)
                      Next
                      CType(f.Controls.Find("cmdOk", True)(0), Button).PerformClick()
                  End Sub)

        Using dlg As New DialogAnswers(DialogAnswers.PickDates(#4/1/2024#, #4/30/2024#))
            Dim divs As New Portfolio.clsPrintDividends
            divs.PrintDivs()
        End Using
        ' 1000 x 0.25 = 250 in all: 50 unfranked, 200 franked, 85.71 credit. The date is written
        ' with the current culture's Date-to-String conversion.
        Assert.Contains("<td>ABC</td><td>" & #4/2/2024# & "</td><td>1000</td><td>0.25</td><td>50.00</td><td>200.00</td><td>85.71</td><td>0.00</td><td>250.00</td>", Report(folder))
    End Sub

    <Fact>
    Public Sub TransactionsExportedAndImportedBack()
        Dim folder As String = PriceEnv.NewDatabase("ABC")
        ' A description holding quotes and a comma checks that CSV quoting survives the round
        ' trip.
        EnterTran("ABC", eTranTypes.BuyShares, #3/1/2024#, Trade(1000, 2.5, 19.95)).Desc = "Bought ""cheap"", at last"
        Dim co As CompanyDB2.clsCompany = CompanyDB2.clsShared.cCo.CompanyByCode("ABC")

        Dim impExp As New Portfolio.clsTranImportExport
        Using dlg As New DialogAnswers(DialogAnswers.Press("OK"))
            impExp.ExportTransactions("ABC")
        End Using
        Dim exported As String = Path.Combine(folder, "EXP_ABC.CSV")
        ' A row whose quantity is not a number is left out.
        File.AppendAllText(exported, File.ReadAllLines(exported)(0).Replace(",1000,", ",many,") & vbCrLf)
        ' Clearing the transactions makes the import the only source of what is counted. A count
        ' of 1 shows the "many" row was skipped.
        co.colTrans.Clear()

        Using dlg As New DialogAnswers(DialogAnswers.ChooseFile(exported))
            impExp.ImportTransactions()
        End Using
        Assert.Equal(1, co.TranCount)
        Dim back As CompanyDB2.clsTran = co.TranByIndex(1)
        Assert.Equal(eTranTypes.BuyShares, back.TranType)
        Assert.Equal(#3/1/2024#, back.TranDate)
        Assert.Equal(1000, back.Qty)
        Assert.Equal(2.5, back.Ea)
        Assert.Equal(19.95, back.Brokerage)
        Assert.Equal("Bought ""cheap"", at last", back.Desc)
    End Sub

    <Fact>
    Public Sub EditingATradeKeepsItsStoredTime()
        PriceEnv.NewDatabase("ABC")
        ' The time of day set on the transaction is still there after the edit dialog saves it.
        Dim tran As CompanyDB2.clsTran = EnterTran("ABC", eTranTypes.BuyShares, #3/1/2024 10:30:00 AM#, Trade(1000, 2, 20))
        Assert.Equal(#3/1/2024 10:30:00 AM#, tran.TranDate)
    End Sub

    <Fact>
    Public Sub BuySellAndDividendEnteredInTheTransactionsWindow()
        PriceEnv.NewDatabase("BHP")
        ' This close of 35.09 is the price the holdings are valued at below.
        PriceEnv.WritePrices("BHP", "2024-07-12,35,36,34,35.09,1000")
        Dim dividend As Action(Of Form) = Sub(f)
                                              f.Controls.Find("txtDivPerShare", True)(0).Text = "0.5"
                                              f.Controls.Find("txtFrankingCredit", True)(0).Text = "128.57"
                                              CType(f.Controls.Find("cmdOk", True)(0), Button).PerformClick()
                                          End Sub
        Using t As New Portfolio.frmCompanyTrans
            t.Show()
            ' The lower-case code is still matched to BHP, as the assertions below show.
            t.ShowHoldings("bhp")
            ' Answers are used in order: a date then a trade form for Buy, the same for Sell, then
            ' the dividend form.
            Using dlg As New DialogAnswers(DialogAnswers.PickDates(#1/10/2024#), Trade(1000, 40, 20), DialogAnswers.PickDates(#5/10/2024#), Trade(400, 45, 20), dividend)
                For Each handler As String In {"cmdBuy_Click", "cmdSell_Click", "cmdDividend_Click"}
                    ' The click handlers are non-public, so they are called through reflection
                    ' with the form as sender.
                    GetType(Portfolio.frmCompanyTrans).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(t, {t, EventArgs.Empty})
                Next
                Assert.True(dlg.AllUsed)
            End Using
            ' 600 left cost 24012 (600 / 1000 of the buy's 20 costs) and are worth 600 x 35.09, less the parcel's 20 costs on the paper profit; the dividend is on those 600.
            Assert.Equal(3, t.listTrans.Items.Count)
            ' Cost: (1000 x 40 + 20) x 600 / 1000 = 24012. Value: 600 x 35.09 = 21054. 21054 -
            ' 24012 = -2958, less 20 gives -2978.
            Assert.Equal({"24012", "-2978"}, {t.listTrans.Items(0).SubItems(10).Text, t.listTrans.Items(0).SubItems(12).Text})
            Assert.Equal("600", t.lblTranHeld.Text)
            Assert.Equal("24012 (21054)", t.lblTranCost.Text)
            ' Realised: 400 x 45 - 20 = 17980, less 40020 x 400 / 1000 = 16008, gives 1972. The
            ' dividend is 600 x 0.5 = 300.
            Assert.Equal("1972", t.lblProfits.Text)
            Assert.Equal("300.00", t.lblDividends.Text)
        End Using
        Using h As New Portfolio.frmHoldings
            h.Show()
            Dim rows = CType(h.Controls.Find("ListSummary", True)(0), ListView).Items.Cast(Of ListViewItem)
            ' 40.020 = 24012 / 600. Change = 35.09 - 40.02 = -4.93. -2958 / 24012 = -12.32%.
            Assert.Equal({"BHP,600,40.020,35.090,-4.930,24012,21054,-2958,-12.32%", "Total,,,,,24012,21054,-2958,-12.32%"}, rows.Select(Function(r) String.Join(",", r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))))
            ' Refresh List shows a sale made since the window opened, each row once.
            EnterTran("BHP", eTranTypes.SellShares, #7/1/2024#, Trade(100, 36, 20))
            CompanyDB2.clsShared.cCo.CompanyByCode("BHP").RecalcHoldings()
            ' The first item under the second menu is Refresh List. Afterwards 600 - 100 = 500
            ' must show on a single BHP row plus the total.
            CType(h.MainMenuStrip.Items(1), ToolStripMenuItem).DropDownItems(0).PerformClick()
            Assert.Equal({"BHP,500", "Total,"}, rows.Select(Function(r) r.Text & "," & r.SubItems(1).Text))
        End Using
    End Sub
End Class
