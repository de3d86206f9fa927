' Draws the lines stored on a company: plain trend lines, shapes, comments, grid lines, infinite
' lines, and line families such as pitchforks, parallels and VFib levels. Each line keeps chart
' coordinates (dates and prices in cX and cY) and screen coordinates (DX and DY). ConvertCtoD
' turns the chart coordinates into screen ones when NeedConv is set, and DrawTrendLine then draws
' by Mode. For families, helper classes build extra lines in screen space, ConvertLineCoords maps
' them back to dates and prices, and DrawTrendLine draws each one recursively. DrawAll runs
' cVar.Recalc first so every conversion uses the current borders.
Option Strict On
Option Explicit On
Imports Lines
Imports Spacejock
Imports Layouts
Imports Parser
Imports CompanyDB2
Imports System.Reflection
Imports SJVars
Imports FCGlobals

Public Class clsDrawTrendlines
    Inherits clsCommon
    Private cVar As clsChartVariables
    Private cConv As New clsConvertCoords
    Private CommentFont As New Font("MS Sans Serif", 8)
    Private cVFib As New clsCalcVFib
    Private cCP As New clsCalcParallelLines
    Private cAPF As New clsCalcPitchforkLines
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        Me.cVar = VariablesClass
    End Sub
    ''' <summary>
    ''' Recalc runs before any line so conversions use this paint's borders and options. A line is
    ''' drawn when its chart type matches, or when both it and this chart are price charts, because
    ''' And binds tighter than Or. NeedConv is set on each line so its screen coordinates are
    ''' recomputed on every draw.
    ''' </summary>
    Public Function DrawAll(ByRef G As System.Drawing.Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal ChartType As eChartTypes, ByRef cCompany As clsCompany, ByVal PriceData As clsPriceData) As Boolean
        Dim cLine As clsLine
        Me.cVar.Recalc(chBorders, chOpt, G)
        Try
            For Each cLine In cCompany.Lines
                If Not cLine.Deleted Then
                    If cLine.ChartType = chartType Or IsPriceChart(cLine.ChartType) And IsPriceChart(chartType) Then
                        cLine.NeedConv = True
                        DrawTrendLine(G, chBorders, chOpt, cLine, PriceData)
                    End If
                End If
            Next
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' Fills DX and DY for indices 0 to HighestPair from the date and price pairs, and only when
    ''' NeedConv is set. With no records it returns before clearing NeedConv, and DrawTrendLine then
    ''' logs that and stops.
    ''' </summary>
    Public Sub ConvertCtoD(ByRef G As System.Drawing.Graphics, chBorders As clsChartBorders, chOpt As clsChartOptions, ByRef cLine As clsLine, ByVal PriceData As clsPriceData)
        Dim i As Integer
        If chOpt.NumberRecords = 0 Then Exit Sub
        If cLine Is Nothing Then Exit Sub
        If cLine.NeedConv Then
            For i = 0 To cLine.HighestPair
                cLine.DX(i) = cConv.ConvertDateToXCoord(PriceData, cLine.cX(i), Me.cVar, chOpt, chBorders)
                cLine.DY(i) = cConv.ConvertPriceToYCoord(PriceData, cLine.cY(i), Me.cVar, chOpt, chBorders)
            Next i
        End If
        cLine.NeedConv = False
    End Sub

    Public Sub DrawTrendLine(ByRef G As System.Drawing.Graphics, ByVal chBorders As clsChartBorders, ByVal chOpt As clsChartOptions, ByRef cLine As clsLine, ByVal PriceData As clsPriceData)
        If cLine Is Nothing Then Exit Sub
        Me.ConvertCtoD(G, chBorders, chOpt, cLine, PriceData)
        If cLine.NeedConv Then SJVars.clsShared.cLog.AddAction("Cannot draw trendline - attempting to draw before screen coordinates have been calculated", "", "") : Exit Sub
        ' The four screen points are read whatever the mode, so DX and DY need entries up to index
        ' 3.
        Dim s As Point = New Point(CInt(cLine.DX(0)), CInt(cLine.DY(0)))
        Dim E As Point = New Point(CInt(cLine.DX(1)), CInt(cLine.DY(1)))
        Dim iDP0 As Point = New Point(CInt(cLine.DX(2)), CInt(cLine.DY(2)))
        Dim iDP1 As Point = New Point(CInt(cLine.DX(3)), CInt(cLine.DY(3)))

        Try
            ' A start X of exactly 0 draws nothing. The next test skips a line only when both ends
            ' are left of MinX and both are above MinY.
            If s.X = 0 Then Exit Sub
            If s.X < chBorders.MinX And E.X < chBorders.MinX And s.Y < chBorders.MinY And E.Y < chBorders.MinY Then Exit Sub
            ' The pen and the text brush share the line's colour and are disposed once the mode
            ' has been drawn.
            Using d As New Drawing.Pen(cLine.Colour)
            d.DashStyle = cLine.DashStyle
            Using textColour As New SolidBrush(d.Color)
            ' These give the bounding box of the two points. For s (100,50) and E (160,90), X1 is
            ' 100, Y1 is 50, D2 is 60 and D1 is 40, so a box is 60 by 40, while a circle and an
            ' arc use D2 for both sides and come out 60 by 60.
            Dim D2 As Single = Math.Abs(E.X - s.X)
            Dim D1 As Single = Math.Abs(E.Y - s.Y)
            Dim X1 As Single = Math.Min(s.X, E.X)
            Dim Y1 As Single = Math.Min(s.Y, E.Y)

            Select Case cLine.Mode
                Case eLineModes.eComment
                    G.DrawString(cLine.Desc, CommentFont, textColour, s)
                    ' A 3 by 3 ellipse marks the anchor, offset left by one bar width.
                    G.DrawEllipse(d, s.X - cVar.BarWidth, s.Y - 2, 3, 3)
                Case eLineModes.eAPF
                    G.DrawLine(d, s, E)
                    ' Each pitchfork line built from this one gets dates and prices from its
                    ' screen points and is then drawn through this same method.
                    For Each APF As clsLine In cAPF.CalcPitchforks(cLine)
                        ConvertLineCoords(APF, chBorders, PriceData, chOpt)
                        DrawTrendLine(G, chBorders, chOpt, APF, PriceData)
                    Next
                Case eLineModes.eArc
                    G.DrawArc(d, X1, Y1, D2, D2, 0, 90)
                Case eLineModes.eBox
                    G.DrawRectangle(d, New Rectangle(CInt(X1), CInt(Y1), CInt(D2), CInt(D1)))
                Case eLineModes.eCircle
                    G.DrawEllipse(d, New Rectangle(CInt(X1), CInt(Y1), CInt(D2), CInt(D2)))
                Case eLineModes.eEllipse
                    G.DrawEllipse(d, New Rectangle(CInt(X1), CInt(Y1), CInt(D2), CInt(D1)))
                Case eLineModes.eLabel
                Case eLineModes.eText
                Case eLineModes.eDateGridLine
                    With d
                        .DashStyle = Lines.modColours.Dot

                        Dim Top As Integer
                        Dim Bottom As Integer

                        ' Top takes the larger Y, which is lower on screen. Purple goes at that
                        ' row and green at the other, both spanning LeftSide to RightSide, and the
                        ' colour and dash changes touch only this line's pen.
                        If s.Y < E.Y Then
                            Top = E.Y
                            Bottom = s.Y
                        Else
                            Top = s.Y
                            Bottom = E.Y
                        End If
                        .Color = Color.Purple
                        G.DrawLine(d, New Point(chBorders.LeftSide, Top), New Point((chBorders.RightSide), Top))
                        .Color = Color.Green
                        G.DrawLine(d, New Point(chBorders.LeftSide, Bottom), New Point((chBorders.RightSide), Bottom))
                    End With
                Case eLineModes.eHorizontalLine, eLineModes.ePeak, eLineModes.eTrough
                    ' A peak or trough line marks the price of its first point (the price the
                    ' company keeps as its peak or trough) across the chart.
                    G.DrawLine(d, chBorders.LeftSide, s.Y, chBorders.RightSide, s.Y)
                Case eLineModes.eInfinite
                    ' The straight line through both points, carried out to both sides of the
                    ' chart and kept inside it; with both points at one X it is drawn between them.
                    If E.X = s.X Then
                        G.DrawLine(d, s, E)
                    Else
                        ' The / operator on integers divides in floating point, so the slope is
                        ' not truncated. For s (100,200) and E (200,150) the slope is -0.5, so
                        ' LeftSide 50 maps to Y 225 and RightSide 400 to Y 50; the clip trims the
                        ' overshoot to the chart area and is reset afterwards.
                        Dim Slope As Single = CSng((E.Y - s.Y) / (E.X - s.X))
                        G.SetClip(New Rectangle(chBorders.LeftSide, chBorders.TopOfChart, chBorders.RightSide - chBorders.LeftSide, chBorders.BotOfChart - chBorders.TopOfChart))
                        G.DrawLine(d, chBorders.LeftSide, s.Y + Slope * (chBorders.LeftSide - s.X), chBorders.RightSide, s.Y + Slope * (chBorders.RightSide - s.X))
                        G.ResetClip()
                    End If
                Case eLineModes.eSupportResistance
                Case eLineModes.eParallel, eLineModes.eFixedParallel
                    ' The offsets come from settings, with 3 as the default. Index 0 holds the low
                    ' percent and index 1 the high, both in the base line's colour, and cCP builds
                    ' the two parallel lines from them.
                    Dim HighPercent As Double = CDbl(SJVars.clsShared.cSettings.sGet("ParallelHighPercent", 3))
                    Dim LowPercent As Double = CDbl(SJVars.clsShared.cSettings.sGet("ParallelLowPercent", 3))
                    G.DrawLine(d, s, E)
                    ConvertCtoD(G, chBorders, chOpt, cLine, PriceData)
                    cLine.Count = 2
                    cLine.Colours(0) = cLine.Colour
                    cLine.Colours(1) = cLine.Colour
                    cLine.Percent(0) = CSng(LowPercent)
                    cLine.Percent(1) = CSng(HighPercent)
                    For Each CL As clsLine In cCP.CalcParallel(cLine)
                        ConvertLineCoords(CL, chBorders, PriceData, chOpt)
                        DrawTrendLine(G, chBorders, chOpt, CL, PriceData)

                    Next
                Case eLineModes.ePlain, eLineModes.eFibCircles, eLineModes.eFan
                    G.DrawLine(d, s, E)
                Case eLineModes.eVFib
                    ' The count, colours and percents are refilled from the FibColour and
                    ' FibPercent tables on every draw before cVFib builds the level lines.
                    cLine.Count = TotalFibLines
                    For c As Integer = 0 To TotalFibLines - 1
                        cLine.Colours(c) = FibColour(c)
                        cLine.Percent(c) = FibPercent(c)
                    Next
                    For Each CL As clsLine In cVFib.CalcFib(cLine)
                        ConvertLineCoords(CL, chBorders, PriceData, chOpt)
                        DrawTrendLine(G, chBorders, chOpt, CL, PriceData)
                    Next
            End Select
            End Using
            End Using
        Catch ex As Exception
            ' A drawing error is logged and the line is skipped, and the Using blocks still
            ' release the pen and the brush.
            SJVars.clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' The inverse of ConvertCtoD: each screen point is rounded to whole pixels by CInt and mapped
    ''' back to a date and a price.
    ''' </summary>
    Private Sub ConvertLineCoords(ByRef CL As clsLine, chBorders As clsChartBorders, Pricedata As clsPriceData, chOpt As clsChartOptions)
        For i As Integer = 0 To CL.HighestPair
            CL.cX(i) = Me.cConv.DateAtX(cVar, chBorders, Pricedata, chOpt, CInt(CL.DX(i)))
            CL.cY(i) = Me.cConv.PriceAtY(cVar, chOpt, chBorders, CInt(CL.DY(i)))
        Next
    End Sub

End Class
