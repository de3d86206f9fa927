' Keeps the chart window's selector combos (watchlist, rating, company titles, frequency, span)
' and its ticker box in step with the chart, and turns user picks in them into chart changes. The
' Update and Setup routines set combo selections from code. The SelectedIndexChanged handlers
' respond only while SuppressWLClick and Initialising are both False, so code-driven changes can
' be kept from re-entering the handlers. The frequency combo's first entry switches between EOD
' and intraday lists, and PrevEODSpanIdx and PrevIntradaySpanIdx remember each list's span so it
' can be restored. The rest covers the ticker box, mouse-wheel stepping, layouts, the window title
' and the fixed price scale panel.
Imports System.Math
Imports FCGlobals.FCVar
Imports FC1Importer.modSubs
Imports Export
Imports Lines.modVar
Imports Formulae
Imports CompanyDB2.clsShared
Imports Scanner
Imports CompanyDB2
Imports FCharts2.modFCSubs
Imports FCharts2.modVar
Imports FCGlobals
Imports Ratings
Imports Spacejock
Imports SJVars.clsShared
Imports Lines.modSubs
Imports Lines.modStack
Imports WatchIndex
Imports PriceDB2
Imports Parser
Imports News.clsNews
Partial Public Class frmWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Delegate types for the window's events; of these, only ShowIndicatorSettings is raised here,
    ''' from the indicator settings menu item.
    ''' </summary>
    Public Delegate Sub AddedLayoutEventHandler(ByVal NewLayoutName As String)
    Public Delegate Sub BackFill2EventHandler(ByVal Ticker As String)
    Public Delegate Sub BackFillEventHandler(ByVal Ticker As String)
    Public Delegate Sub ChangeAllWindowsEventHandler(ByVal Ticker As String)
    Public Delegate Sub ChangeTickerEventHandler(ByVal Ticker As String)
    Public Delegate Sub ChartActivatedEventHandler(ByVal Chart As frmWindow)
    Public Delegate Sub ClosedFormEventHandler(ByVal ID As String)
    Public Delegate Sub DeletedLayoutEventHandler(ByVal LayoutName As String)
    Public Delegate Sub KeyDownEventEventHandler(ByVal sender As Object, ByVal e As KeyEventArgs)
    Public Delegate Sub NewChartEventHandler(ByVal Ticker As String)
    Public Delegate Sub QuickQuoteEventHandler(ByVal Ticker As String)
    Public Delegate Sub ShowCompanyEventHandler(ByVal Ticker As String)
    Public Delegate Sub ShowIndicatorSettingsEventHandler()
    Public Delegate Sub StartRefreshTimerEventHandler()
    Public Delegate Sub StopRefreshTimerEventHandler()

    ''' <summary>
    ''' WithEvents lets the Handles clauses below bind to these combos' SelectedIndexChanged events.
    ''' </summary>
    Private WithEvents cmbTitles As System.Windows.Forms.ComboBox
    Private WithEvents cmbFrequency As System.Windows.Forms.ComboBox
    Private WithEvents cmbSpan As System.Windows.Forms.ComboBox
    Private WithEvents cmbRating As System.Windows.Forms.ComboBox
    Private WithEvents cmbWatchList As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Brings the watchlist, rating and titles combos into line with the filter, and refills the
    ''' titles list only when something changed; setting selections here fires the handlers below
    ''' unless suppression is on.
    ''' </summary>
    Private Sub UpdateWLCombo(ByRef cFilter As clsFilter, ByVal WatchID As Integer, ByVal Rating As Integer)
        Dim i As Integer
        Dim TitleIdx As Integer
        Dim refillTitles As Boolean = False
        Try
            ' An empty watchlist combo is filled once, which also forces the titles to be
            ' refilled.
            If cmbWatchList.Items.Count = 0 Then
                cFilter.FillWatchListCombo(cmbWatchList)
                refillTitles = True
            End If
            ' A titles list whose length differs from the filter's stock count is treated as
            ' stale.
            If cFilter.StocksInCurrentFilter <> cmbTitles.Items.Count Then refillTitles = True
            ' SelectedItem is read late-bound here; any exception in this block is logged and the
            ' rating step still runs, because each block has its own Try.
            If cmbWatchList.SelectedItem.id <> WatchID Then
                cmbWatchList.SelectedItem = clsGlobals.cWLs.WLByID(WatchID)
                refillTitles = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        Try
            ' The rating index follows the layout built by FillRatings, so Rating 0 means All and
            ' 1 means Lack Data.
            If cmbRating.SelectedIndex <> Rating Then
                cmbRating.SelectedIndex = Rating
                refillTitles = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        If refillTitles Then
            cFilter.FillTitles(cmbTitles)
        End If

        Try
            Dim CompanyName As String
            Try
                ' A ticker with no company record looks for the title "Unknown" instead.
                CompanyName = cCo.CompanyByCode(cFilter.CurrentTicker).Title
            Catch ex As Exception
                CompanyName = "Unknown"
            End Try
            TitleIdx = cmbTitles.FindStringExact(CompanyName)
            ' When no exact title match is found, the box text is blanked rather than left showing
            ' another company.
            If TitleIdx >= 0 Then
                cmbTitles.SelectedIndex = TitleIdx
            Else
                cmbTitles.Text = ""
            End If
            ' Zero-length selection at the start stops the chosen title from appearing
            ' highlighted.
            cmbTitles.SelectionStart = 0
            cmbTitles.SelectionLength = 0
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' The span index saved here is what the frequency handler restores when the user switches
    ''' between the EOD and intraday lists.
    ''' </summary>
    Private Sub UpdateFrequencyCombo(ByVal Frequency As eFrequency, ByVal Intraday As Boolean)
        '' Get the EOD/Intraday combo selection to update itself without setting the event routine off
        Try
            FCGlobals.FCSubs.SelectFrequencyInCombo(cmbFrequency, Frequency)
            If Intraday Then
                PrevIntradaySpanIdx = cmbSpan.SelectedIndex
            Else
                PrevEODSpanIdx = cmbSpan.SelectedIndex
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' The combo is refilled for the chosen mode before selecting, since the EOD and intraday lists
    ''' differ; UsingIntradayCombo then picks which name tables UpdateWindowTitle uses.
    ''' </summary>
    Private Sub SetupFrequencyCombo(ByVal CurrentFreq As eFrequency, ByVal Intraday As Boolean)

        FCGlobals.FCSubs.FillFrequency(cmbFrequency, Intraday)
        FCGlobals.FCSubs.SelectFrequencyInCombo(cmbFrequency, CurrentFreq)
        UsingIntradayCombo = Intraday
    End Sub

    Private Sub HighlightTickerBox()

        Try
            cmbCode.SelectAll()
            ' Focus is taken only when the window is TopMost; any exception here is ignored.
            If TopMost Then cmbCode.Focus()
        Catch ex As System.Exception

        End Try
    End Sub

    Private Sub cmbRating_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbRating.SelectedIndexChanged

        If SuppressWLClick Or Initialising Then Exit Sub
        Try
            ' The new index is passed straight on, so it must match the FillRatings layout.
            ChangeRating(cmbRating.SelectedIndex)
        Catch ex As System.Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub
    Private Sub cmbWatchlist_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbWatchlist.SelectedIndexChanged
        If SuppressWLClick Or Initialising Then Exit Sub
        Try
            Dim NewWl As clsWatchListItem
            NewWl = CType(cmbWatchList.SelectedItem, clsWatchListItem)
            ' No selection gives Nothing, and then no change is made.
            If Not NewWl Is Nothing Then
                ChangeWatchlist(NewWl.ID)
            End If
        Catch ex As System.Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub
    Private Sub cmbSpan_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSpan.SelectedIndexChanged
        If SuppressWLClick Or Initialising Then Exit Sub
        Dim Freq As eFrequency
        Dim Span As eSpan
        Try
            ' Both combos are read in the mode given by ShowingIntradayCombo, because the same
            ' index means different values in the EOD and intraday lists.
            Freq = FCGlobals.FCSubs.GetFrequency(ShowingIntradayCombo, cmbFrequency)
            Span = FCGlobals.FCSubs.GetSpan(ShowingIntradayCombo, cmbSpan)
            ChangeFreqAndSpan(Freq, Span)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub cmbTitles_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbTitles.SelectedIndexChanged
        If SuppressWLClick Or Initialising Then Exit Sub
        Try
            Dim CoInfo As clsComboItem
            CoInfo = CType(cmbTitles.SelectedItem, clsComboItem)
            Dim TickerCode As String = CoInfo.ID
            ' An item with an empty ID is ignored.
            If TickerCode <> "" Then
                cmbCode.Text = TickerCode

                DrawAllCharts(TickerCode)
                ' AddCode keeps the ticker box's list sorted and sets its text.
                AddCode(cmbCode, CurrentCode)
                cmbCode.Focus()
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub cmbFrequency_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbFrequency.SelectedIndexChanged
        Dim Frequency As eFrequency
        If SuppressWLClick Or Initialising Then Exit Sub
        Try
            ' Suppression stops the span and frequency refills below from re-entering these
            ' handlers.
            SuppressWLClick = True
            Frequency = FCGlobals.FCSubs.GetFrequency(ShowingIntradayCombo, cmbFrequency)
            ' The first entry (NotSet) toggles between the EOD and intraday lists.
            If Frequency = eFrequency.NotSet Then
                If ShowingIntradayCombo Then
                    ShowingIntradayCombo = False
                    Frequency = eFrequency.Daily
                    FCGlobals.FCSubs.FillSpanCombo(cmbSpan, False)
                    ' For example, switching back to EOD refills the spans and restores the EOD
                    ' span index that UpdateFrequencyCombo last recorded.
                    cmbSpan.SelectedIndex = PrevEODSpanIdx
                    SetupFrequencyCombo(Frequency, False)
                Else
                    ShowingIntradayCombo = True
                    Frequency = eFrequency.OneMinute
                    FCGlobals.FCSubs.FillSpanCombo(cmbSpan, True)
                    cmbSpan.SelectedIndex = PrevIntradaySpanIdx
                    SetupFrequencyCombo(Frequency, True)
                End If
                ' After a toggle, suppression is lifted before ChangeFreqAndSpan; without a toggle
                ' it stays on through that call, and Finally clears it on every path.
                SuppressWLClick = False
            End If
            ' Frequency and span are read again from the combos, so a toggle uses the newly
            ' selected entries.
            ChangeFreqAndSpan(FCGlobals.FCSubs.GetFrequency(ShowingIntradayCombo, cmbFrequency), FCGlobals.FCSubs.GetSpan(ShowingIntradayCombo, cmbSpan))

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        Finally
            SuppressWLClick = False
        End Try

    End Sub

    Private Sub cmbCode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbCode.KeyDown

        If (e.KeyCode = Keys.Enter) Then
            ' Marking the key handled keeps Enter from also reaching the combo's default handling.
            e.Handled = True
            ClickedShow()
        End If
    End Sub

    Public Sub RefillCombos()
        ' The window's own filter, which > and < step through, takes the new members too.
        WL.CreateFilter(WLP)
        ' FillCombos then reads the watchlist and rating currently selected in the combos.
        WL.ChangeCurrentTo(CurrentCode)
        FillCombos()
    End Sub

    Private Sub FillCombos()
        Try
            ' The watchlist ID is read late-bound from the selected item; a missing selection ends
            ' up in the logged exception.
            FillCombos(CInt(cmbWatchList.SelectedItem.id), cmbRating.SelectedIndex)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub


    Private Sub chkZoomed_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkZoomed.CheckedChanged
        If SuppressWLClick Then
            ' Not sure why clicking this object is important when we're still setting up watchlists/titles!
            RemoveHandler chkZoomed.CheckedChanged, AddressOf chkZoomed_CheckedChanged
            chkZoomed.Checked = Not chkZoomed.Checked
            AddHandler chkZoomed.CheckedChanged, AddressOf chkZoomed_CheckedChanged
        Else
            Try
                If chkZoomed.Checked Then
                    ZoomView()
                Else
                    NormalView()
                End If
                ' Charts are redrawn for the ticker box text after the layout changes.
                DrawAllCharts(cmbCode.Text)

                cmbCode.Focus()
            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try
        End If
    End Sub

    Private Sub cmbCode_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbCode.Enter
        cmbCode.SelectAll()
    End Sub

    Private Sub UpdateCodeboxColour()
        cmbCode.BackColor = CodeBoxBackColour
        cmbCode.ForeColor = CodeBoxForeColour
    End Sub

    Private Sub frmWindow_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        ' A negative delta (wheel turned toward the user) steps back and a positive one steps
        ' forward; zero does nothing.
        If e.Delta < 0 Then
            cmdPrev.PerformClick()
        ElseIf e.Delta > 0 Then
            cmdNext.PerformClick()
        End If
    End Sub

    Private Sub IndicatorSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndicatorSettingsToolStripMenuItem.Click
        RaiseEvent ShowIndicatorSettings()
    End Sub

    Private Sub chkboxWL_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkboxWL.SelectedIndexChanged

    End Sub

    Private Sub GannSwingnoTextLabelsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GannSwingnoTextLabelsToolStripMenuItem.Click
        ChangeChart(sender, eChartTypes.rvGannGraph2)

    End Sub

    Private Sub mnuUDIs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUDIs.Click

    End Sub

    Public Sub AddLayoutIfMissing(ByVal NewLayoutName As String)
        ' FindStringExact ignores case, so "Default" and "default" count as the same layout.
        If cmbLayouts.FindStringExact(NewLayoutName) >= 0 Then Exit Sub
        cmbLayouts.Items.Add(NewLayoutName)
    End Sub

    Private Sub UpdateWindowTitle()
        Dim SpanName As String
        Dim FrequencyName As String
        Try
            If UsingIntradayCombo Then
                ' Intraday tables are indexed relative to the enum: the span just after
                ' eSpan.Minutes10 maps to 0, and eFrequency.OneMinute maps to 1.
                SpanName = IntraDaySpanNames(PriceData.Span - eSpan.Minutes10 - 1)
                FrequencyName = IntradayFreqNames(PriceData.Frequency - eFrequency.OneMinute + 1)
                Me.Text = BourseName & ": " & CurrentCode & " - " & SpanName & " (" & FrequencyName & ", Intraday)"
                Exit Sub
            End If
            ' EOD tables use the span less one and the frequency value directly.
            SpanName = SpanNames(PriceData.Span - 1)
            FrequencyName = FreqNames(PriceData.Frequency)
            Me.Text = BourseName & ": " & CurrentCode & " - " & SpanName & " (" & FrequencyName & ", EOD)"
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub AllDataToEODIntradayFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllDataToEODIntradayFileToolStripMenuItem.Click
        Dim exp As New clsExportPrices()
        exp.ExportToEod(False, New Date(), True, 0, CurrentCode)

    End Sub

    Private Sub PanelCharts_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelCharts.Paint

    End Sub

    Private Sub FixedScaleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowFixedScaleToolStripMenuItem.Click
        ' The menu check toggles the fixed-scale toolbar, which AfterChangingToolbars then lays
        ' out.
        ShowFixedScaleToolStripMenuItem.Checked = Not ShowFixedScaleToolStripMenuItem.Checked
        AfterChangingToolbars()
    End Sub

    Private Sub cmdToggleFixedScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdToggleFixedScale.Click
        ShowFixedScaleToolStripMenuItem.Checked = False
        TableLayoutFixedScale.Visible = False
        AfterChangingToolbars()

    End Sub

    ''' <summary>
    ''' Text that cannot be parsed leaves that bound at 0; for example "10" and "abc" give 10 and 0,
    ''' which fails the check below when fixed scale is on.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApplyFixedScale.Click
        Dim LowerVal As Double = 0
        Dim UpperVal As Double = 0
        Try
            LowerVal = CDbl(txtFixedLower.Text)
            UpperVal = CDbl(txtFixedUpper.Text)
        Catch ex As Exception
        End Try
        If chkFixedScale.Checked Then
            If (LowerVal = UpperVal) Or (LowerVal > UpperVal) Then
                MsgBox("The high value must be greater than the low value")
                chkFixedScale.Checked = False
                Exit Sub
            End If
        End If
        ' Bounds are stored on the company even when fixed scale is off; only the flag turns them
        ' on.
        CurrentCompany.FixedScale = chkFixedScale.Checked
        CurrentCompany.FixedLowerScale = LowerVal
        CurrentCompany.FixedUpperScale = UpperVal
        RedrawCharts(True)


    End Sub

End Class
