''' <summary>
''' Intraday bars: a file per ticker under FCVar.INTRADAY_PRICE_PATH.
''' </summary>
Public Class clsIntradayDB
    Inherits clsPriceDB

    Protected Overrides ReadOnly Property PricePath() As String
        Get
            Return FCGlobals.FCVar.INTRADAY_PRICE_PATH
        End Get
    End Property

    Protected Overrides ReadOnly Property IsIntraday() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Erases the ticker's bars whose time of day lies from StartTime to EndTime.
    ''' </summary>
    Public Sub DeleteBetweenTimes(ByVal Ticker As String, ByVal StartTime As Date, ByVal EndTime As Date)
        DeleteWhere(Ticker, Function(p) p.DateOfTrade.TimeOfDay >= StartTime.TimeOfDay AndAlso p.DateOfTrade.TimeOfDay <= EndTime.TimeOfDay)
    End Sub
End Class
