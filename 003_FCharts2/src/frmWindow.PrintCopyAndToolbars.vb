' Prints, copies to the clipboard and handles the toolbar and menu actions of the chart window,
' along with watchlist ticks, ticker stepping and the filter combos. Printing and copying build
' their output the same way: each chart's picFloat image is drawn on top and its PB image directly
' below, into one bitmap. Every drawing-mode button goes through SetDrawMode, which updates all
' charts, the toolbar ticks and the saved setting together. Toolbar toggles flip a menu check and
' then call AfterChangingToolbars to update visibility and redraw. The shared SuppressWLClick flag
' is raised while combos and the watchlist check list are filled in code, so the ItemCheck events
' those fills cause are ignored.
#Region " Imports "

Imports System.Drawing.Imaging
Imports System.Xml.Serialization
Imports System.IO
Imports System.Reflection
Imports WatchIndex
Imports FCGlobals
Imports SJVars
Imports SJVars.clsShared
Imports Cleanup
Imports Parser
Imports Lines
Imports System.Runtime.InteropServices

#End Region

Partial Public Class frmWindow
    Inherits System.Windows.Forms.Form

#Region " Other "

#Region " Private methods "

#Region " Tool strips "

    ''' <summary>
    ''' Syncs the colour buttons with SelectedColour: each button holds its colour in Tag, and only
    ''' buttons whose colour equals SelectedColour end up checked.
    ''' </summary>
    Private Sub ShowSelectedColour()
        Dim oDefaultColour As Color
        For Each tsb As ToolStripButton In tsbColours
            ' oDefaultColour is never assigned, so a button with no Tag is compared as the default
            ' Color value rather than failing the cast.
            Dim oBtnColour As Color = CType(If(tsb.Tag Is Nothing, oDefaultColour, tsb.Tag), Color)
            If oBtnColour = SelectedColour Then
                tsb.Checked = True
            Else
                tsb.Checked = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' One PrintDocument is shared by the print dialog and the preview dialog, so the preview
    ''' renders with the printer settings the user has just chosen.
    ''' </summary>
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        Dim PD As New Printing.PrintDocument()
        Dim PreviewDialog As New PrintPreviewDialog
        PreviewDialog.Document = PD
        Dim PrintDlg As New PrintDialog
        PrintDlg.Document = PD

        If PrintDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The page handler is attached only after OK, so a cancelled dialog leaves the
            ' document unused and nothing is drawn.
            AddHandler PD.PrintPage, AddressOf PD_PrintPage

            PD.PrinterSettings = PrintDlg.PrinterSettings

            ' Printing happens from the preview window; both the preview and the real print raise
            ' PrintPage through the same handler.
            PreviewDialog.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Prints the current chart on the given printer without asking, as auto-move does.
    ''' </summary>
    Public Sub PrintChart(ByVal Settings As Printing.PrinterSettings)
        Dim PD As New Printing.PrintDocument()
        PD.PrinterSettings = Settings
        ' Print raises PrintPage, so the handler must be attached before this call or the page
        ' comes out blank.
        AddHandler PD.PrintPage, AddressOf PD_PrintPage
        PD.Print()
    End Sub

    ''' <summary>
    ''' Shared PrintPage handler for both the dialog path and PrintChart.
    ''' </summary>
    Private Sub PD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        PrintNextPage(e)
    End Sub

    ''' <summary>
    ''' Renders the current chart on a separate, freshly built chart object sized to the page, so
    ''' the on-screen chart is not resized or redrawn.
    ''' </summary>
    Private Sub PrintNextPage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim PageBottom As Integer = 0
        Dim PageRight As Integer = 0
        Dim PageTop As Integer = 0

        Dim Borders As Charting.clsChartBorders

        Try
            ' PrintableArea is measured in hundredths of an inch; for example, a 10 by 7.5 inch
            ' area gives 1000 and 750.
            PageBottom = e.PageSettings.PrintableArea.Height
            PageRight = e.PageSettings.PrintableArea.Width
            PageTop = e.PageSettings.PrintableArea.Top

            Dim cc As Charting.clsChart

            Dim intH As Single
            Dim intW As Single

            ' In landscape, intH takes the page height and intW the width; in portrait the two are
            ' swapped before being passed to the border and resize calls.
            If e.PageSettings.Landscape Then
                intH = PageBottom
                intW = PageRight
            Else
                intH = PageRight
                intW = PageBottom
            End If

            ' The new chart shares this window's PriceData but takes its settings from the current
            ' chart (cCh) a few lines down.
            cc = New Charting.clsChart(-1, Nothing, PriceData)

            Dim css As Layouts.clsChartSettings = cCh.ChartSettings

            Borders = New Charting.clsChartBorders()
            Dim ShowVolume As Boolean = css.Overlays.IsActive(Layouts.eOverlays.VOLUMEOVERLAY)
            Dim ShowPrice As Boolean = css.Overlays.IsActive(Layouts.eOverlays.PRICEAXIS)
            ' If the borders cannot be computed for this size, the page is abandoned with a
            ' message and HasMorePages keeps its default.
            If Not Borders.Recalc(ShowVolume, ShowPrice, intH, intW) Then
                MsgBox("Unable to draw chart for printing")
                Exit Sub
            Else
                cc.chBorders = Borders
            End If
            cc.ApplySettings(css)
            ' The main picture gets intW minus 100 and the floating strip gets 100, so together
            ' they fill intW; with intW 750 that is 650 plus 100.
            cc.ResizePBForPrinting(intH, (intW - 100))
            cc.ResizePicFloatForPrinting(intH, 100)
            If cc.Draw(CurrentCode) Then
                Dim pb As Bitmap = cc.PB.Image
                Dim pbPF As Bitmap = cc.picFloat.Image

                ' Output width follows the main picture only, and its height is the sum of both
                ' images.
                Dim pbOUT As New Bitmap(pb.Width, pb.Height + pbPF.Height)
                Dim g As System.Drawing.Graphics

                g = System.Drawing.Graphics.FromImage(pbOUT)
                g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

                ' Floating strip at the top, main chart directly beneath it, the same stacking
                ' used by the clipboard copies.
                g.DrawImage(pbPF, New Point(0, 0))
                g.DrawImage(pb, New Point(0, pbPF.Height))

                g.Dispose()

                Dim gout As Drawing.Graphics = e.Graphics

                ' The composed bitmap is placed at the printable area's top-left corner and
                ' disposed once drawn.
                gout.DrawImage(pbOUT, e.PageSettings.PrintableArea.Left, e.PageSettings.PrintableArea.Top)
                pbOUT.Dispose()
            Else
                MsgBox("Failed to print chart")
            End If
            ' Each print job is a single page.
            e.HasMorePages = False
        Catch ex As Exception
            ' Any exception is logged as a minor error and is not rethrown to the printing code.
            cLog.ShowMinorError(ex, MethodBase.GetCurrentMethod, False)
        End Try
    End Sub

    Private Sub CopyChartToClipboardToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopyChartToClipboardToolStripMenuItem.Click
        Dim bm As Bitmap = CopyCurrentChartToBitmap()

        ' The clipboard is cleared first, so only the new image is left on it.
        Clipboard.Clear()
        Clipboard.SetImage(bm)
    End Sub

    ''' <summary>
    ''' Fetches one intraday quote for the current ticker, saves it as a price record and redraws
    ''' every chart from the refreshed data.
    ''' </summary>
    Public Sub DownloadIntradayPrice()
        Dim iY As New Downloader.clsIntradayY()

        ' The URL template comes from the "IntradayURL" setting, falling back to the built-in
        ' default when that setting is absent.
        Dim source As String = iY.GrabData(cSettings.sGet("IntradayURL", "http://quote.yahoo.com/d/quotes.csv?s=@@@&f=omd1t1l1v&e=.csv"), CurrentCode, ".ax")

        ' A result beginning with "ERROR:" is treated as a failed download, and nothing is saved
        ' or redrawn.
        If Not source.StartsWith("ERROR:") Then
            Dim cToday As PriceDB2.clsPrice = iY.DataRowToPrice(source)
            cToday.Ticker = CurrentCode

            Dim cEOD As New PriceDB2.clsEODDB()
            ' Ticker is set from CurrentCode before saving, so the record is stored under the code
            ' being viewed.
            cEOD.AddPriceToDisk(cToday, True)

            ' The price cache is forced to reload so that the redraw below includes the record
            ' just written.
            PriceData.ForceRefresh()

            RedrawAllCharts(CurrentCode)
        End If
    End Sub

    ''' <summary>
    ''' Opens a CSV file in its associated program, waits for the user to confirm, and then deletes
    ''' the file.
    ''' </summary>
    Private Sub EditPriceDataInSpreadsheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditPriceDataInSpreadsheetToolStripMenuItem.Click
        Dim CsvFile As String
        CsvFile = "xyz.csv"
        cFile.RunFile(CsvFile)

        ' The loop repeats until the user cancels or the file can be read; a read that returns
        ' False is taken to mean the file is still open elsewhere.
        Do
            Dim dr As MsgBoxResult = MsgBox("Once you've closed the file, click OK to reimport the data, or cancel to discard any changes.", MsgBoxStyle.OkCancel)

            If dr = MsgBoxResult.Ok Then
                Dim sRet As String
                sRet = ""
                ' sRet is filled by the read, but only the success flag is used here.
                If cFile.ReadTextFile(CsvFile, sRet) = False Then
                    MsgBox("You must close the csv file before attempting to reimport it.")
                Else
                    Exit Do
                End If
            Else
                Exit Do
            End If
        Loop

        ' The file is erased on both OK and Cancel, once it exists.
        If cFile.FileExists(CsvFile) Then
            cFile.EraseFile(CsvFile)
        End If
    End Sub

    Private Sub CopyAllChartsToClipboadToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopyAllChartsToClipboadToolStripMenuItem.Click
        Dim bm As Bitmap = CopyChartsToBitmap()

        Clipboard.Clear()
        Clipboard.SetImage(bm)
    End Sub

    ''' <summary>
    ''' Stacks every active chart into one bitmap on the background colour; its width is taken from
    ''' the current chart.
    ''' </summary>
    Public Function CopyChartsToBitmap() As Bitmap
        Dim bmOut As Bitmap
        Dim g As System.Drawing.Graphics

        Dim intHeight = 0
        Dim intWidth = 0

        ' Height is the sum, over the first ChartCount charts, of each floating-strip height plus
        ' each main-picture height; for example two charts of 30 plus 200 give 460.
        For intLoopA = 1 To ChartCount
            With cCharts(intLoopA - 1)
                intHeight += .picFloat.Height + .PB.Height
            End With
        Next

        intWidth = cCh.PB.Width

        bmOut = New Bitmap(intWidth, intHeight)
        g = Drawing.Graphics.FromImage(bmOut)

        ' Filling with the background colour first makes any area that no image covers match the
        ' chart background.
        g.Clear(modColours.BackgroundColour)

        Dim TopSoFar As Integer = 0

        Dim cC As Charting.clsChart

        Dim cBM1 As Bitmap
        Dim cBM2 As Bitmap
        For intLoop = 1 To ChartCount
            cC = cCharts(intLoop - 1)
            cBM1 = cC.PB.Image
            cBM2 = cC.picFloat.Image

            ' TopSoFar moves down by each image's height, so every chart's strip sits directly
            ' under the previous chart's main picture.
            g.DrawImage(cBM2, New Point(0, TopSoFar))
            TopSoFar += cBM2.Height
            g.DrawImage(cBM1, New Point(0, TopSoFar))
            TopSoFar += cBM1.Height
        Next
        g.Dispose()
        Return bmOut
    End Function

    ''' <summary>
    ''' Composes only the current chart: floating strip on top and main picture below, with the
    ''' width taken from the main picture.
    ''' </summary>
    Public Function CopyCurrentChartToBitmap() As Bitmap
        Dim bmOut As Bitmap
        Dim g As System.Drawing.Graphics

        Dim cBM1 As Bitmap = cCh.PB.Image
        Dim cBM2 As Bitmap = cCh.picFloat.Image

        bmOut = New Bitmap(cBM1.Width, cBM1.Height + cBM2.Height)
        g = Drawing.Graphics.FromImage(bmOut)

        g.DrawImage(cBM2, New Point(0, 0))
        g.DrawImage(cBM1, New Point(0, cBM2.Height))

        g.Dispose()
        Return bmOut
    End Function

    ''' <summary>
    ''' Only ever switches trend lines on, and only when the drawing toolbar is shown and a current
    ''' chart exists.
    ''' </summary>
    Private Sub EnableTrendLinesIfDrawingActive()
        If ShowDrawingToolsToolStripMenuItem.Checked AndAlso cCh IsNot Nothing Then
            cCh.ChartSettings.ShowTrendlines = True
        End If
    End Sub

    ''' <summary>
    ''' Single entry point for changing the line mode: stores it in eDrawmode, passes it to every
    ''' non-Nothing chart, refreshes the button ticks and saves it.
    ''' </summary>
    Private Sub SetDrawMode(ByVal NewDrawMode As eLineModes)
        Try
            eDrawmode = NewDrawMode
            For Each cc As Charting.clsChart In cCharts
                If cc IsNot Nothing Then
                    cc.SetDrawMode(NewDrawMode)
                End If
            Next
            TickDrawButton()
            ' Saved under "LineDrawMode", so the mode is kept between sessions.
            cSettings.sSet("LineDrawMode", NewDrawMode)
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Clears every drawing button and then checks the one matching eDrawmode; a mode not listed in
    ''' the Select leaves all of them unchecked.
    ''' </summary>
    Private Sub TickDrawButton()
        'set yourself as checked
        Try
            ' Buttons are matched by name prefix, compared case-insensitively, so a new draw
            ' button only needs a "tsbdraw" name to be cleared here.
            For Each btn As ToolStripItem In ToolStripDrawing.Items
                If btn.Name.ToLower.StartsWith("tsbdraw") Then
                    Dim btnS As ToolStripButton = CType(btn, ToolStripButton)
                    btnS.Checked = False
                End If
            Next
            Select Case eDrawmode
                Case eLineModes.eAPF
                    tsbDrawPitchfork.Checked = True
                Case eLineModes.eArc
                    tsbDrawArc.Checked = True
                Case eLineModes.eBox
                    tsbDrawBox.Checked = True
                Case eLineModes.eCircle
                    tsbDrawCircle.Checked = True
                Case eLineModes.eText
                    tsbDrawText.Checked = True
                Case eLineModes.eEllipse
                    tsbDrawOval.Checked = True
                Case eLineModes.eFan
                    tsbDrawFan.Checked = True
                Case eLineModes.eHFib
                    tsbDrawHFib.Checked = True
                Case eLineModes.eInfinite
                    tsbDrawInfinite.Checked = True
                Case eLineModes.eLSQR
                    tsbDrawLSQR.Checked = True
                Case eLineModes.eParallel
                    tsbDrawParallel.Checked = True
                Case eLineModes.eFixedParallel
                    tsbDrawParallelFixed.Checked = True
                Case eLineModes.ePlain
                    tsbDrawLine.Checked = True
                Case eLineModes.eVFib
                    tsbDrawFib.Checked = True
                Case eLineModes.eTrough
                    tsbDrawTrough.Checked = True
                Case eLineModes.ePeak
                    tsbDrawPeak.Checked = True
                Case eLineModes.eTargets
                    tsbDrawTargets.Checked = True
            End Select
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub tsbDrawInfinite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDrawInfinite.Click
        SetDrawMode(eLineModes.eInfinite)
    End Sub

    ''' <summary>
    ''' Applies a toolbar change: updates control visibility and then redraws each active chart,
    ''' since the space left for the charts may have changed.
    ''' </summary>
    Private Sub AfterChangingToolbars()
        UpdateToolbarVisibility()
        For intLoop = 0 To ChartCount - 1
            Dim cc As Charting.clsChart = cCharts(intLoop)

            cc.Redraw("")
        Next
    End Sub

