' Draws a price chart colour-coded by the volatility series, then lays the volatility series over
' it as a solid orange line. The OHLC drawer and the line plotter share cVar and the same options
' object, which is adjusted between the two calls.
Imports System.Drawing
Imports Lines.modColours
Imports Spacejock.cColours
Imports SJVars.clsShared
Imports Parser.cFilters
Imports Indicators
Imports Parser
Imports Indicators.clsMA
Imports System.Drawing.Drawing2D
Imports FCGlobals.clsFundLongNames
Imports Indicators.clsFindHighLow
Imports CompanyDB2.ClassFundamentals

Public Class clsDrawVolatility
    Inherits clsCommon
    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As System.Drawing.Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As Parser.clsPriceData)

        Dim cOHLC As New Charting.clsDrawOHLCChart(cVar)
        ' Turned on before the OHLC call, which receives the volatility series for its colour
        ' coding.
        chOpt.UseTrendArray = True
        cOHLC.DrawWithColourCoding(G, chBorders, chOpt, PriceData, PriceData.Volatility)
        ' Cleared after the bars are drawn so any fixed range does not carry into the line plot.
        chOpt.FixedHigh = 0
        chOpt.FixedLow = 0

        Dim cP As New Charting.clsDrawLinePlot(cVar)
        chOpt.isOverlay = True
        chOpt.LineStyle = Lines.modColours.Solid
        chOpt.LineColour = Spacejock.cColours.OrangeInk
        ' The function returns whatever the line plot returns.
        Draw = cP.Draw(G, chBorders, chOpt, PriceData.Volatility)

        If chOpt.isOverlay Then
        ElseIf chOpt.isOverlay = False Then
            Dim X As Integer = chBorders.MinX
            Dim charBot As Integer = chBorders.BotOfChart - 15
            Dim cdets As New Charting.clsDrawChartDetails
            cdets.Add(If(chOpt.ZeroCentre, "Zero Centreline", "Avg Centreline"), ForegroundColour)
        End If
    End Function
End Class
