' Draws an RSI-style panel on a fixed 0 to 100 scale: the indicator line in green, its moving
' average in blue, and horizontal lines at the low and high thresholds taken from settings. Draw
' overwrites the chart options and recalculates cVar before any pixel position is worked out, so
' the caller's previous options are not kept. A caption with both periods and their last values is
' added when the chart is not an overlay; the function returns True once everything is drawn and
' False if an exception is logged.
Imports System.Drawing
Imports FCGlobals.FCSubs
Imports Parser
Imports Spacejock
Imports SJVars.clsShared

Public Class clsDrawRSI
    Inherits clsCommon

    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData, ByRef aInd() As Double, ByRef aMA() As Double, ByVal RSIPeriod As Integer, ByVal MARSIPeriod As Integer) As Boolean
        Dim Drawn As Boolean = False
        Dim DrawLine As clsDrawLinePlot
        Dim ScaleMode As Integer
        Dim ir, hr As Integer
        Dim YPos As Single
        Dim dcd As clsDrawChartDetails
        Dim x As Integer
        Dim y As Integer
        Dim s As String

        Try
            DrawLine = New clsDrawLinePlot(cVar)
            ' Recalc is called only after the fixed 0 to 100 range is set, and the threshold lines
            ' below rely on the PxPerDollar it leaves in cVar.
            chOpt.ResetChartOptions()
            chOpt.FixedLow = 0
            chOpt.FixedHigh = 100
            chOpt.OnePercentMargins = False

            cVar.Recalc(chBorders, chOpt, G)

            chOpt.LineStyle = Lines.modColours.Solid
            chOpt.LineColour = cColours.GreenInk
            Drawn = DrawLine.Draw(G, chBorders, chOpt, aInd)

            chOpt.LineStyle = Lines.modColours.Solid
            chOpt.LineColour = cColours.BlueInk
            Drawn = DrawLine.Draw(G, chBorders, chOpt, aMA)

            ir = cSettings.sGet("RSIlow", 30)
            hr = cSettings.sGet("RSIHigh", 70)

            YPos = chBorders.TopOfChart + (100 - ir) * cVar.PxPerDollar
            Using LowPen As New Pen(cColours.RedInk)
                G.DrawLine(LowPen, chBorders.LeftSide, YPos, chBorders.RightSide, YPos)
            End Using

            YPos = chBorders.TopOfChart + (100 - hr) * cVar.PxPerDollar
            Using HighPen As New Pen(cColours.GreenInk)
                G.DrawLine(HighPen, chBorders.LeftSide, YPos, chBorders.RightSide, YPos)
            End Using

            If chOpt.isOverlay = False Then
                If chOpt.isOverlay = False Then
                    x = chBorders.MinX
                    y = chBorders.BotOfChart - 15
                    dcd = New clsDrawChartDetails
                    ' Caption values are the indicator and average at LastRecord, the last visible
                    ' bar.
                    s = "RSI (" & RSIPeriod & "p, " & MyRound(aInd(chOpt.LastRecord)) & ") "
                    dcd.Add(s, cColours.DarkGreenInk)
                    s = "MARSI (" & MARSIPeriod & "p, " & MyRound(aMA(chOpt.LastRecord)) & ") "
                    dcd.Add(s, cColours.BlueInk)
                    dcd.DrawOnChart(G, x, y)
                End If
            End If

            ' Drawn is set True here regardless of what the two line plots returned.
            Drawn = True

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        Draw = Drawn
    End Function

End Class
