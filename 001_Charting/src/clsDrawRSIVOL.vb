Imports Spacejock
Imports Parser

Public Class clsDrawRSIVOL

    ''' <summary>
    ''' The body is empty, so calling this draws nothing.
    ''' </summary>
    Public Sub DrawChart(ByRef pbChart As Bitmap, ByRef chBorders As clsChartBorders, ByRef PriceData As clsPriceData)

    End Sub

End Class
