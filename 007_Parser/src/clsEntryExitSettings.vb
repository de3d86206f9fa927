''' <summary>
''' Options for one entry/exit run; the calculation reads LastBarOnly, Alternating and ShortTrading
''' from here.
''' </summary>
Public Class clsEntryExitSettings
    Public Ticker As String
    Public MarketScan As Boolean
    Public ShowGainUsingTypical As Boolean
    Public ShowGainUsingClose As Boolean
    Public LastBarOnly As Boolean
    Public Alternating As Boolean
    Public EntryOnly As Boolean
    Public Logeverything As Boolean
    Public ShortTrading As Boolean
End Class
