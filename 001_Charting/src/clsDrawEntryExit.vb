' Marks long entries and exits on a price chart with numbered, filled circles: entries just below
' the bar's low, exits above its high. Draw walks the visible records, turning each flagged record
' into x from its position in the range and y from price using cVar's range, low and
' pixels-per-dollar; DrawMarker then paints the circle and its digit. The bold font and circle
' size are fields Draw sets before the loop and DrawMarker reads. Markers show 1 and 2, or 3 and 4
' when the caller asks for the alternative set.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports SJVars
Imports FCGlobals.FCSubs
Imports FCGlobals
Imports SJVars.clsShared
Imports Parser
Imports Lines
Imports Spacejock

Public Class clsDrawEntryExit : Inherits clsCommon

    Private cVar As clsChartVariables

#Region "Constructors"
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

#End Region

#Region "Private Data"
    Private C1Colour As Color = cColours.DarkGreenInk
    Private C2Colour As Color = cColours.RedInk
    Private C3Colour As Color = cColours.BlueInk
    Private C4Colour As Color = cColours.PurpleInk
    Private C1Brush As SolidBrush = New SolidBrush(C1Colour)
    Private C2Brush As SolidBrush = New SolidBrush(C2Colour)
    Private C3Brush As SolidBrush = New SolidBrush(C3Colour)
    Private C4Brush As SolidBrush = New SolidBrush(C4Colour)
    Private WhiteBrush As SolidBrush = New SolidBrush(Color.White)
    Private CircleDiam As Single
    Private FontWidth As Single
    Private ChartFont As Font
    Private FontSize As Integer = 8
#End Region

#Region "Draw"
    Public Function Draw(ByRef G As Graphics, _
                                ByRef chBorders As clsChartBorders, _
                                ByRef chOpt As clsChartOptions, _
                                ByRef PriceData As clsPriceData, _
                                ByVal Draw3And4MarkersInstead As Boolean _
                                ) As Boolean

        ' Returns true if successful
        '         false if not, for some reason

        chOpt.isOverlay = True

        ' Entry markers start 5 px below the low price, so the circle hangs under the bar.
        Const Offset As Integer = 5
        ' Exit circles have their top 25 px above the high price and extend down by their
        ' diameter.
        Const OffsetPlot As Integer = 25 ' Offset for Bullish / Bearish Plot


        Dim LongEntry() As Boolean = PriceData.LongEntry
        Dim LongExit() As Boolean = PriceData.LongExit
        Dim Highs() As Double = PriceData.High
        Dim Lows() As Double = PriceData.Low
        Dim i As Integer
        Dim CPen As Pen
        Dim DrawNumbers As Boolean

        Try
            Draw = False
            DrawNumbers = False
            ' Equal fixed limits stop the draw: it logs and returns False without touching the
            ' surface.
            If chOpt.FixedHigh = chOpt.FixedLow Then
                clsShared.cLog.AddAction("FixedHigh and FixedLow are equal. Cannot draw overlay", Reflection.MethodBase.GetCurrentMethod())
                Exit Try
            End If

            CPen = New Pen(chOpt.LineColour)
            ChartFont = New Font("Arial", FontSize, FontStyle.Bold)
            ' Circle size follows the width of one digit, e.g. a 7 px wide "0" gives FontWidth 9
            ' and a 10 px circle.
            FontWidth = G.MeasureString("0", ChartFont).Width + 2
            CircleDiam = FontWidth + 1

            ' Draw PrimaryY vertical lines ...
            CurrentRecord = 0
            For i = chOpt.FirstRecord To chOpt.LastRecord

                ' Check to see if they are both the same value
                If LongEntry(i) Or LongExit(i) Then
                    X1 = chBorders.LeftSide + (cVar.PxPerDate * CurrentRecord)

                    If LongEntry(i) Then
                        ' Long entry
                        LowPrice = Lows(i)
                        PriceDiff = LowPrice - cVar.ChartLow
                        Y1 = chBorders.TopOfChart + ((cVar.ChartRange - PriceDiff) * cVar.PxPerDollar)
                        Y1 += Offset
                        If Draw3And4MarkersInstead Then
                            DrawMarker(G, X1, Y1, 3, C3Brush)
                        Else
                            DrawMarker(G, X1, Y1, 1, C1Brush)
                        End If

                    End If
                    If LongExit(i) Then
                        ' Long exit
                        HighPrice = Highs(i)
                        PriceDiff = HighPrice - cVar.ChartLow
                        Y1 = chBorders.TopOfChart + ((cVar.ChartRange - PriceDiff) * cVar.PxPerDollar)
                        Y1 -= OffsetPlot
                        If Draw3And4MarkersInstead Then
                            DrawMarker(G, X1, Y1, 4, C4Brush)
                        Else
                            DrawMarker(G, X1, Y1, 2, C2Brush)
                        End If

                    End If
                End If

                CurrentRecord += 1
            Next

            ' True is set only once the whole loop has finished; an exception leaves the return
            ' value False.
            Draw = True

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        Finally
            ' The font is disposed and cleared on every call, and the next Draw creates it afresh.
            If CPen IsNot Nothing Then CPen.Dispose()
            If ChartFont IsNot Nothing Then ChartFont.Dispose()
            ChartFont = Nothing
        End Try


    End Function

    Private Sub DrawMarker(ByRef G As Graphics, ByVal x As Single, ByVal y As Single, ByVal Numeral As Integer, ByVal CircleBrush As SolidBrush)

        Try

            ' x arrives as the bar centre and is shifted by half a diameter so the circle centres
            ' on it; y stays as the circle's top.
            x = x - (CircleDiam / 2)

            G.FillEllipse(CircleBrush, x, y, CircleDiam, CircleDiam)
            G.DrawEllipse(Pens.Black, x, y, CircleDiam, CircleDiam)
            ' The white digit is drawn 2 px in from the circle's left edge.
            G.DrawString(Numeral, ChartFont, WhiteBrush, x + 2, y)

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

#End Region

End Class
