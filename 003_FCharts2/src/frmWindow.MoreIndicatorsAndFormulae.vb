' Handles the chart window's indicator, overlay, formula, stock-maintenance and image-saving
' commands for the current chart `cCh` and its `PriceData`. Chart-type items set
' `ChartSettings.ChartType` and redraw. Overlay items flip an overlay through `IsActive`,
' `DeactivateOverlay` and `ActivateOverlay`, then redraw. The four formula text boxes are kept in
' step with settings keys `MainFormula0` to `MainFormula3` and with price-data formula slots 1 to
' 4. Delete, price edit, news and indicator-editor actions finish by redrawing. Chart images are
' written through `CopyCurrentChartToBitmap` or `CopyChartsToBitmap`, and one flag reports save
' failures back to the save menu.
Imports System.IO
Imports SJVars.clsShared
Imports CompanyDB2.clsGlobals
Imports FCGlobals.modGlobals
Imports FCGlobals.FCVar
Imports FCGlobals.FCSubs
Imports FCGlobals.modGetinput
Imports Parser.clsParser
Imports PriceDB2.clsGlobals
Imports WatchIndex.clsGlobals
Imports Cleanup.modSubs
Imports Formulae.modFormulae

Partial Public Class frmWindow
    Inherits Form

#Region " variabs "

    ''' <summary>
    ''' Reset to False at the start of `SaveChart(OutputFile, Format)` and set True only when that
    ''' overload catches an exception. `mnuMainSave_Click` reads it straight after the call. The
    ''' other save overloads leave it untouched.
    ''' </summary>
    Private mvarChartSaveFailed As Boolean

#End Region


#Region " Enable, Disable and allow access to indicators "

    ''' <summary>
    ''' Every chart-type handler follows this shape: assign the type on the current chart's
    ''' settings, then `Redraw("")`. Any exception is written to `cLog` with the method, so the user
    ''' sees nothing.
    ''' </summary>
    Private Sub mnuFI_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFI.Click

        Try
            cCh.ChartSettings.ChartType = FCGlobals.eChartTypes.FI
            cCh.Redraw("")

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub mnuATR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuATR.Click

        Try
            cCh.ChartSettings.ChartType = FCGlobals.eChartTypes.AverageTrueRange
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    Private Sub mnuVolatilityChart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVolatilityChart.Click

        Try
            cCh.ChartSettings.ChartType = FCGlobals.eChartTypes.Volatility
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub


    ''' <summary>
    ''' The `False` passed to `ActivateOverlay` fills the argument that `ToggleIndicator` calls
    ''' `ForceMulti`. Each click flips the Bollinger overlay between active and inactive.
    ''' </summary>
    Private Sub mnuMainBollinger_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMainBollinger.Click

        Try

            With cCh.ChartSettings.Overlays
                If .IsActive(Layouts.eOverlays.BOLLOVERLAY) Then
                    .DeactivateOverlay(Layouts.eOverlays.BOLLOVERLAY)
                Else
                    .ActivateOverlay(Layouts.eOverlays.BOLLOVERLAY, False)
                End If
            End With

            cCh.Redraw("")

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    Private Sub mnuCandlestickMA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCandleStickMA.Click

        Try
            cCh.ChartSettings.ChartType = FCGlobals.eChartTypes.ctJapaneseCandle
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    Private Sub mnuMainHilo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMainHilo.Click

        Try

            With cCh.ChartSettings.Overlays
                If .IsActive(Layouts.eOverlays.HILOOVERLAY) Then
                    .DeactivateOverlay(Layouts.eOverlays.HILOOVERLAY)
                Else
                    .ActivateOverlay(Layouts.eOverlays.HILOOVERLAY, False)
                End If
            End With

            cCh.Redraw("")

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    ''' <summary>
    ''' Comparing with the sector needs a sector code. When the company has none, the user is asked
    ''' for one. A non-empty answer is stored on `CurrentCompany` before the overlay is toggled.
    ''' </summary>
    Private Sub mnuCompareWithSector_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCompareWithSector.Click
        Dim Sec As String, Response As String

        Try
            With cCh.ChartSettings.Overlays

                Sec = CurrentCompany.Sector
                If Sec = "" Then
                    Response = GetInput("Sector not specified for this stock.  Please enter the sector code", "", 40, True)
                    If Response <> "" Then
                        CurrentCompany.Sector = Response
                        ' `Sec` is read back from the property rather than taken from `Response`.
                        Sec = CurrentCompany.Sector
                    End If
                End If
                ' An empty sector, whether blank on the company or answered blank, leaves the
                ' overlays unchanged and skips the redraw.
                If Sec <> "" Then

                    If .IsActive(Layouts.eOverlays.SECTOROVERLAY) Then
                        .DeactivateOverlay(Layouts.eOverlays.SECTOROVERLAY)
                    Else
                        ' Turning the sector overlay on first turns the second-stock overlay off,
                        ' so only one comparison is switched on by this item.
                        .DeactivateOverlay(Layouts.eOverlays.SECONDSTOCKOVERLAY)
                        .ActivateOverlay(Layouts.eOverlays.SECTOROVERLAY, False)
                    End If

                    cCh.Redraw("")
                End If

            End With

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    Private Sub mnuCompareTo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCompareTo.Click
        ' The stock asked for becomes the second code; comparing with it turns the sector
        ' comparison off, as the sector item turns this one off. An empty answer changes nothing.
        Dim Code As String = UCase(GetInput("Compare with which stock code?", PriceData.SecondCode, 40, True))
        If Code = "" Then Exit Sub
        SetSecondCode(Code)
        cCh.ChartSettings.Overlays.DeactivateOverlay(Layouts.eOverlays.SECTOROVERLAY)
        ' Unlike the toggle handlers, this calls `ActivateOverlay` without checking `IsActive`.
        ' Choosing another code therefore never switches the comparison off.
        cCh.ChartSettings.Overlays.ActivateOverlay(Layouts.eOverlays.SECONDSTOCKOVERLAY, False)
        cCh.Redraw("")
    End Sub


    Private Sub mnu3WayMom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnu3WayMom.Click

        Try
            cCh.ChartSettings.ChartType = FCGlobals.eChartTypes.ThreeWayMomentum
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    Private Sub mnuStochastics_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStochastics.Click

        Try
            cCh.ChartSettings.ChartType = FCGlobals.eChartTypes.FastStochastic
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    Private Sub mnuslowSto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSlowSto.Click

        Try
            cCh.ChartSettings.ChartType = FCGlobals.eChartTypes.SlowStochastic
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    Private Sub mnuMMA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMMA.Click

        Try
            With cCh.ChartSettings.Overlays
                If .IsActive(Layouts.eOverlays.MMAOVERLAY) Then
                    .DeactivateOverlay(Layouts.eOverlays.MMAOVERLAY)
                Else
                    .ActivateOverlay(Layouts.eOverlays.MMAOVERLAY, False)
                End If
            End With

            cCh.Redraw("")

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    Private Sub mnuOBV_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOBV.Click

        Try
            cCh.ChartSettings.ChartType = FCGlobals.eChartTypes.OnBalanceVolume
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    Private Sub mnuDTChart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDTChart.Click

        Try
            cCh.ChartSettings.ChartType = FCGlobals.eChartTypes.DowntrendsChart
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    Private Sub DoFlipChart(ByRef ChartIdx As Int32)


    End Sub

    ''' <summary>
    ''' Greys out the same four watch-list items that `EnableWatchMenus` re-enables.
    ''' </summary>
    Private Sub DisableWatchMenus()
        mnuAddToWatch.Enabled = False
        mnuMoveToWatch.Enabled = False
        mnuRemoveFromAllWatch.Enabled = False
        mnuRemoveFromWatch.Enabled = False

    End Sub

    Private Sub EnableWatchMenus()
        mnuAddToWatch.Enabled = True
        mnuMoveToWatch.Enabled = True
        mnuRemoveFromAllWatch.Enabled = True
        mnuRemoveFromWatch.Enabled = True
        ' Only the enabling path runs `MarkProMenuItems` over the watch-list drop-down, and
        ' disabling does not reverse it.
        MarkProMenuItems(mnuWatchLists.DropDownItems)
    End Sub

    ''' <summary>
    ''' Rebuilds the submenu from `cWLs` on each call. Clearing first keeps repeated calls from
    ''' stacking duplicate entries. Each item carries its list's `ID` in `Tag` for
    ''' `ctxAddToWatch_Click` and shows the list `Title`. An empty `cWLs` leaves an empty submenu.
    ''' </summary>
    Private Sub FillAddToWatchMenu()
        Dim mnuThis As ToolStripMenuItem
        mnuAddToWatch.DropDownItems.Clear()

        For Each W As WatchIndex.clsWatchListItem In WatchIndex.clsGlobals.cWLs
            mnuThis = New ToolStripMenuItem
            mnuThis.Tag = W.ID
            mnuThis.Text = W.Title
            mnuAddToWatch.DropDownItems.Add(mnuThis)
            AddHandler mnuThis.Click, AddressOf ctxAddToWatch_Click
        Next
    End Sub

    ''' <summary>
    ''' Built exactly like the add-to-watch submenu, but each item is wired to
    ''' `ctxMoveToWatch_Click`.
    ''' </summary>
    Private Sub FillMoveToWatchMenu()
        Dim mnuThis As ToolStripMenuItem
        mnuMoveToWatch.DropDownItems.Clear()
        For Each W As WatchIndex.clsWatchListItem In WatchIndex.clsGlobals.cWLs
            mnuThis = New ToolStripMenuItem
            mnuThis.Tag = W.ID
            mnuThis.Text = W.Title
            mnuMoveToWatch.DropDownItems.Add(mnuThis)
            AddHandler mnuThis.Click, AddressOf ctxMoveToWatch_Click
        Next
    End Sub

    ''' <summary>
    ''' Creates no items; it only relabels the entries already in `mnuAddToIndex`. Each entry must
    ''' be a `ToolStripMenuItem` whose `Tag` converts to an integer. Otherwise the loop stops, the
    ''' exception is logged, and later entries keep their old text.
    ''' </summary>
    Private Sub FillIndexMenu()
        Dim mnuThis As ToolStripMenuItem
        Try
            For Each mnuThis In mnuAddToIndex.DropDownItems
                ' For example, an item tagged 2 gets "Add to " followed by `IndexTitle(2)`.
                mnuThis.Text = "Add to " & IndexTitle(CInt(mnuThis.Tag))
            Next
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' This item flips the black price-bar setting, not the black-and-white candle setting.
    ''' </summary>
    Private Sub mnuBlackAndWhite_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBlackAndWhite.Click
        SetBWBars()
    End Sub

    Private Sub mnuCandleCenter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCandleCenter.Click

        Try
            cCh.ChartSettings.CandleCenterLine = Not cCh.ChartSettings.CandleCenterLine
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    Private Sub mnuThickPriceBars_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuThickPriceBars.Click
        cCh.ChartSettings.ThickPriceBars = Not cCh.ChartSettings.ThickPriceBars
        cCh.Redraw("")
    End Sub

    ''' <summary>
    ''' The loop variable is `Object`, so `.checked` is late-bound. The `TypeOf` test skips
    ''' drop-down entries that are not menu items, such as separators, which would otherwise fail on
    ''' `checked`.
    ''' </summary>
    Private Sub UntickAllMainChartEntries()
        Dim mnuThis As Object
        Try
            For Each mnuThis In mnuMainChart.DropDownItems

                If TypeOf (mnuThis) Is System.Windows.Forms.ToolStripMenuItem Then
                    mnuThis.checked = False
                End If
            Next mnuThis
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Same unticking as for the main-chart menu, applied to the indicator-charts drop-down.
    ''' </summary>
    Private Sub UntickAllSmallChartEntries()
        Dim mnuThis As Object
        Try
            For Each mnuThis In mnuIndicatorCharts.DropDownItems

                If TypeOf (mnuThis) Is System.Windows.Forms.ToolStripMenuItem Then
                    mnuThis.checked = False
                End If
            Next mnuThis
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Each call flips `BWCandles` and redraws the current chart, so two calls restore the original
    ''' look.
    ''' </summary>
    Private Sub SetBWCandles()
        cCh.ChartSettings.BWCandles = Not cCh.ChartSettings.BWCandles
        cCh.Redraw("")
    End Sub

    Private Sub SetBWBars()
        cCh.ChartSettings.BlackPriceBars = Not cCh.ChartSettings.BlackPriceBars
        cCh.Redraw("")
    End Sub

    Private Sub mnuAnnouncements_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAnnouncements.Click
        Dim Url As String

        On Error GoTo HandleError

        ' The setting is a URL template. Every "@@@" in it is replaced by the stock code, so a
        ' template ending "q=@@@" with code "ABC" visits a URL ending "q=ABC". An empty setting
        ' only shows the message.
        Url = cSettings.sGet("AnnounceURL", "")
        If Url = "" Then
            MsgBox("Please put a suitable URL in the company announcements box on the settings screen (The easiest way is to visit your favourite announcements site and copy the URL, replacing the stock code with @@@)")
        Else
            cWWW.WebSiteVisit(Replace(Url, "@@@", PriceData.StockCode))
        End If
        Exit Sub

