' Draws the date axis: a solid baseline along the bottom and a solid line up the right side, then
' date labels with either a short tick or a dashed full-height grid line. Draw picks the label
' format from frequency and span and walks the visible records, counting CurrentRecord from zero;
' DrawDate turns that count into an x offset and skips labels that would crowd the previous one.
' The pen, font, brush, format and half-label width are fields that Draw sets before DrawDate
' reads them.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports SJVars
Imports SJVars.clsShared
Imports FCGlobals
Imports FCGlobals.FCSubs
Imports Parser
Imports Lines

Public Class clsDrawDateAxis : Inherits clsCommon

    Private cVar As clsChartVariables

#Region "Constructors"
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

#End Region

#Region "Private Data"
    Private LinePen As Pen
    Private LabelFont As Font
    Private FontSize As Integer = 7
    Private LabelBrush As SolidBrush
    Private DateOffset As Single
    Private DateFormat As String
#End Region

#Region "Draw"
    Public Sub Draw(ByRef G As Graphics, _
                         ByRef chBorders As clsChartBorders, _
                         ByRef chOpt As clsChartOptions, _
                         ByVal PriceData As clsPriceData)

        Dim ShowGrid As Boolean = chOpt.GridLines

        ' Setting the pens
        LinePen = New Pen(GridLinesColour)
        LabelFont = New Font("Arial", FontSize)
        LabelBrush = New SolidBrush(SystemColors.WindowText)

        ' Smooth text and lines
        G.SmoothingMode = SmoothingMode.HighQuality

        ' Apply the desired date format
        Select Case PriceData.Frequency
            Case eFrequency.Daily
                If PriceData.Span <= eSpan.Month Then
                    DateFormat = "dd-MMM-yy"
                Else
                    DateFormat = "MMM-yy"
                End If
            Case eFrequency.Weekly
                DateFormat = "dd-MMM-yy"
            Case eFrequency.Monthly
                DateFormat = "MMM-yy"
            Case eFrequency.Yearly
                DateFormat = "yyyy"
            Case Else
                DateFormat = "HH:mm"  ' Has to be intraday
        End Select
        ' Half the width of the format pattern, not of a real date, serves as the centring offset
        ' and spacing margin for every label.
        DateOffset = G.MeasureString(DateFormat, LabelFont).Width / 2

        LinePen.DashStyle = DashStyle.Solid
        ' Border lines are drawn only when there are records; the pen then switches to dashes for
        ' the grid lines.
        If chOpt.NumberRecords > 0 Then
            G.DrawLine(LinePen, chBorders.LeftSide, chBorders.BotOfChart, chBorders.RightSide, chBorders.BotOfChart)
            G.DrawLine(LinePen, chBorders.RightSide, chBorders.TopOfChart, chBorders.RightSide, chBorders.BotOfChart)
        End If
        LinePen.DashStyle = DashStyle.Dash
        Try
            Dim dtTemp As Date
            Dim mPrev, yPrev As Integer
            CurrentRecord = 0
            For i = chOpt.FirstRecord To chOpt.LastRecord
                dtTemp = PriceData.DateOfTrade(i)
                ' Intraday data and spans up to a month offer every record to DrawDate; longer
                ' spans offer only the first record of each new month. mPrev and yPrev start at 0,
                ' so the first record always qualifies.
                If PriceData.Intraday Or PriceData.Span <= eSpan.Month Then
                    DrawDate(G, chBorders, PriceData.Frequency, PriceData.Span, dtTemp, ShowGrid)
                    mPrev = Month(dtTemp)
                    yPrev = Year(dtTemp)
                Else
                    If Month(dtTemp) <> mPrev Or Year(dtTemp) <> yPrev Then
                        DrawDate(G, chBorders, PriceData.Frequency, PriceData.Span, dtTemp, ShowGrid)
                        mPrev = Month(dtTemp)
                        yPrev = Year(dtTemp)
                    End If
                End If
                CurrentRecord += 1
            Next
        Catch ex As Exception
        End Try

        LinePen.Dispose()
        LabelFont.Dispose()
        LabelBrush.Dispose()

    End Sub

    Private Sub DrawDate(ByRef G As Graphics, _
                                ByRef chBorders As clsChartBorders, _
                                ByVal Frequency As eFrequency, _
                                ByVal Span As eSpan, _
                                ByVal DateOfTrade As Date, _
                                ByVal ShowGrid As Boolean)

        ' Static locals persist between calls, holding where the last label was drawn.
        Static LastDateCurrentRecord As Integer
        Static LastDateX As Single    ' Store the x value of the last date plotted

        ' A smaller CurrentRecord than last time means a new pass has begun, so the spacing memory
        ' is cleared; an X1 of zero also passes the fit check below.
        If LastDateCurrentRecord > CurrentRecord Then
            LastDateX = 0
        End If

        LastDateCurrentRecord = CurrentRecord

        Dim strDate As String = ""
        Dim DoDraw As Boolean
        Dim X1 As Single = cVar.PxPerDate * CurrentRecord

        ' A label is skipped unless its left edge clears the previous label's right edge by 50 px;
        ' e.g. with a 20 px half-width and the last label at 100, the next needs X1 - 20 of at
        ' least 170, so X1 of at least 190.
        Try

            ' Does the date fit in?
            If X1 <> 0 And (X1 - DateOffset) < (LastDateX + DateOffset + 50) Then Exit Try

            Select Case Frequency
                Case eFrequency.Daily
                    ' Short daily spans label Fridays only; longer daily spans accept Sunday to
                    ' Thursday, as DayOfWeek counts from Sunday at 0.
                    If Span <= eSpan.Month Then
                        If DateOfTrade.DayOfWeek = DayOfWeek.Friday Then
                            DoDraw = True
                        End If
                    Else
                        If DateOfTrade.DayOfWeek <= DayOfWeek.Thursday Then
                            DoDraw = True
                        End If
                    End If
                Case eFrequency.Weekly
                    DoDraw = True
                Case eFrequency.Monthly
                    DoDraw = True
                Case eFrequency.Yearly
                    DoDraw = True
                Case Else
                    DoDraw = True    ' Has to be intraday
            End Select

            If DoDraw = True Then

                strDate = Format(DateOfTrade, DateFormat)
                G.DrawString(strDate, LabelFont, LabelBrush, chBorders.LeftSide + (X1 - DateOffset), chBorders.BotOfChart + 4)

                ' Store the location of this date so that subsequent dates do not overlap
                LastDateX = X1

                ' With grid lines on, a dashed line runs from 3 px above the axis to the top;
                ' otherwise a 6 px tick straddles the axis.
                If ShowGrid = True Then
                    G.DrawLine(LinePen, chBorders.LeftSide + X1, chBorders.BotOfChart - 3, chBorders.LeftSide + X1, chBorders.TopOfChart)
                Else
                    G.DrawLine(LinePen, chBorders.LeftSide + X1, chBorders.BotOfChart - 3, chBorders.LeftSide + X1, chBorders.BotOfChart + 3)
                End If
            End If

        Catch ex As Exception
        End Try

    End Sub

#End Region


End Class
