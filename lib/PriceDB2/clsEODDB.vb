''' <summary>
''' End-of-day prices: a file per ticker under FCVar.EOD_PRICE_PATH.
''' </summary>
Public Class clsEODDB
    Inherits clsPriceDB

    Protected Overrides ReadOnly Property PricePath() As String
        Get
            Return FCGlobals.FCVar.EOD_PRICE_PATH
        End Get
    End Property

    Protected Overrides ReadOnly Property IsIntraday() As Boolean
        Get
            Return False
        End Get
    End Property
End Class