#Region " Draw tab "

    Private Sub tsbFibSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFibSetup.Click
        ' Its OK stores the levels, colours and styles the fib lines are drawn with.
        Dim f As New Lines.frmFibSetup
        f.Show()
    End Sub

    Private Sub tsbDrawParallelFixed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDrawParallelFixed.Click
        SetDrawMode(eLineModes.eFixedParallel)
    End Sub

    Private Sub tsbDrawPeak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDrawPeak.Click
        SetDrawMode(eLineModes.ePeak)
    End Sub

    Private Sub tsbDrawTrough_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDrawTrough.Click
        SetDrawMode(eLineModes.eTrough)
    End Sub

    Private Sub tsbDrawTargets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDrawTargets.Click
        SetDrawMode(eLineModes.eTargets)
    End Sub

#End Region

#Region " View layout "

    Public Sub ToggleInfoToolbar()
        ShowInfoBarsToolStripMenuItem.Checked = Not ShowInfoBarsToolStripMenuItem.Checked
        AfterChangingToolbars()
    End Sub

    Public Sub ToggleLayoutToolbar()
        ShowLayoutsToolStripMenuItem.Checked = Not ShowLayoutsToolStripMenuItem.Checked
        AfterChangingToolbars()
    End Sub

    Public Sub ToggleDrawingToolbar()
        ShowDrawingToolsToolStripMenuItem.Checked = Not ShowDrawingToolsToolStripMenuItem.Checked
        AfterChangingToolbars()
    End Sub

    Public Sub ToggleStatusToolbar()
        ShowStatusBarToolStripMenuItem.Checked = Not ShowStatusBarToolStripMenuItem.Checked
        AfterChangingToolbars()
    End Sub

    ''' <summary>
    ''' Acts as a master switch: if the status bar or the info bars are showing, all four items are
    ''' hidden; otherwise all four are shown.
    ''' </summary>
    Public Sub ToggleAllToolbars()
        Dim blNewValue As Boolean = True
        If ShowStatusBarToolStripMenuItem.Checked Or ShowInfoBarsToolStripMenuItem.Checked Then
            blNewValue = False
        End If
        Show12FormulaBoxesToolStripMenuItem.Checked = blNewValue
        ShowStatusBarToolStripMenuItem.Checked = blNewValue
        ShowInfoBarsToolStripMenuItem.Checked = blNewValue
        ShowDrawingToolsToolStripMenuItem.Checked = blNewValue
        AfterChangingToolbars()
    End Sub

