Imports System.Globalization
Imports SJVars.clsShared

''' <summary>
''' Fetches today's quote for one ticker as a quote server gives it, one CSV row of open, day's
''' range ("low - high"), last trade date (M/d/yyyy), time, last price and volume, and turns it
''' into a price.
''' </summary>
Public Class clsIntradayY
    ''' <summary>
    ''' The quote row for the ticker, its market suffix added, from UrlTemplate with @@@ where the
    ''' ticker goes; "ERROR: " and the reason when nothing came back.
    ''' </summary>
    Public Function GrabData(ByVal UrlTemplate As String, ByVal Ticker As String, ByVal MarketSuffix As String) As String
        Dim Url As String = Replace(UrlTemplate, "@@@", cHtml.HtmlEncode(AddSuffix(Ticker, MarketSuffix)))
        Dim Page As String = New Spacejock.clsInternet(cLog).DownloadToString(cSettings, Url)
        Dim Row As String = Trim(Split(Replace(Page, vbCr, ""), vbLf)(0))
        If Row = "" Then Return "ERROR: no quote for " & Ticker
        Return Row
    End Function

    ''' <summary>
    ''' The price in a quote row: the day's open, high, low, last price and volume, dated the
    ''' last trade date.
    ''' </summary>
    Public Function DataRowToPrice(ByVal Row As String) As PriceDB2.clsPrice
        Dim F() As String = Row.Split(","c).Select(Function(s) s.Trim(""""c, " "c)).ToArray
        Dim Range() As String = F(1).Split("-"c)
        Dim P As New PriceDB2.clsPrice
        P.Open = Val(F(0))
        P.Low = Val(Range(0))
        P.High = Val(Range(Range.Length - 1))
        P.DateOfTrade = Date.ParseExact(F(2), "M/d/yyyy", CultureInfo.InvariantCulture)
        P.Close = Val(F(4))
        P.Volume = Val(F(5))
        Return P
    End Function
End Class
