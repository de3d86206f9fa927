''' <summary>
''' Plots a series as connected line segments, one point per bar from FirstRecord to LastRecord,
''' using the scale held in the shared chart variables. When the options give no fixed high and low,
''' it derives them from the series itself and recalculates those variables first. Segments can be
''' coloured by the sign of each point, and every pen it creates is disposed on exit.
''' </summary>
Public Class clsDrawLinePlot
    Inherits clsCommon
    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal Values() As Double) As Boolean
        Try
            G.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Catch Ex As Exception
            SJVars.clsShared.cLog.AddAction(Ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        Dim LinePen As Pen
        Dim LineBasePen As Pen = Nothing
        Dim LinePenPos As Pen = Nothing
        Dim LinePenNeg As Pen = Nothing
        Dim i As Integer
        Try
            Draw = False
            ' Equal FixedHigh and FixedLow mean that no scale is set. A scale the caller already
            ' set is kept, and Recalc is then left to the caller.
            If chOpt.FixedHigh = chOpt.FixedLow Then
                Dim cHighLow As New Indicators.clsFindHighLow
                If cHighLow.FindHighLowBetween(Values, chOpt.FirstRecord, chOpt.LastRecord) Then
                    chOpt.FixedLow = cHighLow.LowestLow
                    chOpt.FixedHigh = cHighLow.HighestHigh
                Else
                    SJVars.clsShared.cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodInfo.GetCurrentMethod)
                    Exit Function
                End If
                cVar.Recalc(chBorders, chOpt, G)
            End If
            PrevX1 = 0
            PrevY1 = 0
            LineBasePen = New Pen(chOpt.LineColour)
            LinePen = LineBasePen
            If chOpt.DistinguishPosNeg = True Then
                LinePenPos = New Pen(chOpt.UpColour)
                LinePenNeg = New Pen(chOpt.DownColour)
                LinePenPos.DashStyle = chOpt.LineStyle
                LinePenPos.Width = chOpt.LineThickness
                LinePenNeg.DashStyle = chOpt.LineStyle
                LinePenNeg.Width = chOpt.LineThickness
            End If
            LinePen.DashStyle = chOpt.LineStyle
            LinePen.Width = chOpt.LineThickness
            CurrentRecord = 0
            For i = chOpt.FirstRecord To chOpt.LastRecord
                Price = Values(i)
                PriceDiff = Price - cVar.ChartLow
                ' X advances PxPerDate per bar from LeftSide. Y maps the price downward from
                ' TopOfChart, so ChartLow plus ChartRange lands on TopOfChart and ChartLow lands
                ' ChartRange*PxPerDollar lower.
                X1 = chBorders.LeftSide + cVar.PxPerDate * CurrentRecord
                X2 = PrevX1
                Y1 = chBorders.TopOfChart + (cVar.ChartRange - PriceDiff) * cVar.PxPerDollar
                Y2 = PrevY1
                ' The colour follows the newer point of each segment, so a segment ending at a
                ' negative value uses DownColour.
                If chOpt.DistinguishPosNeg Then
                    If Price < 0 Then
                        LinePen = LinePenNeg
                    Else
                        LinePen = LinePenPos
                    End If
                End If
                ' PrevX1 and PrevY1 start at zero, so the first bar only records its point. n bars
                ' therefore give n-1 segments.
                If PrevX1 <> 0 And PrevY1 <> 0 Then
                    G.DrawLine(LinePen, X1, Y1, X2, Y2)
                End If
                PrevX1 = X1
                PrevY1 = Y1
                CurrentRecord = CurrentRecord + 1
            Next i
            Draw = True
        Catch Ex As Exception
            SJVars.clsShared.cLog.AddAction(Ex, System.Reflection.MethodInfo.GetCurrentMethod)
        Finally
            ' LinePen is only an alias for one of these pens, so disposing these three covers
            ' every pen created here.
            If LineBasePen IsNot Nothing Then LineBasePen.Dispose()
            If LinePenPos IsNot Nothing Then LinePenPos.Dispose()
            If LinePenNeg IsNot Nothing Then LinePenNeg.Dispose()
        End Try
    End Function

End Class
