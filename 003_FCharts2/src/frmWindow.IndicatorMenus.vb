' Handles the chart window's indicator and overlay menus, plus deleting one price bar, erasing all
' stored prices and dragging the status strip. Most handlers either set the chart type in
' cCh.ChartSettings or flip one overlay in cCh.ChartSettings.Overlays, then call cCh.Redraw so
' only that chart changes. The gain overlays and the delete and erase commands refresh every
' chart, through RedrawCharts or RedrawAllCharts. The status drag keeps MovingStatus and xOffset
' across three mouse handlers and PlaceStatus, and its limits come from the strip width that
' RedrawCharts(String) sets. Errors are passed to cLog.AddAction rather than shown to the user.
Imports FCGlobals
Imports SJVars
Imports SJVars.clsShared
Imports Layouts
Imports Intraday
Imports news.clsNewsItem

Partial Public Class frmWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that the picStatus_MouseDown, MouseMove and MouseUp handlers below
    ''' can bind to it with Handles clauses.
    ''' </summary>
    Private WithEvents picStatus As System.Windows.Forms.PictureBox

    Private Sub mnuMainRawData_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuMainRawData.Click
        ' With On Error and Resume Next, a logged error resumes at the statement after the one
        ' that failed, so the handler never stops early because of an error.
        On Error GoTo ErrorRoutine
        Exit Sub
ErrorRoutine:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    ''' <summary>
    ''' Each chart-type handler sets ChartType on the chart held in cCh and then redraws only that
    ''' chart, so the other charts keep their own types.
    ''' </summary>
    Private Sub mnuMACD_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuMACD.Click
        cCh.ChartSettings.ChartType = eChartTypes.ctMACD
        cCh.Redraw("")
    End Sub

    Private Sub mnuCoppock_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuCoppock.Click
        cCh.ChartSettings.ChartType = eChartTypes.eCoppock
        cCh.Redraw("")
    End Sub

    ''' <summary>
    ''' The clicked control's Tag is read late-bound and converted to Integer, and it picks which
    ''' InIndex entry is set. This only ever sets an entry to True and never clears one.
    ''' </summary>
    Private Sub ctxAddToIndex_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs)
        Dim whichOne As Integer = eventSender.tag
        CurrentCompany.InIndex(whichOne) = True
    End Sub
    ''' <summary>
    ''' Same pattern as mnuMACD_Click, but inside Try, so an error in setting the type or redrawing
    ''' is logged instead of reaching the caller.
    ''' </summary>
    Private Sub mnuZMACD_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuZMACD.Click
        Try
            cCh.ChartSettings.ChartType = eChartTypes.ctMACDzerocentred
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub
    ''' <summary>
    ''' The three EMA menu items share this handler, and each item's Tag (1, 2 or 3) chooses the
    ''' overlay. A Tag outside 1 to 3 matches no Case, so nothing is toggled but the chart is still
    ''' redrawn.
    ''' </summary>
    Private Sub mnuMainEMA_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuMainEMA1.Click, mnuMainEMA2.Click, mnuMainEMA3.Click
        Dim i As Integer = eventSender.tag
        On Error GoTo ErrorRoutine
        Select Case i
            Case 1
                cCh.Toggle(eOverlays.EMA1OVERLAY)
            Case 2
                cCh.Toggle(eOverlays.EMA2OVERLAY)
            Case 3
                cCh.Toggle(eOverlays.EMA3OVERLAY)
        End Select
        cCh.Redraw("")
        Exit Sub
ErrorRoutine:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    ''' <summary>
    ''' Mirrors mnuMainEMA_Click for the three SMA overlays, again chosen by Tag 1 to 3.
    ''' </summary>
    Private Sub mnuMainSMA_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuMainSMA1.Click, mnuMainSMA2.Click, mnuMainSMA3.Click
        Dim i As Integer = eventSender.tag
        On Error GoTo ErrorRoutine
        Select Case i
            Case 1
                cCh.Toggle(eOverlays.SMA1OVERLAY)
            Case 2
                cCh.Toggle(eOverlays.SMA2OVERLAY)
            Case 3
                cCh.Toggle(eOverlays.SMA3OVERLAY)
        End Select
        cCh.Redraw("")
        Exit Sub
