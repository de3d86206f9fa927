' Builds and shows an HTML capital gains report for a date range the user picks. For each company,
' the SellShares transactions dated within the range, inclusive at both ends, are summed into
' quantity sold, sale value, cost of the sold shares and net profit. A company gets a row only
' when its summed sale value is positive, and the same sums feed a totals row with profit coloured
' by sign. Cancelling the range prompt leaves without building anything.
Option Strict Off

Imports Spacejock
Imports SJVars
Imports CompanyDB2
Imports CDB = CompanyDB2.clsShared
Imports FCGlobals

Public Class clsPrintCapGains
    Event Progress(ByVal ProgressString As String)

    Public Sub CGReport()
        Dim Co As clsCompany
        Dim Tran As clsTran
        Dim GotSomething As Boolean
        Dim SoldCost, TotalSoldCost As Double
        Dim TotalProfit As Double
        Dim TotalValue, Profit As Double
        Dim SoldHtml As Spacejock.clsReport
        Dim Summary As String
        Dim SD, ED As Date
        Dim NumSells, QtysSold As Integer
        Dim TotalSoldValue As Double

        'Get the date range to print between
        '======================================
        If Not SJVars.clsShared.cGetDate.GetRange(SD, ED) Then Exit Sub
        Summary = "Capital Gains report between " & SD & " and " & ED

        'Report start
        '==========
        RaiseEvent Progress("Printing " & Summary)
        SoldHtml = New Spacejock.clsReport(SJVars.clsShared.cLog, SJVars.clsShared.cSettings, Summary)
        SoldHtml.AddCentered(SoldHtml.H2(Summary))
        SoldHtml.AddBR(1)

        SoldHtml.OpenTable("")
        SoldHtml.OpenRow("")
        SoldHtml.AddCell("Code", "")
        SoldHtml.AddCell("Qty Sold", "align=right")
        SoldHtml.AddCell("Value", "align=right")
        SoldHtml.AddCell("Cost", "align=right")
        SoldHtml.AddCell("Profit/Loss", "align=right")
        SoldHtml.CloseRow()

        ' Per-company accumulators are reset here so each row reflects only that company's own
        ' sales, while the Total variables keep running across companies.
        For Each Co In CDB.cCo
            GotSomething = False
            SoldCost = 0
            TotalValue = 0
            Profit = 0
            NumSells = 0
            QtysSold = 0

            For Each Tran In Co.colTrans
                ' Both ends of the range are inclusive, so a sale dated exactly on SD or ED is
                ' counted.
                If Tran.TranDate >= SD And Tran.TranDate <= ED Then
                    If Tran.TranType = eTranTypes.SellShares Then
                        'We have sold some shares during this period so add to our running totals
                        '==========================================================================
                        NumSells += 1
                        QtysSold += Tran.Qty
                        TotalValue += Tran.TranValue
                        SoldCost += Tran.SoldSharesCost
                        ' Profit sums each sale's own NetProfit; it is not worked out here as
                        ' Value minus Cost.
                        Profit += Tran.NetProfit
                    End If
                End If
            Next

            ' Companies with no in-range sales, or whose sales total zero value, are left out of
            ' both the table and the totals. For example, two sells worth 500 and 700 give one row
            ' showing 1200.
            If TotalValue > 0 Then
                'We have sold some shares in this period!
                TotalSoldCost += SoldCost
                TotalSoldValue += TotalValue
                TotalProfit += Profit
                SoldHtml.OpenRow("")
                SoldHtml.AddCell(Co.Ticker, "")
                SoldHtml.AddCell(QtysSold, "align=right")
                SoldHtml.AddCell(FCSubs.MoneyFormat(TotalValue, "0"), "align=right")
                SoldHtml.AddCell(FCSubs.MoneyFormat(SoldCost, "0"), "align=right")
                ' Zero profit counts as a gain and shows green.
                If Profit >= 0 Then
                    SoldHtml.AddCell(SoldHtml.FontColour(FCSubs.MoneyFormat(Profit, "0.00"), Spacejock.cColours.GreenInk), "align=right")
                Else
                    SoldHtml.AddCell(SoldHtml.FontColour(FCSubs.MoneyFormat(Profit, "0.00"), Spacejock.cColours.DarkRedInk), "align=right")
                End If
                SoldHtml.CloseRow()
            End If
        Next

        'Close the report
        '============
        SoldHtml.OpenRow("")
        SoldHtml.AddCell(SoldHtml.Bold("Totals"), "")
        SoldHtml.AddCell("", "")
        SoldHtml.AddCell(SoldHtml.Bold(FCSubs.MoneyFormat(TotalSoldValue, "0")), "align=right")
        SoldHtml.AddCell(SoldHtml.Bold(FCSubs.MoneyFormat(TotalSoldCost, "0")), "align=right")
        If TotalProfit >= 0 Then
            ' The totals row uses a darker green than the company rows.
            SoldHtml.AddCell(SoldHtml.FontColour(FCSubs.MoneyFormat(TotalProfit, "0.00"), Spacejock.cColours.DarkGreenInk), "align=right")
        Else
            SoldHtml.AddCell(SoldHtml.FontColour(FCSubs.MoneyFormat(TotalProfit, "0.00"), Spacejock.cColours.DarkRedInk), "align=right")
        End If
        SoldHtml.CloseRow()

        SoldHtml.CloseTable()
        SoldHtml.Show()
        RaiseEvent Progress("")
    End Sub

End Class
