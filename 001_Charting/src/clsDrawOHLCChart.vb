' Draws open-high-low-close bars. Each shown bar gets a vertical high-to-low line, a left tick at
' the open and a right tick at the close. Colour comes from one of three schemes: all black from a
' setting; blue or dark red by whether a supplied coding array rose from the previous bar; or
' green or red by close against open. The scale comes from the shown lows and highs unless already
' fixed.
Imports Parser
Imports Spacejock.cColours
Public Class clsDrawOHLCChart
    Inherits clsCommon
    Private cVar As clsChartVariables
    ''' <summary>
    ''' Set only by DrawWithColourCoding and kept between calls. It is read when the options request
    ''' the trend array.
    ''' </summary>
    Private mvarColourCodingArray() As Double

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function DrawWithColourCoding(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal Pricedata As clsPriceData, ByVal CodingArray() As Double) As Boolean
        mvarColourCodingArray = CodingArray
        DrawWithColourCoding = Draw(G, chBorders, chOpt, Pricedata)
    End Function

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal Pricedata As clsPriceData) As Boolean
        Dim Record As Integer
        Dim NoOpenTick As Boolean = chOpt.NoOpenTick
        Draw = False
        Dim RedPen As New Pen(RedInk)
        Dim GreenPen As New Pen(DarkGreenInk)
        Dim BluePen As New Pen(BlueInk)
        Dim DarkRedPen As New Pen(DarkRedInk)
        Dim BlackPen As Pen = Nothing
        Try
            Dim BlackBars As Boolean = SJVars.clsShared.cSettings.sGet("BlackPriceBars", False)
            Dim UseTrendArray As Boolean = chOpt.UseTrendArray
            ' Trend-array colouring takes precedence over the black-bar setting.
            If UseTrendArray Then BlackBars = False

            Dim MyOHLCPen As Pen
            If BlackBars Then
                BlackPen = New Pen(Color.Black)
                MyOHLCPen = BlackPen
            Else
                MyOHLCPen = GreenPen
            End If

            ' Equal FixedHigh and FixedLow mean that no scale is set, so it is taken from the
            ' shown bars and Recalc runs. Otherwise the existing scale is kept.
            If chOpt.FixedHigh = chOpt.FixedLow Then
                Dim cHighLow As New Indicators.clsFindHighLow
                If cHighLow.FindHighLowBetween(Pricedata.Low, Pricedata.High, chOpt.FirstRecord, chOpt.LastRecord) Then
                    chOpt.FixedLow = cHighLow.LowestLow
                    chOpt.FixedHigh = cHighLow.HighestHigh
                Else
                    SJVars.clsShared.cLog.AddAction("Aborted FindHighLowBetween", System.Reflection.MethodInfo.GetCurrentMethod)
                    Exit Function
                End If
                cVar.Recalc(chBorders, chOpt, G)
            End If
            chOpt.ResetChartOptions()

            CurrentRecord = 0

            For Record = chOpt.FirstRecord To chOpt.LastRecord

                ClosePrice = Pricedata.Close(Record)
                LowPrice = Pricedata.Low(Record)
                HighPrice = Pricedata.High(Record)
                OpenPrice = Pricedata.Open(Record)
                ClosePriceDiff = ClosePrice - cVar.ChartLow
                HighPriceDiff = HighPrice - cVar.ChartLow
                LowPriceDiff = LowPrice - cVar.ChartLow
                OpenPriceDiff = OpenPrice - cVar.ChartLow
                X1 = chBorders.LeftSide + cVar.PxPerDate * CurrentRecord
                X2 = X1
                ' Y1 is the high and Y2 the low. For example, with TopOfChart 10, ChartRange 20,
                ' ChartLow 100 and PxPerDollar 5, a high of 115 maps to 10 + (20 - 15) * 5 = 35.
                Y1 = chBorders.TopOfChart + (cVar.ChartRange - HighPriceDiff) * cVar.PxPerDollar
                Y2 = chBorders.TopOfChart + (cVar.ChartRange - LowPriceDiff) * cVar.PxPerDollar

                If Y1 < chBorders.TopOfChart Then
                End If


                If BlackBars = False Then
                    If UseTrendArray Then
                        ' Record 0 has no previous value to compare with, so it is blue. When
                        ' FirstRecord is above 0, the first shown bar is compared with the bar
                        ' before the shown range.
                        If Record = 0 Then
                            MyOHLCPen = BluePen
                        ElseIf mvarColourCodingArray(Record) >= mvarColourCodingArray(Record - 1) Then
                            MyOHLCPen = BluePen
                        Else
                            MyOHLCPen = DarkRedPen
                        End If
                    ElseIf ClosePrice >= OpenPrice Then
                        MyOHLCPen = GreenPen

                    Else
                        MyOHLCPen = RedPen
                    End If
                End If
                ' The width is set on every bar because the pen in use can change from bar to bar.
                MyOHLCPen.Width = chOpt.LineThickness

                G.DrawLine(MyOHLCPen, X1, Y1, X2, Y2)

                ' With NoOpenTick set, only the high-low line and the close tick are drawn.
                If Not (NoOpenTick = True) Then
                    Y1 = chBorders.TopOfChart + (cVar.ChartRange - OpenPriceDiff) * cVar.PxPerDollar
                    Y2 = Y1
                    ' The open tick runs HalfBarWidth to the left of the bar, and the close
                    ' tick below runs HalfBarWidth to the right.
                    G.DrawLine(MyOHLCPen, X1 - cVar.HalfBarWidth, Y1, X2, Y2)
                    PrevX1 = X1
                    PrevY1 = Y1
                End If

                Y1 = chBorders.TopOfChart + (cVar.ChartRange - ClosePriceDiff) * cVar.PxPerDollar
                Y2 = Y1
                G.DrawLine(MyOHLCPen, X1, Y1, X2 + cVar.HalfBarWidth, Y2)
                PrevX1 = X1
                PrevY1 = Y1
                CurrentRecord = CurrentRecord + 1
            Next Record
            ' This is reached only after every bar is drawn. An exception leaves the result
            ' False, and the exception message is logged.
            Draw = True
        Catch Ex As Exception
            SJVars.clsShared.cLog.AddAction("Draw failed: " & Ex.Message, System.Reflection.MethodInfo.GetCurrentMethod)
        Finally
            ' All pens are disposed whatever the outcome. BlackPen exists only when black bars
            ' were chosen.
            RedPen.Dispose()
            GreenPen.Dispose()
            BluePen.Dispose()
            DarkRedPen.Dispose()
            If BlackPen IsNot Nothing Then BlackPen.Dispose()
        End Try
    End Function
End Class
