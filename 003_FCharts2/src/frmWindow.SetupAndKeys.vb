' Sets up a chart window form and handles its keyboard and close events. The constructor stores
' the ticker and ID and restores the window's saved position. FirstSetup runs once and restores
' the saved settings: panel visibility, the watchlist filter, colours, layout, draw mode and the
' last ticker. It also builds two chart objects, whose events feed back into this form. KeyDown
' handles ticker paging and toolbar toggles and forwards unhandled keys through KeyDownEvent,
' while KeyUp changes the active chart cCh. Closing always saves settings, data and layout, then
' either cancels or raises ClosedForm.
Imports Spacejock
Imports Parser
Imports FCGlobals
Imports Charting
Imports WatchIndex
Imports SJVars

Partial Public Class frmWindow
    Inherits System.Windows.Forms.Form

    Private WithEvents cmdToggleFixedScale As Button
    Public WithEvents cmbCode As System.Windows.Forms.ComboBox
    Public WithEvents cmdNext As System.Windows.Forms.Button
    Public WithEvents cmdPrev As System.Windows.Forms.Button


    'DRAWING FUNCTIONS - REDRAW 1 or BOTH BUFFERS
    '--------------------------------------------------------------
    Public Sub ZoomView()
        ' The flag is set before the redraw so that the redraw uses the new zoom state. The
        ' zoomed view is the date span of the last drag zoom, which RedrawAllCharts keeps as the
        ' ticker changes.
        mvarZoomed = True
        ' The fixed date span is only switched on when the drag zoom left an end date after its
        ' start; with equal or reversed dates the zoom flag is set but the span setting is left as
        ' it was.
        If FixedDateEnd > FixedDateStart Then FixedDateSpan = True
        RedrawCharts(False)
    End Sub
    Public Sub NormalView()
        ' Clears both the zoom flag and the fixed date span, so the redraw goes back to the
        ' unzoomed date range.
        mvarZoomed = False
        FixedDateSpan = False
        RedrawCharts(False)
    End Sub
    Public Sub New(ID As String, StockCode As String)
        'Saving last code
        'GUI init window
        InitializeComponent()
        ' The formula arrays must be built after InitializeComponent has created the controls.
        ' Window settings are read under a key built from the ID, e.g. ID "3" reads "Window_3".
        mvarCurrentCodeHidden = StockCode
        mvarID = ID
        txtFormula = New TextBox() {txtFormula1, txtFormula2, txtFormula3, txtFormula4}
        lblFormula = New Label() {lblFormula1, lblFormula2, lblFormula3, lblFormula4}
        clsShared.cSettings.ReadWindowSettings("Window_" & ID, Me, True)
    End Sub
    Public Property CannotClose As Boolean
        Get
            ' Read by the FormClosing handler: while True, closing is cancelled, but only after
            ' all settings have been saved.
            Return mvarCannotClose
        End Get
        Set(value As Boolean)
            mvarCannotClose = value
        End Set
    End Property

