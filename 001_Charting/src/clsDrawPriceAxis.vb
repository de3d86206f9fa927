' Draws the right-hand price axis of a chart onto a Graphics surface: border lines at the top and
' bottom, a label and either a dashed gridline or a short tick at regularly spaced price levels, a
' boxed marker for the latest close, and the ticker under the axis. Draw creates the pen, font and
' brush held in fields, uses them through DrawPriceLine and DrawPriceLabel, and disposes them at
' the end, so those helpers only work while Draw is running. Price-to-pixel conversion uses cVar's
' ChartLow, ChartRange or LogChartRange and PxPerDollar, which must already hold values for the
' current chart.
Imports SJVars.clsShared
Imports Indicators.modSubs
Imports FCGlobals.FCSubs

Public Class clsDrawPriceAxis
    Inherits clsCommon

    ''' <summary>
    ''' Shared chart scaling values supplied by the caller; Draw reads ChartLow, ChartRange,
    ''' LogChartRange and PxPerDollar from it but never assigns them.
    ''' </summary>
    Private cVar As clsChartVariables
    ''' <summary>
    ''' Created at the start of each Draw call and disposed at its end; its dash style is switched
    ''' from solid to dashed partway through, which changes how DrawPriceLine renders.
    ''' </summary>
    Private LinePen As Pen
    Private LabelFont As Font
    ''' <summary>
    ''' Point size of the label font, also used as a pixel offset to lift labels and as the spacing
    ''' test when choosing the gridline count (1.3 × 7 = 9.1 px).
    ''' </summary>
    Private FontSize As Integer = 7
    Private LabelBrush As SolidBrush

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Sub Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal PriceData As Parser.clsPriceData, ByVal DrawLatestClose As Boolean)
        Dim HorzGridGap As Double
        Dim LabelGap As Double
        Dim repeats As Double
        Dim maj As Double
        Dim min As Double
        Dim YPos As Double
        Dim YPos2 As Double
        Dim logYPos As Double
        Dim PriceDiff As Double
        Dim MajorInterval As Double
        Dim PrevInterval As Double
        Dim PrevPriceLevel As Double
        Dim ChartRange As Double
        Dim LinearRange As Double

        Dim LastPriceY As Double
        Dim NextPriceLevel As Double
        Dim LastPriceLevel As Double
        Dim shownGrid As Boolean

        Dim thisPriceLevel As Double  'in non-log standard values
        Dim thisPriceY As Double
        Dim LabelStr As String

        Dim i As Double
        Dim RectF As Rectangle
        Dim LabelSize As SizeF
        Dim isGridLines As Boolean

        '------------------------------------------------------------
        If chBorders.TotalYPx <= 0 Then
            ' A zero or negative height would make the gridline step zero or less, so nothing is
            ' drawn.
            cLog.AddAction("Not drawing - Chart size <= 0", System.Reflection.MethodBase.GetCurrentMethod)
            Exit Sub
        End If
        ' With no price range there is nothing to spread over the axis, so the method returns
        ' before any pen or font is created.
        If cVar.ChartRange = 0 Then
            cLog.AddAction("Not drawing - Chartrange = 0", System.Reflection.MethodBase.GetCurrentMethod)
            Exit Sub
        End If
        '================================
        'Remember the original setting for grid lines
        isGridLines = chOpt.GridLines


        ' The field objects are rebuilt on every call because the end of Draw disposes them.
        LinePen = New Pen(Lines.modColours.GridLinesColour)
        LabelFont = New Font("Arial", FontSize)
        LabelBrush = New SolidBrush(SystemColors.WindowText)

        G.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
        ' Solid is in force for the two border lines drawn next; the switch to Dash comes only
        ' after them.
        LinePen.DashStyle = Drawing2D.DashStyle.Solid

        'Draw lines at bottom and top of chart
        DrawPriceLine(G, chBorders.BotOfChart, Lines.modColours.GridLinesColour, chBorders)
        DrawPriceLine(G, chBorders.TopOfChart, Lines.modColours.GridLinesColour, chBorders)

        ' Log-scale charts measure vertical distance in log units, so the span that fills the full
        ' height is LogChartRange rather than the linear ChartRange.
        If chOpt.isLogscale Then
            ChartRange = cVar.LogChartRange
        Else
            ChartRange = cVar.ChartRange
        End If

        Dim PHelper As Integer
        '-----------------maj is height between gridlines in points
        Dim k As Integer
        k = 20
        'Using the HorzGridGap from properties as a basis will result in varying sizes of gridmajors!
        maj = chBorders.TotalYPx / k
        ' Starts with 20 bands; if a band is no taller than 9.1 px it drops to 10, then keeps
        ' removing two bands until a band is taller than 9.1 px or k reaches zero. Example:
        ' TotalYPx 80 gives 4 px at 20 bands, 8 px at 10, then 10 px at 8.
        If maj <= (FontSize * 1.3) Then
            k = 10
            maj = chBorders.TotalYPx / k
        End If
        Do While maj <= (FontSize * 1.3)
            k -= 2
            If k <= 0 Then Exit Do
            maj = chBorders.TotalYPx / k
        Loop

        Dim linearLabelGap As Double

        ' A fixed 0 to 100 scale, as clsDrawRSI sets, leaves LabelGap at zero, so levels are not
        ' snapped to round steps.
        If (chOpt.FixedHigh = 100) And (chOpt.FixedLow = 0) Then
            'Don't use any gap
        Else
            ' Picks a round label step from the linear price span even on log charts; a span of 8
            ' falls in the under-10 band and gives 0.5, while a span of 600 gives 50.
            LinearRange = cVar.ChartRange
            If LinearRange < 0.03 Then
                LabelGap = 0.002
            ElseIf LinearRange < 0.05 Then
                LabelGap = 0.004
            ElseIf LinearRange < 0.1 Then
                LabelGap = 0.0075
            ElseIf LinearRange < 0.2 Then
                LabelGap = 0.02
            ElseIf LinearRange < 0.3 Then
                LabelGap = 0.03
            ElseIf LinearRange < 0.5 Then
                LabelGap = 0.04
            ElseIf LinearRange < 1 Then
                LabelGap = 0.05
            ElseIf LinearRange < 2 Then
                LabelGap = 0.1
            ElseIf LinearRange < 5 Then
                LabelGap = 0.25
            ElseIf LinearRange < 10 Then
                LabelGap = 0.5
            ElseIf LinearRange < 25 Then
                LabelGap = 1
            ElseIf LinearRange < 50 Then
                LabelGap = 2.5
            ElseIf LinearRange < 500 Then
                LabelGap = 20
            Else
                LabelGap = 50
            End If
        End If

        ' From here DrawPriceLine draws dashed lines, so gridlines differ from the solid top and
        ' bottom borders.
        LinePen.DashStyle = Drawing2D.DashStyle.Dash

        'Use maj here - but adjust for finer grids on linear log charts
        For i = 0 To chBorders.TotalYPx Step maj
            ' Holds the previous row's snapped level so a repeat can be spotted after snapping.
            NextPriceLevel = thisPriceLevel
            ' Converts the pixel offset above the bottom into a price, rounds to four places,
            ' then, when a step exists, snaps down to a multiple of LabelGap. Example: ChartLow
            ' 12.3, i 40 and PxPerDollar 20 give 14.3, which snaps to about 14.0 with a 0.5 step.
            thisPriceLevel = Math.Round((cVar.ChartLow + i / cVar.PxPerDollar), 4)
            If LabelGap Then thisPriceLevel = thisPriceLevel - (thisPriceLevel Mod LabelGap)

            'Trying to shift gridlines here messed up label alignments
            'Make sure we show at least one gridline
            If thisPriceLevel = NextPriceLevel Then
                ' When two rows snap to the same level, the level is moved one step lower and
                ' recorded as the previous one, so the same value is not drawn twice in
                ' succession.
                thisPriceLevel -= LabelGap
                NextPriceLevel = thisPriceLevel
            End If

            ' Snapping down can push a level below ChartLow, under the bottom border; such levels
            ' are skipped.
            If thisPriceLevel >= cVar.ChartLow Then
                ' Higher prices map to smaller Y. Linear example: TopOfChart 5, ChartRange 10,
                ' level 14, ChartLow 12.3 and PxPerDollar 20 give 5 + (10 − 1.7) × 20 = 171.
                thisPriceY = chBorders.TopOfChart + (ChartRange - (LogOrNot(thisPriceLevel, chOpt.isLogscale) - LogOrNot(cVar.ChartLow, chOpt.isLogscale))) * cVar.PxPerDollar
                ' Moves the label's top edge up by the font size so the text is not drawn wholly
                ' below its gridline.
                YPos = thisPriceY - FontSize

                DrawPriceLabel(G, YPos, thisPriceLevel, chBorders)
                'Now to draw the lines - only a few for chartgridbackgrounds
                If isGridLines Then
                    DrawPriceLine(G, thisPriceY, Lines.modColours.GridLinesColour, chBorders)
                Else
                    ' Without gridlines, only a 10-pixel dashed tick running left from the right
                    ' border marks each level.
                    G.DrawLine(LinePen, chBorders.RightSide, CSng(thisPriceY), (chBorders.RightSide - 10), CSng(thisPriceY))
                End If
            End If
        Next i

        'Draw the latest price on the axis
        If DrawLatestClose Then

            Dim LastClose As Double
            ' The close at LastRecord is passed through MyRound, the same rounding the axis labels
            ' use.
            LastClose = MyRound(PriceData.Close(chOpt.LastRecord))

            PriceDiff = LogOrNot(LastClose, chOpt.isLogscale) - LogOrNot(cVar.ChartLow, chOpt.isLogscale)
            LabelSize = G.MeasureString(Format(LastClose, ""), LabelFont)


            ' Same price-to-pixel rule as the gridlines, then raised by half the text height so
            ' the box is centred on the close's level.
            YPos = chBorders.TopOfChart + (ChartRange - PriceDiff) * cVar.PxPerDollar
            YPos -= LabelSize.Height / 2

            Using BoxPen As New Pen(Color.Gray, 2)
                ' The grey frame is drawn first, then a fill one pixel inside it, and the text
                ' last so the fill does not cover it.
                G.DrawRectangle(BoxPen, New Rectangle(chBorders.RightSide + 2, YPos, LabelSize.Width + 12, LabelSize.Height + 4))
            End Using
            G.FillRectangle(Brushes.WhiteSmoke, New Rectangle(chBorders.RightSide + 3, YPos + 1, LabelSize.Width + 10, LabelSize.Height + 2))

            G.DrawString(LastClose, LabelFont, Brushes.Blue, chBorders.RightSide + 9, YPos + 2)
        End If

        ' The ticker is written just below the bottom border in the axis margin, whether or not
        ' the latest close is shown.
        G.DrawString(PriceData.Ticker, LabelFont, Brushes.Blue, chBorders.RightSide + 9, chBorders.BotOfChart + 4)


        ' These are the objects made at the start of this call; the next call creates new ones.
        LinePen.Dispose()
        LabelFont.Dispose()
        LabelBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Draws a full-width horizontal line at LinePosition with the shared LinePen, so its style is
    ''' whatever Draw last set; drawing errors are logged instead of thrown, so the rest of the axis
    ''' is still drawn.
    ''' </summary>
    Private Sub DrawPriceLine(ByRef G As Graphics, ByVal LinePosition As Double, ByVal LineColour As System.Drawing.Color, ByRef chBorders As clsChartBorders)
        Dim linecount As Integer
        Try
            G.DrawLine(LinePen, chBorders.LeftSide, CSng(LinePosition), chBorders.RightSide, CSng(LinePosition))
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Places the rounded value 10 pixels right of the chart's right side, using the label font and
    ''' brush that exist only during Draw.
    ''' </summary>
    Private Sub DrawPriceLabel(ByRef G As Graphics, ByVal LabelPosition As Double, ByVal LineValue As Double, ByRef chBorders As clsChartBorders)
        G.DrawString(MyRound(LineValue), LabelFont, LabelBrush, chBorders.RightSide + 10, LabelPosition)
    End Sub

End Class
