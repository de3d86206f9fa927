''' <summary>
''' Plain record of an indicator's colour, default colour, line style, thickness and a hide flag,
''' with no behaviour of its own.
''' </summary>
Public Class clsColour
    Public Indicator As String
    Public Colour As Drawing.Color
    Public DefaultColour As Drawing.Color
    Public LineStyle As Integer
    Public Thickness As Integer
    Public HideLineChanges As Boolean
End Class
