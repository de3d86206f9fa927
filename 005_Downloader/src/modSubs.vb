''' <summary>
''' Appends a market suffix to a ticker symbol, except for symbols starting with "^" or when the
''' suffix is empty.
''' </summary>
Module modSubs
    Public Function AddSuffix(ByVal Ticker As String, ByVal MarketSuffix As String) As String
        If MarketSuffix <> "" AndAlso Not (Ticker.StartsWith("^")) Then
            ' Adds the missing dot, so suffix "L" turns "VOD" into "VOD.L".
            If Not MarketSuffix.StartsWith(".") Then MarketSuffix = "." + MarketSuffix
            Ticker += MarketSuffix
        End If
        Return Ticker
    End Function
End Module
