Imports System.Drawing
Imports Parser
Imports Lines

Public Class clsDrawDarvas
    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    ''' <summary>
    ''' Draws each box from its start to the bar that broke out of it: the sides in the box colour,
    ''' the top in the upper colour and the bottom in the lower colour.
    ''' </summary>
    Public Sub DrawChart(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData)
        Dim X1, X2, Y1, Y2 As Single
        For i As Integer = chOpt.FirstRecord + 1 To chOpt.LastRecord
            If PriceData.DBLow(i) <> 0 Then
                X1 = chBorders.LeftSide + cVar.PxPerDate * (Math.Max(PriceData.DBStart(i), chOpt.FirstRecord) - chOpt.FirstRecord)
                X2 = chBorders.LeftSide + cVar.PxPerDate * (i - chOpt.FirstRecord)
                Y1 = chBorders.TopOfChart + (cVar.ChartRange - (PriceData.DBHigh(i - 1) - cVar.ChartLow)) * cVar.PxPerDollar
                Y2 = chBorders.TopOfChart + (cVar.ChartRange - (PriceData.DBLow(i) - cVar.ChartLow)) * cVar.PxPerDollar
                G.DrawLine(New Pen(DarvasColour), X1, Y1, X1, Y2)
                G.DrawLine(New Pen(DarvasColour), X2, Y1, X2, Y2)
                G.DrawLine(New Pen(DarvasUpperColour), X1, Y1, X2, Y1)
                G.DrawLine(New Pen(DarvasLowerColour), X1, Y2, X2, Y2)
            End If
        Next
    End Sub

End Class
