' Shows an HTML table of DividendPaid transactions dated within a range the user picks. There is
' one row per payment, across all companies, giving the holding, dividend per share, unfranked and
' franked parts, franking credit, tax and total. Rows follow company order, then each company's
' transaction order, and no totals are computed. Cancelling the range prompt exits before any
' report is created.
Option Strict Off

Imports Spacejock

Public Class clsPrintDividends
    Event Progress(ByVal ProgressString As String)

    Public Sub PrintDivs()
        Dim Co As CompanyDB2.clsCompany
        Dim Report As clsReport
        Dim Tran As CompanyDB2.clsTran
        Dim EndDate As Date
        Dim Heading As String
        Dim StartDate As Date

        'Get the date range to print between
        '======================================
        If SJVars.clsShared.cGetDate.GetRange(StartDate, EndDate) = False Then Exit Sub
        Heading = "Dividend Report " & StartDate & " to " & EndDate

        'Report start
        '==========
        RaiseEvent Progress("Printing " & Heading)
        Report = New Spacejock.clsReport(SJVars.clsShared.cLog, SJVars.clsShared.cSettings, Heading)
        Report.AddCentered(Report.H2(Heading))
        Report.AddBR(1)

        Report.OpenTable("")
        Report.OpenRow("")
        Report.AddCell("Code", "")
        ' The report is HTML, so each <BR> makes a two-line column heading.
        Report.AddCell("Payment<BR>Date", "")
        Report.AddCell("Participating<BR>Holding", "")
        Report.AddCell("Dividend<BR>Per Share", "")
        Report.AddCell("Unfranked<BR>Amount", "")
        Report.AddCell("Franked<BR>Amount", "")
        Report.AddCell("Franking<BR>Credit", "")
        Report.AddCell("Tax", "")
        Report.AddCell("Total<BR>Amount", "")
        Report.CloseRow()

        For Each Co In CompanyDB2.clsShared.cCo
            ' Companies with no transactions are skipped without a progress message.
            If Co.TranCount > 0 Then
                RaiseEvent Progress("Printing " & Co.Title)
                For Each Tran In Co.colTrans
                    If Tran.TranType = FCGlobals.eTranTypes.DividendPaid Then
                        ' Both ends are inclusive, so a payment dated on StartDate or EndDate is
                        ' listed.
                        If Tran.TranDate >= StartDate And Tran.TranDate <= EndDate Then
                            Report.OpenRow("")
                            Report.AddCell(Co.Ticker, "")
                            ' Date and holding are written as they are. The money columns below
                            ' are forced to two decimals, e.g. 0.5 shows as 0.50.
                            Report.AddCell(Tran.TranDate, "")
                            Report.AddCell(Tran.Qty, "")
                            Report.AddCell(Format(Tran.DividendPerShare, "0.00"), "")
                            Report.AddCell(Format(Tran.UnfrankedAmount, "0.00"), "")
                            Report.AddCell(Format(Tran.FrankedAmount, "0.00"), "")
                            Report.AddCell(Format(Tran.FrankingCredit, "0.00"), "")
                            Report.AddCell(Format(Tran.Tax, "0.00"), "")
                            Report.AddCell(Format(Tran.TotalDividendAmount, "0.00"), "")
                            Report.CloseRow()
                        End If
                    End If
                Next
            End If
        Next

        'Close report
        Report.CloseTable()
        Report.Show()
        RaiseEvent Progress("Printing complete")
    End Sub

End Class