HandleError:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())

    End Sub

    Private Sub mnuFundamentals_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFundamentals.Click

        Dim sURL As String
        On Error GoTo HandleError

        ' Two placeholders are filled: "@@@" becomes the whole stock code, then "#" becomes its
        ' first character. With code "XYZ", "a/#/@@@" becomes "a/X/XYZ". An empty code makes
        ' `Substring(0, 1)` throw, and the handler only logs it.
        sURL = cSettings.sGet("FundamentalsURL", "http://au.us.biz.yahoo.com/z/a/#/@@@.ax.html")

        cWWW.WebSiteVisit(Replace(Replace(sURL, "@@@", PriceData.StockCode), "#", PriceData.StockCode.Substring(0, 1)))
        Exit Sub

HandleError:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())

    End Sub

#End Region

#Region " Formula boxes "

    ''' <summary>
    ''' Saves the four boxes to settings and pushes them to the price data. It then reloads the
    ''' boxes from settings through `FillFormulaBoxes`, which pushes them to the price data a second
    ''' time. The boxes end up showing exactly what the settings return.
    ''' </summary>
    Private Sub StoreNewFormula()
        Dim I As Int32

        For I = 0 To 3
            cSettings.sSet("MainFormula" & I, txtFormula(I).Text)
        Next I

        FormulaeToPricedata()

        FillFormulaBoxes()

    End Sub

    ' Fills the dynamic formula boxes
    Public Sub FillFormulaBoxes()

        Dim bDummy As Boolean
        Dim i As Int32

        On Error GoTo HandleError

        ' Settings keys run `MainFormula0` to `MainFormula3`, matching the box index. The
        ' price-data slots are one higher.
        For i = 0 To 3
            txtFormula(i).Text = cSettings.sGet("MainFormula" & i, "")
            ToolTip1.SetToolTip(lblFormula(i), "Right-click to open formula builder.  Left-click for options.")

        Next i
        FormulaeToPricedata()
        Exit Sub

HandleError:

        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())

    End Sub

    ' Stores the formulae in the upper 4 boxes
    ' back into the actual pricedata object.
    Public Sub FormulaeToPricedata()
        Dim i As Integer

        For i = 0 To 3
            ' Box 0 goes to formula 1 and box 3 to formula 4.
            PriceData.SetFormula(i + 1, txtFormula(i).Text)
        Next i

    End Sub

    Private Sub ResetFormulaLabelColours()

        On Error GoTo HandleError

        Exit Sub

HandleError:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())

    End Sub

    Private Sub txtFormula_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub


#End Region

#Region " Delete current stock "

    ''' <summary>
    ''' Removes the current stock after a Yes to the confirmation, then moves the window to the next
    ''' ticker. Nothing happens when no code is current.
    ''' </summary>
    Private Sub DeleteThisStock()
        Dim nAns As Integer
        Dim bError As Boolean
        Dim NextCode As String

        On Error GoTo HandleError

        If CurrentCode <> "" Then
            nAns = MsgBox("This will erase all prices, transactions and history for '" & CurrentCode & "'. Are you sure?", MsgBoxStyle.YesNo)
            If nAns = vbYes Then
                ' The next ticker is looked up before erasing, while the current code is still in
                ' the watch list to step from. The filter is rebuilt after erasing.
                NextCode = WL.NextTicker(CurrentCode)
                EraseCompanyAndPrices(CurrentCode)
                WL.CreateFilter(WLP)

                RaiseEvent ChangeTicker(NextCode)
                DrawAllCharts(NextCode)
            End If

        End If

        Exit Sub

HandleError:

        ' Error 3021 (no current record) ends the method quietly. Error 23000 resumes at the
        ' statement after the one that failed, so deletion and redraw continue. Every other error
        ' is logged.
        Select Case Err.Number
            Case 3021
                ' No current record.
                Exit Sub
            Case 23000
                bError = True
                Resume Next
            Case Else

        End Select

        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
    End Sub

    ''' <summary>
    ''' Opens the view/edit dialog on the record under the active chart's pointer. A record outside
    ''' 0 to `AbsoluteLastRecord` does nothing.
    ''' </summary>
    Private Sub ViewEditPrice()
        Dim RecNo As Int32

        On Error GoTo HandleError

        RecNo = cCharts(ActiveChart).PointedToRecord

        If (RecNo >= 0) And (RecNo <= PriceData.AbsoluteLastRecord) Then

            Dim f As PriceDB2.frmViewEdit
            f = New PriceDB2.frmViewEdit
            f.DisplayPrice(PriceData.Open(RecNo), PriceData.High(RecNo), PriceData.Low(RecNo), PriceData.Close(RecNo), PriceData.Volume(RecNo), PriceData.OpenInterest(RecNo), PriceData.DateOfTrade(RecNo), PriceData.Intraday, CurrentCode)

            ' Only a changed record triggers work; the price data is refreshed before all charts
            ' are redrawn from it.
            If f.DetailsAltered Then
                PriceData.ForceRefresh()
                RedrawAllCharts(CurrentCode)
            End If

            f = Nothing

        End If

        Exit Sub

HandleError:

        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
    End Sub

#End Region

#Region " User-defined demo "

    Private Sub mnuAddNews_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAddNews.Click
        Dim CurrentRecord As Integer, CurrentDate As DateTime

        On Error GoTo HandleError

        ' The date a news item is filed under comes from the bar under the active chart's pointer.
        CurrentRecord = cCharts(ActiveChart).PointedToRecord
        If PriceData.Numberloaded > 0 Then
            ' A pointed-to record off the data falls back to the latest trade date. With no
            ' prices loaded at all, today's date is used instead.
            If (CurrentRecord >= 0) And (CurrentRecord <= PriceData.AbsoluteLastRecord) Then
                CurrentDate = PriceData.DateOfTrade(CurrentRecord)
            Else
                CurrentDate = PriceData.DateOfTrade(PriceData.AbsoluteLastRecord)
            End If
        Else
            CurrentDate = Now.Date
        End If
        ' The item is stored against the current code and the chosen date, and then every chart is
        ' redrawn.
        News.clsGlobals.cNews.EnterNewsItem(CurrentCode, CurrentDate)
        DrawAllCharts(CurrentCode)

        Exit Sub

HandleError:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
    End Sub


    Private Sub mnuEditUDI_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles UDISettingsToolStripMenuItem.Click
        Me.ShowUDIEditor()

    End Sub

    ''' <summary>
    ''' The indicator editor is told this window's chart ID. Only an OK result refreshes the price
    ''' data and redraws every chart; any other result changes nothing here.
    ''' </summary>
    Private Sub ShowUDIEditor()

        Dim f As Formulae.frmUDI

        f = New Formulae.frmUDI
        f.ChartID = Me.mvarID
        If f.ShowDialog = DialogResult.OK Then
            Me.PriceData.ForceRefresh()
            Me.DrawAllCharts(Me.CurrentCode)
        End If


    End Sub


#End Region

    ''' <summary>
    ''' Generic overlay toggle. `ForceMulti` is passed only when activating. It redraws through
    ''' `RedrawCharts(CurrentCode)` rather than `cCh.Redraw` as the menu handlers do.
    ''' </summary>
    Private Sub ToggleIndicator(ByVal Indicator As Layouts.eOverlays, ByVal ForceMulti As Boolean)

        Try
            With cCh.ChartSettings.Overlays
                If .IsActive(Indicator) Then
                    .DeactivateOverlay(Indicator)
                Else
                    .ActivateOverlay(Indicator, ForceMulti)
                End If
            End With
            RedrawCharts(CurrentCode)

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    ''' <summary>
    ''' Flips the stored `BoldPriceDetails` flag and sets the menu tick to the new value. All charts
    ''' are then redrawn with the new setting.
    ''' </summary>
    Private Sub ToggleFloatFont()
        On Error GoTo HandleError

        If cSettings.sGet("BoldPriceDetails", False) = True Then
            cSettings.sSet("BoldPriceDetails", False)
            tsmSetFloatWinBold.Checked = False
        Else
            cSettings.sSet("BoldPriceDetails", True)
            tsmSetFloatWinBold.Checked = True

        End If

        DrawAllCharts(CurrentCode)
        Exit Sub

HandleError:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
    End Sub

    Private Sub mnuMacdColour_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMACDColour.Click

        Try

            ' The setting defaults to True, so the first click on a fresh setup stores False.
            If cSettings.sGet("MACDMultiColour", True) Then
                cSettings.sSet("MACDMultiColour", False)
            Else
                cSettings.sSet("MACDMultiColour", True)
            End If

            cCh.Redraw("")


        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    Private Sub mnuGuppyMMA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGuppyMMA.Click

        Try
            cCh.ChartSettings.ChartType = FCGlobals.eChartTypes.GuppyMMA
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    ''' <summary>
    ''' Refreshes the price data only and draws nothing. Callers redraw afterwards if they need to.
    ''' </summary>
    Public Sub ForceRefreshAll()
        PriceData.ForceRefresh()


    End Sub

    Private Sub Show12BoxesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Show12FormulaBoxesToolStripMenuItem.Click
        ' The tick is flipped before `AfterChangingToolbars` runs, so any read of `Checked` there
        ' sees the new state.
        Me.Show12FormulaBoxesToolStripMenuItem.Checked = Not (Me.Show12FormulaBoxesToolStripMenuItem.Checked)
        AfterChangingToolbars()

    End Sub

    Private Sub mnuData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuData.Click

    End Sub

    ''' <summary>
    ''' Walks `cCharts` in order and stops at the first chart whose `ChartIndex` is not below
    ''' `ChartCount`. With `ChartCount` 2 and indices 0, 1, 2, 3, only charts 0 and 1 cancel their
    ''' zoom, and anything after the stopping point is skipped.
    ''' </summary>
    Public Sub CancelZoom()
        For Each c As Charting.clsChart In cCharts
            If c.ChartIndex >= ChartCount Then
                Exit For
            Else
                c.CancelZoom()
            End If
        Next
    End Sub

    Private Sub mnuMainSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMainSave.Click
        Dim OutputFile As String
        ' Suggests a PNG named from the cleaned stock code in `DATAPATH`. An empty return from the
        ' file chooser means the user cancelled, and nothing is saved or shown.
        OutputFile = cFileSel.GetOutputFilename("SAVING Chart Image", DATAPATH, CleanStockCode(CurrentCode) & "_chart.png", "*.png")
        If OutputFile <> "" Then
            SaveChart(OutputFile, System.Drawing.Imaging.ImageFormat.Png)
            ' SaveChart logs errors instead of raising them and records whether the write
            ' failed, so the message matches the outcome.
            If mvarChartSaveFailed Then
                MsgBox("Chart could not be saved as " & OutputFile)
            Else
                MsgBox("Chart saved as " & OutputFile)
            End If
        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' `Using` disposes the bitmap even when `Save` throws. A failure to copy the chart never
    ''' reaches `Save`. Either failure sets the flag and is logged.
    ''' </summary>
    Public Sub SaveChart(ByVal OutputFile As String, ByVal Format As System.Drawing.Imaging.ImageFormat)
        Dim bm As Bitmap

        Try
            mvarChartSaveFailed = False
            bm = CopyCurrentChartToBitmap()
            Using bm
                bm.Save(OutputFile, Format)
            End Using
        Catch ex As Exception
            mvarChartSaveFailed = True
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Writes to `OUTPUT_PATH` under a name built from the code, without asking the user or showing
    ''' a message. It leaves `mvarChartSaveFailed` unchanged.
    ''' </summary>
    Public Sub SaveChart(ByVal Format As System.Drawing.Imaging.ImageFormat)
        Dim bm As Bitmap

        Dim OutputFile As String

        Try
            OutputFile = Path.Combine(OUTPUT_PATH, CleanStockCode(CurrentCode) & "_chart.png")

            bm = CopyCurrentChartToBitmap()
            Using bm
                bm.Save(OutputFile, Format)
            End Using
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Saves the combined image of all charts from `CopyChartsToBitmap`; failures are only logged.
    ''' </summary>
    Public Sub SaveAllCharts(ByVal OutputFile As String, ByVal Format As System.Drawing.Imaging.ImageFormat)
        Dim bm As Bitmap

        Try
            bm = CopyChartsToBitmap()
            Using bm
                bm.Save(OutputFile, Format)
            End Using

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same file name as `SaveChart(Format)`, so for one stock each of these overwrites
    ''' the other's file.
    ''' </summary>
    Public Sub SaveAllCharts(ByVal Format As System.Drawing.Imaging.ImageFormat)
        Dim bm As Bitmap

        Dim OutputFile As String

        Try
            OutputFile = Path.Combine(OUTPUT_PATH, CleanStockCode(CurrentCode) & "_chart.png")

            bm = CopyChartsToBitmap()
            Using bm
                bm.Save(OutputFile, Format)
            End Using

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub
    Private Sub mnuDeleteThisStock_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDeleteThisStock.Click
        DeleteThisStock()
    End Sub

    Private Sub ShowStatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowStatusBarToolStripMenuItem.Click
        Me.ShowStatusBarToolStripMenuItem.Checked = Not (Me.ShowStatusBarToolStripMenuItem.Checked)
        Me.AfterChangingToolbars()

    End Sub

    ''' <summary>
    ''' Convenience overload that draws every chart for the code already current.
    ''' </summary>
    Public Sub DrawAllCharts()
        Me.DrawAllCharts(Me.CurrentCode)

    End Sub

End Class