#Region "Setup"

    Private Sub FirstSetup()
        ' HasBeenSetup is only set as the last step, so repeat calls do nothing, while an
        ' exception partway through leaves it False.
        If Not HasBeenSetup Then
            Show12FormulaBoxesToolStripMenuItem.Checked = clsShared.cSettings.sGet("Panel12Visible", True)
            ShowInfoBarsToolStripMenuItem.Checked = clsShared.cSettings.sGet("PanelInfoVisible", True)
            ShowStatusBarToolStripMenuItem.Checked = clsShared.cSettings.sGet("PanelStatusVisible", True)
            ShowDrawingToolsToolStripMenuItem.Checked = clsShared.cSettings.sGet("PanelDrawingVisible", False)
            WLP.Rating = clsShared.cSettings.sGet("RatingLast", 0)
            ' With simplified ratings only values up to 4 are kept; a stored rating of 5 or more
            ' is reset to 0.
            If Ratings.modShared.SimplifiedRatings Then
                If WLP.Rating > 4 Then WLP.Rating = 0
            End If
            WLP.WatchID = clsShared.cSettings.sGet("WatchLast", 0)
            WL.CreateFilter(WLP)
            ' If the restored watchlist and rating match no stocks, both are reset to 0 and the
            ' filter is rebuilt, so the window never starts on an empty filter.
            If WL.StocksInCurrentFilter = 0 Then
                WLP.WatchID = 0
                WLP.Rating = 0
                WL.CreateFilter(WLP)
            End If
            chkSeq12.Checked = clsShared.cSettings.sGet("Sequential12", True)
            chkSeq34.Checked = False
            FillColours()

            '89P As we no longer use the default layout settings, just create the default.
            LayoutName = "DefaultSE"
            ' Must run before cCh is taken, because it creates the cCharts array that cCh points
            ' into.
            InitChartWindows()
            cCh = cCharts(0)
            FillCombos(clsShared.cSettings.sGet("LastWatchID", 0), clsShared.cSettings.sGet("LastRating", 0))
            LoadLayout()
            SetDrawMode(clsShared.cSettings.sGet("LineDrawMode", 0))
            TickDrawButton()
            'GUI At startup : fill combo, set last code

            'GUI Remove renko/kagi from menu if Renko and Kagi not checkout out
            FillLayoutCombo()
            cmbCode.Text = clsShared.cSettings.sGet("LastUsedTicker", "")
            ' The last used ticker is only kept if the company database still has it; otherwise
            ' the code box starts blank.
            If Not CompanyDB2.clsShared.cCo.TickerExists(cmbCode.Text) Then
                cmbCode.Text = ""
            End If
            mnuRenko.Visible = False
            mnuKagi.Visible = False

            'Set up index menus
            For i As Integer = 1 To 10
                ' Ten Add To Index items are created, Tags 1 to 10, all sharing one click handler
                ' that receives the clicked item as sender.
                Dim tsmi As New ToolStripMenuItem()
                tsmi.Tag = i
                mnuAddToIndex.DropDownItems.Add(tsmi)
                AddHandler tsmi.Click, AddressOf ctxAddToIndex_Click
            Next
            DisableWatchMenus()
            FillAddToWatchMenu()
            FillMoveToWatchMenu()
            FillIndexMenu()
            If Not clsShared.cSubs.InIDE() Then
                'IF NOT INVOKING SUB IN IDE DEBUG MODE THEN
                tsbDrawFan.Visible = False
            End If
            SetupForSE()
            FillFormulaBoxes()
            ' Cleared only after every combo, menu and formula box has been filled.
            Initialising = False
            HasBeenSetup = True

        End If

    End Sub

#End Region

#Region "Button clicks and menu controls"

    Private Sub frmChart_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        ' Raised with this form on every activation, then the form is brought to the front.
        RaiseEvent ChartActivated(Me)
        Me.BringToFront()
    End Sub

    Private Sub frmChart_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


    End Sub

    Private Sub frmWindow_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Settings, window data and layout are saved on every close attempt, including ones
        ' cancelled by CannotClose; ClosedForm with the ID is raised only when the close goes
        ' ahead.
        SaveWindowSettings()
        SaveWindowData()
        SaveLayout()
        If CannotClose Then
            e.Cancel = True
        Else
            RaiseEvent ClosedForm(ID)
        End If

    End Sub

#End Region