#End Region

#Region " Chart count "

    ''' <summary>
    ''' The count is raised and the windows and charts refreshed after the message.
    ''' </summary>
    Public Sub IncreaseChartCount()
        If ChartCount >= 2 Then
            MsgBox(2 & " is the maximum number of chart windows allowed in FCharts SE. FCharts Pro allows " & 7 & ".")
        End If
        ChartCount += 1
        DisplayActiveChartWindows()
        RepaintCharts()
    End Sub

    Public Sub DecreaseChartCount()
        DecreaseChartCount(ChartCount - 1)
    End Sub

    ''' <summary>
    ''' Removes the chart at a zero-based index while keeping the active charts contiguous at the
    ''' front of cCharts.
    ''' </summary>
    Public Sub DecreaseChartCount(ByVal ChartToRemove As Integer)
        'and shift everything down by one
        If ChartCount = 1 Then
            MsgBox("You can't remove the last chart window")
            Exit Sub
        End If
        ' Removing the last active chart only needs the count lowered; its object stays in the
        ' array past the count.
        If ChartToRemove = ChartCount - 1 Then
            'the last one, so this is easy
            ChartCount -= 1
            DisplayActiveChartWindows()
        Else
            'not the last one, so we need to swap it to the end then remove
            Dim chOUT As Charting.clsChart = cCharts(ChartToRemove)
            ' Shifts the later charts down one place and puts the removed object at the old last
            ' slot; for example, with 4 charts, removing index 1 leaves the order 0, 2, 3, 1 and a
            ' count of 3.
            For intLoop = ChartToRemove To ChartCount - 2
                cCharts(intLoop) = cCharts(intLoop + 1)
            Next
            cCharts(ChartCount - 1) = chOUT
            ChartCount -= 1
            DisplayActiveChartWindows()
        End If
        RepaintCharts()
    End Sub

#End Region

#End Region

#End Region

#Region " More "

#Region " Chart types "

    ''' <summary>
    ''' Changes the chart type of the current chart only; other chart windows are left alone.
    ''' </summary>
    Private Sub mnuAroon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAroon.Click
        Try
            cCh.ChartSettings.ChartType = FCGlobals.eChartTypes.Aroon
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub mnuAroonOsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAroonOsc.Click
        Try
            cCh.ChartSettings.ChartType = FCGlobals.eChartTypes.AroonOsc
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

