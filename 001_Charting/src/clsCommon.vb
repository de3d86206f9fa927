Imports Parser

Public MustInherit Class clsCommon
    'This class is the base class for which the wrappers will be built upon.

    'Protected variables common to all chart-plotting things
    Friend CurrentRecord As Integer, X1 As Single, X2 As Single, Y1 As Single, Y2 As Single, PrevX1 As Single, PrevY1 As Single

    ''' <summary>
    ''' Working values for the bar being drawn; each draw loop overwrites them, so they only hold
    ''' within one pass.
    ''' </summary>
    Friend Price As Double, OpenPrice As Double, HighPrice As Double, LowPrice As Double, ClosePrice As Double
    Friend PriceDiff As Double, ClosePriceDiff As Double, HighPriceDiff As Double, LowPriceDiff As Double, OpenPriceDiff As Double
End Class