#Region "KEYBOARD"

    Private Sub frmChart_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Keys typed into any formula box are left to the box, so typing text never pages tickers
        ' or toggles toolbars.
        For Each t As TextBox In txtFormula
            If t.Focused Then
                Exit Sub
            End If
        Next
        Dim KeyNo = CInt(e.KeyCode)
        Dim HotKey = ""


        'Chart specific

        If e.KeyCode = Keys.PageUp Then
            e.Handled = True
            ' PageUp and PageDown step to the previous or next ticker and are marked handled so
            ' they are not forwarded.
            ShowPrevTicker()
        ElseIf e.KeyCode = Keys.PageDown Then
            e.Handled = True
            ShowNextTicker()
        End If
        If FCGlobals.FCSubs.ShiftKeyHeld() And FCGlobals.FCSubs.CtrlKeyHeld() Then
            Select Case KeyNo
                Case Keys.L : e.Handled = True : ToggleLayoutToolbar()
                Case Keys.D : e.Handled = True : ToggleDrawingToolbar()
                Case Keys.S : e.Handled = True : ToggleStatusToolbar()
                Case Keys.A : e.Handled = True : ToggleAllToolbars()
                Case Keys.I : e.Handled = True : ToggleInfoToolbar()

            End Select

        End If
        ' Ctrl+Q without Shift raises QuickQuote for the current code and is never forwarded. Any
        ' other key not handled above goes out through KeyDownEvent; e.g. Ctrl+Shift+L is kept
        ' here, while Ctrl+Shift+X is forwarded.
        If e.Control And Not e.Shift AndAlso KeyNo = Keys.Q Then
            KeyNo = 0
            RaiseEvent QuickQuote(CurrentCode)
        Else
            If Not e.Handled Then
                RaiseEvent KeyDownEvent(sender, e)
            End If
        End If

    End Sub

    Private Sub frmChart_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        For Each t As TextBox In txtFormula
            If t.Focused Then
                Exit Sub
            End If
        Next
        ' These commands act on key release and only on the active chart cCh, so nothing happens
        ' before a chart has been made active.
        If cCh Is Nothing Then Exit Sub
        Dim KeyNo = CInt(e.KeyCode)


        Dim BoxSize As Single = 3.0F


        'L C B

        If e.Control And Not e.Shift Then
            If KeyNo = Keys.O Then
                e.Handled = True
                cCh.ChartSettings.ChartType = eChartTypes.ctOHLC
                cCh.Redraw("")
            End If
            If KeyNo = Keys.G Then
                e.Handled = True
                cCh.ChartSettings.ChartType = eChartTypes.ctPerformance
                cCh.Redraw("")
            End If
            If KeyNo = Keys.K Then
                e.Handled = True
                cCh.ChartSettings.ChartType = eChartTypes.KnoxChart
                cCh.Redraw("")
            End If
            If KeyNo = Keys.L Then
                e.Handled = True
                cCh.ChartSettings.ChartType = eChartTypes.ctLine
                cCh.Redraw("")
            End If
            'D D L
            If KeyNo = Keys.D Then
                e.Handled = True
                DeleteThisStock()
            End If
            If KeyNo = Keys.E Then
                e.Handled = True
                ViewEditPrice()
            End If
            If KeyNo = Keys.R Then
                e.Handled = True
                RemovePriceBar()
            End If
            If KeyNo = Keys.B Then
                e.Handled = True
                SetBWBars()
            End If
            ' Keypad plus or minus turns thick price bars on or off, only for OHLC and candle
            ' charts and only together with Ctrl.
            If cCh.ChartSettings.ChartType = eChartTypes.ctOHLC Or cCh.ChartSettings.ChartType = eChartTypes.ctJapaneseCandle Then
                If KeyNo = Keys.Add Then
                    KeyNo = 0
                    cCh.ChartSettings.ThickPriceBars = True
                    cCh.Redraw("")
                End If
                If KeyNo = Keys.Subtract Then
                    KeyNo = 0
                    cCh.ChartSettings.ThickPriceBars = False
                    cCh.Redraw("")
                End If
            End If
        End If

        'P&F
        If cCh.ChartSettings.ChartType = eChartTypes.ctPointFig Then
            Dim ReversalBoxes As Integer
            ReversalBoxes = cCh.ChartSettings.PFReversalBoxes

            If KeyNo = Keys.F3 Then
                If ReversalBoxes > 1 Then
                    cCh.ChartSettings.PFReversalBoxes = ReversalBoxes - 1
                    RedrawCharts(CurrentCode)
                End If
                KeyNo = 0
            End If
            If KeyNo = Keys.F4 Then
                If ReversalBoxes < 10 Then
                    cCh.ChartSettings.PFReversalBoxes = ReversalBoxes + 1
                    RedrawCharts(CurrentCode)
                End If
                KeyNo = 0
            End If

            ' F5 lowers the local box size by 0.01, starting from 3.0, only while the result stays
            ' above zero; F6 raises it. Both redraw.
            If KeyNo = Keys.F5 Then
                If BoxSize - 0.01 > 0 Then
                    BoxSize = BoxSize - 0.01
                    RedrawCharts(CurrentCode)
                End If
                KeyNo = 0
            End If
            If KeyNo = Keys.F6 Then
                BoxSize = BoxSize + 0.01
                RedrawCharts(CurrentCode)
                KeyNo = 0
            End If
        End If

    End Sub

#End Region

