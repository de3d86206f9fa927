' Draws a user-defined indicator series from the price data as either a histogram or a line.
' DrawUdiChart reads the series by the indicator's ID and resets the options. Unless the indicator
' is both fixed to scale and matched at zero, it sets the vertical range to the series' high and
' low. It then has cVar recalculate layout and hands the series to clsDrawHistogram or
' clsDrawLinePlot, with the indicator's colours carried in chOpt.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports Spacejock.cColours
Imports Lines.modColours
Imports SJVars.clsShared
Imports Parser.cFilters
Imports Indicators.clsFindHighLow
Imports Parser
Imports Formulae

Public Class clsDrawUDI
    Inherits clsCommon
    Private cVar As clsChartVariables
    ''' <summary>
    ''' Reused for each call to scan the series for its extremes.
    ''' </summary>
    Private cHighLow As New Indicators.clsFindHighLow


    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function DrawUdiChart(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal cUDI As clsUDI, ByRef PriceData As clsPriceData) As Boolean
        Dim UDI As Double() = PriceData.UDI(cUDI.ID)
        ' Stays False if the high/low scan aborts, so the caller can tell nothing was drawn.
        DrawUdiChart = False
        chOpt.ResetChartOptions()
        ' The scan is skipped only when both flags are True; FixToScale True with MatchZeroPoint
        ' False still rescans.
        If Not cUDI.FixToScale Or Not cUDI.MatchZeroPoint Then
            chOpt.ResetHiLo()
            ' Scans only FirstRecord to LastRecord, so the scale fits the visible span rather than
            ' the whole series.
            If cHighLow.FindHighLowBetween(UDI, chOpt.FirstRecord, chOpt.LastRecord) Then
                chOpt.FixedLow = cHighLow.LowestLow
                chOpt.FixedHigh = cHighLow.HighestHigh
            Else
                cLog.AddAction("Aborted FindHighLowBetween", Reflection.MethodBase.GetCurrentMethod)
                Exit Function
            End If
        End If
        ' Called after the range is set, so it works from the final FixedLow and FixedHigh.
        cVar.Recalc(chBorders, chOpt, G)
        If cUDI.DrawHist Or cUDI.DrawZCHist Then
            Dim chHist As New Charting.clsDrawHistogram(cVar)
            chOpt.MultiColouredHistogram = cUDI.ColourPosNeg
            chOpt.UpColour = cUDI.UpColour
            chOpt.DownColour = cUDI.DownColour
            chOpt.BarColour = cUDI.LineColour
            chOpt.LineColour = cUDI.LineColour
            ' Zero-centring follows DrawZCHist alone, so DrawHist by itself gives a histogram that
            ' is not zero-centred.
            chOpt.ZeroCentre = cUDI.DrawZCHist
            chHist.Draw(G, chBorders, chOpt, UDI)
            ' Cleared after drawing so the multicoloured setting does not carry into later use of
            ' the same options object.
            chOpt.MultiColouredHistogram = False
            If chOpt.isOverlay = False Then
                Dim X As Integer = chBorders.MinX
                Dim charBot As Integer = chBorders.BotOfChart - 15
                Dim cdets As New Charting.clsDrawChartDetails
                cdets.Add(If(chOpt.ZeroCentre, "Zero Centreline", "Avg Centreline"), ForegroundColour)
            End If
        Else
            Dim cP As New Charting.clsDrawLinePlot(cVar)
            chOpt.LineThickness = cUDI.LineThickness
            chOpt.LineStyle = cUDI.LineStyle
            chOpt.UpColour = cUDI.UpColour
            chOpt.DownColour = cUDI.DownColour
            ' Line plots of an indicator are always drawn as overlays.
            chOpt.isOverlay = True
            chOpt.LineColour = cUDI.LineColour
            chOpt.DistinguishPosNeg = cUDI.ColourPosNeg
            cP.Draw(G, chBorders, chOpt, UDI)
            If chOpt.isOverlay = False Then
                Dim X As Integer = chBorders.MinX
                Dim charBot As Integer = chBorders.BotOfChart - 15
                Dim cdets As New Charting.clsDrawChartDetails
                cdets.Add(If(chOpt.ZeroCentre, "Zero Centreline", "Avg Centreline"), ForegroundColour)
            End If
        End If

        DrawUdiChart = True
    End Function
End Class
