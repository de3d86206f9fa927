Imports Spacejock
Imports Parser

Public Class clsDrawRSIVOL
    Inherits clsDrawRSI

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        MyBase.New(VariablesClass)
    End Sub

    ''' <summary>
    ''' Draws the RSI of volume and its moving average as the RSI chart is drawn.
    ''' </summary>
    Public Sub DrawChart(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData)
        Draw(G, chBorders, chOpt, PriceData, PriceData.RSIVOL, PriceData.MARSIVOL, IndicatorsPro.modPeriods.RSIVolPeriod, IndicatorsPro.modPeriods.MARSIVolPeriod)
    End Sub

End Class
