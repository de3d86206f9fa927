' Builds three read-only reports over the shared company collection cCo for a date range taken
' from cGetDate.GetRange: monthly capital gains totals, a per-company profit and loss listing, and
' a buy/sell transaction list. Each class follows the same sequence. It asks for the range and
' stops if the range is refused, then raises Progress with the report title. It builds a table
' through a clsReport (OpenTable, then OpenRow/AddCell/CloseRow for each row, then CloseTable),
' calls Show, and raises a final Progress. No report changes company or transaction data; totals
' are kept in local Double accumulators and written as closing rows.
#Region "Imports"
Imports SJVars.clsShared
Imports FCGlobals
Imports FCGlobals.FCSubs
Imports CompanyDB2
Imports CompanyDB2.clsShared
Imports Spacejock
Imports Spacejock.clsReport
Imports Spacejock.cColours
Imports Spacejock.cDelay
#End Region

''' <summary>
''' Totals share sales month by month across all companies, with one row per calendar month that had
''' sales and a grand total row at the end.
''' </summary>
Public Class clsPrintMonthly

    ''' <summary>
    ''' Raised with the report title when building starts and with an empty string when it ends, so
    ''' a listener can show and then clear a status message.
    ''' </summary>
    Public Event Progress(ByVal ProgressString As String)

    Public Sub MonthlyReport()
        Dim mStartDate, mEndDate, mRunningDate, mMonthEnd As Date
        Dim mCo As clsCompany
        Dim mTran As clsTran
        Dim mProfit, mCost, mSold As Double
        Dim mR As Spacejock.clsReport

        Dim mTotalProfit As Double = 0
        Dim mCurrentProfit As Double = 0
        Dim mTotalCost As Double = 0
        Dim mCurrentSold As Double = 0
        Dim mCurrentCost As Double = 0
        Dim mTotalSold As Double = 0
        Dim mNoOfMonths As Integer
        Dim mTitle As String
        Dim mColour As System.Drawing.Color

        ' If no range is returned, the method leaves before any report is created or any Progress
        ' event is raised.
        If cGetDate.GetRange(mStartDate, mEndDate) = False Then Exit Sub

        'Get an accurate count of months
        mNoOfMonths = (DateDiff(DateInterval.Month, mStartDate, mEndDate)) + 1

        mTitle = "Monthly Capital Gains report between " & Format(mStartDate, "MMMM-yy") & " and " & Format(mEndDate, "MMMM-yy")
        RaiseEvent Progress("Printing " & mTitle)
        mR = New clsReport(cLog, cSettings, mTitle)
        mR.AddCentered(mR.H2(mTitle))
        mR.AddBR()
        mR.OpenTable()
        mR.OpenRow()
        mR.AddCell("Date")
        mR.AddCell("Sold For", "align=right")
        mR.AddCell("Cost", "align=right")
        mR.AddCell("Profit/Loss", "align=right")
        mR.CloseRow()


        ' Counts calendar months inclusively: for a range of 15 Jan to 3 Mar, DateDiff gives 2, so
        ' three months (i = 0 to 2) are visited.
        For i As Integer = 0 To mNoOfMonths - 1
            mRunningDate = DateAdd("m", i, mStartDate)
            ' Snapping to the first of the month means the first and last months are covered in
            ' full, even when the chosen range starts or ends mid-month.
            mRunningDate = DateSerial(mRunningDate.Year, mRunningDate.Month, 1)
            ' Month end is the first of the next month less one day, e.g. 1 Feb gives 1 Mar and
            ' then 28 Feb (29 in a leap year), so month lengths need no table.
            mMonthEnd = DateAdd("m", 1, mRunningDate)
            mMonthEnd = DateAdd("d", -1, mMonthEnd)
            ' Month accumulators are reset once per month, while the per-company
            ' mCost/mSold/mProfit are reset inside the company loop, so each level sums only its
            ' own scope.
            mCurrentCost = 0
            mCurrentSold = 0
            mCurrentProfit = 0

            For Each mCo In cCo
                mCost = 0
                mSold = 0
                mProfit = 0

                For Each mTran In mCo.colTrans
                    ' Only sell transactions contribute here; buys and other types in the month
                    ' are ignored. Cost and profit come ready-made from SoldSharesCost and
                    ' NetProfit rather than being worked out here.
                    If (mTran.TranDate >= mRunningDate And mTran.TranDate <= mMonthEnd) Then
                        If mTran.TranType = eTranTypes.SellShares Then
                            mSold += mTran.TranValue
                            mCost += mTran.SoldSharesCost
                            mProfit += mTran.NetProfit
                        End If
                    End If
                Next
                ' A company's figures join the month only when its sales total is positive, so its
                ' profit is dropped too if its in-month sells sum to zero or less.
                If mSold > 0 Then
                    mCurrentCost += mCost
                    mCurrentSold += mSold
                    mCurrentProfit += mProfit
                End If
            Next
            ' Months without positive sales print no row and add nothing to the grand total, so
            ' the grand total equals the sum of the printed rows.
            If mCurrentSold > 0 Then
                mR.OpenRow()
                ' CStr prints the first-of-month date in the short date format, not the MMMM-yy
                ' form used in the title.
                mR.AddCell(CStr(mRunningDate))
                ' Sold and cost are shown as whole units with the "0" format, while profit is
                ' shown with two decimals.
                mR.AddCell(mR.Bold(MoneyFormat(mCurrentSold, "0")), "align=right")
                mR.AddCell(mR.Bold(MoneyFormat(mCurrentCost, "0")), "align=right")
                ' Zero profit counts as a gain and is coloured green.
                If mCurrentProfit >= 0 Then
                    mColour = DarkGreenInk
                Else
                    mColour = DarkRedInk
                End If
                mR.AddCell(mR.FontColour(MoneyFormat(mCurrentProfit, "0.00"), mColour), "align=right")
                mR.CloseRow()
                mTotalCost += mCurrentCost
                mTotalSold += mCurrentSold
                mTotalProfit += mCurrentProfit
            End If
        Next


        ' The grand total row is always written, showing zeros when no month had sales.
        mR.OpenRow()
        mR.AddCell(mR.Bold("Grand Total"))
        mR.AddCell(mR.Bold(MoneyFormat(mTotalSold, "0")), "align=right")
        mR.AddCell(mR.Bold(MoneyFormat(mTotalCost, "0")), "align=right")
        If mTotalProfit >= 0 Then
            mColour = DarkGreenInk
        Else
            mColour = DarkRedInk
        End If
        mR.AddCell(mR.FontColour(MoneyFormat(mTotalProfit, "0.00"), mColour), "align=right")
        mR.CloseRow()

        mR.CloseTable()
        mR.Show()
        RaiseEvent Progress("")
    End Sub

