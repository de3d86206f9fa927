Imports System.IO
Imports Xunit
Imports FCGlobals

Public Class ChartingTests
    ''' <summary>
    ''' A fresh database holding ABC, with one close a day from 1 Mar 2024 and a volume of 100
    ''' times the close, loaded into a clsPriceData as a chart window loads it.
    ''' </summary>
    Private Function LoadABC(ByVal ParamArray Closes() As Double) As Parser.clsPriceData
        FCVar.EOD_PRICE_PATH = Path.Combine(TestEnv.NewFolder(), "EOD")
        CompanyDB2.clsShared.cCo.Clear()
        Dim db As New PriceDB2.clsEODDB
        For d As Integer = 0 To Closes.Length - 1
            Dim p As New PriceDB2.clsPrice
            p.DateOfTrade = #3/1/2024#.AddDays(d)
            p.Open = Closes(d) : p.High = Closes(d) : p.Low = Closes(d) : p.Close = Closes(d)
            p.Volume = 100 * Closes(d)
            db.AddPriceToRam(p, True)
        Next
        db.SavePriceFile("ABC")
        CompanyDB2.clsShared.cCo.AddNewCompany("ABC", "ABC Ltd")
        Return New Parser.clsPriceData
    End Function

    ''' <summary>
    ''' A 400 by 300 chart of the given type over pd, with ABC's prices loaded, ready to draw.
    ''' </summary>
    Private Function NewChart(ByVal pd As Parser.clsPriceData, ByVal ChartType As eChartTypes) As Charting.clsChart
        Dim chart As New Charting.clsChart(0, New PictureBox, pd)
        chart.ApplySettings(New Layouts.clsChartSettings With {.ChartType = ChartType})
        chart.ResizePBForPrinting(400, 300)
        pd.LoadPrices("ABC", eFrequency.Daily, eSpan.ALL)
        Return chart
    End Function

    <Fact>
    Public Sub PriceAndDateTurnedIntoAPointAndBack()
        Dim pd As Parser.clsPriceData = LoadABC(10, 11, 12, 13, 14, 15, 16, 17, 18, 20)
        pd.LoadPrices("ABC", eFrequency.Daily, eSpan.ALL)
        Dim chOpt As New Charting.clsChartOptions
        Dim borders As New Charting.clsChartBorders
        Dim cVar As New Charting.clsChartVariables
        Dim conv As New Charting.clsConvertCoords
        ' A 210 x 110 bitmap with 5 pixel borders: 200 x 100 pixels for prices 10 to 20 over ten
        ' days, so 10 pixels a dollar and 20 a day.
        chOpt.SetFirstLast(pd.FirstRecordInSpan, pd.LastRecordInSpan)
        chOpt.ProtectHiLo = True
        chOpt.FixedLow = 10
        chOpt.FixedHigh = 20
        borders.Recalc(False, False, 210, 110)
        Using g As Graphics = Graphics.FromImage(New Bitmap(210, 110))
            Assert.True(cVar.Recalc(borders, chOpt, g))
        End Using

        Dim y As Single = conv.ConvertPriceToYCoord(pd, 13, cVar, chOpt, borders)
        Assert.Equal(75.0F, y)
        Assert.Equal(13.0, conv.PriceAtY(cVar, chOpt, borders, CInt(y)), 6)

        Dim d As Date = pd.DateOfTrade(pd.FirstRecordInSpan + 3)
        Dim x As Single = conv.ConvertDateToXCoord(pd, d, cVar, chOpt, borders)
        Assert.Equal(65.0F, x)
        Assert.Equal(d, conv.DateAtX(cVar, borders, pd, chOpt, CInt(x)))
        ' A time between two bars maps to the later bar.
        Assert.Equal(85.0F, conv.ConvertDateToXCoord(pd, d.AddHours(12), cVar, chOpt, borders))

        ' On the log scale too, the row a price is drawn at reads back as that price.
        chOpt.isLogscale = True
        y = conv.ConvertPriceToYCoord(pd, 13, cVar, chOpt, borders)
        Assert.Equal(13.0, conv.PriceAtY(cVar, chOpt, borders, CInt(y)), 6)
    End Sub

    <Fact>
    Public Sub LineChartDrawnThroughTheCloses()
        Dim pd As Parser.clsPriceData = LoadABC(10, 12, 11, 14, 13, 15, 12, 16)
        Dim chart As Charting.clsChart = NewChart(pd, eChartTypes.ctLine)

        Assert.True(chart.Redraw("ABC"))

        Dim bmp As Bitmap = chart.PB.Image
        Dim background As Integer = Lines.modColours.BackgroundColour.ToArgb
        Dim conv As New Charting.clsConvertCoords
        For r As Integer = pd.FirstRecordInSpan + 1 To pd.LastRecordInSpan - 1
            Dim x As Integer = CInt(conv.ConvertDateToXCoord(pd, pd.DateOfTrade(r), chart.cVar, chart.chOpt, chart.chBorders))
            Dim y As Integer = CInt(conv.ConvertPriceToYCoord(pd, pd.Close(r), chart.cVar, chart.chOpt, chart.chBorders))
            ' The line passes through each close, and nothing is drawn well above or below it.
            Assert.NotEqual(background, bmp.GetPixel(x, y).ToArgb)
            Assert.Equal(background, bmp.GetPixel(x, y - 12).ToArgb)
            Assert.Equal(background, bmp.GetPixel(x, y + 12).ToArgb)
        Next
    End Sub

    <Fact>
    Public Sub NewsMarkedAtItsBarWhenTheNewsOverlayIsOn()
        Dim pd As Parser.clsPriceData = LoadABC(10, 12, 11, 14, 13, 15, 12, 16)
        FCVar.DATAPATH = TestEnv.NewFolder()
        News.clsGlobals.cNews = New News.clsNews
        News.clsGlobals.cNews.Clear()
        News.clsGlobals.cNews.AddNews(New News.clsNewsItem With {.NewsTicker = "ABC", .NewsDate = #3/3/2024#, .NewsDetails = "AGM"}, False)
        Dim chart As Charting.clsChart = NewChart(pd, eChartTypes.ctLine)
        chart.Toggle(Layouts.eOverlays.NEWSOVERLAY)

        Assert.True(chart.Redraw("ABC"))
        ' A blue mark at the top of the chart over 3 Mar, none over 5 Mar.
        Dim conv As New Charting.clsConvertCoords
        Dim PixelAt = Function(d As Date) CType(chart.PB.Image, Bitmap).GetPixel(CInt(conv.ConvertDateToXCoord(pd, d, chart.cVar, chart.chOpt, chart.chBorders)), chart.chBorders.TopOfChart + 9)
        Assert.Equal(Color.Blue.ToArgb, PixelAt(#3/3/2024#).ToArgb)
        Assert.NotEqual(Color.Blue.ToArgb, PixelAt(#3/5/2024#).ToArgb)

        ' Pointing at the mark in the top strip shows the day's news.
        Dim Tip As String = ""
        AddHandler chart.MouseTooltip, Sub(i, s) Tip = s
        Dim x As Integer = CInt(conv.ConvertDateToXCoord(pd, #3/3/2024#, chart.cVar, chart.chOpt, chart.chBorders))
        GetType(Charting.clsChart).GetMethod("Chart_MouseMove", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(chart, {chart.PB, New MouseEventArgs(MouseButtons.None, 0, x, 10, 0)})
        Assert.Equal("AGM" & vbCrLf, Tip)
    End Sub

    <Fact>
    Public Sub RSIOfVolumePivotLinesAndDarvasBoxesDrawnAtTheirLevels()
        Lines.modSubs.InitArrays()
        ' Forty days; the volume follows the close, so its RSI moves.
        Dim pd As Parser.clsPriceData = LoadABC(Enumerable.Range(0, 40).Select(Function(i) 10.0 + (i * 7) Mod 5 + i / 10).ToArray)
        Dim chart As Charting.clsChart = NewChart(pd, eChartTypes.eRSIVOL)
        Assert.True(chart.Redraw("ABC"))
        Dim conv As New Charting.clsConvertCoords
        Dim background As Integer = Lines.modColours.BackgroundColour.ToArgb
        For r As Integer = pd.LastRecordInSpan - 10 To pd.LastRecordInSpan - 1
            Dim x As Integer = CInt(conv.ConvertDateToXCoord(pd, pd.DateOfTrade(r), chart.cVar, chart.chOpt, chart.chBorders))
            ' The scale runs 0 to 100, and the RSI line passes through each value.
            Assert.NotEqual(background, CType(chart.PB.Image, Bitmap).GetPixel(x, CInt(conv.ConvertPriceToYCoord(pd, pd.RSIVOL(r), chart.cVar, chart.chOpt, chart.chBorders))).ToArgb)
        Next
        Assert.Equal(100.0, chart.chOpt.FixedHigh)

        ' Pivot lines on the line chart: bars with no range put every level at the close before
        ' the last, and a line crosses the chart there, right of the last close.
        chart.ApplySettings(New Layouts.clsChartSettings With {.ChartType = eChartTypes.ctLine})
        chart.Toggle(Layouts.eOverlays.PIVOTPOINTLINES)
        Assert.True(chart.Redraw("ABC"))
        Dim last As Integer = pd.LastRecordInSpan
        Assert.Equal(pd.Close(last - 1), pd.Res1(last), 6)
        Dim y As Integer = CInt(conv.ConvertPriceToYCoord(pd, pd.Supp1(last), chart.cVar, chart.chOpt, chart.chBorders))
        Assert.NotEqual(background, CType(chart.PB.Image, Bitmap).GetPixel(chart.chBorders.RightSide - 2, y).ToArgb)

        ' Darvas box: a high of 12 on the second day, lows down to 10, two higher lows, and the
        ' break above 12 on the eighth day close a box over days 2 to 8, drawn by its top and
        ' bottom lines.
        pd = LoadABC(10, 12, 11, 10, 10.5, 11, 11.5, 13)
        chart = NewChart(pd, eChartTypes.ctLine)
        chart.Toggle(Layouts.eOverlays.DarvasOverlay)
        Assert.True(chart.Redraw("ABC"))
        Dim PixelAt = Function(price As Double) CType(chart.PB.Image, Bitmap).GetPixel(CInt(conv.ConvertDateToXCoord(pd, #3/5/2024#, chart.cVar, chart.chOpt, chart.chBorders)), CInt(conv.ConvertPriceToYCoord(pd, price, chart.cVar, chart.chOpt, chart.chBorders))).ToArgb
        Assert.NotEqual(background, PixelAt(12))
        Assert.NotEqual(background, PixelAt(10))
        Assert.Equal(background, PixelAt(11.5))
    End Sub

    <Fact>
    Public Sub EntryAndExitOnOneBarAreBothMarked()
        ' Out of sequence, both formulas hold on every bar after the first: the bar closing at 14
        ' gets a red exit mark above its high as well as the entry mark below its low.
        Dim pd As Parser.clsPriceData = LoadABC(10, 12, 11, 14, 13, 15, 12, 16)
        pd.AlternatingLong = False
        pd.SetFormula(1, "CLOSE > 0")
        pd.SetFormula(2, "CLOSE > 0")
        Dim chart As Charting.clsChart = NewChart(pd, eChartTypes.ctLine)
        chart.Toggle(Layouts.eOverlays.INDICATOR12OVERLAY)
        Assert.True(chart.Redraw("ABC"))

        Dim conv As New Charting.clsConvertCoords
        Dim r As Integer = pd.FirstRecordInSpan + 3
        Dim x As Integer = CInt(conv.ConvertDateToXCoord(pd, pd.DateOfTrade(r), chart.cVar, chart.chOpt, chart.chBorders))
        Dim y As Integer = CInt(conv.ConvertPriceToYCoord(pd, pd.High(r), chart.cVar, chart.chOpt, chart.chBorders))
        Dim bmp As Bitmap = chart.PB.Image
        Assert.Contains(Spacejock.cColours.RedInk.ToArgb, From dx In Enumerable.Range(-4, 9) From dy In Enumerable.Range(-25, 10) Select bmp.GetPixel(x + dx, y + dy).ToArgb)
    End Sub

    <Fact>
    Public Sub HLCBarsHaveACloseTickAndNoOpenTick()
        Dim pd As Parser.clsPriceData = LoadABC(10, 12, 11, 14, 13, 15, 12, 16)
        Dim chart As Charting.clsChart = NewChart(pd, eChartTypes.HLC)

        Assert.True(chart.Redraw("ABC"))

        Dim bmp As Bitmap = chart.PB.Image
        Dim background As Integer = Lines.modColours.BackgroundColour.ToArgb
        Dim conv As New Charting.clsConvertCoords
        Dim r As Integer = pd.FirstRecordInSpan + 3
        Dim x As Integer = CInt(conv.ConvertDateToXCoord(pd, pd.DateOfTrade(r), chart.cVar, chart.chOpt, chart.chBorders))
        Dim y As Integer = CInt(conv.ConvertPriceToYCoord(pd, pd.Close(r), chart.cVar, chart.chOpt, chart.chBorders))
        Assert.NotEqual(background, bmp.GetPixel(x + 3, y).ToArgb)
        Assert.Equal(background, bmp.GetPixel(x - 3, y).ToArgb)
    End Sub
    <Fact>
    Public Sub OverlaySwitchedOffAndChosenInTheQuickSelector()
        Dim chart As New Charting.clsChart(0, New PictureBox, LoadABC(10, 12, 11, 14))
        chart.ApplySettings(New Layouts.clsChartSettings)
        chart.Toggle(Layouts.eOverlays.EMA1OVERLAY)
        chart.Toggle(Layouts.eOverlays.EMA1OVERLAY)
        Assert.False(chart.ChartSettings.Overlays.IsActive(Layouts.eOverlays.EMA1OVERLAY))

        chart.ShowOverlaySelector()
        Dim frm As Charting.frmSelectOverlays = Application.OpenForms.OfType(Of Charting.frmSelectOverlays).Single
        Dim item As ListViewItem = frm.ListView1.FindItemWithText("SMA2")
        Assert.Equal(CStr(Layouts.eOverlays.SMA2OVERLAY), item.SubItems(1).Text)
        item.Selected = True
        frm.cmdAddSelected.PerformClick()
        frm.cmdOk.PerformClick()
        Assert.True(chart.ChartSettings.Overlays.IsActive(Layouts.eOverlays.SMA2OVERLAY))
        frm.Close()
    End Sub
    <Fact>
    Public Sub ChartForPrintingDrawnForItsTicker()
        ' As the print page does: a new chart over the window's loaded prices, drawn by ticker.
        Dim pd As Parser.clsPriceData = LoadABC(10, 12, 11, 14)
        pd.LoadPrices("ABC", eFrequency.Daily, eSpan.ALL)
        Dim chart As New Charting.clsChart(-1, Nothing, pd)
        chart.ApplySettings(New Layouts.clsChartSettings With {.ChartType = eChartTypes.ctJapaneseCandle})
        chart.ResizePBForPrinting(400, 300)
        Assert.True(chart.Draw("ABC"))
        Assert.Equal(400, chart.PB.Image.Width)
    End Sub
    <Fact>
    Public Sub ChartOverLoadedPricesRedrawnOnItsCompanysFixedScale()
        ' A chart made over prices already loaded takes their ticker, and a redraw with no
        ' ticker draws on that company's fixed scale.
        Dim pd As Parser.clsPriceData = LoadABC(10, 12, 11, 14)
        pd.LoadPrices("ABC", eFrequency.Daily, eSpan.ALL)
        Dim co As CompanyDB2.clsCompany = CompanyDB2.clsShared.cCo.CompanyByCode("ABC")
        co.FixedScale = True : co.FixedLowerScale = 5 : co.FixedUpperScale = 20
        Dim chart As New Charting.clsChart(0, New PictureBox, pd)
        chart.ApplySettings(New Layouts.clsChartSettings With {.ChartType = eChartTypes.ctJapaneseCandle})
        chart.ResizePBForPrinting(400, 300)
        Assert.True(chart.Redraw())
        Assert.Equal(5.0, chart.chOpt.FixedLow)
        Assert.Equal(20.0, chart.chOpt.FixedHigh)
    End Sub
End Class