#End Region

#End Region

#Region " Watchlists "

    Private Sub mnuAddToWatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddToWatch.Click
    End Sub

    Private Sub mnuAddToWatch_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddToWatch.DropDownOpening
        TickWatchlists(mnuAddToWatch)
    End Sub

    ''' <summary>
    ''' Ticks each watchlist item in a drop-down whose Tag ID contains the current company; if the
    ''' ticker is not in use, the ticks are left as they were.
    ''' </summary>
    Private Sub TickWatchlists(ByRef MNUPARENT As ToolStripMenuItem)
        If CompanyDB2.clsShared.cCo.TickerUsed(CurrentCode) = True Then
            For Each mni As ToolStripMenuItem In MNUPARENT.DropDownItems
                ' Each menu item's Tag is expected to hold a watchlist ID.
                Dim WLID As Integer = mni.Tag
                If CurrentCompany.InWatchByID(WLID) Then
                    mni.Checked = True
                Else
                    mni.Checked = False
                End If
            Next
        End If
    End Sub

    Private Sub mnuMoveToWatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMoveToWatch.Click
    End Sub

    Private Sub mnuMoveToWatch_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuMoveToWatch.DropDownOpening
        TickWatchlists(mnuMoveToWatch)
    End Sub

#End Region

#Region " Show watchlists "

    Private Sub WatchlistsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowWatchlistsToolStripMenuItem.Checked = Not ShowWatchlistsToolStripMenuItem.Checked
        AfterChangingToolbars()
    End Sub

    ''' <summary>
    ''' Does nothing while the watchlist panel is hidden; otherwise refills the check list and ticks
    ''' the lists the current company belongs to.
    ''' </summary>
    Public Sub RefreshWL()
        If ShowWatchlistsToolStripMenuItem.Checked Then
            ' Filling and ticking raise ItemCheck, and this flag stops chkboxWL_ItemCheck from
            ' treating those changes as user edits.
            SuppressWLClick = True
            clsGlobals.cWLs.FillWatchListCheckList(chkboxWL)
            clsGlobals.cWLs.TickWL(chkboxWL, CurrentCompany)
            SuppressWLClick = False
        End If
    End Sub

    ''' <summary>
    ''' ItemCheck fires before the check state changes, so e.NewValue gives the state the user is
    ''' moving to.
    ''' </summary>
    Private Sub chkboxWL_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chkboxWL.ItemCheck
        If SuppressWLClick Then Exit Sub
        Dim cb As CheckedListBox = CType(sender, CheckedListBox)
        ' The watchlist is taken from the list's selected item.
        Dim w As clsWatchListItem = cb.SelectedItem

        Try
            ' Checking adds the company to the watchlist and raises that list's count; unchecking
            ' does the reverse.
            If e.NewValue = CheckState.Checked Then
                CurrentCompany.AddToWatchByID(w.ID)
                WL.AddToWatchCount(w.ID)
            Else
                CurrentCompany.RemoveFromWatchByID(w.ID)
                WL.DeductFromWatchCount(w.ID)
            End If
            ' Combos are rebuilt after a membership change so that the ticker, watchlist and
            ' rating filters reflect it.
            UpdateCombos(WL, CurrentCode, PriceData.Intraday, WLP.Rating, WLP.WatchID, PriceData.Span, PriceData.Frequency, mvarZoomed)
            Refresh()
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