End Class


''' <summary>
''' Lists every in-range transaction per company, with buys, sells and dividends in separate column
''' groups, followed by per-company subtotals and grand totals of cost basis, proceeds and profit.
''' </summary>
Public Class clsPrintPL

    Public Event Progress(ByVal ProgressString As String)

    Public Sub PLReport()
        Dim mStartDate, mEndDate As Date
        Dim mCo As clsCompany
        Dim mTran As clsTran
        Dim FirstLine As Boolean
        Dim mPriceBought, mPriceSold, mProfitOrLoss, mTotalPaid, mTotalSold, mTotalProfitOrLoss As Double
        Dim mR As Spacejock.clsReport
        Dim mTotalTitle As String
        Dim mNoOfTrans As Integer

        Dim mGrandTotalPaid As Double = 0
        Dim mGrandTotalProfitOrLoss As Double = 0
        Dim mGrandTotalSold As Double = 0

        If cGetDate.GetRange(mStartDate, mEndDate) = False Then Exit Sub
        mTotalTitle = "Profit & Loss between " & mStartDate & " and " & mEndDate
        mR = New clsReport(cLog, cSettings, mTotalTitle)

        RaiseEvent Progress("Printing " & mTotalTitle)
        mR.AddCentered(mR.H2(mTotalTitle))
        mR.AddBR()
        mR.OpenTable()
        mR.OpenRow()
        mR.AddCell("Code")
        mR.AddCell("Tran Date")
        mR.AddCell("Bought", "align=right")
        mR.AddCell("Paid", "align=right")
        mR.AddCell("Sold", "align=right")
        mR.AddCell("Received", "align=right")
        mR.AddCell("Profit/Loss", "align=right")
        mR.AddCell("Holding", "align=right")
        mR.CloseRow()

        For Each mCo In cCo
            ' FirstLine stays False until the company's first in-range row is written, so the
            ' ticker appears once at the top of its block and later rows leave Code blank.
            FirstLine = False
            mTotalPaid = 0
            mTotalSold = 0
            mTotalProfitOrLoss = 0
            mNoOfTrans = 0
            For Each mTran In mCo.colTrans
                'Only process trades after the start date, and only up to the end date
                If mTran.TranDate >= mStartDate And mTran.TranDate <= mEndDate Then
                    ' Every in-range transaction is counted, whatever its type, to decide below
                    ' whether a subtotal row is printed.
                    mNoOfTrans += 1
                    mR.OpenRow()
                    If FirstLine = False Then
                        mR.AddCell(mCo.Ticker)
                        FirstLine = True
                    Else
                        mR.AddCell("")
                    End If
                    mR.AddCell(mTran.TranDate)

                    ' Each branch writes five cells between Tran Date and Holding, which keeps the
                    ' eight-column layout. A buy fills Bought and Paid, a sell fills Paid (marker
                    ' only), Sold, Received and Profit/Loss, and a dividend fills only
                    ' Profit/Loss.
                    If mTran.TranType = eTranTypes.BuyShares Then
                        ' The cost of a buy includes its costs: 100 shares at 2.50 with 20 in
                        ' costs gives 270.
                        mPriceBought = (mTran.Ea * mTran.Qty) + mTran.Costs

                        mR.AddCell(mTran.Qty, "align=right")
                        mR.AddCell(MoneyFormat(mPriceBought, 0), "align=right")

                        mR.AddCell("")
                        mR.AddCell("")
                        mR.AddCell("")
                    ElseIf mTran.TranType = eTranTypes.SellShares Then
                        ' Proceeds are net of costs and the cost basis uses the average price
                        ' paid. Selling 100 at 3.00 with 20 in costs gives 280; with AvgPaid of
                        ' 2.70 the basis is 270, so the profit is 10.
                        mPriceSold = mTran.Ea * mTran.Qty - mTran.Costs
                        mPriceBought = mTran.Qty * mTran.AvgPaid

                        mR.AddCell("")
                        ' The >12 mth marker sits in the Paid column, because a sell row has no
                        ' paid amount of its own.
                        If mTran.Over12Months = True Then
                            mR.AddCell(">12 mth")
                        Else
                            mR.AddCell("")
                        End If
                        mR.AddCell(mTran.Qty, "align=right")
                        mR.AddCell(MoneyFormat(mPriceSold, 0), "align=right")
                        mProfitOrLoss = mPriceSold - mPriceBought
                        mR.AddCell(MoneyFormat(mProfitOrLoss, 0), "align=right")

                        ' Only sells feed the Paid and Received totals, so the Paid subtotal is
                        ' the cost basis of shares sold, not the sum of the buy rows shown above
                        ' it.
                        mTotalPaid += mPriceBought
                        mTotalProfitOrLoss += mProfitOrLoss
                        mTotalSold += mPriceSold

                        mGrandTotalPaid += mPriceBought
                        mGrandTotalProfitOrLoss += mProfitOrLoss
                        mGrandTotalSold += mPriceSold

                    ElseIf mTran.TranType = eTranTypes.DividendPaid Then
                        mR.AddCell("")
                        mR.AddCell("")
                        mR.AddCell("")
                        mR.AddCell("")
                        ' The dividend is shown as the currency symbol joined to the raw amount,
                        ' without MoneyFormat.
                        mR.AddCell(CurrencySymbol() & mTran.NetDividendAmount, "align=right")
                        ' Dividends add only to the profit totals, so a company's Profit/Loss
                        ' subtotal is sell profit plus net dividends.
                        mTotalProfitOrLoss += mTran.NetDividendAmount
                        mGrandTotalProfitOrLoss += mTran.NetDividendAmount
                    End If
                    ' Every written row ends with QtyStillHeld in the Holding column.
                    mR.AddCell(mTran.QtyStillHeld, "align=right")
                    mR.CloseRow()
                End If
            Next
            ' A subtotal is printed only when there are two or more rows, since a single row
            ' already shows its own figures.
            If mNoOfTrans > 1 Then
                mR.OpenRow()
                mR.AddCell("")
                mR.AddCell("")
                mR.AddCell("")
                mR.AddCell(mR.Bold(MoneyFormat(mTotalPaid, 0)), "align=right")
                mR.AddCell("")
                mR.AddCell(mR.Bold(MoneyFormat(mTotalSold, 0)), "align=right")
                mR.AddCell(mR.Bold(MoneyFormat(mTotalProfitOrLoss, 0)), "align=right")
                mR.AddCell("")
                mR.CloseRow()
            End If
        Next

        ' Grand totals run across all companies, including those whose single row got no subtotal.
        mR.OpenRow()
        mR.AddCell("Totals")
        mR.AddCell("")
        mR.AddCell("")
        mR.AddCell(MoneyFormat(mGrandTotalPaid, 0), "align=right")
        mR.AddCell("")
        mR.AddCell(MoneyFormat(mGrandTotalSold, 0), "align=right")
        mR.AddCell(MoneyFormat(mGrandTotalProfitOrLoss, 0), "align=right")
        mR.AddCell("")
        mR.CloseRow()
        mR.CloseTable()
        mR.Show()
        RaiseEvent Progress("")
    End Sub

