Imports System.IO
Imports Xunit
Imports CompanyDB2

Public Class CompanyDB2Tests
    <Fact>
    Public Sub CompanySavedReloadedFoundAndRemoved()
        Dim coFile As String = Path.Combine(TestEnv.NewFolder(), "FC2Co.xml")
        Dim cCo As clsCompanies = clsShared.cCo
        ' Empties the shared company collection first, because clsShared.cCo is shared by every
        ' test and would otherwise carry companies over from them.
        cCo.Clear()
        ' The code is added in lower case, yet the lookups below use BHP and the sorted ticker
        ' list expects BHP, so the code must be found and listed in upper case.
        cCo.AddNewCompany("bhp", "BHP Group")
        cCo.AddNewCompany("RIO", "Rio Tinto")
        cCo.CompanyByCode("BHP").InIndex(3) = True
        ' Figures entered in the company details.
        cCo.CompanyByCode("BHP").Dividend = 0.75
        cCo.CompanyByCode("BHP").Dividend2 = 0.5
        cCo.CompanyByCode("BHP").Earnings = 2.5
        cCo.CompanyByCode("BHP").PE = 14.2
        cCo.CompanyByCode("BHP").CGVI = 31
        cCo.CompanyByCode("BHP").IssuedShares = 5060000000.0
        cCo.CompanyByCode("BHP").LastClose = 35.09
        cCo.CompanyByCode("BHP").LastDate = #10/1/2024#
        ' The file is read back into the same collection, so the assertions below check that each
        ' field survives a write and a read.
        Assert.True(clsShared.CoDB.WriteDatabase(cCo, coFile))

        Assert.True(clsShared.CoDB.ReadDatabase(cCo, coFile))
        Assert.Equal("BHP Group", cCo.CompanyByCode("BHP").Title)
        Assert.True(cCo.CompanyByCode("BHP").InIndex(3))
        Assert.Equal(0.75, cCo.CompanyByCode("BHP").Dividend)
        Assert.Equal(0.5, cCo.CompanyByCode("BHP").Dividend2)
        Assert.Equal(2.5, cCo.CompanyByCode("BHP").Earnings)
        Assert.Equal(14.2, cCo.CompanyByCode("BHP").PE)
        Assert.Equal(31.0, cCo.CompanyByCode("BHP").CGVI)
        Assert.Equal(5060000000.0, cCo.CompanyByCode("BHP").IssuedShares)
        Assert.Equal(35.09, cCo.CompanyByCode("BHP").LastClose)
        Assert.Equal(#10/1/2024#, cCo.CompanyByCode("BHP").LastDate)
        Dim tickers As New clsTickers
        ' Builds its list from the shared company collection; TickersSortedList joins the codes in
        ' sorted order with commas.
        tickers.FillAllTickers()
        Assert.Equal("BHP,RIO", tickers.TickersSortedList)

        ' After the write and reload, RIO is no longer found and only BHP is counted, so a company
        ' marked deleted does not survive the round trip.
        cCo.MarkDeleted("RIO")
        clsShared.CoDB.WriteDatabase(cCo, coFile)
        clsShared.CoDB.ReadDatabase(cCo, coFile)
        Assert.False(cCo.TickerUsed("RIO"))
        Assert.Equal(1, cCo.Count)
    End Sub

    <Fact>
    Public Sub TickerWithAHyphenFoundInTheSortedList()
        TestEnv.NewFolder()
        Dim cCo As clsCompanies = clsShared.cCo
        cCo.Clear()
        ' The hyphenated code sits among several codes that begin with A. IndexOfTicker has to
        ' search in the same order that FillAllTickers sorted them into, or it misses A-Z.
        For Each ticker As String In {"A", "AA", "AB", "AC", "AD", "A-Z", "B"}
            cCo.AddNewCompany(ticker, ticker & " Ltd")
        Next
        Dim tickers As New clsTickers
        tickers.FillAllTickers()
        Assert.Equal("A-Z", tickers(tickers.IndexOfTicker("A-Z")))
    End Sub

    <Fact>
    Public Sub BuyAndSellKeptAfterReloadWithTheirHolding()
        Dim coFile As String = Path.Combine(TestEnv.NewFolder(), "FC2Co.xml")
        Dim cCo As clsCompanies = clsShared.cCo
        cCo.Clear()
        cCo.AddNewCompany("BHP", "BHP Group")
        Dim buy As New clsTran
        buy.TranType = FCGlobals.eTranTypes.BuyShares
        buy.TranDate = #1/10/2023#
        buy.Qty = 100 : buy.Ea = 2 : buy.Brokerage = 20
        Dim sell As New clsTran
        sell.TranType = FCGlobals.eTranTypes.SellShares
        sell.TranDate = #6/10/2023#
        sell.Qty = 60 : sell.Ea = 2.5 : sell.Brokerage = 15
        ' The sell is added before the buy. After the reload, index 1 holds the buy, so
        ' transactions come back ordered by date, with indexes starting at 1.
        cCo.CompanyByCode("BHP").AddTrans(sell, False)
        cCo.CompanyByCode("BHP").AddTrans(buy, False)
        clsShared.CoDB.WriteDatabase(cCo, coFile)

        clsShared.CoDB.ReadDatabase(cCo, coFile)
        Dim co As clsCompany = cCo.CompanyByCode("BHP")
        Assert.Equal(2, co.TranCount)
        Assert.Equal(FCGlobals.eTranTypes.BuyShares, co.TranByIndex(1).TranType)
        ' 100 bought less 60 sold leaves 40 held.
        Assert.Equal(40, co.QtyHeld)
        ' 60 @ 2.50 less 15 costs, against 60 @ 2.00 plus 60% of the buy's 20 costs.
        Assert.Equal(3, co.TranByIndex(2).NetProfit, 6)
    End Sub

    <Fact>
    Public Sub HoldingFromFirstBuyAndCostOfSharesStillHeld()
        TestEnv.NewFolder()
        Dim co As New clsCompany
        Dim buy As New clsTran With {.TranType = FCGlobals.eTranTypes.BuyShares, .TranDate = #1/10/2023#, .Qty = 1000, .Ea = 40, .Brokerage = 20}
        ' With a single buy there is nothing earlier for it to wait on, so the holding below
        ' counts it at once.
        co.AddTrans(buy, False)
        ' The first transaction counts at once.
        Assert.True(co.Held)
        Assert.Equal(1000, co.QtyHeld)
        ' 1000 shares at 40 come to 40000, and the 20 brokerage takes the total to 40020.
        Assert.Equal(40020, co.TotalPaid, 6)

        ' 600 left of the 1000 keep 600 / 1000 of the 20 costs: 600 x 40 + 12.
        co.AddTrans(New clsTran With {.TranType = FCGlobals.eTranTypes.SellShares, .TranDate = #6/10/2023#, .Qty = 400, .Ea = 45, .Brokerage = 20}, False)
        Assert.Equal(600, co.QtyHeld)
        Assert.Equal(24012, co.TotalPaid, 6)
        ' 24012 paid for the 600 shares still held comes to 40.02 each.
        Assert.Equal(40.02, co.AutoPaidEach, 6)
    End Sub
End Class