#End Region

#Region " Scroll tickers "

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        ShowNextTicker()
    End Sub

    ''' <summary>
    ''' Steps to the next ticker in the current filter list, wrapping or not as WL.NextTicker
    ''' decides.
    ''' </summary>
    Public Sub ShowNextTicker()
        Try
            cmbCode.Text = WL.NextTicker(cmbCode.Text)
            ' With Alt held, the change is raised as an event for all windows; otherwise only this
            ' window's charts are redrawn.
            If FCGlobals.FCSubs.AltKeyHeld Then
                RaiseEvent ChangeAllWindows(cmbCode.Text)
            Else
                DrawAllCharts(cmbCode.Text)
            End If

            cmbCode.Focus()
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        ShowPrevTicker()
    End Sub

    Public Sub ShowPrevTicker()
        Try
            cmbCode.Text = WL.PreviousTicker(cmbCode.Text)
            If FCGlobals.FCSubs.AltKeyHeld Then
                RaiseEvent ChangeAllWindows(cmbCode.Text)
            Else
                DrawAllCharts(cmbCode.Text)
            End If
            cmbCode.Focus()
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

#End Region

#Region " Code and filter stuff "

    Private Sub cmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        ClickedShow()
    End Sub

    ''' <summary>
    ''' Shows the ticker typed in the code box, with the Shift and Alt modifiers choosing which
    ''' windows are affected.
    ''' </summary>
    Public Sub ClickedShow()
        Try
            If cmbCode.Text.Trim = "" Then
                MsgBox("Please enter a ticker in the code box")
                cmbCode.Focus()
                Exit Sub
            End If
            ' The refresh timer is stopped while charts change, and it is restarted on both the
            ' success and the error path.
            RaiseEvent StopRefreshTimer()
            ' Shift plus Alt draws nothing, but the code is still added to the history and saved
            ' below.
            If FCGlobals.FCSubs.ShiftKeyHeld And FCGlobals.FCSubs.AltKeyHeld Then
            ElseIf FCGlobals.FCSubs.ShiftKeyHeld Then
                RaiseEvent NewChart(cmbCode.Text)
            ElseIf FCGlobals.FCSubs.AltKeyHeld Then
                RaiseEvent ChangeAllWindows(cmbCode.Text)
            Else
                DrawAllCharts(cmbCode.Text)
            End If

            ' Adds the code to the combo's list and saves it as "LastUsedTicker".
            AddCode(cmbCode, cmbCode.Text)
            cSettings.sSet("LastUsedTicker", cmbCode.Text)
            RaiseEvent StartRefreshTimer()
        Catch ex As Exception
            cLog.AddError(ex, MethodBase.GetCurrentMethod)
            RaiseEvent StartRefreshTimer()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the filter from a watch ID and rating and refills the code, watchlist, rating,
    ''' title, frequency and span combos.
    ''' </summary>
    Private Sub FillCombos(ByVal WatchId As Integer, ByVal Rating As Integer)
        SuppressWLClick = True
        Dim cFilter As New clsFilter()
        Dim cFP As New clsFilterParam()
        cFP.WatchID = WatchId
        cFP.Rating = Rating

        cFilter.CreateFilter(cFP)

        ' If the typed code is not in the new filter, the code box is cleared so it cannot show a
        ' ticker outside the filter.
        cFilter.ChangeCurrentTo(cmbCode.Text)
        If cFilter.CurrentTicker <> cmbCode.Text Then
            cmbCode.Text = ""
        End If

        cFilter.FillWatchListCombo(Me.cmbWatchList)
        FillRatings(cmbRating, cFilter)
        cFilter.FillTitles(cmbTitles)
        FindTickerInTitleCombo(cmbCode.Text, cmbTitles)

        ' Frequency and span are reset to daily and three months (eSpan.QUARTER) whenever the
        ' filter combos are refilled.
        FCSubs.FillFrequency(cmbFrequency, False)
        FCSubs.SelectFrequencyInCombo(cmbFrequency, eFrequency.Daily)

        FCSubs.FillSpanCombo(cmbSpan, False)
        FCSubs.SelectSpanInCombo(cmbSpan, False, eSpan.QUARTER)
        SuppressWLClick = False
    End Sub

    ''' <summary>
    ''' Brings the combos into line with the chart's state without firing watchlist handlers; a
    ''' ticker that does not exist leaves the code box blank.
    ''' </summary>
    Private Sub UpdateCombos(ByVal cFilter As clsFilter, ByVal CurrentCode As String, ByVal Intraday As Boolean, ByVal Rating As Integer, ByVal WatchID As Integer, ByVal Span As FCGlobals.eSpan, ByVal Frequency As FCGlobals.eFrequency, ByVal Zoomed As Boolean)
        SuppressWLClick = True
        If CompanyDB2.clsShared.cCo.TickerExists(CurrentCode) Then
            cmbCode.Text = CurrentCode
        Else
            cmbCode.Text = ""
        End If
        Try
            UpdateSpanCombo(Span, Frequency, Intraday)
            UpdateWLCombo(cFilter, WatchID, Rating)
            UpdateFrequencyCombo(Frequency, Intraday)
            HighlightTickerBox()
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
        ' Set outside the Try, so the zoom tick is still updated when one of the combo updates
        ' fails.
        chkZoomed.Checked = Zoomed
        SuppressWLClick = False
    End Sub

    ''' <summary>
    ''' Refills the span list only when it has to, then selects Span.
    ''' </summary>
    Private Sub UpdateSpanCombo(ByVal Span As FCGlobals.eSpan, ByVal Frequency As FCGlobals.eFrequency, ByVal Intraday As Boolean)
        Try
            ' Refills when the intraday flag differs from the list now shown, or when the list is
            ' empty; for example, a daily list with Intraday True is refilled with intraday spans
            ' and ShowingIntradayCombo becomes True.
            If (ShowingIntradayCombo And Not Intraday) Or (Not ShowingIntradayCombo And Intraday) Or cmbSpan.Items.Count = 0 Then
                FCSubs.FillSpanCombo(cmbSpan, Intraday)
                SetupFrequencyCombo(Frequency, Intraday)
                ShowingIntradayCombo = Intraday
            End If
            FCSubs.SelectSpanInCombo(cmbSpan, Intraday, Span)
        Catch ex As Exception
            cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

#End Region

#End Region

End Class