End Class

''' <summary>
''' Lists only buy and sell transactions in the range, one row each, showing quantities, values,
''' unit price, average paid and either a breakeven price (buys) or a profit (sells). Companies are
''' separated by a ruled row, and the list ends with a net profit total.
''' </summary>
Public Class clsPrintTrans

    Public Event Progress(ByVal ProgressString As String)

    Public Sub PrintTrans()
        Dim mStartDate, mEndDate As Date
        Dim mCo As clsCompany
        Dim mTran As clsTran
        Dim mR As Spacejock.clsReport
        Dim mTotalTitle As String
        Dim mNoOfTrans As Integer
        Dim mNetProfit As Double = 0

        If cGetDate.GetRange(mStartDate, mEndDate) = False Then Exit Sub
        mTotalTitle = "Transaction List between " & mStartDate.Date & " and " & mEndDate.Date
        mR = New clsReport(cLog, cSettings, mTotalTitle)

        RaiseEvent Progress("Printing " & mTotalTitle)
        mR.AddCentered(mR.H2(mTotalTitle))
        mR.AddBR()
        mR.OpenTable()
        mR.OpenRow()
        mR.AddCell("Code")
        mR.AddCell("Tran Date")
        mR.AddCell("Bought", "align=right")
        mR.AddCell("Paid", "align=right")
        mR.AddCell("Sold", "align=right")
        mR.AddCell("Received", "align=right")
        mR.AddCell("Price Ea", "align=right")
        mR.AddCell("Avg Paid", "align=right")
        mR.AddCell("Breakeven", "align=right")
        mR.AddCell("Profit", "align=right")
        mR.CloseRow()

        For Each mCo In cCo
            If mCo.TranCount > 0 Then
                ' This reports every company that has any transactions, even when none of them
                ' fall in the range.
                RaiseEvent Progress("Printing " & mCo.Title)
            End If
            mNoOfTrans = 0
            ' TranByIndex is used with 1-based indices running from 1 to TranCount.
            For i As Integer = 1 To mCo.TranCount
                mTran = mCo.TranByIndex(i)
                ' AndAlso skips the date test when the type is neither buy nor sell, so dividends
                ' and other types never appear in this list.
                If ((mTran.TranType = eTranTypes.BuyShares) Or (mTran.TranType = eTranTypes.SellShares)) _
                    AndAlso (mTran.TranDate >= mStartDate And mTran.TranDate <= mEndDate) Then
                    mNoOfTrans += 1
                    mR.OpenRow()
                    mR.AddCell(mCo.Ticker)
                    mR.AddCell(mTran.TranDate)

                    If mTran.TranType = eTranTypes.BuyShares Then
                        mR.AddCell(mTran.Qty, "align=right")
                        mR.AddCell(MoneyFormat(mTran.TranValue), "align=right")
                        mR.AddCell("&nbsp;")
                        mR.AddCell("&nbsp;")
                    Else
                        mR.AddCell("&nbsp;")
                        mR.AddCell("&nbsp;")
                        ' The sell quantity is shown negated in the Sold column.
                        mR.AddCell(-mTran.Qty, "align=right")
                        mR.AddCell(MoneyFormat(mTran.TranValue), "align=right")
                    End If
                    mR.AddCell(MoneyFormat(mTran.Ea, 3), "align=right")
                    mR.AddCell(MoneyFormat(mTran.AvgPaid, 3), "align=right")
                    If mTran.TranType = eTranTypes.BuyShares Then
                        ' Breakeven spreads the buy's costs over its shares on top of the average
                        ' paid: AvgPaid of 2.50, costs of 20 and 100 shares give 2.70.
                        mR.AddCell(MoneyFormat(mTran.AvgPaid + mTran.Costs / mTran.Qty, 2), "align=right")
                        mR.AddCell("&nbsp")
                    Else
                        mR.AddCell("&nbsp")
                        mR.AddCell(MoneyFormat(mTran.NetProfit, 2), "align=right")
                    End If
                    ' NetProfit is added for buys as well as sells, so the closing figure sums
                    ' every listed row, not only the Profit cells that are shown.
                    mNetProfit += mTran.NetProfit
                    mR.CloseRow()
                End If
            Next
            If mNoOfTrans > 0 Then
                mR.OpenRow()
                ' colspan=10 matches the ten header columns, so the rule spans the whole table.
                mR.AddCell("<hr>", "colspan=10")
                mR.CloseRow()
            End If
        Next

        mR.OpenRow()
        ' Eight spanned empty cells push the label and value into the last two columns, Breakeven
        ' and Profit.
        mR.AddCell("", "colspan=8")
        mR.AddCell(mR.Bold("Net Profit"), "align=right")
        mR.AddCell(mR.Bold(MoneyFormat(mNetProfit)), "align=right")
        mR.CloseRow()
        mR.CloseTable()
        mR.Show()
        ' Unlike the other two reports, the last Progress message here is a completion text rather
        ' than an empty string.
        RaiseEvent Progress("Transaction list printed")
        DoEventsForced()
    End Sub

End Class
