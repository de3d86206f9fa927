Imports System.IO
Imports Xunit
Imports FCGlobals

Public Class ScannerTests
    <Fact>
    Public Sub ScanFindsTheOneTickerOfThreeThatPasses()
        FCVar.EOD_PRICE_PATH = Path.Combine(TestEnv.NewFolder(), "EOD")
        CompanyDB2.clsShared.cCo.Clear()
        ' Each ticker closes at 10, 10 and then its value here. AAA falls to 9. BBB rises by 2 and
        ' passes. CCC rises by exactly 1, which is not more than 1.
        Dim last() As Double = {9, 12, 11}
        Dim tickers() As String = {"AAA", "BBB", "CCC"}
        For i As Integer = 0 To 2
            Dim db As New PriceDB2.clsEODDB
            For d As Integer = 0 To 2
                Dim p As New PriceDB2.clsPrice
                p.DateOfTrade = #3/1/2024#.AddDays(d)
                p.Close = If(d = 2, last(i), 10) : p.Open = p.Close : p.High = p.Close : p.Low = p.Close
                db.AddPriceToRam(p, True)
            Next
            db.SavePriceFile(tickers(i))
            CompanyDB2.clsShared.cCo.AddNewCompany(tickers(i), tickers(i) & " Ltd")
        Next
        ' The formula is chosen in the combo by its name, not by its ID.
        Formulae.clsShared.FormulaDB.AddFormula(New Formulae.clsFormula With {.ID = "2", .Name = "Up more than 1", .Text = "CLOSE > PREV CLOSE + 1"})

        Dim finished As Boolean
        Dim f As New Scanner.frmScanner
        ' finished is already True when PerformClick returns, so the scan finishes within the
        ' click.
        AddHandler f.FinishedScan, Sub() finished = True
        f.Show()
        f.cmbFormula.SelectedIndex = f.cmbFormula.FindStringExact("Up more than 1")
        f.cmdScan.PerformClick()
        Assert.True(finished)
        Assert.Equal({"BBB"}, f.lstResults.Items.Cast(Of String).ToArray)
        f.Dispose()
    End Sub
End Class
