' Draws the on-balance volume panel. One scale is found over the OBV, its moving average and its
' trigger. OBV is plotted in blue, and unless only OBV is wanted, the average and a dashed trigger
' line are overlaid. A legend gives each series' last value along with the periods.
Option Strict Off
Option Explicit On
Imports Spacejock.cColours
Imports Lines
Imports FCGlobals

Public Class clsDrawOBV
    Inherits clsCommon
    Private cHighLow As New Indicators.clsFindHighLow
    Private cVar As clsChartVariables
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As Parser.clsPriceData, ByVal JustOBV As Boolean) As Boolean
        Dim Success As Boolean = False
        Try
            Dim OBV() As Double = PriceData.OBV
            Dim MAOBV() As Double = PriceData.MAOBV
            Dim trigger() As Double = PriceData.OBVTrigger
            Dim PrevOverlay As Boolean = chOpt.isOverlay
            'Get the highs and lows over the chart period
            If cHighLow.FindHighLowBetween(OBV, MAOBV, trigger, chOpt.FirstRecord, chOpt.LastRecord) Then
                chOpt.FixedLow = cHighLow.LowestLow
                chOpt.FixedHigh = cHighLow.HighestHigh
            Else
                SJVars.clsShared.cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodInfo.GetCurrentMethod)
                Exit Function
            End If
            cVar.Recalc(chBorders, chOpt, G)
            chOpt.ResetChartOptions()
            Dim cLine As New clsDrawLinePlot(cVar)
            chOpt.LineStyle = Solid
            chOpt.LineColour = BlueInk
            ' FixedHigh and FixedLow are already set and differ, so each plot keeps this shared
            ' scale instead of rescaling.
            Success = cLine.Draw(G, chBorders, chOpt, OBV)
            If Not JustOBV Then
                chOpt.isOverlay = True
                chOpt.LineColour = PinkInk
                Success = cLine.Draw(G, chBorders, chOpt, MAOBV)
                chOpt.isOverlay = True
                chOpt.LineColour = LightBlueInk
                chOpt.LineStyle = Drawing2D.DashStyle.Dash
                Success = cLine.Draw(G, chBorders, chOpt, trigger)
            End If
            ' The plots' own results are overwritten here. Only an exception or an aborted
            ' high/low search leaves the result False.
            Success = True
            Dim leftX As Integer = chBorders.MinX
            Dim bottomY As Integer = chBorders.BotOfChart - 15
            Dim cDrawTX As New clsDrawChartDetails
            cDrawTX.Add("OBV: " & MyRound(OBV(chOpt.LastRecord)), OBVColour)
            cDrawTX.Add(" MA: " & IndicatorsPro.modPeriods.OBVMAPeriod & "p, " & MyRound(MAOBV(chOpt.LastRecord)), OBVMAColour)
            cDrawTX.Add(" Trigger: " & IndicatorsPro.modPeriods.OBVTriggerPeriod & "p, " & MyRound(trigger(chOpt.LastRecord)), OBVTriggerColour)
            cDrawTX.DrawOnChart(G, leftX, bottomY)
        Catch Ex As Exception
            SJVars.clsShared.cLog.AddAction(Ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        Return Success
    End Function
End Class
