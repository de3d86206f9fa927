' Draws candlestick charts. DrawChart wraps a PictureBox's bitmap in a Graphics and hands off to
' Draw. Draw finds the high and low of the visible records unless they are protected, has the
' shared clsChartVariables recompute scales, then paints a wick and a body for each record. Pens
' and brushes are created per call and disposed in Finally, and errors are logged rather than
' thrown.
Imports System.Reflection

Public Class clsDrawCandle
    Inherits clsCommon
    Dim cVar As clsChartVariables

#Region "Constructors and Destructors"
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

#End Region

#Region "Draw Methods"

    ''' <summary>
    ''' The PictureBox image must already be a Bitmap, since the cast and all drawing rely on it;
    ''' the bitmap is assigned back so the box shows the updated image.
    ''' </summary>
    Public Function DrawChart(ByRef pbChart As System.Windows.Forms.PictureBox, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal Opens() As Double, ByVal Highs() As Double, ByVal Lows() As Double, ByVal Closes() As Double) As Boolean

        Dim B As System.Drawing.Bitmap
        Dim G As System.Drawing.Graphics

        B = CType(pbChart.Image, System.Drawing.Bitmap)
        G = System.Drawing.Graphics.FromImage(B)
        G.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        G.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality

        DrawChart = Draw(G, chBorders, chOpt, Opens, Highs, Lows, Closes)
        pbChart.Image = B

        G.Dispose()
    End Function

    Public Function Draw(ByRef G As System.Drawing.Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal Opens() As Double, ByVal Highs() As Double, ByVal Lows() As Double, ByVal Closes() As Double) As Boolean
        Dim i As Integer
        Dim OK As Boolean = False
        Dim DrawPen As System.Drawing.Pen
        Dim DrawBrush As Drawing.SolidBrush
        Dim BrushRect As Drawing.RectangleF
        Dim PenRect As Drawing.Rectangle

        ' Routine to draw candlestick chart

        Dim RedPen As New Drawing.Pen(Drawing.Color.Red)
        Dim GreenPen As New Drawing.Pen(Drawing.Color.Green)
        Dim BlackPen As New Drawing.Pen(Lines.modColours.ForegroundColour)
        Dim RedBrush As New Drawing.SolidBrush(Drawing.Color.Red)
        Dim GreenBrush As New Drawing.SolidBrush(Drawing.Color.Green)
        Dim BlackBrush As New Drawing.SolidBrush(Lines.modColours.ForegroundColour)
        Dim BackBrush As New Drawing.SolidBrush(Lines.modColours.BackgroundColour)
        Try
            Dim cHighLow As New Indicators.clsFindHighLow

            ' With ProtectHiLo set, FixedLow and FixedHigh are used as the caller left them;
            ' otherwise they are overwritten with the extremes of Lows and Highs over the plotted
            ' records.
            If Not chOpt.ProtectHiLo Then
                If cHighLow.FindHighLowBetween(Lows, Highs, chOpt.FirstRecord, chOpt.LastRecord) Then
                    chOpt.FixedLow = cHighLow.LowestLow
                    chOpt.FixedHigh = cHighLow.HighestHigh
                Else
                    ' Exiting inside Try still runs Finally, so the pens and brushes are disposed
                    ' and the function returns False.
                    SJVars.clsShared.cLog.AddAction("Aborted FindHighLowBetween", MethodBase.GetCurrentMethod)
                    Exit Function
                End If
            End If
            ' Sets ChartLow, ChartRange, PxPerDollar, PxPerDate and the bar widths read in the
            ' loop below.
            cVar.Recalc(chBorders, chOpt, G)

            ' CurrentRecord counts bars from 0 across the plotted span to give screen position,
            ' while i is the absolute index into the arrays.
            CurrentRecord = 0&
            For i = chOpt.FirstRecord To chOpt.LastRecord
                ClosePrice = Closes(i)
                LowPrice = Lows(i)
                HighPrice = Highs(i)
                OpenPrice = Opens(i)

                ClosePriceDiff = ClosePrice - cVar.ChartLow
                HighPriceDiff = HighPrice - cVar.ChartLow
                LowPriceDiff = LowPrice - cVar.ChartLow
                OpenPriceDiff = OpenPrice - cVar.ChartLow

                ' For example, with LeftSide 5 and PxPerDate 10, the third bar (CurrentRecord 2)
                ' is centred at X 25; the wick is vertical, so X2 equals X1.
                X1 = chBorders.LeftSide + (cVar.PxPerDate * CurrentRecord)
                X2 = X1
                ' Y grows downward, so price is measured from the top. With TopOfChart 5,
                ' ChartRange 10 and PxPerDollar 20, a high 10 above ChartLow maps to 5 and a low 4
                ' above ChartLow maps to 125.
                Y1 = CSng(chBorders.TopOfChart + (cVar.ChartRange - HighPriceDiff) * cVar.PxPerDollar)
                Y2 = CSng(chBorders.TopOfChart + (cVar.ChartRange - LowPriceDiff) * cVar.PxPerDollar)

                ' An unchanged close counts as rising. Black-and-white mode shows rising bodies in
                ' the background colour and falling ones in the foreground colour.
                If ClosePrice >= OpenPrice Then
                    ' Price has closed higher that it opened
                    If chOpt.BWCandles Then
                        DrawPen = BlackPen
                        DrawBrush = BackBrush
                    Else
                        DrawPen = GreenPen
                        DrawBrush = GreenBrush
                    End If
                Else
                    ' Price has closed lower than it opened
                    If chOpt.BWCandles Then
                        DrawPen = BlackPen
                        DrawBrush = BlackBrush
                    Else
                        DrawPen = RedPen
                        DrawBrush = RedBrush
                    End If
                End If
                G.DrawLine(DrawPen, X1, Y1, X2, Y2)

                ' Y1 is always the upper body edge, so the height Y2 - Y1 is not negative. An
                ' equal open and close gets a 2 px body so it stays visible.
                If ClosePrice < OpenPrice Then
                    Y1 = CSng(chBorders.TopOfChart + (cVar.ChartRange - OpenPriceDiff) * cVar.PxPerDollar)
                    Y2 = CSng(chBorders.TopOfChart + (cVar.ChartRange - ClosePriceDiff) * cVar.PxPerDollar)
                ElseIf ClosePrice > OpenPrice Then
                    Y1 = CSng(chBorders.TopOfChart + (cVar.ChartRange - ClosePriceDiff) * cVar.PxPerDollar)
                    Y2 = CSng(chBorders.TopOfChart + (cVar.ChartRange - OpenPriceDiff) * cVar.PxPerDollar)
                Else
                    Y1 = CSng(chBorders.TopOfChart + (cVar.ChartRange - ClosePriceDiff) * cVar.PxPerDollar)
                    Y2 = Y1 + 2
                End If

                ' Hollow candles are filled with the background brush before being outlined in the
                ' candle colour, which hides the wick inside each body.
                If chOpt.HollowCandles Then
                    BrushRect = New System.Drawing.RectangleF(X1 - cVar.HalfBarWidth, Y1, cVar.BarWidth, Y2 - Y1)
                    G.FillRectangle(BackBrush, BrushRect)

                    ' DrawRectangle takes an integer Rectangle, so the outline is rounded by CInt
                    ' and may sit a pixel off the filled RectangleF.
                    PenRect = New Drawing.Rectangle(CInt(X1 - cVar.HalfBarWidth), CInt(Y1), CInt(cVar.BarWidth), CInt(Y2 - Y1))
                    G.DrawRectangle(DrawPen, PenRect)
                Else
                    BrushRect = New System.Drawing.RectangleF(X1 - cVar.HalfBarWidth, Y1, cVar.BarWidth, Y2 - Y1)
                    G.FillRectangle(DrawBrush, BrushRect)

                    PenRect = New Drawing.Rectangle(CInt(X1 - cVar.HalfBarWidth), CInt(Y1), CInt(cVar.BarWidth), CInt(Y2 - Y1))
                    G.DrawRectangle(DrawPen, PenRect)
                End If

                If chOpt.CandleCentreLine Then
                    ' Moves Y1 to the body's midpoint; the line extends 1 px past each side of the
                    ' body.
                    Y1 = Y1 + ((Y2 - Y1) / 2)
                    G.DrawLine(BlackPen, X1 - cVar.HalfBarWidth - 1, Y1, X1 + cVar.HalfBarWidth + 1, Y1)
                End If

                CurrentRecord = CurrentRecord + 1
            Next
            Return True
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction("Draw failed: " & ex.Message, MethodBase.GetCurrentMethod)
        Finally
            RedPen.Dispose()
            GreenPen.Dispose()
            BlackPen.Dispose()
            RedBrush.Dispose()
            GreenBrush.Dispose()
            BlackBrush.Dispose()
            BackBrush.Dispose()
        End Try

    End Function

#End Region

End Class
