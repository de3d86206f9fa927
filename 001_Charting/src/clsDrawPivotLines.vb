Imports Lines

Public Class clsDrawPivotLines
    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    ''' <summary>
    ''' Draws the last bar's support and resistance levels as lines across the price chart; the
    ''' third levels share the second levels' colours.
    ''' </summary>
    Public Sub Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As Parser.clsPriceData)
        Dim i As Integer = chOpt.LastRecord
        Dim Levels() As Double = {PriceData.Supp1(i), PriceData.Supp2(i), PriceData.Supp3(i), PriceData.Res1(i), PriceData.Res2(i), PriceData.Res3(i)}
        Dim Colours() As Color = {Supp1Colour, Supp2Colour, Supp2Colour, Res1Colour, Res2Colour, Res2Colour}
        For i = 0 To 5
            Dim YPos As Single = chBorders.TopOfChart + (cVar.ChartRange - (Levels(i) - cVar.ChartLow)) * cVar.PxPerDollar
            G.DrawLine(New Pen(Colours(i)), chBorders.LeftSide, YPos, chBorders.RightSide, YPos)
        Next
    End Sub
End Class
