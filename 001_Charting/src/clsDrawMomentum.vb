' Draws the MOM1 momentum series as a histogram, scaled to its own low and high over the shown
' bars. It then writes a legend with the period and the last value. The scale is recomputed on
' every call, replacing any fixed high and low.
Imports SJVars.clsShared
Imports Lines
Imports Indicators
Imports FCGlobals

Friend Class clsDrawMomentum
    Inherits clsCommon
    Private cVar As clsChartVariables
    Private cHighLow As New Indicators.clsFindHighLow

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal PriceData As Parser.clsPriceData) As Boolean
        ' If no high and low can be found, the method exits and returns False.
        If cHighLow.FindHighLowBetween(PriceData.Mom1, chOpt.FirstRecord, chOpt.LastRecord) Then
            chOpt.FixedLow = cHighLow.LowestLow
            chOpt.FixedHigh = cHighLow.HighestHigh
        Else
            cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodInfo.GetCurrentMethod)
            Exit Function
        End If
        chOpt.ResetChartOptions()
        Dim cDrawHist As New clsDrawHistogram(cVar)
        ' Recalc runs after the new high and low are stored, so the histogram uses this series'
        ' scale.
        cVar.Recalc(chBorders, chOpt, G)
        chOpt.BarColour = MOM1Colour
        cDrawHist.Draw(G, chBorders, chOpt, PriceData.Mom1)
        DrawChartDetails(G, chBorders, chOpt, PriceData, False)
        Return True
    End Function

    ''' <summary>
    ''' Writes the legend 15 pixels above the chart bottom, starting at MinX. A failure is logged
    ''' and leaves Draw's True result in place.
    ''' </summary>
    Private Sub DrawChartDetails(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal PriceData As Parser.clsPriceData, ByVal ThreeWay As Boolean)
        Try
            Dim LeftX As Integer = chBorders.MinX
            Dim BottomY As Integer = chBorders.BotOfChart - 15
            Dim cDrawTX As New clsDrawChartDetails
            Dim MyString As String

            MyString = "MOM1 (" & MOM1Period & "p, " & MyRound(PriceData.Mom1(chOpt.LastRecord)) & ")"
            cDrawTX.Add(MyString, MOM1Colour)
            cDrawTX.DrawOnChart(G, LeftX, BottomY)
        Catch Ex As Exception
            cLog.AddAction(Ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
End Class
