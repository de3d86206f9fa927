' Builds and fills a Windows Forms ListView that shows one company's share transactions (buys,
' sells and dividends) as colour-coded rows with derived figures such as paper gain, breakeven and
' cost of shares sold. SetupListView must run before FillTransactionList, because the fill indexes
' each row's sub-items by the eCols values and needs the 18 columns that the setup creates in that
' order. EditTransaction opens a new frmStockTran for one transaction. Each method catches its
' exceptions and passes them to clsShared.cLog, so callers never see a failure.
Option Strict Off
Option Explicit On

Imports SJVars
Imports Spacejock.cColours
Imports FCGlobals
Imports FCGlobals.FCSubs

Public Class clsTransactions
	''' <summary>
	''' Each member's ordinal is also its column index in the header and in every row. colType is 0,
	''' which is the item's own Text, and the other 17 are sub-items. Reordering members moves the
	''' columns.
	''' </summary>
	Private Enum eCols
        colType
        colTicker
        colDate
        colPortfolio
        colBoughtSold
        colPaidRecvdEa
        colPaidRecvd
        colSoldCost
        colProfit
        colRemaining
        colRemainingCost
        colRemainingValue
        colPaperProfit
        colBreakeven
        colHolding
        colAvgCost
        colBrokerage
        colDesc
    End Enum

	''' <summary>
	''' Must equal the number of eCols members. If it were smaller, indexing colDesc (17) would fail
	''' on both the headers and the sub-items.
	''' </summary>
	Const Cols As Integer = 18
	Public Sub EditTransaction(ByVal Ticker As String, ByVal TranID As Integer)
		
		Try
			
			Dim frmST As New frmStockTran()
			' The parentheses around Ticker make VB pass a copy, so the form cannot change the
			' caller's variable even if its parameter is ByRef.
			frmST.EditTransaction((Ticker), TranID)


		Catch ex As Exception
			clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())

		End Try

	End Sub

	Public Sub SetupListView(ByRef ListTran As System.Windows.Forms.ListView)

		Dim intColCount As Integer

		Try

			ListTran.SuspendLayout()

			' Clear removes both the columns and the items, so any rows already shown are lost and
			' have to be filled again.
			ListTran.Clear()
            ' Blank headers are added first so that every eCols index exists before the headers
            ' are named by enum.
            For intColCount = 0 To Cols - 1
                ListTran.Columns.Add("")
            Next intColCount

            ' This column holds the B, S or D letter set by FillTransactionList.
            ListTran.Columns(eCols.colType).Text = "?"
            ListTran.Columns(eCols.colTicker).Text = "Ticker"
            ListTran.Columns(eCols.colDate).Text = "Date"
            ListTran.Columns(eCols.colPortfolio).Text = "PF"
            ListTran.Columns(eCols.colBoughtSold).Text = "Qty"
            ListTran.Columns(eCols.colPaidRecvd).Text = "Total"
            ' Two headers read "Cost". This one is the cost of shares sold on sell rows, and
            ' colRemainingCost is the cost of shares still held on buy rows.
            ListTran.Columns(eCols.colSoldCost).Text = "Cost"
            ListTran.Columns(eCols.colRemaining).Text = "Left"
            ListTran.Columns(eCols.colPaidRecvdEa).Text = "Ea"
            ListTran.Columns(eCols.colBrokerage).Text = "Brkr"
            ListTran.Columns(eCols.colRemainingValue).Text = "Value"
            ListTran.Columns(eCols.colRemainingCost).Text = "Cost"
            ListTran.Columns(eCols.colHolding).Text = "Holding"
            ListTran.Columns(eCols.colAvgCost).Text = "Avg Cost"
            ListTran.Columns(eCols.colProfit).Text = "Profit"
            ListTran.Columns(eCols.colPaperProfit).Text = "Gain/Loss"
            ListTran.Columns(eCols.colBreakeven).Text = "Brkeven"
            ListTran.Columns(eCols.colDesc).Text = "Desc"

            ' Stored column settings under the "ListTrans" key are applied after the default
            ' headers are set.
            clsShared.cSettings.ReadColumnSettings("ListTrans", ListTran)

            ' The loop starts at 1, so the type column keeps its default left alignment. Desc is
            ' switched back to left alignment just below.
            For intColCount = 1 To Cols - 1
                ListTran.Columns(intColCount).TextAlign = HorizontalAlignment.Right
            Next intColCount

            ListTran.Columns(eCols.colDesc).TextAlign = HorizontalAlignment.Left

            ListTran.ResumeLayout()

		Catch ex As Exception
			clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())

		End Try

	End Sub

	''' <summary>
	''' PortfolioCode "-1" or "" shows every portfolio. ClearFirst False appends rows, so several
	''' companies can share one list. OnlyHoldings keeps only buys that still have shares held.
	''' </summary>
	Public Sub FillTransactionList(ByRef ListView1 As ListView, ByVal cCompany As CompanyDB2.clsCompany, ByVal CurrentClose As Double, ByVal ClearFirst As Boolean, ByVal OnlyHoldings As Boolean, ByVal PortfolioCode As String)

		Dim clrInk As System.Drawing.Color
		Dim tran As CompanyDB2.clsTran
		Dim PaidForYouHoldings As Double
        Dim intProgressiveCount As Integer
        Dim dblCurrentCost As Double
        Dim TotalValueHeld As Double
        Dim itmX As ListViewItem
        Dim _inttran As Integer
        Dim dblTotalDividend As Double

        Dim colCount As Integer
        Dim Gain As Double
        Dim TotalAtCurrentClose As Double
        Dim SoldTranCost As Double

        Try

            If ClearFirst Then
                ListView1.Items.Clear()
            End If

            intProgressiveCount = 0
            PaidForYouHoldings = 0
            dblTotalDividend = 0

			' Transactions are read with 1-based indexes, from 1 up to TranCount.
			For _inttran = 1 To cCompany.TranCount
				tran = cCompany.TranByIndex(_inttran)
			
				If tran.PortfolioCode = PortfolioCode Or PortfolioCode = "-1" Or PortfolioCode = "" Then
					
					SoldTranCost = (tran.Ea * tran.Qty) + tran.Costs
					
					' The ink chosen here (green for buys, red for sells, purple for dividends,
					' black otherwise) is applied to every cell of the row.
					If tran.TranType = eTranTypes.BuyShares Then
						clrInk = DarkGreenInk
						intProgressiveCount = intProgressiveCount + (tran.QtyStillHeld)
						If tran.QtyStillHeld > 0 Then
							' Cost of the held shares including their share of costs. For example,
							' 100 held at Ea 4.00 with proportional costs of 0.20 gives 420. It is
							' only set on buys with shares held, and it is read only under that
							' same condition.
							dblCurrentCost = tran.QtyStillHeld * (tran.Ea + tran.ProportionalCosts)
							PaidForYouHoldings = PaidForYouHoldings + dblCurrentCost
						End If
					ElseIf tran.TranType = eTranTypes.SellShares Then 
						clrInk = DarkRedInk
					ElseIf tran.TranType = eTranTypes.DividendPaid Then 
                        clrInk = PurpleInk
                        dblTotalDividend = dblTotalDividend + tran.TotalDividendAmount
                    Else
                        clrInk = BlackInk
                    End If
                    If (OnlyHoldings = False) Or (OnlyHoldings = True And tran.TranType = eTranTypes.BuyShares And tran.QtyStillHeld > 0) Then
                        itmX = ListView1.Items.Add("")
                        ' The Tag keeps the transaction ID so that a selected row can be matched
                        ' back to its transaction.
                        itmX.Tag = tran.ID
                        ' Without this setting, the item's own style would override the per-cell
                        ' ForeColor values set below, such as the red or green paper gain.
                        itmX.UseItemStyleForSubItems = False

                        ' Seventeen sub-items are added at indexes 1 to 17, because SubItems(0) is
                        ' the item itself.
                        For colCount = 1 To Cols - 1
                            itmX.SubItems.Add("")

                            itmX.SubItems(colCount).ForeColor = clrInk
                        Next colCount
                        itmX.SubItems(eCols.colTicker).Text = cCompany.Ticker
                        ' SubItems(0) is the item text, so this colours the type letter, which the
                        ' loop above skips.
                        itmX.SubItems(eCols.colType).ForeColor = clrInk

                        itmX.SubItems(eCols.colDate).Text = tran.TranDate
                        itmX.SubItems(eCols.colPortfolio).Text = tran.PortfolioCode
                        ' Quantity is shown only for buys and sells. Dividend rows leave it blank.
                        If tran.TranType = eTranTypes.BuyShares Then
                            itmX.SubItems(eCols.colBoughtSold).Text = tran.Qty
                        ElseIf tran.TranType = eTranTypes.SellShares Then
                            itmX.SubItems(eCols.colBoughtSold).Text = tran.Qty
                        End If

                        itmX.SubItems(eCols.colHolding).Text = tran.ProgressiveCount
                        ' The brokerage cell stays blank when costs are zero.
                        If tran.Costs > 0 Then
                            itmX.SubItems(eCols.colBrokerage).Text = MoneyFormat(tran.Costs, 2)
                        End If

                        If tran.TranType = eTranTypes.BuyShares Then
                            itmX.Text = "B"
                            itmX.SubItems(eCols.colDesc).Text = Trim(tran.Desc)
                            ' The buy total adds costs, while the sell total below subtracts them.
                            itmX.SubItems(eCols.colPaidRecvd).Text = MoneyFormat((tran.Qty * tran.Ea) + tran.Costs, 0)
                            itmX.SubItems(eCols.colPaidRecvdEa).Text = MoneyFormat(tran.Ea)
                            If tran.QtyStillHeld > 0 Then
                                itmX.SubItems(eCols.colRemaining).Text = tran.QtyStillHeld
                                ' Brokerage is deducted from the market value here, and the held shares'
                                ' share of it is also in dblCurrentCost. For example, 100 held at a close of
                                ' 5.00 with 20 costs and Ea 4.00 gives 480 - 420 = 60.
                                TotalAtCurrentClose = (tran.QtyStillHeld * CurrentClose) - tran.Costs

                                ' The gain is rounded through MoneyFormat with no decimals and
                                ' converted back, so the colour test uses the figure that is
                                ' displayed.
                                Gain = CDbl(MoneyFormat(TotalAtCurrentClose - dblCurrentCost, 0))

                                itmX.SubItems(eCols.colPaperProfit).Text = MoneyFormat(Gain, 0)
                                If Gain < 0 Then
                                    itmX.SubItems(eCols.colPaperProfit).ForeColor = DarkRedInk
                                Else
                                    itmX.SubItems(eCols.colPaperProfit).ForeColor = DarkGreenInk
                                End If
                                If tran.QtyStillHeld > 0 Then
                                    ' Breakeven per share is Ea plus proportional costs. For
                                    ' example, 4.00 + 0.20 gives 4.20.
                                    itmX.SubItems(eCols.colBreakeven).Text = MoneyFormat(tran.Ea + tran.ProportionalCosts)
                                End If

                                ' Market value here does not deduct costs. For example, 100 held
                                ' at a close of 5.00 gives 500, compared with 480 for
                                ' TotalAtCurrentClose.
                                TotalValueHeld = tran.QtyStillHeld * CurrentClose
                                itmX.SubItems(eCols.colRemainingValue).Text = MoneyFormat(TotalValueHeld, 0)
                                itmX.SubItems(eCols.colRemainingCost).Text = MoneyFormat(dblCurrentCost, 0)
                            End If
                            itmX.SubItems(eCols.colAvgCost).Text = MoneyFormat(tran.AvgPaid)
                        ElseIf tran.TranType = eTranTypes.SellShares Then
                            itmX.Text = "S"
                            If tran.Over12Months Then
                                ' A leading "* " marks sales that the transaction flags as
                                ' Over12Months.
                                itmX.SubItems(eCols.colDesc).Text = "* " & Trim(tran.Desc)
                            Else
                                itmX.SubItems(eCols.colDesc).Text = Trim(tran.Desc)
                            End If
                            itmX.SubItems(eCols.colPaidRecvd).Text = MoneyFormat((tran.Qty * tran.Ea) - tran.Costs, 0)
                            itmX.SubItems(eCols.colPaidRecvdEa).Text = MoneyFormat(tran.Ea)
                            ' Cost of the shares sold is AvgPaid times Qty, shown in brackets. For
                            ' example, 50 sold at an average of 4.20 gives (210).
                            itmX.SubItems(eCols.colSoldCost).Text = "(" & MoneyFormat(tran.AvgPaid * tran.Qty, 0) & ")"
                            itmX.SubItems(eCols.colProfit).Text = MoneyFormat(tran.NetProfit, 0)

                        ElseIf tran.TranType = eTranTypes.DividendPaid Then
                            itmX.Text = "D"
                            ' The description packs the franked amount, franking credit, unfranked
                            ' amount, dividend per share and tax into one string.
                            itmX.SubItems(eCols.colDesc).Text = "Dividend - FA:" & tran.FrankedAmount & " FC:" & tran.FrankingCredit & " Unf:" & tran.UnfrankedAmount & " DPS:" & tran.DividendPerShare & " WHT:" & tran.Tax
                            itmX.SubItems(eCols.colPaidRecvdEa).Text = MoneyFormat(tran.DividendPerShare)
                            ' The total dividend is placed in the Value column, which buy rows use
                            ' for the market value of shares held.
                            itmX.SubItems(eCols.colRemainingValue).Text = MoneyFormat(tran.TotalDividendAmount)

                        End If
                    End If

                End If

            Next

		Catch ex As Exception
			' Rows added before the failure stay in the list.
			clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())

		End Try

	End Sub
End Class