ErrorRoutine:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next

    End Sub
    ''' <summary>
    ''' Flips the ShowTrendlines setting on cCh only, so each clicked chart keeps its own state.
    ''' </summary>
    Private Sub mnuTrendLines_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuTrendLines.Click
        cCh.ChartSettings.ShowTrendlines = Not cCh.ChartSettings.ShowTrendlines
        cCh.Redraw("")
    End Sub



    ''' <summary>
    ''' Unlike its neighbours, this goes through the form's ToggleIndicator helper and makes no
    ''' Redraw call of its own.
    ''' </summary>
    Private Sub mnuPivot_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuPivot.Click
        ToggleIndicator(eOverlays.PIVOTPOINTLINES, True)
    End Sub
    Private Sub mnuNewsAndEvents_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles NewsToolStripMenuItem.Click
        ' Toggle flips the news overlay whatever its current state, so two clicks bring back the
        ' original view.
        cCh.Toggle(eOverlays.NEWSOVERLAY)
        cCh.Redraw("")
    End Sub

    Private Sub mnuExDivDate_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuExDivDate.Click

    End Sub

    Private Sub mnuMainPlain_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuMainPlain.Click
        Try
            ' Clears every overlay on cCh and redraws it. The chart type is left as it is.
            With cCh.ChartSettings.Overlays
                .ClearAllOverlays(False)
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Sets the Momentum chart type, with no Try, so an error here is not logged by this handler.
    ''' </summary>
    Private Sub mnuMomentum_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuMomentum.Click
        cCh.ChartSettings.ChartType = eChartTypes.ctMomentum
        cCh.Redraw("")
    End Sub

    Private Sub mnuBullBear_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuBullBear.Click
        Try
            cCh.ChartSettings.ChartType = eChartTypes.eBullBear
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub mnuRSI_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuRSI.Click
        Try
            cCh.ChartSettings.ChartType = eChartTypes.ctRSI
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub mnuVolume_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuVolume.Click
        Try
            cCh.ChartSettings.ChartType = eChartTypes.ctVolume
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub mnuRemovePriceBar_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuRemovePriceBar.Click
        RemovePriceBar()
    End Sub
    ''' <summary>
    ''' Deletes the price bar under the pointer on the active chart from the database, after the
    ''' user confirms. Only One Minute and Daily bars can be deleted, because other frequencies are
    ''' derived from those.
    ''' </summary>
    Private Sub RemovePriceBar()
        On Error GoTo Errorhandler
        ' And evaluates both sides, so the message shows for every frequency except OneMinute and
        ' Daily.
        If PriceData.Frequency <> eFrequency.OneMinute And PriceData.Frequency <> eFrequency.Daily Then
            MsgBox("You can only delete One Minute or Daily price bars. Other frequencies are derived " _
                   & "from those by the program.")
            Exit Sub
        End If
        Dim PointedRecord As Integer, TradeDate As Date
        Dim ans As Integer
        ' PointedToRecord comes from the active chart. A value below 0 or past AbsoluteLastRecord
        ' means the click was not on a bar, and the sub then does nothing and shows no message.
        PointedRecord = cCharts(ActiveChart).PointedToRecord
        ' did we click on the price data?
        If PointedRecord >= 0 And PointedRecord <= PriceData.AbsoluteLastRecord Then
            TradeDate = PriceData.DateOfTrade(PointedRecord)
            ' Intraday bars are described by time only (HH:mm), and daily bars by date only
            ' (dd/MMM/yyyy), so the prompt names the unit that is stored.
            If PriceData.Intraday Then
                ans = MsgBox("This will delete the price with a time of " _
                                         & Format(TradeDate, "HH:mm") & " from the database. Are you sure?", MsgBoxStyle.OkCancel)
            Else
                ans = MsgBox("This will delete the price dated " & Format(TradeDate, "dd/MMM/yyyy") _
                                         & " from the database. Are you sure?", MsgBoxStyle.OkCancel)
            End If
            ' Cancel or closing the box leaves the data alone.
            If ans = MsgBoxResult.Ok Then
                ' db is typed as Object, so deletepriceon is bound at run time to the intraday or
                ' the end-of-day store, whichever was created.
                Dim db As Object
                If PriceData.Intraday Then
                    db = New PriceDB2.clsIntradayDB
                Else
                    db = New PriceDB2.clsEODDB
                End If
                ' The busy cursor spans only the database call, and NormalMouse follows whether or
                ' not the delete succeeds.
                cSubs.BusyMouse()
                If Not db.deletepriceon(PriceData.Ticker, PriceData.DateOfTrade(PointedRecord)) Then
                    MsgBox("Error deleting price")
                End If
                db = Nothing
                cSubs.NormalMouse()
                ' Even after a failed delete, the price data is refreshed and every chart for
                ' CurrentCode is redrawn, so the display matches what the database now holds.
                PriceData.ForceRefresh()
                RedrawAllCharts(CurrentCode)
            End If
        End If
        Exit Sub
Errorhandler:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    ''' <summary>
    ''' Only the left button starts a drag, and a second press during a drag is ignored. xOffset
    ''' keeps the X position inside picStatus where it was grabbed, so the strip moves without
    ''' jumping under the cursor.
    ''' </summary>
    Private Sub picStatus_MouseDown(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles picStatus.MouseDown
        If eventArgs.Button <> System.Windows.Forms.MouseButtons.Left Then Exit Sub
        If MovingStatus = True Then Exit Sub

        xOffset = eventArgs.X
        MovingStatus = True
    End Sub

    ''' <summary>
    ''' Moves the strip only while the left button is held and a drag started in MouseDown is
    ''' active.
    ''' </summary>
    Private Sub picStatus_MouseMove(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles picStatus.MouseMove
        If eventArgs.Button <> System.Windows.Forms.MouseButtons.Left Then Exit Sub
        If MovingStatus = False Then Exit Sub
        PlaceStatus()
    End Sub

    ''' <summary>
    ''' Ends the drag and places the strip one last time at the release point. A release of any
    ''' other button leaves MovingStatus set.
    ''' </summary>
    Private Sub picStatus_MouseUp(ByVal eventSender As Object, ByVal eventArgs As MouseEventArgs) Handles picStatus.MouseUp
        On Error GoTo ErrorRoutine
        If eventArgs.Button <> System.Windows.Forms.MouseButtons.Left Then Exit Sub
        If MovingStatus = False Then Exit Sub
        MovingStatus = False
        PlaceStatus()

        Exit Sub
ErrorRoutine:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub
    ''' <summary>
    ''' Clamps the left edge of picStatus to the range from picTickDetails.Width - picStatus.Width
    ''' up to 0. Example: a 300 wide panel and a 600 wide status give -300..0, so an offset in that range stands. A 200
    ''' wide status gives a lower bound of 100, so the left edge becomes 100.
    ''' </summary>
    Private Sub PlaceStatus()
        Dim NewOffset As Single
        On Error GoTo ErrorRoutine
        ' The cursor X inside picStatus, minus the grab point, is the distance moved. For example,
        ' Left -50, cursor at 120 and xOffset 100 give -50 + 120 - 100 = -30, before clamping.
        NewOffset = picStatus.Left + picStatus.PointToClient(System.Windows.Forms.Control.MousePosition).X - xOffset
        ' The upper clamp runs first and the lower clamp second, so when picStatus is narrower
        ' than picTickDetails the lower bound wins.
        If NewOffset > 0 Then NewOffset = 0
        If NewOffset < picTickDetails.Width - picStatus.Width Then NewOffset = picTickDetails.Width - picStatus.Width
        picStatus.Left = NewOffset
        Exit Sub
ErrorRoutine:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    ''' <summary>
    ''' Sets the RSI-with-volume chart type, which is logged on error like the other Try-wrapped
    ''' type handlers.
    ''' </summary>
    Private Sub mnuRSIVOL_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuRSIVOL.Click
        Try
            cCh.ChartSettings.ChartType = eChartTypes.eRSIVOL
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Flips the plain volume overlay by testing IsActive and then deactivating or activating it,
    ''' rather than using cCh.Toggle.
    ''' </summary>
    Private Sub mnuShowVolume_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuShowVolume.Click
        Try
            With cCh.ChartSettings
                If .Overlays.IsActive(eOverlays.VOLUMEOVERLAY) Then
                    .Overlays.DeactivateOverlay(eOverlays.VOLUMEOVERLAY)
                Else
                    .Overlays.ActivateOverlay(eOverlays.VOLUMEOVERLAY, True)
                End If
            End With

            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' When neither plain nor coloured volume is showing, the volume MA cannot be turned off from
    ''' here. A click then turns on both the MA and the coloured volume overlay. Only when a volume
    ''' display is active does the click flip the MA.
    ''' </summary>
    Private Sub mnuShowMAVolume_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuShowMAVolume.Click
        Try
            With cCh.ChartSettings.Overlays
                If .IsActive(eOverlays.VOLUMEOVERLAY) Or .IsActive(eOverlays.VOLUMECOLOUROVERLAY) Then
                    If .IsActive(eOverlays.VOLUMEMAOVERLAY) Then
                        .DeactivateOverlay(eOverlays.VOLUMEMAOVERLAY)
                    Else
                        .ActivateOverlay(eOverlays.VOLUMEMAOVERLAY, True)
                    End If
                Else
                    .ActivateOverlay(eOverlays.VOLUMEMAOVERLAY, True)
                    .ActivateOverlay(eOverlays.VOLUMECOLOUROVERLAY, True)
                End If
            End With
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Coloured volume and plain volume are switched on and off together. Turning coloured volume
    ''' off also removes plain volume, even if plain volume was on before.
    ''' </summary>
    Private Sub mnuColourVolumeBars_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuShowColourVolume.Click
        Try
            With cCh.ChartSettings.Overlays
                If .IsActive(eOverlays.VOLUMECOLOUROVERLAY) Then
                    .DeactivateOverlay(eOverlays.VOLUMECOLOUROVERLAY)
                    .DeactivateOverlay(eOverlays.VOLUMEOVERLAY)
                Else
                    .ActivateOverlay(eOverlays.VOLUMECOLOUROVERLAY, True)
                    .ActivateOverlay(eOverlays.VOLUMEOVERLAY, True)
                End If
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Flips the accumulation/distribution overlay, activating it with False as the second
    ''' argument, unlike the volume overlays, which pass True.
    ''' </summary>
    Private Sub mnuAccDistOverlay_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuAccDistOverlay.Click
        Try
            With cCh.ChartSettings.Overlays
                If .IsActive(eOverlays.ADOverlay) Then
                    .DeactivateOverlay(eOverlays.ADOverlay)
                Else
                    .ActivateOverlay(eOverlays.ADOverlay, False)
                End If
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Darvas and ATR overlays are flipped through cCh.Toggle without a Try, so errors here are not
    ''' logged by these handlers.
    ''' </summary>
    Private Sub mnuDarvasOverlay_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuDarvasOverlay.Click
        cCh.Toggle(eOverlays.DarvasOverlay)

        cCh.Redraw("")
    End Sub

    Private Sub mnuATROverlay_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuATROverlay.Click
        cCh.Toggle(eOverlays.ATROverlay)
        cCh.Redraw("")
    End Sub

    Private Sub mnuShowCountbackLines_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuShowCountbackLines.Click

    End Sub

    Private Sub mnuCBL_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuCBL.Click

    End Sub

    ''' <summary>
    ''' Flips the automatic support and resistance lines on cCh and logs any error.
    ''' </summary>
    Private Sub mnuSupResLines_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuSupResLines.Click
        Try
            cCh.Toggle(eOverlays.AUTOSUPRESLINES)
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub
    ''' <summary>
    ''' Flips HideAllLines, so the same menu item alternately hides and shows the lines.
    ''' </summary>
    Private Sub mnuShowAllLines_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuShowPaidLines.Click
        cCh.ChartSettings.HideAllLines = Not cCh.ChartSettings.HideAllLines
        cCh.Redraw("")
    End Sub
    ''' <summary>
    ''' Only an explicit No cancels. The in-memory prices are cleared and refreshed first, then the
    ''' intraday and end-of-day stores for CurrentCode are both deleted, and finally all charts for
    ''' that code are redrawn.
    ''' </summary>
    Private Sub mnuErasePriceData_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuErasePriceData.Click

        If MsgBox("Delete all prices for " & CurrentCode & "?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Try
            PriceData.ClearAll()
            ForceRefreshAll()
            Dim v As New PriceDB2.clsIntradayDB, d As New PriceDB2.clsEODDB

            v.DeleteDB(CurrentCode)
            d.DeleteDB(CurrentCode)
            RedrawAllCharts(CurrentCode)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    ''' <summary>
    ''' Flips ShowShortProfit on cCh alone.
    ''' </summary>
    Private Sub mnuShowShortOrLong_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuShowShortOrLong.Click
        cCh.ChartSettings.ShowShortProfit = Not cCh.ChartSettings.ShowShortProfit
        cCh.Redraw("")
    End Sub

    ''' <summary>
    ''' Turning the close-based gain on repaints every chart through RedrawCharts(False), while
    ''' turning it off redraws only cCh.
    ''' </summary>
    Private Sub mnuShowGainUsingClose_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuShowGainUsingClose.Click
        Try
            With cCh.ChartSettings.Overlays
                ' The two gain overlays exclude each other. Turning one on turns the other off.
                If .IsActive(eOverlays.ShowGainUsingClose) Then
                    .DeactivateOverlay(eOverlays.ShowGainUsingClose)
                    cCh.Redraw("")
                Else
                    .ActivateOverlay(eOverlays.ShowGainUsingClose, True)
                    .DeactivateOverlay(eOverlays.ShowGainUsingTypical)
                    RedrawCharts(False)
                End If
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors mnuShowGainUsingClose_Click with the typical-price gain overlay, and switches the
    ''' close-based one off when this one is switched on.
    ''' </summary>
    Private Sub mnuShowGainUsingTypical_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuShowGainUsingTypical.Click
        Try
            With cCh.ChartSettings.Overlays
                If .IsActive(eOverlays.ShowGainUsingTypical) Then
                    .DeactivateOverlay(eOverlays.ShowGainUsingTypical)
                    cCh.Redraw("")
                Else
                    .ActivateOverlay(eOverlays.ShowGainUsingTypical, True)
                    .DeactivateOverlay(eOverlays.ShowGainUsingClose)
                    RedrawCharts(False)
                End If
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' False updates the code box colours and repaints every chart for CurrentCode. True calls the
    ''' String overload with CurrentCode, which also runs FormulaeToPricedata and resets the status
    ''' strip.
    ''' </summary>
    Public Sub RedrawCharts(ByVal ForceRecalc As Boolean)
        Try
            UpdateCodeboxColours()
            If ForceRecalc Then
                ' CurrentCode is a String, so this call resolves to the String overload and not
                ' back to this one.
                RedrawCharts(CurrentCode)
            Else
                RepaintCharts()
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Reloads every chart for StockCode with layout suspended. A different code is stored in
    ''' mvarCurrentCodeHidden before the charts redraw, so they and the title update use the new
    ''' code.
    ''' </summary>
    Public Sub RedrawCharts(ByVal StockCode As String)
        Try
            Me.SuspendLayout()
            FormulaeToPricedata()
            If CurrentCode <> StockCode Then mvarCurrentCodeHidden = StockCode

            For i = 0 To ChartCount - 1
                cCharts(i).Redraw(StockCode)
            Next
            ' The strip is reset to the left edge and made twice as wide as picTickDetails, which
            ' sets PlaceStatus's drag range. For example, a 250-wide panel gives a 500-wide strip
            ' whose Left can move from -250 to 0.
            picStatus.Left = 0
            picStatus.Width = picTickDetails.Width * 2
            Me.ResumeLayout()
            UpdateWindowTitle()
            DisplayHoldings()
        Catch ex As Exception
            ' Resuming layout in the Catch as well keeps a failed redraw from leaving the form
            ' with layout suspended.
            Me.ResumeLayout()
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Redraws every chart for CurrentCode without FormulaeToPricedata or the status strip reset.
    ''' Toolbar visibility is updated even when there is no current code, and then the sub returns
    ''' early.
    ''' </summary>
    Private Sub RepaintCharts()
        Me.SuspendLayout()
        UpdateToolbarVisibility()
        If CurrentCode = "" Then
            Me.ResumeLayout()
            Exit Sub
        End If
        Try
            For i = 0 To ChartCount - 1
                cCharts(i).Redraw(CurrentCode)
            Next
            DisplayHoldings()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
        ' Placed after the Try so that layout resumes whether or not a chart redraw threw.
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Flips the RSI overlay on the price chart, unlike mnuRSI_Click, which replaces the chart
    ''' type.
    ''' </summary>
    Private Sub mnuRSIOverlay_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuRSIOverlay.Click
        Try
            With cCh.ChartSettings.Overlays
                If .IsActive(eOverlays.RSIOverlay) Then
                    .DeactivateOverlay(eOverlays.RSIOverlay)
                Else
                    .ActivateOverlay(eOverlays.RSIOverlay, False)
                End If
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())

        End Try

    End Sub

    ''' <summary>
    ''' Does nothing when there is no ticker. An empty reply from GetInput leaves the sector
    ''' unchanged, so this dialog cannot clear a sector. No chart is redrawn afterwards.
    ''' </summary>
    Private Sub mnuDefineSector_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuDefineSector.Click
        Dim NewSector As String, OldSector As String
        Try
            OldSector = ""
            If PriceData.Ticker = "" Then Exit Sub
            OldSector = CurrentCompany.Sector

            NewSector = GetInput("Please enter the sector code for this stock", OldSector, 40, True)
            If NewSector <> "" Then CurrentCompany.Sector = NewSector

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Money flow, money flow index, CHO, CCI and accumulation/distribution each set a chart type
    ''' and redraw cCh, and log any error.
    ''' </summary>
    Private Sub mnuMoneyFlow_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuMoneyFlow.Click
        Try
            cCh.ChartSettings.ChartType = eChartTypes.eMoneyFlow
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub mnuMoneyFlowIndex_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuMoneyFlowIndex.Click
        Try
            cCh.ChartSettings.ChartType = eChartTypes.eMFI
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub mnuCHO_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuCHO.Click
        Try
            cCh.ChartSettings.ChartType = eChartTypes.eCHO
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub mnuCCI_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuCCI.Click
        Try
            cCh.ChartSettings.ChartType = eChartTypes.ctCCIAvC
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub mnuAccDist_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuAccDist.Click
        Try
            cCh.ChartSettings.ChartType = eChartTypes.eAD
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Flips the OBV overlay with the same IsActive test as the other overlay handlers.
    ''' </summary>
    Private Sub mnuOBVOverlay_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuOBVOverlay.Click
        Try

            With cCh.ChartSettings.Overlays

                If .IsActive(eOverlays.OBVOVERLAY) Then
                    .DeactivateOverlay(eOverlays.OBVOVERLAY)
                Else
                    .ActivateOverlay(eOverlays.OBVOVERLAY, False)
                End If
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())

        End Try
    End Sub
    ''' <summary>
    ''' Flips the LSQR overlay on cCh and redraws it.
    ''' </summary>
    Private Sub mnuLSQROverlay_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuLSQROverlay.Click
        Try

            With cCh.ChartSettings.Overlays

                If .IsActive(eOverlays.LSQROVERLAY) Then
                    .DeactivateOverlay(eOverlays.LSQROVERLAY)
                Else
                    .ActivateOverlay(eOverlays.LSQROVERLAY, False)
                End If
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())

        End Try
    End Sub


    ''' <summary>
    ''' Flips the swing overlay on cCh and redraws it.
    ''' </summary>
    Private Sub mnuSwingChart_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuSwingChart.Click
        Try
            With cCh.ChartSettings.Overlays

                If .IsActive(eOverlays.SWINGOVERLAY) Then
                    .DeactivateOverlay(eOverlays.SWINGOVERLAY)
                Else
                    .ActivateOverlay(eOverlays.SWINGOVERLAY, False)
                End If
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Turning the OBV moving average on also activates OBV itself. Turning it off removes only the
    ''' average and leaves OBV showing.
    ''' </summary>
    Private Sub mnuOBVwithMA_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuOBVwithMA.Click
        Try
            With cCh.ChartSettings.Overlays

                If .IsActive(eOverlays.OBVWITHMA) Then
                    .DeactivateOverlay(eOverlays.OBVWITHMA)
                Else
                    .ActivateOverlay(eOverlays.OBVOVERLAY, False)
                    .ActivateOverlay(eOverlays.OBVWITHMA, True)
                End If
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Flips the parabolic SAR overlay on cCh and redraws it.
    ''' </summary>
    Private Sub mnuParabolicSar_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuParabolicSAR.Click
        Try
            With cCh.ChartSettings.Overlays

                If .IsActive(eOverlays.SAROVERLAY) Then
                    .DeactivateOverlay(eOverlays.SAROVERLAY)
                Else
                    .ActivateOverlay(eOverlays.SAROVERLAY, False)
                End If
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' The three band items share this handler, with Tag 1 to 3 choosing the band. A Tag outside
    ''' that range leaves v at 0, so the overlay with value 0 is the one flipped.
    ''' </summary>
    Private Sub mnuTradingBands_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuTradingBands1.Click, mnuTradingBands2.Click, mnuTradingBands3.Click
        Dim i As Integer = eventSender.tag
        Dim v As Integer
        Try
            With cCh.ChartSettings.Overlays
                Select Case i
                    Case 1 : v = eOverlays.BAND1OVERLAY
                    Case 2 : v = eOverlays.BAND2OVERLAY
                    Case 3 : v = eOverlays.BAND3OVERLAY
                End Select
                If .IsActive(v) Then
                    .DeactivateOverlay(v)
                Else
                    .ActivateOverlay(v, False)
                End If
                cCh.Redraw("")
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Sets the DMI chart type on cCh, which is the last of the chart-type handlers, and logs any
    ''' error.
    ''' </summary>
    Private Sub mnuDMI_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuDMI.Click
        Try
            cCh.ChartSettings.ChartType = eChartTypes.eDMI
            cCh.Redraw("")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

End Class
