Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports SJVars
Imports SJVars.clsShared
Imports FCGlobals.FCSubs
Imports Parser
Imports Lines
Imports Spacejock

Public Class clsDrawDT : Inherits clsCommon

    Private cVar As clsChartVariables

#Region "Constructors"
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

#End Region


#Region "Draw"
    Public Function Draw(ByRef G As Graphics, _
                        ByRef chBorders As clsChartBorders, _
                        ByRef chOpt As clsChartOptions, _
                        ByRef PriceData As clsPriceData) _
         As Object
        ' Returns true if successful
        '         false if not successful


        Dim Result = False  ' Assume the worst

        Try

            ' Make copies of these classes as I do not want to modify them
            Dim cLinePlot As New clsDrawLinePlot(cVar)
            Dim cHighLow As New Indicators.clsFindHighLow


            ' First look if this will fit on the chart
            If cHighLow.FindHighLowBetween( _
                      PriceData.DT3, _
                      PriceData.DT7, _
                      chOpt.FirstRecord, _
                      chOpt.LastRecord) = True Then
                chOpt.FixedLow = cHighLow.LowestLow
                chOpt.FixedHigh = cHighLow.HighestHigh
            Else
                cLog.AddAction("Aborted FindHighLowBetween", Reflection.MethodBase.GetCurrentMethod())
                Exit Try
            End If

            ' Recalc runs after the fixed range is set and before either line is drawn.
            cVar.Recalc(chBorders, chOpt, G)

            ' Draw the first line on the chart
            chOpt.ResetChartOptions()

            chOpt.LineStyle = Solid
            chOpt.LineColour = cColours.BlueInk
            Result = cLinePlot.Draw( _
                    G, _
                    chBorders, _
                    chOpt, _
                    PriceData.DT3)

            ' If OK, then draw the second line
            If Result = True Then
                chOpt.LineColour = cColours.RedInk
                chOpt.isOverlay = True ' marks the second line as an overlay; the line plot starts it afresh, not joined to the first
                ' The second line is drawn only if the first succeeded, and its result becomes the
                ' return value.
                Result = cLinePlot.Draw( _
                          G, _
                          chBorders, _
                          chOpt, _
                          PriceData.DT7)

                If Result = True Then

                    Result = True

                    ' Write the name of this overlay
                    Dim OffsetX As Integer
                    Dim OffsetY As Integer
                    OffsetX = chBorders.MinX
                    OffsetY = chBorders.BotOfChart - 15
                    Dim LineDetails As New clsDrawChartDetails
                    ' The captions show each value at the last visible record, 15 px above the
                    ' bottom of the chart, in the colour of the matching line.
                    LineDetails.Add("DT3: (" & MyRound(PriceData.DT3(chOpt.LastRecord)) & ")", cColours.BlueInk)
                    LineDetails.Add("/ DT7: (" & MyRound(PriceData.DT7(chOpt.LastRecord)) & ")", cColours.RedInk)
                    LineDetails.DrawOnChart(G, OffsetX, OffsetY)


                End If
            End If

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

        Return Result

    End Function
#End Region

End Class
