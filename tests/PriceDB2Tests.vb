Imports System.IO
Imports Xunit
Imports PriceDB2

Public Class PriceDB2Tests
    ''' <summary>
    ''' Each bar gets open C - 1, high C + 1 and low C - 2, so Close alone identifies it.
    ''' </summary>
    Private Shared Function Bar(ByVal Ticker As String, ByVal D As Date, ByVal C As Double) As clsPrice
        Dim p As New clsPrice
        p.Ticker = Ticker
        p.DateOfTrade = D
        p.Open = C - 1 : p.High = C + 1 : p.Low = C - 2 : p.Close = C : p.Volume = 1000
        Return p
    End Function

    <Fact>
    Public Sub EodPricesSavedReadBackInDateOrder()
        FCGlobals.FCVar.EOD_PRICE_PATH = Path.Combine(TestEnv.NewFolder(), "EOD")
        Dim db As New clsEODDB
        ' Bars are added out of date order. Reading back shows the saved file is in date order: 1,
        ' 2, 3 Mar.
        db.AddPriceToRam(Bar("BHP", #3/3/2024#, 12), True)
        db.AddPriceToRam(Bar("BHP", #3/1/2024#, 10), True)
        db.AddPriceToRam(Bar("BHP", #3/2/2024#, 11.5), True)
        db.SavePriceFile("BHP")

        Dim back As New clsEODDB
        Assert.True(back.LoadPriceFile("BHP"))
        Assert.Equal(3, back.Count)
        Assert.Equal(#3/1/2024#, back.PriceByIndex(0).DateOfTrade)
        Assert.Equal(11.5, back.PriceByIndex(1).Close)
        ' A new, empty instance still finds the latest close, 12, from the saved file.
        Assert.Equal(12, New clsEODDB().LatestPrice("BHP").Close)
        ' Only the newest 2 bars are loaded, so the first is now 2 Mar.
        Assert.Equal(2, back.LoadNPrices("BHP", 2))
        Assert.Equal(#3/2/2024#, back.PriceByIndex(0).DateOfTrade)
    End Sub

    <Fact>
    Public Sub IntradayBarsWrittenToDiskReadBackInTimeOrder()
        FCGlobals.FCVar.INTRADAY_PRICE_PATH = Path.Combine(TestEnv.NewFolder(), "Intraday")
        Dim db As New clsIntradayDB
        ' Intraday bars go straight to disk, and 10:05 is written before 10:00.
        db.AddPriceToDisk(Bar("CBA", #3/1/2024 10:05:00 AM#, 101), True)
        db.AddPriceToDisk(Bar("CBA", #3/1/2024 10:00:00 AM#, 100), True)
        ' An existing bar is kept when overwriting is not asked for.
        Assert.False(db.AddPriceToDisk(Bar("CBA", #3/1/2024 10:00:00 AM#, 999), False))

        ' Two bars come back in time order, and the 10:00 close is still 100, not 999.
        db.LoadPriceFile("CBA")
        Assert.Equal(2, db.Count)
        Assert.Equal(100, db.PriceByIndex(0).Close)
        Assert.True(db.PriceByIndex(0).Intraday)
        Assert.Equal(#3/1/2024 10:05:00 AM#, db.LatestPrice.DateOfTrade)
    End Sub
End Class
