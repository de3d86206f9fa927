' Draws the close prices as a line. When no scale is fixed, it first sets the vertical scale from
' the shown bars' lowest low and highest high and recalculates the shared chart variables. It then
' hands the close series to the line plotter.
Imports Parser

Public Class clsDrawLineChart
    Inherits clsCommon
    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal Pricedata As clsPriceData) As Boolean
        If chOpt.FixedHigh = chOpt.FixedLow Then
            Dim cHighLow As New Indicators.clsFindHighLow
            If cHighLow.FindHighLowBetween(Pricedata.Low, Pricedata.High, chOpt.FirstRecord, chOpt.LastRecord) Then
                chOpt.FixedLow = cHighLow.LowestLow
                chOpt.FixedHigh = cHighLow.HighestHigh
            Else
                SJVars.clsShared.cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodInfo.GetCurrentMethod)
                ' Returns False without drawing, so Recalc and the plot are both skipped.
                Exit Function
            End If
        End If
        cVar.Recalc(chBorders, chOpt, G)
        Dim cDrawLP As New clsDrawLinePlot(cVar)
        cDrawLP.Draw(G, chBorders, chOpt, Pricedata.Close)
        cDrawLP = Nothing
        Draw = True
    End Function

End Class
