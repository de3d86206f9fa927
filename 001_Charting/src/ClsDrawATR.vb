''' <summary>
''' Plots PriceData.ATR as a red dashed line through clsDrawLinePlot and returns that plot's result.
''' For non-overlay charts it then writes a legend 15 px above the chart bottom, built from the ATR
''' period and the value at LastRecord.
''' </summary>
Public Class clsDrawATR
    Inherits clsCommon
    Private cVar As clsChartVariables
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub
#Region "Drawing Code"
    Public Function Draw(ByRef G As System.Drawing.Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As Parser.clsPriceData)

        Dim DirectLine As New clsDrawLinePlot(cVar)

        ' Clears only the flag options, so colours, hi/lo and the record range set by the caller
        ' carry into the line plot.
        chOpt.ResetChartOptions()
        chOpt.LineStyle = System.Drawing.Drawing2D.DashStyle.Dash
        chOpt.LineColour = Spacejock.cColours.RedInk
        Draw = DirectLine.Draw(G, chBorders, chOpt, PriceData.ATR)

        If chOpt.isOverlay = True Then
        ElseIf chOpt.isOverlay = False Then
            Dim cdc As clsDrawChartDetails, str As String, x As Integer, y As Integer
            x = chBorders.MinX
            y = chBorders.BotOfChart - 15

            cdc = New clsDrawChartDetails

            str = "ATR (" & IndicatorsPro.modPeriods.ATRPeriod & "p," & FCGlobals.FCSubs.MyRound(PriceData.ATR(chOpt.LastRecord)) & ") "

            cdc.Add(str, Lines.modColours.ATRColour)
            cdc.DrawOnChart(G, x, y)
        End If
    End Function
#End Region
End Class
