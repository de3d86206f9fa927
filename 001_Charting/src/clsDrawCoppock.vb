' Plots the Coppock indicator as a zero-centred histogram of PriceData.CoppockSum, overlays
' PriceData.Coppock as a blue line, then labels the line's value at the last visible record. The
' vertical scale is fixed from the combined high and low of both series over the visible records,
' and cVar is recalculated from it before either plot. The line and the label are drawn only when
' the histogram succeeds.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports SJVars
Imports SJVars.clsShared
Imports FCGlobals
Imports FCGlobals.FCSubs
Imports Parser
Imports Lines
Imports Indicators
Imports Spacejock

Public Class clsDrawCoppock : Inherits clsCommon

    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, _
                         ByRef chBorders As clsChartBorders, _
                         ByRef chOpt As clsChartOptions, _
                         ByRef PriceData As clsPriceData _
                         ) As Object
        ' Returns true if successful
        '         false if not successful


        Dim Result = False  ' Assume the worst

        Try

            ' Make copies of these classes as I do not want to modify them
            Dim cHistogram As New clsDrawHistogram(cVar)
            Dim cLinePlot As New clsDrawLinePlot(cVar)
            Dim cHighLow As New clsFindHighLow


            ' First look if this will fit on the chart
            If cHighLow.FindHighLowBetween( _
                      PriceData.Coppock, _
                      PriceData.CoppockSum, _
                      chOpt.FirstRecord, _
                      chOpt.LastRecord) = True Then
                ' Both series share one fixed scale so the line and the bars line up; if no range
                ' is found the method logs the abort and returns False.
                chOpt.FixedLow = cHighLow.LowestLow
                chOpt.FixedHigh = cHighLow.HighestHigh
            Else
                cLog.AddAction("Aborted FindHighLowBetween", Reflection.MethodBase.GetCurrentMethod())
                Exit Try
            End If

            cVar.Recalc(chBorders, chOpt, G)

            ' Draw the histogram
            chOpt.ResetChartOptions()
            ' Skinny bars are drawn as single vertical lines in the grid colour, with a connecting
            ' line through their tops.
            chOpt.SkinnyHistogramBars = True
            chOpt.LineStyle = Solid
            chOpt.BarColour = GridLinesColour
            chOpt.LineColour = GridLinesColour
            chOpt.ZeroCentre = True
            chOpt.HistogramWithLine = True

            ' The method's result is the histogram's outcome; a failed line plot only suppresses
            ' the label and does not change it.
            Result = cHistogram.Draw( _
                    G, _
                    chBorders, _
                    chOpt, _
                    PriceData.CoppockSum)

            ' If OK, then draw the Coco line
            If Result = True Then
                chOpt.LineStyle = Solid
                chOpt.LineColour = cColours.BlueInk
                chOpt.ZeroCentre = True
                chOpt.isOverlay = True
                If cLinePlot.Draw( _
                        G, _
                        chBorders, _
                        chOpt, _
                        PriceData.Coppock) Then

                    Dim OffsetX As Integer = chBorders.MinX
                    ' The label sits at the chart's left edge, 15 px above its bottom.
                    Dim OffsetY As Integer = chBorders.BotOfChart - 15

                    Dim cDet As New clsDrawChartDetails
                    cDet.Add("ROC14 + ROC11: (" & MyRound(PriceData.Coppock(chOpt.LastRecord)) & ")", cColours.BlueInk)

                    ' A red warning is appended to the label for any frequency other than monthly.
                    If PriceData.Frequency <> eFrequency.Monthly Then
                        cDet.Add(" Designed for Monthly price charts", cColours.RedInk)
                    End If

                    cDet.DrawOnChart(G, OffsetX, OffsetY)

                End If
            End If

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

        Return Result

    End Function

End Class
