' Shows an HTML table of the shares still held in each company, with one row per buy parcel that
' has shares left, valued at the company's last close. The user may restrict parcels to a
' purchase-date range. Each parcel's cost base, value and profit are added into per-company
' subtotals and into grand totals. Subtotals print when a company shows two or more parcels, and
' the grand totals form the last row. Each company's parcels end with a rule spanning all eleven
' columns.
Option Strict Off

Imports Spacejock
Imports SJVars
Imports CompanyDB2
Imports FCGlobals

Public Class clsPrintHoldings
    Event Progress(ByVal ProgressString As String)

    Public Sub PrintHoldings()
        'Prints holdings as at selected date
        '=================================
        Dim Co As clsCompany
        Dim Tran As clsTran
        Dim lastprice As Double
        Dim ProfitLoss As Double
        Dim EndDate, StartDate As Date
        Dim SC, SP, ST, ValueTotal, Value As Double
        Dim TotalSP As Double
        Dim TotalST, TotalSC As Double

        '=====================
        'Per share info
        Dim AvgPaid As Double
        Dim CostBase As Double
        Dim Report As Spacejock.clsReport
        Dim Title As String
        Dim TickerCount, TickerHeld As Integer
        Dim GotSomething1, GotSomething2 As Boolean
        Dim Brokerage As Double

        'Get the final date to print to
        '=============================
        Dim UseDates As Boolean = False
        ' Answering No, or answering Yes and then cancelling the range prompt, leaves UseDates
        ' False, so every still-held parcel is printed.
        If MsgBox("Specify a range of dates?", vbYesNo) = vbYes Then
            If SJVars.clsShared.cGetDate.GetRange(StartDate, EndDate) = False Then
                UseDates = False
            Else
                UseDates = True
            End If
        End If
        'Header
        Brokerage = SJVars.clsShared.cSettings.sGet("Brokerage", 19.95F)
        ' The title date is today. The optional range filters purchase dates only; parcels are
        ' always valued at the last close.
        Title = "Portfolio summary on " & Now.Date
        If UseDates Then
            Title &= "  Transactions between " & StartDate & " and " & EndDate & " only"
        End If
        'Report start
        '==========
        Report = New Spacejock.clsReport(SJVars.clsShared.cLog, SJVars.clsShared.cSettings, Title)
        RaiseEvent Progress("Printing " & Title)
        Report.AddCentered(Report.H2(Title))
        Report.AddBR(1)
        Report.SetTableBorder(0)

        Report.OpenTable("cellpadding=2 cellspacing=1")
        Report.OpenRow("")
        Report.AddCell("Code", "")
        Report.AddCell("Current<BR>Price", "align=right")
        Report.AddCell("Transaction<BR>Date", "align=center")
        Report.AddCell("Bought", "align=right")
        Report.AddCell("Paid Ea", "align=right")
        Report.AddCell("Total<BR>Paid", "align=right")
        Report.AddCell("Still<BR>Held", "align=right")
        Report.AddCell("Average<BR>Paid", "align=right")
        Report.AddCell("Cost", "align=right")
        Report.AddCell("Net<BR>Profit", "align=right")
        Report.AddCell("Value", "align=right")
        Report.CloseRow()

        'Calculate what a share costs when it is sold ($Cost + ProportionCosts)
        '====================================================================
        TickerCount = 0
        AvgPaid = 0
        CostBase = 0
        For Each Co In CompanyDB2.clsShared.cCo
            GotSomething1 = False
            GotSomething2 = False
            ' Only companies with a nonzero holding are examined. Per-company totals and the
            ' parcel count are reset for each one.
            If Co.QtyHeld <> 0 Then
                TickerHeld = 0
                TotalST = 0
                TotalSC = 0
                TotalSP = 0
                RaiseEvent Progress("Printing " & Co.Ticker)
                ' A zero last close is reloaded first. If it stays zero, every parcel shows a
                ' Value of 0 and a loss equal to its cost base.
                If Co.LastClose = 0 Then Cleanup.modSubs.ReadLastPriceIntoCompany(Co.Ticker)
                lastprice = Co.LastClose
                TickerCount = 0
                For Each Tran In Co.colTrans
                    ' Only buy parcels with shares remaining count. Sold-out parcels and other
                    ' transaction types are skipped.
                    If Tran.TranType = eTranTypes.BuyShares And Tran.QtyStillHeld > 0 Then
                        ' With UseDates set, the parcel's purchase date must fall inside the
                        ' range, inclusive at both ends.
                        If Not UseDates Or (UseDates = True And (Tran.TranDate >= StartDate And Tran.TranDate <= EndDate)) Then
                            TickerCount += 1
                            GotSomething2 = True
                            ValueTotal = Math.Round(Tran.TranValue, 2)
                            ' Cost base covers only the shares still held, at price each plus
                            ' proportional costs. For example, 200 still held at 2.50 with 0.10
                            ' costs gives 520; at a last price of 3.00, Value is 600 and profit is
                            ' 80.
                            CostBase = Tran.QtyStillHeld * (Tran.Ea + Tran.ProportionalCosts)
                            Value = Tran.QtyStillHeld * lastprice
                            ProfitLoss = Value - CostBase
                            TickerHeld += Tran.QtyStillHeld
                            ' TotalSP collects cost base, TotalSC market value and TotalST profit,
                            ' and the grand totals SP, SC and ST follow the same pairing.
                            TotalSP += CostBase
                            TotalSC += Value
                            TotalST += ProfitLoss
                            ' Running average cost per still-held share over the parcels so far.
                            ' Adding a parcel of 100 costing 300 to the example above gives (520 +
                            ' 300) / 300 = 2.733. The zero branch guards the division.
                            If TickerHeld > 0 Then
                                AvgPaid = TotalSP / TickerHeld
                            Else
                                AvgPaid = 0
                            End If
                            Report.OpenRow("")
                            ' Only the company's first printed row carries the ticker and current
                            ' price. Later parcels leave those two cells blank so the rows group
                            ' under one code.
                            If GotSomething1 = False Then
                                GotSomething1 = True
                                Report.AddCell(Co.Ticker, "")
                                Report.AddCell(FCSubs.MyRound(lastprice), "align=right")
                            Else
                                Report.AddCell("", "")
                                Report.AddCell("", "")
                            End If
                            Report.AddCell(Tran.TranDate, "align=center")
                            ' Bought is the original parcel quantity, while Still Held shows what
                            ' remains of it.
                            Report.AddCell(Tran.Qty, "align=right")
                            Report.AddCell(FCSubs.MoneyFormat(Tran.Ea, "0.000"), "align=right")
                            Report.AddCell(FCSubs.MoneyFormat(ValueTotal, "0"), "align=right")
                            Report.AddCell(Report.Bold(Tran.QtyStillHeld), "align=right")
                            ' This column shows the transaction's own AvgPaid, not the running
                            ' average computed above.
                            Report.AddCell(FCSubs.MoneyFormat(Tran.AvgPaid, "0.000"), "align=right")
                            Report.AddCell(FCSubs.MoneyFormat(CostBase, "0"), "align=right")
                            If ProfitLoss < 0 Then
                                ' Losses show in red, and zero or gains in green.
                                Report.AddCell("<font color=red>" & FCSubs.MoneyFormat(ProfitLoss, 0) & "</font>", "align=right")
                            Else
                                Report.AddCell("<font color=green>" & FCSubs.MoneyFormat(ProfitLoss, 0) & "</font>", "align=right")
                            End If
                            Report.AddCell(Report.Bold(FCSubs.MoneyFormat(Value, 0)), "align=right")
                            Report.CloseRow()
                        End If
                    End If
                Next
                ' The subtotal row appears only for two or more parcels. Its cells place the
                ' average cost under Paid Ea, the share count under Still Held, then cost, profit
                ' and value under their own headings, giving eleven cells in all.
                If TickerCount > 1 Then
                    Report.OpenRow("")
                    Report.AddCell("", "")
                    Report.AddCell("", "")
                    Report.AddCell("", "")
                    Report.AddCell("", "")
                    Report.AddCell(FCSubs.MoneyFormat(AvgPaid), "align=right")
                    Report.AddCell("", "")
                    Report.AddCell(Report.Bold(TickerHeld), "align=right")
                    Report.AddCell("", "")
                    Report.AddCell(FCSubs.MoneyFormat(TotalSP, "0"), "align=right")
                    If TotalST < 0 Then
                        Report.AddCell("<font color=red>" & FCSubs.MoneyFormat(TotalST, "0") & "</font>", "align=right")
                    Else
                        Report.AddCell("<font color=green>" & FCSubs.MoneyFormat(TotalST, "0") & "</font>", "align=right")
                    End If
                    Report.AddCell(Report.Bold(FCSubs.MoneyFormat(TotalSC, "0")), "align=right")
                    Report.CloseRow()
                End If
                ' Only companies that printed at least one parcel get the spanning rule and add
                ' into the grand totals.
                If GotSomething2 Then
                    Report.OpenRow("")
                    Report.AddCell("<HR>", "colspan=11")
                    Report.CloseRow()
                    'Add to Grand totals
                    SP += TotalSP
                    ST += TotalST
                    SC += TotalSC
                End If
            End If
        Next

        'Print Report Totals
        '===================
        Report.OpenRow("")
        ' Eight blank cells place the grand totals under Cost, Net Profit and Value. SP, ST and SC
        ' start at zero as default Visual Basic locals.
        Report.AddCell("", "")
        Report.AddCell("", "")
        Report.AddCell("", "")
        Report.AddCell("", "")
        Report.AddCell("", "")
        Report.AddCell("", "")
        Report.AddCell("", "")
        Report.AddCell("", "")
        Report.AddCell(Report.Bold(FCSubs.MoneyFormat(SP, "0")), "align=right")

        If ST < 0 Then
            Report.AddCell("<font color=red>" & FCSubs.MoneyFormat(ST, "0") & "</font>", "align=right")
        Else
            Report.AddCell("<font color=green>" & FCSubs.MoneyFormat(ST, "0") & "</font>", "align=right")
        End If
        Report.AddCell(Report.Bold(FCSubs.MoneyFormat(SC, "0")), "align=right")
        Report.CloseRow()

        Report.CloseTable()
        Report.Show()
        RaiseEvent Progress("")
    End Sub
End Class