#Region "Subs and functions"

    Private Sub ReadPrices()
    End Sub


    Private Sub ForceRedraw()

    End Sub

    Private Sub InitChartWindows()
        ' Always builds exactly two charts, indexes 0 and 1, which share picStatus and PriceData
        ' and send their events to this form. Each chart's panel and picture box are placed inside
        ' PanelCharts with the background colour. An exception is logged, and any later entries of
        ' cCharts stay Nothing.
        PanelCharts.Dock = DockStyle.Fill
        Try
            Dim CN As Integer
            ReDim cCharts(1)
            For CN = 0 To 1
                Dim x = New clsChart(CN, picStatus, PriceData)

                AddHandler x.SetToActive, AddressOf SetToActive
                AddHandler x.DisplayRelevantWatchlists, AddressOf Chart_DisplayRelevantWatchlists
                AddHandler x.MouseTooltip, AddressOf Chart_MouseTooltip
                AddHandler x.ZoomCancelled, AddressOf Chart_ZoomCancelled
                AddHandler x.SplitterMoved, AddressOf Chart_SplitterMoved
                AddHandler x.DoubleClicked, AddressOf ToggleDrawingToolbar
                x.Spl.Parent = PanelCharts
                x.Pnl.Parent = PanelCharts
                x.PB.Parent = x.Pnl
                x.Spl.Parent = PanelCharts
                x.Pnl.BackColor = Lines.modColours.BackgroundColour
                x.PB.BackColor = Lines.modColours.BackgroundColour
                x.picFloat.BackColor = Lines.modColours.BackgroundColour
                x.SetContextMenu(ctxMain)
                cCharts(CN) = x
            Next
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    Private Sub Chart_MouseTooltip(ChartIndex As Integer, StatusString As String)
        ' The tooltip is only reset when its text differs, so mouse moves that report the same
        ' status don't set it again.
        If ToolTip1.GetToolTip(cCharts(ChartIndex).PB) <> StatusString Then
            ToolTip1.SetToolTip(cCharts(ChartIndex).PB, StatusString)
        End If
    End Sub

    Public Sub Chart_ZoomCancelled(ChartIndex As Integer)
        ' Acts only when a click set an end date: every chart's clicked last record goes back to 0
        ' and the flag is cleared. ChartIndex is not used.
        If EndDateSet Then
            For Each ch As clsChart In cCharts
                ch.SetClickedLastRecord(0)


            Next
            EndDateSet = False
        End If

    End Sub

    Private Sub Chart_DisplayRelevantWatchlists(ChartIndex As Integer)
        On Error GoTo L0
        Dim Ch = cCharts(ChartIndex)
        picStatus.ForeColor = cColours.BlackInk
        ' An empty ticker exits after setting black ink, leaving the status text as it was.
        If PriceData.Ticker = "" Then Exit Sub
        Dim sb As New Text.StringBuilder()
        Dim WatchId As Integer
        Dim StatusString As String = ""
        ' Each watchlist adds " Title (ID),", e.g. lists 2 and 5 give " A (2), B (5)" once the
        ' trailing comma is cut. With no watchlists the builder stays empty, so the text becomes
        ' "None" in dark red instead of blue.
        For i = 1 To CurrentCompany.WatchCount
            WatchId = CurrentCompany.WatchID(i)
            sb.Append(" " & clsGlobals.cWLs.WLByID(WatchId).Title)
            sb.Append(" (" & CStr(WatchId) & "),")
        Next
        StatusString = sb.ToString
        If StatusString.EndsWith(",") Then
            picStatus.ForeColor = cColours.BlueInk
            StatusString = StatusString.Substring(0, StatusString.Length - 1)
        Else
            picStatus.ForeColor = cColours.DarkRedInk
            StatusString = "None"
        End If
        Dim pic1 As New clsPicBox(picStatus)
        pic1.ForeColor = picStatus.ForeColor
        pic1.Print(StatusString, True)
        Exit Sub
' Errors are logged and execution resumes at the statement after the one that failed.
L0:     clsShared.cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub mnuAddSmallChart_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles mnuAddChart.Click
        IncreaseChartCount()

    End Sub

    Private Sub mnuRemoveSmallChart_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles mnuRemoveChart.Click
        DecreaseChartCount(ActiveChart)
    End Sub

    Private Sub ScrollBarMoved()
        On Error GoTo L0

        Exit Sub
L0:     clsShared.cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub


#End Region

    Private Sub ctxMain_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxMain.Opening
        ' Add is disabled at two charts and Remove at one, matching the two charts
        ' InitChartWindows creates. Prices is only enabled for daily or current-frequency data,
        ' and the overlay and option ticks are refreshed on every opening.
        If ChartCount = 2 Then
            mnuAddChart.Enabled = False
        Else
            mnuAddChart.Enabled = True
        End If
        If ChartCount = 1 Then
            mnuRemoveChart.Enabled = False
        Else
            mnuRemoveChart.Enabled = True
        End If
        If PriceData.Frequency = eFrequency.Daily Or PriceData.Frequency = eFrequency.CurrentFrequency Then
            mnuPrices.Enabled = True
        Else
            mnuPrices.Enabled = False
        End If

        TickOverlaysInRCMenus()
        TickOptionsInRCMenus()


    End Sub


End Class
