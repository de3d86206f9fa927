' Drives the chart window's right-click menus and chart-layout routines. Menu-opening handlers
' copy the active chart's settings (cCh, which SetToActive switches among cCharts) into check
' marks and captions, and click handlers flip those settings and then redraw. Chart-type entries
' all go through ChangeChart. The formula items share one context menu: its Opening handler sets
' LabelIndex, the formula box that the Choose, Build and Save handlers then use, and each box's
' Tag carries the library formula ID between those handlers. DisplayActiveChartWindows docks and
' orders the chart panels, splitters and control strips, and RedrawAllCharts reloads prices for a
' ticker before it draws them or shows a no-prices message.
Option Strict Off
Option Explicit On


Imports FCGlobals
Imports SJVars
Imports SJVars.clsShared

Imports Charting
Imports PriceDB2
Imports Formulae
Imports Indicators
Imports Intraday
Imports Layouts
Imports Portfolio
Imports TradeTester
Imports Downloader
Imports Scanner
Imports Export
Imports Ratings

Partial Public Class frmWindow
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Only reads settings and sets check marks on the right-click menu items, so it can run at any
    ''' time without a redraw. Any error is logged and not passed on to the caller.
    ''' </summary>
    Private Sub TickOverlaysInRCMenus()
        Try

            With cCh.ChartSettings


                '---------------------------
                'these are on the RC-Menus
                '---------------------------

                mnuLogScale.Checked = .LogScale

                mnuTargetBuyLine.Checked = .ShowTargetBuyLine
                mnuTargetSellLine.Checked = .ShowTargetSellLine
                mnuPaidLine.Checked = .ShowPaidLine
                mnuBreakevenLine.Checked = .ShowBreakevenLine
                mnuStopLossLine.Checked = .ShowStopLossLine

                mnuTrendLines.Checked = .ShowTrendlines

                ' Inside this nested With, .IsActive refers to the active chart's Overlays
                ' collection and not to ChartSettings.
                With .Overlays
                    mnuTradingBands1.Checked = .IsActive(eOverlays.BAND1OVERLAY)
                    mnuTradingBands2.Checked = .IsActive(eOverlays.BAND2OVERLAY)
                    mnuTradingBands3.Checked = .IsActive(eOverlays.BAND3OVERLAY)

                    mnuShowVolume.Checked = .IsActive(eOverlays.VOLUMEOVERLAY)
                    mnuRSIOverlay.Checked = .IsActive(eOverlays.RSIOVERLAY)

                    mnuGridLinesOverlay.Checked = .IsActive(eOverlays.GRIDLINESOVERLAY)

                End With

            End With

            ' This tick comes from the global settings store and not from the chart, so it is the
            ' same whichever chart is active, and it is False when no value has been stored.
            tsmSetFloatWinBold.Checked = cSettings.sGet("BoldPriceDetails", False)


        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' The paid-lines item is ticked when HideAllLines is off, the inverse of the setting. With no
    ''' Try block, any error here reaches the caller.
    ''' </summary>
    Private Sub TickOptionsInRCMenus()
        mnuShowPaidLines.Checked = Not cCh.ChartSettings.HideAllLines
        mnuShowShortOrLong.Checked = cCh.ChartSettings.ShowShortProfit
    End Sub
    ''' <summary>
    ''' Each chart-type handler passes its own menu item as Sender so ChangeChart can tick it.
    ''' Option Strict Off lets the Object sender narrow to ToolStripMenuItem.
    ''' </summary>
    Private Sub mnuLineChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLineChart.Click
        ChangeChart(sender, eChartTypes.ctLine)
    End Sub
    Private Sub mnuCandles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCandles.Click
        ChangeChart(sender, eChartTypes.ctJapaneseCandle)
    End Sub
    Private Sub mnuHollowCandles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHollowCandles.Click
        ChangeChart(sender, eChartTypes.HollowCandles)
    End Sub
    Private Sub mnuOHLC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOHLC.Click
        ChangeChart(sender, eChartTypes.ctOHLC)
    End Sub
    Private Sub mnuHLC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHLC.Click
        ChangeChart(sender, eChartTypes.HLC)
    End Sub
    Private Sub mnuHeikinAshi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHeikinAshi.Click
    End Sub
    Private Sub mnuPFInt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPFInt.Click
        ChangeChart(sender, eChartTypes.ctPointFig)
    End Sub
    Private Sub mnuGannSwing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGannSwing.Click
        ChangeChart(sender, eChartTypes.GannSwing)
    End Sub
    Private Sub mnuPercentR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPercentR.Click
        ChangeChart(sender, eChartTypes.PercentB)
    End Sub
    Private Sub mnuPercentRReversed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPercentRReversed.Click
        ChangeChart(sender, eChartTypes.PercentBReversed)
    End Sub
    ''' <summary>
    ''' AndAlso binds tighter than OrElse, so the test reads "type differs, or (UDI chart and
    ''' different UDI ID)". For example, if the current chart is UDI with UDIID 3 and a UDI item
    ''' tagged 5 is clicked, the first part is False and the second is True, so the change goes
    ''' ahead. Only the active chart is changed and redrawn.
    ''' </summary>
    Private Sub ChangeChart(ByRef Sender As ToolStripMenuItem, ByVal NewChartType As eChartTypes)
        Try
            ' Reselecting the current type (the same UDI for a UDI chart) does nothing, so there is
            ' no redraw and no change to the ticks.
            If cCh.ChartSettings.ChartType <> NewChartType OrElse NewChartType = eChartTypes.ctUDI AndAlso cCh.ChartSettings.UDIID <> Sender.Tag Then
                cCh.ChartSettings.ChartType = NewChartType

                ' UDIID is written only for UDI charts. Other types leave the last UDI ID in
                ' place.
                If NewChartType = eChartTypes.ctUDI Then cCh.ChartSettings.UDIID = Sender.Tag

                ' Both sets of entries are cleared before the sender is ticked, so the clicked
                ' entry ends up as the ticked one whichever menu it came from.
                UntickAllMainChartEntries()
                UntickAllSmallChartEntries()

                Sender.Checked = True

                cCh.Redraw()

            End If

        Catch ex As Exception
            cLog.AddError(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
    Private Sub Chart_SplitterMoved()
        'Has to go through here, to make sure that the HScrol1 Scrollbar stays the same width as the charts
        RedrawCharts(False)
    End Sub
    Private Sub mnuWatchLists_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWatchLists.Click
        'just used to forward a call
    End Sub
    ''' <summary>
    ''' The add-to and move-to submenus are refilled every time the watch-list menu opens, just
    ''' before it is shown, so they match the current lists.
    ''' </summary>
    Private Sub mnuWatchLists_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWatchLists.DropDownOpening
        FillAddToWatchMenu()
        FillMoveToWatchMenu()
    End Sub
    ''' <summary>
    ''' Toggle flips the date axis on the active chart. RedrawAllCharts then reloads prices for the
    ''' current ticker, and it does nothing when CurrentCode is empty.
    ''' </summary>
    Private Sub DateAxisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateAxisToolStripMenuItem.Click
        cCh.Toggle(eOverlays.DATEAXIS)
        RedrawAllCharts(CurrentCode)
    End Sub
    ''' <summary>
    ''' This flips the price axis by hand using IsActive, DeactivateOverlay and ActivateOverlay
    ''' rather than Toggle. The redraw goes through RedrawAllCharts, so prices are reloaded first.
    ''' </summary>
    Private Sub DrawPriceAxisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DrawPriceAxisToolStripMenuItem.Click
        Try
            With cCh.ChartSettings.Overlays
                If .IsActive(eOverlays.PRICEAXIS) Then
                    .DeactivateOverlay(eOverlays.PRICEAXIS)
                Else
                    .ActivateOverlay(eOverlays.PRICEAXIS, True)
                End If
                RedrawAllCharts(CurrentCode)
            End With

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
    Private Sub mnuSpecial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOtherOverlays.Click
        'can do nothing
    End Sub
    ''' <summary>
    ''' Only the indicator 1 and 2 tick is refreshed when this submenu opens.
    ''' </summary>
    Private Sub mnuSpecial_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOtherOverlays.DropDownOpening
        Try
            With cCh.ChartSettings.Overlays
                mnu1and2Indicators.Checked = .IsActive(eOverlays.INDICATOR12OVERLAY)
            End With

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
    Private Sub mnuMainChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMainChart.Click
        'right-clicking this menuitem into a submenu
    End Sub
    ''' <summary>
    ''' Only the OHLC and candle ticks are reset here. The other chart-type entries keep the ticks
    ''' that ChangeChart left.
    ''' </summary>
    Private Sub mnuMainChart_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMainChart.DropDownOpening
        Try

            ' Each If/Else sets the tick to the result of comparing the current chart type with
            ' that entry's type.
            If cCh.ChartSettings.ChartType = eChartTypes.ctOHLC Then mnuOHLC.Checked = True Else mnuOHLC.Checked = False
            If cCh.ChartSettings.ChartType = eChartTypes.ctJapaneseCandle Then mnuCandles.Checked = True Else mnuCandles.Checked = False
            mnuBlackAndWhite.Checked = cCh.ChartSettings.BlackPriceBars
            UseBWCandlesToolStripMenuItem.Checked = cCh.ChartSettings.BWCandles
            mnuCandleCenter.Checked = cCh.ChartSettings.CandleCenterLine
            mnuThickPriceBars.Checked = cCh.ChartSettings.ThickPriceBars

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
    Private Sub UseBWCandlesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UseBWCandlesToolStripMenuItem.Click
        SetBWCandles()
    End Sub
    ''' <summary>
    ''' The tag arithmetic requires WMA1OVERLAY, WMA2OVERLAY and WMA3OVERLAY to be consecutive enum
    ''' values. For example, Tag "2" gives WMA1OVERLAY + 2 - 1, which is WMA2OVERLAY. A missing or
    ''' non-numeric Tag makes CInt throw, and with no Try the error reaches the caller.
    ''' </summary>
    Private Sub mnuMainWMA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMainWMA1.Click, mnuMainWMA2.Click, mnuMainWMA3.Click
        ' Tag 1, 2 and 3 toggle WMA1, WMA2 and WMA3, as the SMA and EMA items do.
        cCh.Toggle(eOverlays.WMA1OVERLAY + CInt(sender.Tag) - 1)
        cCh.Redraw()
    End Sub
    Private Sub mnuMainAllWMA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMainAllWMA.Click
        ' All three on turns all off; otherwise all three are turned on, as with the SMA entry.
        With cCh.ChartSettings.Overlays
            ' And (not AndAlso) evaluates all three checks. For example, with WMA1 and WMA3 on and
            ' WMA2 off, AllOn is False and the loop turns all three on.
            Dim AllOn As Boolean = .IsActive(eOverlays.WMA1OVERLAY) And .IsActive(eOverlays.WMA2OVERLAY) And .IsActive(eOverlays.WMA3OVERLAY)
            For Each ov As eOverlays In {eOverlays.WMA1OVERLAY, eOverlays.WMA2OVERLAY, eOverlays.WMA3OVERLAY}
                If AllOn Then .DeactivateOverlay(ov) Else .ActivateOverlay(ov, True)
            Next
        End With
        ' Only the active chart is redrawn. Any second chart keeps its own overlays.
        cCh.Redraw()
    End Sub
    ''' <summary>
    ''' Ticks and captions are rebuilt each time the menu opens, so changes to the period settings
    ''' show up without a restart.
    ''' </summary>
    Private Sub mnuMovingAvg_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMovingAvg.DropDownOpening
        Try
            With cCh.ChartSettings.Overlays

                'ema
                mnuMainEMA1.Checked = .IsActive(eOverlays.EMA1OVERLAY)
                mnuMainEMA2.Checked = .IsActive(eOverlays.EMA2OVERLAY)
                mnuMainEMA3.Checked = .IsActive(eOverlays.EMA3OVERLAY)

                'sma
                mnuMainSMA1.Checked = .IsActive(eOverlays.SMA1OVERLAY)
                mnuMainSMA2.Checked = .IsActive(eOverlays.SMA2OVERLAY)
                mnuMainSMA3.Checked = .IsActive(eOverlays.SMA3OVERLAY)

                'wma
                mnuMainWMA1.Checked = .IsActive(eOverlays.WMA1OVERLAY)
                mnuMainWMA2.Checked = .IsActive(eOverlays.WMA2OVERLAY)
                mnuMainWMA3.Checked = .IsActive(eOverlays.WMA3OVERLAY)

                ' The second argument of sGet is the fallback period. For example, with no
                ' EMA1Period stored, the caption reads "EMA1 (8 Period EMA)".
                mnuMainEMA1.Text = "EMA1 (" & cSettings.sGet("EMA1Period", 8) & " Period EMA)"
                mnuMainEMA2.Text = "EMA2 (" & cSettings.sGet("EMA2Period", 13) & " Period EMA)"
                mnuMainEMA3.Text = "EMA3 (" & cSettings.sGet("EMA3Period", 21) & " Period EMA)"

                mnuMainSMA1.Text = "SMA1 (" & cSettings.sGet("SMA1Period", 9) & " Period SMA)"
                mnuMainSMA2.Text = "SMA2 (" & cSettings.sGet("SMA2Period", 14) & " Period SMA)"
                mnuMainSMA3.Text = "SMA3 (" & cSettings.sGet("SMA3Period", 26) & " Period SMA)"

                mnuMainWMA1.Text = "WMA1 (" & cSettings.sGet("WMA1Period", 7) & " Period WMA)"
                mnuMainWMA2.Text = "WMA2 (" & cSettings.sGet("WMA2Period", 16) & " Period WMA)"
                mnuMainWMA3.Text = "WMA3 (" & cSettings.sGet("WMA3Period", 29) & " Period WMA)"

            End With

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' The MACD colour tick follows the MACDMultiColour setting, which is ticked when nothing is
    ''' stored because the default is True.
    ''' </summary>
    Private Sub mnuIndicators_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndicatorCharts.DropDownOpening
        'MACDColour
        If cSettings.sGet("MACDMultiColour", True) Then
            mnuMACDColour.Checked = True
        Else
            mnuMACDColour.Checked = False
        End If

    End Sub
    ''' <summary>
    ''' The company view is left to whatever handles ShowCompany. Only the current ticker is passed.
    ''' </summary>
    Private Sub ViewCompanyDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewCompanyDataToolStripMenuItem.Click
        RaiseEvent ShowCompany(CurrentCode)
    End Sub
    ''' <summary>
    ''' Handles two chart slots, indexes 0 and 1: a slot at or past ChartCount is hidden, and each
    ''' other slot is docked into PanelCharts. Layout is suspended while docking changes.
    ''' ResumeLayout sits after the Try, so it also runs when an error has been logged.
    ''' </summary>
    Private Sub DisplayActiveChartWindows()

        'It is better if this method only gets executed once

        PanelCharts.SuspendLayout()

        Try
            Dim I, Tot As Integer
            Dim Cht As Charting.clsChart

            For I = 0 To 1

                Cht = cCharts(I)

                If I >= ChartCount Then
                    Cht.Spl.Visible = False
                    Cht.Pnl.Visible = False
                Else
                    Cht.Pnl.Parent = PanelCharts
                    Cht.Spl.Parent = PanelCharts
                    If I = 0 Then
                        Cht.Pnl.Dock = DockStyle.Fill
                    Else
                        Cht.Pnl.Dock = DockStyle.Bottom
                    End If
                    Cht.Spl.Dock = DockStyle.Bottom
                    Cht.Pnl.Visible = True
                    Cht.PB.Visible = True
                    If Me.WindowState <> FormWindowState.Minimized Then
                        ' Picture box height is the form height times a stored fraction, which
                        ' defaults to an even share. For example, a form 800 high with two charts
                        ' and no stored value gives 800 × 0.5 = 400. This is skipped while
                        ' minimized, because the form height then does not reflect the chart area.
                        cCharts(I).PB.Height = CInt(Me.Height * cSettings.sGet("Chart" & I & "Percentage", 1 / ChartCount))
                    End If

                    ' A height from a small fraction or a small form is raised to at least 200.
                    If Cht.PB.Height < 200 Then
                        Cht.PB.Height = 200
                    End If

                    Cht.PB.Dock = DockStyle.Fill

                End If

            Next

            ' Every control strip is docked to the bottom before the BringToFront calls below set
            ' the order in which they stack.
            TableLayoutControls.Dock = DockStyle.Bottom

            TableLayout1And2.Dock = DockStyle.Bottom
            TableLayout3And4.Dock = DockStyle.Bottom
            TableLayoutStatusbar.Dock = DockStyle.Bottom
            PanelPickDates.Dock = DockStyle.Bottom
            PanelDrawing.Dock = DockStyle.Bottom

            TableLayoutHolding.Dock = DockStyle.Bottom
            TableLayoutFixedScale.Dock = DockStyle.Bottom

            HScroll1.Dock = DockStyle.Bottom

            TableLayouts.Dock = DockStyle.Bottom
            TableLayouts.BringToFront()

            ' Splitters for charts from the last one down to chart 1 are shown and brought forward
            ' with their panels. With one chart the loop does not run.
            For I = ChartCount - 1 To 1 Step -1
                cCharts(I).Spl.Visible = True
                cCharts(I).Spl.BringToFront()
                cCharts(I).Pnl.BringToFront()
            Next

            ' With two charts this hides chart 1's splitter. With one chart it hides chart 0's
            ' splitter, which the next two lines then show again.
            cCharts(ChartCount - 1).Spl.Visible = False 'Remove last splitter
            cCharts(0).Spl.BringToFront()
            cCharts(0).Spl.Visible = True

            ' WinForms docks controls from the back of the z-order to the front, so each later
            ' BringToFront places a strip nearer the charts. HScroll1 comes last among the strips
            ' and sits directly under the charts. Chart 0's Fill panel is brought forward after
            ' all of them, so it is docked last and takes the space that remains.
            PanelPickDates.BringToFront()
            TableLayoutFixedScale.BringToFront()
            PanelDrawing.BringToFront()
            TableLayoutHolding.BringToFront()
            TableLayout3And4.BringToFront()
            TableLayout1And2.BringToFront()
            TableLayoutStatusbar.BringToFront()
            TableLayoutControls.BringToFront()
            HScroll1.BringToFront()

            cCharts(0).Pnl.BringToFront() 'Default focus

            ' Undoes the re-show at the top of this block for a single chart, so no splitter is
            ' left under it.
            If ChartCount = 1 Then
                cCharts(0).Spl.Visible = False
            End If

            PanelCharts.Visible = True

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try

        PanelCharts.ResumeLayout()

    End Sub
    ''' <summary>
    ''' cCh is the chart that all the menu handlers act on. It is only reassigned when the index
    ''' actually changes, and the index is not range-checked.
    ''' </summary>
    Private Sub SetToActive(ByVal ChartIndex As Integer)

        If ActiveChart <> ChartIndex Then

            ActiveChart = ChartIndex
            cCh = cCharts(ActiveChart)

        End If

    End Sub
    ''' <summary>
    ''' Both scroll routes end in ScrollBarMoved, so scrolling behaves the same however it is
    ''' raised.
    ''' </summary>
    Private Sub HScroll1_Scroll_Renamed(ByVal newScrollValue As Integer)
        ScrollBarMoved()
    End Sub
    Private Sub HScroll1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScroll1.Scroll
        ScrollBarMoved()
    End Sub
    Private Sub HScroll1_Validating(ByVal eventSender As Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles HScroll1.Validating
        Dim Cancel As Boolean = eventArgs.Cancel
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Val reads a leading number from the input, and the Double it returns is converted to Integer
    ''' under Option Strict Off. For example, "3.5" becomes 4, and "abc" or a cancelled box ("")
    ''' becomes 0. Entering an amount also switches the EMA offset on.
    ''' </summary>
    Private Sub mnuDefineEMAOffset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDefineEMAOffset.Click
        Try
            Dim NewValue As Integer = Val(InputBox("Enter EMA offset:", , cCh.ChartSettings.EMAOffsetAmt))
            cCh.ChartSettings.EMAOffsetAmt = NewValue
            If Not cCh.ChartSettings.OffsetEMA Then
                cCh.ChartSettings.OffsetEMA = True
            End If
            cCh.Redraw()
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' Parses the input the same way as the EMA offset, for example "7" gives 7. Defining an amount
    ''' switches the SMA offset on.
    ''' </summary>
    Private Sub mnuDefineSMAOffset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDefineSMAOffset.Click
        Try
            Dim NewValue As Integer = Val(InputBox("Enter SMA offset:", , cCh.ChartSettings.SMAOffsetAmt))
            cCh.ChartSettings.SMAOffsetAmt = NewValue
            If Not cCh.ChartSettings.OffsetSMA Then
                cCh.ChartSettings.OffsetSMA = True
            End If
            cCh.Redraw()
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' Flips whether the offset is applied and keeps the stored amount, so switching it back on
    ''' reuses the previous offset.
    ''' </summary>
    Private Sub mnuOffsetEMA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOffsetEMA.Click
        Try
            cCh.ChartSettings.OffsetEMA = Not cCh.ChartSettings.OffsetEMA
            cCh.Redraw()
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
    Private Sub mnuOffsetSMA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOffsetSMA.Click
        Try
            cCh.ChartSettings.OffsetSMA = Not cCh.ChartSettings.OffsetSMA
            cCh.Redraw()
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' This toggle and the line toggles below it change only the active chart's settings and redraw
    ''' only that chart.
    ''' </summary>
    Private Sub mnuLogScale_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuLogScale.Click
        cCh.ChartSettings.LogScale = Not cCh.ChartSettings.LogScale
        cCh.Redraw()
    End Sub
    Private Sub mnuPaidLine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPaidLine.Click
        cCh.ChartSettings.ShowPaidLine = Not cCh.ChartSettings.ShowPaidLine
        cCh.Redraw()
    End Sub
    Private Sub mnuBreakEvenLine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBreakevenLine.Click
        cCh.ChartSettings.ShowBreakevenLine = Not cCh.ChartSettings.ShowBreakevenLine
        cCh.Redraw()
    End Sub
    Private Sub mnuTargetSellLine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTargetSellLine.Click
        cCh.ChartSettings.ShowTargetSellLine = Not cCh.ChartSettings.ShowTargetSellLine
        cCh.Redraw()
    End Sub
    Private Sub mnuStopLossLine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStopLossLine.Click
        cCh.ChartSettings.ShowStopLossLine = Not cCh.ChartSettings.ShowStopLossLine
        cCh.Redraw()
    End Sub
    Private Sub mnuTargetBuyLine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTargetBuyLine.Click
        cCh.ChartSettings.ShowTargetBuyLine = Not cCh.ChartSettings.ShowTargetBuyLine
        cCh.Redraw()
    End Sub
    Private Sub mnuSaveFormula_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveFormula.Click
        ' On Error with Resume Next logs a failure and then continues with the statement after the
        ' one that failed, instead of leaving the method.
        On Error GoTo L0

        ' The box's formula goes over the library formula it came from (its Tag holds the ID), or
        ' is saved as a new one when it came from none.
        Dim theFormula As clsFormula = Formulae.clsShared.FormulaDB.Formula(txtFormula(LabelIndex).Tag)
        If theFormula Is Nothing Then
            FormulaSaveAs()
        Else
            theFormula.Text = txtFormula(LabelIndex).Text
            ' The whole formula library is written to FORMULA_DB_FILE, not just the changed entry.
            Formulae.clsShared.FormulaDB.Save(FORMULA_DB_FILE)
        End If
        Exit Sub

L0:
        cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Sub
    Private Sub mnuSaveFormulaAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSaveFormulaAs.Click
        FormulaSaveAs()
    End Sub
    Private Sub FormulaSaveAs()
        On Error GoTo L0

        ' The box's formula becomes a new library formula under the name given, and the box
        ' keeps its ID.
        Dim FormulaName As String = GetInput("Save the formula in box " & (LabelIndex + 1) & " as", "", 0, True)
        ' An empty name saves nothing and leaves the box's Tag as it was.
        If FormulaName = "" Then Exit Sub
        Dim theFormula As New clsFormula With {.Name = FormulaName, .Text = txtFormula(LabelIndex).Text}
        Formulae.clsShared.FormulaDB.AddFormula(theFormula)
        Formulae.clsShared.FormulaDB.Save(FORMULA_DB_FILE)
        ' After the Tag is updated, a later Save Formula overwrites this new entry instead of
        ' adding another copy.
        txtFormula(LabelIndex).Tag = theFormula.ID
        Exit Sub

L0:
        cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Sub
    Private Sub mnuBuildFormula_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBuildFormula.Click
        On Error GoTo L0

        ' The formula ID is taken from the Tag of the formula box at LabelIndex, which Choose
        ' Formula and Save Formula As set; the editor names that library formula. The box's own
        ' text is edited, and Save Formula writes it to the library.
        Dim FormulaID As Integer = txtFormula(LabelIndex).Tag
        Dim theFormula As clsFormula = Formulae.clsShared.FormulaDB.Formula(FormulaID)
        ' When the Tag has no matching library formula, a fresh clsFormula still supplies a name,
        ' so the editor opens anyway.
        If theFormula Is Nothing Then theFormula = New clsFormula
        Dim NewCode As String = modSubs.FormulaEditor(txtFormula(LabelIndex).Text, theFormula.Name, LabelIndex)

        ' Charts are redrawn with the new formula only when the editor returns changed text.
        If NewCode <> txtFormula(LabelIndex).Text Then
            txtFormula(LabelIndex).Text = NewCode
            ' Price data is refreshed before the charts are drawn, in the same order the Choose
            ' Formula handler uses.
            PriceData.ForceRefresh()
            DrawAllCharts(CurrentCode)

        End If

        Exit Sub

L0:
        cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod)
        Resume Next

    End Sub
    Private Sub mnuChooseFormula_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuChooseFormula.Click
        ' The formula chosen goes into the box the menu opened on, with its ID in the box's Tag,
        ' and the charts are drawn with it.
        Dim theFormula As clsFormula = modSubs.FormulaPicker()
        ' If the picker returns nothing, the box's text and Tag are left unchanged and nothing is
        ' redrawn.
        If theFormula Is Nothing Then Exit Sub
        txtFormula(LabelIndex).Text = theFormula.Text
        txtFormula(LabelIndex).Tag = theFormula.ID
        PriceData.ForceRefresh()
        DrawAllCharts(CurrentCode)
    End Sub
    Private Sub ctxFormulaMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxFormulaMenu.Opening
        ' One menu serves the formula boxes and their number labels: LabelIndex is the box it
        ' opened on.
        LabelIndex = Math.Max(Array.IndexOf(txtFormula, ctxFormulaMenu.SourceControl), Array.IndexOf(lblFormula, ctxFormulaMenu.SourceControl))
        ' If the menu opened on neither a box nor a label, the first box is used.
        If LabelIndex < 0 Then LabelIndex = 0
    End Sub
    ''' <summary>
    ''' Opens the overlay selector for the active chart, the same object as cCh after SetToActive.
    ''' </summary>
    Private Sub mnuQuickSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuQuickSelect.Click
        cCharts(ActiveChart).ShowOverlaySelector()
    End Sub
    ''' <summary>
    ''' Always acts on chart 0, whichever chart is active. Price data is refreshed only when the
    ''' overlay has just been turned on.
    ''' </summary>
    Private Sub mnu1and2Indicators_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu1and2Indicators.Click
        cCharts(0).Toggle(eOverlays.INDICATOR12OVERLAY)
        If cCharts(0).ChartSettings.Overlays.IsActive(eOverlays.INDICATOR12OVERLAY) Then PriceData.ForceRefresh()
        cCharts(0).Redraw()
    End Sub
    ''' <summary>
    ''' Toggles the MAGUESSOVERLAY overlay on the active chart and redraws that chart only.
    ''' </summary>
    Private Sub mnuEstimateEMA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEstimateEMA.Click
        cCh.Toggle(eOverlays.MAGUESSOVERLAY)
        cCh.Redraw()
    End Sub
    Private Sub mnu3and4Indicators_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu3and4indicators.Click

    End Sub
    ''' <summary>
    ''' Does nothing without a current ticker.
    ''' </summary>
    Private Sub mnuAddPrice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAddPrice.Click
        Try
            If CurrentCode = "" Then Exit Sub

            Dim frmAddPrice As New frmViewEdit
            Dim TodayClose As Double = 0

            ' A last record index of 0 or less counts as no data, so all four prices start at 0.
            ' Otherwise open, high, low and close are all set to the last close.
            If PriceData.AbsoluteLastRecord > 0 Then
                TodayClose = PriceData.Close(PriceData.AbsoluteLastRecord)
            End If

            With frmAddPrice
                .DisplayPrice(TodayClose, TodayClose, TodayClose, TodayClose, 0, 0, Now.Date, PriceData.Intraday, CurrentCode)
                ' Charts are redrawn only when the dialog reports that the price details were
                ' changed.
                If .DetailsAltered Then RedrawCharts(True)
            End With

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
    Private Sub mnuMainAllSMA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMainAllSMA.Click
        Try
            With cCh.ChartSettings.Overlays
                ' Same rule as the WMA entry: all three on turns all three off, and any other mix
                ' turns all three on. For example, only SMA2 on turns SMA1 and SMA3 on as well.
                If .IsActive(eOverlays.SMA1OVERLAY) And .IsActive(eOverlays.SMA2OVERLAY) And .IsActive(eOverlays.SMA3OVERLAY) Then
                    .DeactivateOverlay(eOverlays.SMA1OVERLAY)
                    .DeactivateOverlay(eOverlays.SMA2OVERLAY)
                    .DeactivateOverlay(eOverlays.SMA3OVERLAY)
                Else
                    .ActivateOverlay(eOverlays.SMA1OVERLAY, True)
                    .ActivateOverlay(eOverlays.SMA2OVERLAY, True)
                    .ActivateOverlay(eOverlays.SMA3OVERLAY, True)
                End If
                cCh.Redraw()
            End With

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
    Private Sub mnuEMAALLOverlay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEMAALLOverlay.Click
        Try
            With cCh.ChartSettings
                ' The line continuations join one And test over all three EMAs. A redraw follows
                ' after the With block in either case.
                If .Overlays.IsActive(eOverlays.EMA1OVERLAY) And _
                   .Overlays.IsActive(eOverlays.EMA2OVERLAY) And _
                   .Overlays.IsActive(eOverlays.EMA3OVERLAY) Then
                    .Overlays.DeactivateOverlay(eOverlays.EMA1OVERLAY)
                    .Overlays.DeactivateOverlay(eOverlays.EMA2OVERLAY)
                    .Overlays.DeactivateOverlay(eOverlays.EMA3OVERLAY)
                Else
                    .Overlays.ActivateOverlay(eOverlays.EMA1OVERLAY, True)
                    .Overlays.ActivateOverlay(eOverlays.EMA2OVERLAY, True)
                    .Overlays.ActivateOverlay(eOverlays.EMA3OVERLAY, True)
                End If
            End With
            cCh.Redraw()

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' Toggles grid lines on the active chart only. An error is logged and not passed on.
    ''' </summary>
    Private Sub mnuGridLinesOverlay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGridLinesOverlay.Click
        Try
            cCh.Toggle(eOverlays.GRIDLINESOVERLAY)
            RedrawCharts(CurrentCode)

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' Flips the ShowUDIFormulae overlay on the active chart and redraws it. This method has no
    ''' Handles clause.
    ''' </summary>
    Private Sub mnuShowUDIFormulae_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Try
            cCh.Toggle(eOverlays.ShowUDIFormulae)
            cCh.Redraw()

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
    Private Sub mnuUserDefMenu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) 'this is just a dummy-menu
    End Sub
    Private Sub mnuViewPrice_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewPrice.Click
        ViewEditPrice()
    End Sub
    Private Sub mnuRemoveFromWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRemoveFromWatch.Click
        ' Removes the ticker from the watch list whose ID WLP holds. Removing it from every list
        ' goes through RemovefromAllWatch.
        RemovefromWatch(WLP.WatchID)
    End Sub
    Private Sub mnuRemoveFromAllWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuRemoveFromAllWatch.Click
        RemovefromAllWatch()
    End Sub
    Private Sub mnuFlipChart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFlipChart.Click
    End Sub
    ''' <summary>
    ''' Reloads prices for StockCode using the current frequency and span, and limits them to the
    ''' fixed dates when zoomed with a fixed span. When records remain, the charts are redrawn and
    ''' the ticker is stored as the layout's last one viewed. Otherwise chart 0 shows a no-prices
    ''' message, the other charts are wiped and the price data is cleared. RefreshWL runs in both
    ''' cases.
    ''' </summary>
    Private Sub RedrawAllCharts(ByVal StockCode As String)

        If StockCode = "" Then Exit Sub

        Dim Frequency As eFrequency
        Dim Span As eSpan
        Dim I As Integer

        Try
            Span = PriceData.Span
            Frequency = PriceData.Frequency
            PriceData.LoadPrices(StockCode, Frequency, Span)
            If mvarZoomed AndAlso FixedDateSpan Then PriceData.RestrictToFixedSpan(FixedDateStart, FixedDateEnd)

            If PriceData.NumRecordsInSpan > 0 Then
                RedrawCharts(CurrentCode)
                Layouts.clsShared.cLayouts.Layout(LayoutID).LastTickerViewed = CurrentCode

            Else

                If PriceData.Intraday Then
                    ' The background is set before the message is drawn, so the text appears on
                    ' the window colour and not on whatever the chart last drew.
                    cCharts(0).PB.BackColor = SystemColors.Window 'has to be set to white
                    ' Bold is used for the headline only. The regular font is restored straight
                    ' after, so later drawing on this chart is not bold.
                    cCharts(0).PB.Font = New Font(cCharts(0).PB.Font, FontStyle.Bold)
                    ChartMessage("There are no Intraday prices for ticker '" & PriceData.Ticker & "'")
                    cCharts(0).PB.Font = New Font(cCharts(0).PB.Font, FontStyle.Regular)
                    ' The hint is printed at half the chart height plus 15, for example 415 on a
                    ' chart 800 high.
                    PrintOnChart("For Daily prices, select 'End-of-day charts' from the drop-down list in the top-right corner of your screen.", True, 0, cCharts(0).PB.Height / 2 + 15)

                Else

                    cCharts(0).PB.BackColor = SystemColors.Window
                    cCharts(0).PB.Font = New Font(cCharts(0).PB.Font, FontStyle.Bold)
                    ChartMessage("There are no End Of Day prices for ticker '" & PriceData.Ticker & "'")
                    cCharts(0).PB.Font = New Font(cCharts(0).PB.Font, FontStyle.Regular)

                End If

                ' Charts after the first are wiped so that none of them still shows the previous
                ' ticker.
                For I = 1 To ChartCount - 1
                    cCharts(I).Wipe()
                Next

                PriceData.ClearAll()
            End If

            RefreshWL()

        Catch ex As Exception
            ' Errors numbered 23500 have their description shown to the user in a message box. All
            ' other errors are only logged.
            If Err.Number = 23500 Then
                MsgBox(Err.Description)
            Else
                cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
            End If
        End Try

    End Sub
End Class
