Imports System.Drawing
Imports Parser

Public Class clsDrawDarvas

    Public Sub DrawChart(ByRef pbChart As Bitmap, ByRef chBorders As clsChartBorders, ByRef PriceData As clsPriceData)

    End Sub

End Class
