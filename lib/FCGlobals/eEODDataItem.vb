''' <summary>
''' The values that one end-of-day price record holds.
''' </summary>
Public Enum eEODDataItem
    DateOfTrade = 0
    Open = 1
    High = 2
    Low = 3
    Close = 4
    Volume = 5
End Enum
