' Draws a series as vertical histogram bars, either single lines or filled rectangles, optionally
' joined by a line through the bar tops. Draw scales the visible records between chOpt.FixedLow
' and FixedHigh, filling them from the series itself when they are equal, and calls cVar.Recalc
' before plotting. Bars hang from the bottom edge when ZeroBase is set and from chBorders.MidLine
' otherwise. Filled bars can be coloured by whether the series, or a second comparison series,
' rose or fell.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports SJVars
Imports SJVars.clsShared
Imports FCGlobals.FCSubs
Imports Parser
Imports Lines
Imports Indicators

Public Class clsDrawHistogram : Inherits clsCommon

    Private cVar As clsChartVariables

#Region "Constructors"
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

#End Region

#Region "DrawHistogram"
    ''' <summary>
    ''' Wraps the full overload with DoCompare False, so multi-coloured bars follow the series' own
    ''' rises and falls.
    ''' </summary>
    Public Function Draw(ByRef G As Graphics, _
                        ByRef chBorders As clsChartBorders, _
                        ByRef chOpt As clsChartOptions, _
                        ByVal Values1() As Double _
         ) As Boolean
        ' Returns true if successful
        '         false if not successful

        Dim Result As Boolean

        ' Stands in for CompareWithValues(), which is never read while DoCompare is False
        Dim ValuesFake(1) As Double

        Result = Draw(G, chBorders, chOpt, Values1, ValuesFake, False)

        Return Result

    End Function
    ''' <summary>
    ''' Returns True only after every visible record is drawn; a failed range search or any
    ''' exception returns False once the brushes and pen are released.
    ''' </summary>
    Public Function Draw(ByRef G As Graphics, _
                         ByRef chBorders As clsChartBorders, _
                         ByRef chOpt As clsChartOptions, _
                         ByVal Values1() As Double, _
                         ByVal CompareWithValues() As Double, _
                         ByVal DoCompare As Boolean _
           ) As Boolean
        ' Returns true if successful
        '         false if not successful

        Dim ZeroBase As Boolean = chOpt.ZeroBase
        Dim Y As Double
        Dim YPrev As Double
        Dim YDiff As Integer
        Dim Result As Boolean     ' Assume the worst
        Dim ZoomY As Single = 1
        Dim brHistogramBrush As SolidBrush = New SolidBrush(chOpt.BarColour)
        Dim HistoUp As SolidBrush
        Dim HistoDown As SolidBrush
        Dim i As Integer
        Dim BarColour As Color = chOpt.BarColour
        Dim LinePen As Pen
        Dim YLast As Double
        Dim HistoUpColour As Color
        Dim HistoDownColour As Color
        Dim HistoUpBrush As SolidBrush
        Dim PrevVal As Double
        Dim ZoomedY As Double
        Dim RelDollarFromBaseline As Double

        ' Set up colours to draw with
        LinePen = New Pen(chOpt.BarColour)

        ' I am not sure if this matters, but I think it will make no difference in the long run
        G.SmoothingMode = SmoothingMode.None

        ' Transparent mode gives the up and down colours an alpha of 128, about half opacity.
        If chOpt.Transparency Then

            HistoUpColour = Color.FromArgb(128, chOpt.UpColour)
            HistoUpBrush = New SolidBrush(HistoUpColour)
            HistoDownColour = Color.FromArgb(128, chOpt.DownColour)
            HistoDown = New SolidBrush(HistoDownColour)

        Else

            HistoDown = New SolidBrush(chOpt.DownColour)
            HistoUpBrush = New SolidBrush(chOpt.UpColour)

        End If

        Try

            Result = False

            ' When the limits are equal, the series' own range over the visible records is written
            ' into chOpt, so the caller's options keep these limits afterwards.
            If chOpt.FixedHigh = chOpt.FixedLow Then

                Dim FindHiLow As New clsFindHighLow
                If FindHiLow.FindHighLowBetween( _
                         Values1, _
                         chOpt.FirstRecord, _
                         chOpt.LastRecord _
                         ) Then
                    chOpt.FixedLow = FindHiLow.LowestLow
                    chOpt.FixedHigh = FindHiLow.HighestHigh
                Else
                    cLog.AddAction("Aborted FindHighLowBetween", Reflection.MethodBase.GetCurrentMethod())
                    Exit Try
                End If

            End If

            ' ZeroBase forces the low to 0 after the search, so bar heights are measured from zero
            ' rather than from the series' lowest value.
            If ZeroBase Then
                chOpt.FixedLow = 0
            End If
            ' Recalc runs once the limits are settled, and the loop then reads cVar's PxPerDollar,
            ' ChartLow and bar widths.
            cVar.Recalc(chBorders, chOpt, G)

            ' Zero-centred charts get a grid-coloured line across MidLine, the baseline that
            ' non-ZeroBase bars grow from.
            If chOpt.ZeroCentre Then
                Using GridPen As New Pen(modColours.GridLinesColour)
                    G.DrawLine( _
                             GridPen, _
                             chBorders.LeftSide, _
                             chBorders.MidLine, _
                             chBorders.RightSide, _
                             chBorders.MidLine _
                                   )
                End Using
            End If

            CurrentRecord = 0
            PrevVal = 0
            For i = chOpt.FirstRecord To chOpt.LastRecord

                ' PrevVal keeps the previous record's value; on the first record it is 0, so a
                ' non-negative first value counts as a rise.
                PrevVal = YLast
                YLast = Values1(i)

                If ZeroBase Then
                    Y = YLast * cVar.PxPerDollar
                Else
                    ' Otherwise height is the distance above ChartLow: e.g. ChartLow 10,
                    ' PxPerDollar 4 and a value of 15 give Y 20, so with BotOfChart 300 the bar
                    ' top lands at 280.
                    RelDollarFromBaseline = YLast - cVar.ChartLow
                    Y = RelDollarFromBaseline * cVar.PxPerDollar
                End If

                ' Draw the histogram bar as a line
                PrevX1 = X1
                PrevY1 = Y1
                X1 = chBorders.ChartOffsetPixels + chBorders.LeftSide + (cVar.PxPerDate * CurrentRecord)

                ' ZeroBase bars run from their top down to BotOfChart; others run between their
                ' top and MidLine, on either side of it.
                If ZeroBase Then
                    Y1 = chBorders.BotOfChart - Y
                    Y2 = chBorders.BotOfChart
                    YDiff = CInt(Y1 - Y2)
                Else
                    ZoomedY = Y * ZoomY
                    Y1 = chBorders.BotOfChart - ZoomedY
                    Y2 = chBorders.MidLine
                    YDiff = CInt(Y1 - Y2)
                End If

                If chOpt.SkinnyHistogramBars Then

                    G.DrawLine(LinePen, X1, Y1, X1, Y2)
                Else
                    ' A negative YDiff means the top lies above the baseline; both ends then take
                    ' Y1 and the height turns positive, so the rectangle starts at the top and
                    ' reaches down to the baseline.
                    If YDiff < 0 Then
                        Y2 = Y1
                        YDiff = Math.Abs(YDiff)
                        Y1 = Y2
                    End If
                    ' The rectangle is BarWidth wide, centred on X1 by HalfBarWidth.
                    Dim mBar As New Rectangle(X1 - cVar.HalfBarWidth, Y2, cVar.BarWidth, YDiff)
                    If chOpt.MultiColouredHistogram Then
                        If DoCompare Then
                            ' Record 0 has no predecessor to compare with, so it is drawn as a
                            ' rise.
                            If i = 0 Then
                                ' If we are at the beginning of the chart then alter accordingly
                                G.FillRectangle(HistoUpBrush, mBar)
                            ElseIf CompareWithValues(i) >= CompareWithValues(i - 1) Then
                                G.FillRectangle(HistoUpBrush, mBar)
                            Else
                                G.FillRectangle(HistoDown, mBar)
                            End If
                        Else
                            If YLast >= PrevVal Then
                                ' Plot as higher or equal to previous
                                G.FillRectangle(HistoUpBrush, mBar)
                            Else
                                ' Plot as lower than previous
                                G.FillRectangle(HistoDown, mBar)
                            End If
                        End If
                    Else
                        G.FillRectangle(brHistogramBrush, mBar)
                    End If
                End If

                ' Draw the line:
                If chOpt.HistogramWithLine AndAlso PrevX1 > 0 And PrevY1 > 0 Then
                    ' Anti-aliasing is on only for the joining line; the bars are drawn with
                    ' smoothing off.
                    G.SmoothingMode = SmoothingMode.AntiAlias    ' This goes funny if I leave it as Off
                    G.DrawLine(LinePen, PrevX1, PrevY1, X1, Y1)
                    G.SmoothingMode = SmoothingMode.None
                End If

                CurrentRecord += 1
            Next

            Result = True

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        Finally
            brHistogramBrush.Dispose()
            HistoUpBrush.Dispose()
            HistoDown.Dispose()
            LinePen.Dispose()
        End Try

        Return Result

    End Function
#End Region

End Class
