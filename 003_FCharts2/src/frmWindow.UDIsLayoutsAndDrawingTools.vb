' Event handlers and helpers for a chart window's UDI menus, drawing toolbar, layouts, holdings
' label, full-data export and drawing-colour palette. Layout state lives in mvarLayout. LoadLayout
' reads the XML file named by LayoutName into it and pushes its frequency, span and per-chart
' settings into PriceData and the cCharts array; RedrawExistingChartsUsingLayout then redraws, and
' SaveLayout copies PriceData's span and frequency back before writing. The SuppressLayoutChange
' and Initialising flags stop control events raised while combos are filled or the form is set up
' from reloading or changing data. UDI menus are rebuilt from the UDI database each time they
' open; drawing buttons pick a line mode, and colour buttons set the colour every chart draws
' with.
Imports Spacejock.SJVars
Imports FCGlobals.eOverlays
Imports FCGlobals
Imports FCGlobalFunctions
Imports System.IO
Imports Spacejock.FCGlobalFunctions
Imports System.ComponentModel
Imports SJVars.clsShared
Imports PriceDB2
Imports Lines
Imports CompanyDB2
Imports CompanyDB2.clsShared
Imports Spacejock.FCharts2.clsGlobals
Imports FCGlobals.eFreqAvgType
Imports FCGlobals.FCSubs
Imports WatchIndex
Imports FCGlobals.eFrequency
Imports FCGlobals.eSpan
Imports FCGlobals.eIntradaySpan
Imports Charting
Imports Layouts
Imports FCGlobals.eExport
Imports General_Code
Imports Spacejock
Imports FCharts2.LorbeToGlobals
Imports FCGlobals.eAppType


Partial Public Class frmWindow
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the checkbox straight into PriceData.AlternatingLong. The Initialising guard keeps
    ''' the value from being written while the form is still setting its controls up.
    ''' </summary>
    Private Sub chkSeq12_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSeq12.CheckedChanged
        If Initialising Then Exit Sub
        PriceData.AlternatingLong = chkSeq12.Checked
    End Sub
    Private Sub chkSeq34_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSeq34.CheckedChanged
        If Initialising Then Exit Sub

    End Sub
    ''' <summary>
    ''' Rebuilds the overlay UDI menu every time it opens, so it always reflects the current UDI
    ''' database and overlay state. Clearing first stops items piling up across openings, and each
    ''' new item gets its own Click handler.
    ''' </summary>
    Private Sub mnuUDIs_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles mnuUDIs.DropDownOpening

        mnuUDIs.DropDownItems.Clear()

        Dim mnu As ToolStripMenuItem = New ToolStripMenuItem
        mnu.Text = "Edit User Defined Indicators (UDI)"
        mnuUDIs.DropDownItems.Add(mnu)
        AddHandler mnu.Click, AddressOf mnuEditUDI_Click
        Dim sep As ToolStripSeparator = New ToolStripSeparator
        mnuUDIs.DropDownItems.Add(sep)

        ' Each UDI item keeps its ID in Tag, which the click handler reads back. The item is
        ' ticked when that UDI is currently active as an overlay on the current chart, so several
        ' can be ticked at once.
        For Each u As Formulae.clsUDI In Formulae.clsShared.UDIDB
            mnu = New ToolStripMenuItem
            mnu.Tag = u.ID
            mnu.Text = u.ID & ": " & u.Name
            If cCh.ChartSettings.Overlays.UDIIsActive(u.ID) Then
                mnu.Checked = True
            Else
                mnu.Checked = False
            End If
            mnuUDIs.DropDownItems.Add(mnu)
            ' The count includes the edit item and the separator. The first UDI makes it 3 and the
            ' second 4, so only the first two UDIs stay enabled. From the third on, items show but
            ' are disabled and get no Click handler.
            If mnuUDIs.DropDownItems.Count > 4 Then mnu.Enabled = False
            If mnu.Enabled Then
                AddHandler mnu.Click, AddressOf ctxUDIOverlay_Click
            End If
        Next

    End Sub
    ''' <summary>
    ''' Chart-type twin of mnuUDIs_DropDownOpening, built the same way with the same two-UDI enabled
    ''' limit. The difference is the tick: it compares against the chart's single UDIID, so at most
    ''' one item is ticked.
    ''' </summary>
    Private Sub tsmUDICharts_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles tsmUDICharts.DropDownOpening
        tsmUDICharts.DropDownItems.Clear()

        Dim mnu As ToolStripMenuItem = New ToolStripMenuItem
        mnu.Text = "Edit User Defined Indicators (UDI)"
        tsmUDICharts.DropDownItems.Add(mnu)
        AddHandler mnu.Click, AddressOf mnuEditUDI_Click
        Dim sep As ToolStripSeparator = New ToolStripSeparator
        tsmUDICharts.DropDownItems.Add(sep)

        For Each u As Formulae.clsUDI In Formulae.clsShared.UDIDB
            mnu = New ToolStripMenuItem
            mnu.Tag = u.ID
            mnu.Text = u.ID & ": " & u.Name
            If cCh.ChartSettings.UDIID = u.ID Then
                mnu.Checked = True
            Else
                mnu.Checked = False
            End If

            tsmUDICharts.DropDownItems.Add(mnu)
            If tsmUDICharts.DropDownItems.Count > 4 Then mnu.Enabled = False
            If mnu.Enabled Then
                AddHandler mnu.Click, AddressOf ctxUDIChart_Click
            End If
        Next

    End Sub

    ''' <summary>
    ''' Toggles the UDI whose ID is in the item's Tag on the current chart's overlays. The tick is
    ''' then set from the overlay state after the toggle rather than simply flipped, so menu and
    ''' chart agree even if the toggle did not take. The chart is redrawn to show the change, and
    ''' any exception is logged instead of raised.
    ''' </summary>
    Private Sub ctxUDIOverlay_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim mnu As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        Dim id As String = mnu.Tag

        Try
            With cCh.ChartSettings.Overlays
                .ToggleUDI(id)
                If .UDIIsActive(id) Then
                    mnu.Checked = True
                Else
                    mnu.Checked = False
                End If

                cCh.Redraw()
            End With
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())

        End Try

    End Sub

    ''' <summary>
    ''' Hands the clicked item to ChangeChart with the UDI chart type. ChangeChart receives the item
    ''' itself, so its Tag carrying the UDI ID is available there. Exceptions are logged.
    ''' </summary>
    Private Sub ctxUDIChart_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim mnu As ToolStripMenuItem = DirectCast(sender, ToolStripMenuItem)
        Dim id As String = mnu.Tag

        Try
            ChangeChart(DirectCast(sender, ToolStripMenuItem), eChartTypes.ctUDI)

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())

        End Try


    End Sub

    ''' <summary>
    ''' Unchecking the menu item is what hides the panel. AfterChangingToolbars applies the checked
    ''' states of the toolbar menu items to the layout.
    ''' </summary>
    Private Sub cmdHideLayoutsPanel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdHideLayoutsPanel.Click
        ShowLayoutsToolStripMenuItem.Checked = False
        AfterChangingToolbars()
    End Sub

    Private Sub ShowLayoutsToolStripMenuItem_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ShowLayoutsToolStripMenuItem.Click
    End Sub
    ''' <summary>
    ''' The code is stored on PriceData first and then read back from PriceData into the layout, so
    ''' the layout keeps whatever value PriceData holds after assignment.
    ''' </summary>
    Public Sub SetSecondCode(ByVal NewSecondCode As String)
        PriceData.SecondCode = NewSecondCode
        mvarLayout.SecondStockCode = PriceData.SecondCode
    End Sub
    Private Sub mnuVolatility_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuVolatility.Click

        ' Flips the volatility overlay on the current chart. An explicit Redraw is needed for the
        ' change to appear.
        cCh.Toggle(Layouts.eOverlays.VolatilityOverlay)
        cCh.Redraw()
    End Sub

    Private Sub RedVsGreenCandlesToolStripMenuItem_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles RedVsGreenCandlesToolStripMenuItem.Click
        Try
            ' Sets the current chart's type directly and redraws. A failure is logged and the
            ' chart keeps its previous look.
            cCh.ChartSettings.ChartType = eChartTypes.CandleRedVsGreen
            cCh.Redraw()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    Private Sub cmdToggleDrawing_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdToggleDrawing.Click
        ' Like the layouts panel, the drawing toolbar is hidden by clearing its menu check and
        ' letting AfterChangingToolbars apply it.
        ShowDrawingToolsToolStripMenuItem.Checked = False
        AfterChangingToolbars()
    End Sub
    Private Sub DrawingToolsToolStripMenuItem_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ShowDrawingToolsToolStripMenuItem.Click
        ' Flips the check, then lets EnableTrendLinesIfDrawingActive react to the new state before
        ' the toolbars are rearranged. That call reads the check, so the flip has to happen first.
        ShowDrawingToolsToolStripMenuItem.Checked = Not ShowDrawingToolsToolStripMenuItem.Checked
        EnableTrendLinesIfDrawingActive()
        AfterChangingToolbars()
    End Sub

    ''' <summary>
    ''' Each drawing button selects one eLineModes value through SetDrawMode. The square button
    ''' (wired to tsbDrawBox) selects eBox, and the text button selects eComment.
    ''' </summary>
    Private Sub tsbDrawLine_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles tsbDrawLine.Click
        SetDrawMode(eLineModes.ePlain)
    End Sub

    Private Sub tsbDrawLSQR_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles tsbDrawLSQR.Click
        SetDrawMode(eLineModes.eLSQR)
    End Sub

    Private Sub tsbDrawPitchfork_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles tsbDrawPitchfork.Click
        SetDrawMode(eLineModes.eAPF)
    End Sub

    Private Sub tsbDrawParallel_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles tsbDrawParallel.Click
        SetDrawMode(eLineModes.eParallel)
    End Sub

    Private Sub tsbDrawFib_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles tsbDrawFib.Click
        SetDrawMode(eLineModes.eVFib)
    End Sub

    Private Sub tsbDrawHFib_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles tsbDrawHFib.Click
        SetDrawMode(eLineModes.eHFib)
    End Sub

    Private Sub tsbDrawFan_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles tsbDrawFan.Click
        SetDrawMode(eLineModes.eFan)
    End Sub

    Private Sub tsbDrawSquare_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles tsbDrawBox.Click
        SetDrawMode(eLineModes.eBox)
    End Sub

    Private Sub tsbDrawCircle_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles tsbDrawCircle.Click
        SetDrawMode(eLineModes.eCircle)
    End Sub

    Private Sub tsbDrawOval_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles tsbDrawOval.Click
        SetDrawMode(eLineModes.eEllipse)
    End Sub

    Private Sub tsbDrawArc_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles tsbDrawArc.Click
        SetDrawMode(eLineModes.eArc)
    End Sub

    Private Sub tsbDrawText_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles tsbDrawText.Click
        SetDrawMode(eLineModes.eComment)
    End Sub

    Private Sub EditWatchlistsToolStripMenuItem_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles EditWatchlistsToolStripMenuItem.Click
        Try

            Dim f As New Watchindex.frmEditWatchlists
            ' Combos are refilled and charts redrawn only when the editor returns OK, since the
            ' watchlists may then have changed. Cancel leaves the window untouched.
            If f.ShowDialog = DialogResult.OK Then
                RefillCombos()
                RedrawCharts(False)
            End If
            f = Nothing

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())

        End Try
    End Sub

    Private Sub cmdNewLayout_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdNewLayout.Click

    End Sub
    Private Sub cmbLayouts_SelectedIndexChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmbLayouts.SelectedIndexChanged
        ' FillLayoutCombo raises this event when it clears and reselects items. The flag it sets
        ' makes this handler return early, so refilling the list does not reload the layout.
        If SuppressLayoutChange Then Exit Sub

        ' The combo text becomes the layout name, the layout is read from disk and applied, and
        ' the existing charts are then redrawn with it.
        LayoutName = cmbLayouts.Text
        LoadLayout()
        RedrawExistingChartsUsingLayout()
    End Sub
    ''' <summary>
    ''' Lists every .xml file in the layout folder in the combo, by bare name with folder and
    ''' extension stripped, and reselects LayoutName if it is among them. If it is not found,
    ''' nothing is selected.
    ''' </summary>
    Private Sub FillLayoutCombo()

        ' Raised for the whole refill so cmbLayouts_SelectedIndexChanged ignores the Clear and the
        ' reselection. The flag is reset after the Try block, so an exception while listing files
        ' cannot leave it stuck on.
        SuppressLayoutChange = True

        Try
            cmbLayouts.Items.Clear()
            Dim LayoutFiles As New Collection
            cFile.FillFiles(FCVar.LAYOUT_PATH, "*.xml", LayoutFiles)
            For Each f As String In LayoutFiles
                cmbLayouts.Items.Add(cFile.FileOnly(cFile.FileWithoutExt(f)))
            Next

            If cmbLayouts.FindStringExact(LayoutName) >= 0 Then cmbLayouts.SelectedIndex = cmbLayouts.FindStringExact(LayoutName)

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())

        End Try
        SuppressLayoutChange = False

    End Sub

    ''' <summary>
    ''' Names and identifies the layout as DefaultSE whatever was loaded. It also records that name
    ''' under a settings key built from this window's ID, so each window has its own entry.
    ''' </summary>
    Private Sub SaveWindowData()
        Try

            mvarLayout.Name = "DefaultSE"
            mvarLayout.ID = "DefaultSE"
            cSettings.sSet("WindowLayout_" & ID, "DefaultSE")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())

        End Try


    End Sub

    Private Sub cmdSaveLayout_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdSaveLayout.Click
        SaveLayout()
    End Sub
    Private Sub cmdDeleteLayout_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdDeleteLayout.Click
        DeleteLayout(cmbLayouts.Text)
    End Sub
    Private Sub mnuSaveLayoutAs_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuSaveLayoutAs.Click


    End Sub

    Private Sub mnuSaveCurrentLayout_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuSaveCurrentLayout.Click
        SaveLayout()

    End Sub

    Private Sub DeleteLayout(ByVal Layoutname As String, Optional ByVal SuppressWarning As Boolean = False)


    End Sub

    ''' <summary>
    ''' Called when a layout has been deleted elsewhere. The list is always refilled. A reload and
    ''' redraw happen only if the deleted layout was the one shown, with LayoutName first switched
    ''' to "Default" so LoadLayout reads that file instead.
    ''' </summary>
    Public Sub LayoutWasDeleted(ByVal DeletedLayout As String)
        Dim WasDisplayed As Boolean

        If DeletedLayout = cmbLayouts.Text Then
            WasDisplayed = True
            LayoutName = "Default"
        End If

        FillLayoutCombo()

        If WasDisplayed Then
            LoadLayout()
            RedrawExistingChartsUsingLayout()
        End If

    End Sub

    ''' <summary>
    ''' Fills mvarLayout from disk and applies it to the combos, PriceData and each chart, but does
    ''' not redraw; callers follow it with RedrawExistingChartsUsingLayout. Setting LayoutLoaded
    ''' marks that a layout has been applied.
    ''' </summary>
    Private Sub LoadLayout()

        Try


            Dim Data As String = ""
            Dim i As Integer

            ' An empty name falls back to DefaultSE, so the file read is DefaultSE.xml.
            If LayoutName = "" Then LayoutName = "DefaultSE"

            Try

                cFile.ReadTextFile(Path.Combine(FCVar.LAYOUT_PATH, LayoutName & ".xml"), Data)

                ' A blank file is treated as missing. The built-in default layout is used, the
                ' name becomes DefaultSE, and it is saved straight away so the next load finds
                ' real XML.
                If Data.Trim = "" Then
                    mvarLayout = Layouts.clsShared.cLayouts.DefaultLayout
                    LayoutName = "DefaultSE"
                    SaveLayout()

                Else
                    mvarLayout.CreateFromXML(Data)
                End If

                ' Layouts that leave frequency or span unset get Daily and five years. The combos
                ' and PriceData below then always receive a concrete value.
                If mvarLayout.Freq = eFrequency.NotSet Then mvarLayout.Freq = eFrequency.Daily
                If mvarLayout.Span = eSpan.NotSet Then mvarLayout.Span = eSpan.FIVE_YEARS

            Catch ex As Exception
                cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())

            End Try

            SelectFrequencyInCombo(cmbFrequency, mvarLayout.Freq)
            SelectSpanInCombo(cmbSpan, False, mvarLayout.Span)
            PriceData.Frequency = mvarLayout.Freq
            PriceData.Span = mvarLayout.Span

            ' Each chart gets the layout's settings at its own index. One bad entry is logged per
            ' chart and does not stop the remaining charts from being set.
            For i = 0 To ChartCount - 1

                Try
                    cCharts(i).ApplySettings(mvarLayout.ChartSettings(i))

                Catch ex As Exception
                    cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())

                End Try
            Next

            UpdateToolbarVisibility()
            DisplayActiveChartWindows()
            SetColors()
            EnableTrendLinesIfDrawingActive()

            LayoutLoaded = True

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())

        End Try

    End Sub
    ''' <summary>
    ''' Moves the price data to the layout's frequency and span, redraws every chart, then syncs the
    ''' combos with the current watchlist, code and PriceData's span and frequency.
    ''' </summary>
    Private Sub RedrawExistingChartsUsingLayout()

        ChangeFreqAndSpan(mvarLayout.Freq, mvarLayout.Span)
        RedrawCharts(True)
        UpdateCombos(WL, CurrentCode, PriceData.Intraday, WLP.Rating, WLP.WatchID, PriceData.Span, PriceData.Frequency, mvarZoomed)

    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click

        DeleteLayout(cmbLayouts.Text)

    End Sub


    ''' <summary>
    ''' Errors while building the XML or writing the file are logged, not raised, so callers such as
    ''' LoadLayout carry on regardless.
    ''' </summary>
    Private Sub SaveLayout()

        Try

            Dim Data As String

            ' The XML is taken after Span and Freq are copied in. Whatever name is loaded, the
            ' file written is always DefaultSE.xml.
            mvarLayout.Span = PriceData.Span
            mvarLayout.Freq = PriceData.Frequency
            Data = mvarLayout.DataAsXML
            cFile.SaveTextFile(Path.Combine(FCVar.LAYOUT_PATH, "DefaultSE.xml"), Data, False)

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())

        End Try

    End Sub

    Private Sub ReadControlVisibility()

    End Sub
    ''' <summary>
    ''' Records each chart's share of the window height and the visibility and selection state of
    ''' the main panels, then the window's own placement under a key built from the window ID. Any
    ''' exception is swallowed, so saving stops silently at the failing step.
    ''' </summary>
    Private Sub SaveWindowSettings()

        Try
            Dim i As Integer

            For i = 0 To ChartCount - 1
                ' Height is stored as a fraction of the form. A 300-pixel chart in a 600-pixel
                ' window stores 0.5, so the split can be restored at a different window size.
                cCharts(i).ChartSettings.PercentageHeight = cCharts(i).PB.Height / Me.Height
            Next

            cSettings.sSet("Panel12Visible", Show12FormulaBoxesToolStripMenuItem.Checked)
            cSettings.sSet("PanelInfoVisible", ShowInfoBarsToolStripMenuItem.Checked)
            cSettings.sSet("PanelStatusVisible", ShowStatusBarToolStripMenuItem.Checked)
            cSettings.sSet("PanelDrawingVisible", ShowDrawingToolsToolStripMenuItem.Checked)
            cSettings.sSet("RatingLast", WLP.Rating)
            cSettings.sSet("WatchLast", WLP.WatchID)
            cSettings.sSet("Sequential12", chkSeq12.Checked)

            cSettings.StoreWindowSettings("Window_" & ID, Me)

        Catch

        End Try

    End Sub

    Private Sub cmdShowTrans_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdShowTrans.Click

    End Sub
    Private Sub cmdCompany_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdCompany.Click

    End Sub

    ''' <summary>
    ''' Unlike the other panel buttons, this one also hides TableLayoutHolding directly, before
    ''' AfterChangingToolbars runs.
    ''' </summary>
    Private Sub cmdToggleHolding_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles cmdToggleHolding.Click
        ShowHoldingsToolStripMenuItem.Checked = False
        TableLayoutHolding.Visible = False
        AfterChangingToolbars()
    End Sub

    ''' <summary>
    ''' Builds the one-line holdings summary from the current company and the last close. With no
    ''' quantity held, the label reads "No holdings" and LastClose is left unchanged.
    ''' </summary>
    Private Sub DisplayHoldings()
        Dim Price As Double

        Try
            Price = 0
            ' The price is taken only when the last record index is above zero. With a single
            ' record at index 0, the price stays 0.
            If PriceData.AbsoluteLastRecord > 0 Then
                Price = PriceData.Close(PriceData.AbsoluteLastRecord)
            End If
            If CurrentCompany.QtyHeld <= 0 Then
                lblHolding.Text = "No holdings"
                Exit Sub
            End If

            ' LastClose is written before the text is built because the Value and Profit figures
            ' read it back. For example, 100 held at a close of 2.50 shows a Value of 250.
            CurrentCompany.LastClose = Price
            lblHolding.Text = "Held: "
            lblHolding.Text &= CStr(CurrentCompany.QtyHeld)
            lblHolding.Text &= "  Ea: "
            lblHolding.Text &= FCSubs.MyRound(CurrentCompany.AutoPaidEach)
            lblHolding.Text &= "  Total: "
            lblHolding.Text &= CStr(Math.Round(CurrentCompany.TotalPaid, 0))
            lblHolding.Text &= "  Value: "
            lblHolding.Text &= CStr(Math.Round(CurrentCompany.QtyHeld * CurrentCompany.LastClose, 0))
            lblHolding.Text &= "  Profit: "
            ' Profit is (last close minus AutoPaidEach) times AutoQtyHeld, rounded to two places.
            ' For example, a close of 2.50, 2.00 paid each and 100 held gives 50.
            lblHolding.Text &= CStr(Math.Round((CurrentCompany.LastClose - CurrentCompany.AutoPaidEach) * CurrentCompany.AutoQtyHeld, 2))

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())

        End Try

    End Sub

    Private Sub HoldingsToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ShowHoldingsToolStripMenuItem.Checked = Not ShowHoldingsToolStripMenuItem.Checked
        AfterChangingToolbars()

    End Sub


#Region " Chart properties "


    ''' <summary>
    ''' The three fixed-date properties below share one pattern. The getter reads chart 0 only, so
    ''' cCharts(0) must exist, and the setter writes to every chart slot that is not Nothing so all
    ''' charts show the same range.
    ''' </summary>
    Public Property FixedDateSpan() As Boolean
        Get
            With cCharts(0)
                Return .FixedDateSpan
            End With
        End Get
        Set(ByVal Value As Boolean)

            For Each c As clsChart In cCharts
                If c Is Nothing Then Continue For
                c.FixedDateSpan = Value
            Next

        End Set
    End Property


    Public Property FixedDateEnd() As Date
        Get
            With cCharts(0)
                Return .FixedDateEnd
            End With
        End Get
        Set(ByVal Value As Date)

            For Each c As clsChart In cCharts
                If c Is Nothing Then Continue For
                c.FixedDateEnd = Value
            Next

        End Set
    End Property

    Public Property FixedDateStart() As Date
        Get
            With cCharts(0)
                Return .FixedDateStart
            End With
        End Get
        Set(ByVal Value As Date)

            For Each c As clsChart In cCharts
                If c Is Nothing Then Continue For
                c.FixedDateStart = Value
            Next

        End Set
    End Property

    ''' <summary>
    ''' The chart count lives in the layout. Loading another layout can change how many charts
    ''' LoadLayout and SaveWindowSettings loop over.
    ''' </summary>
    Private Property ChartCount() As Integer
        Get
            Return mvarLayout.ChartCount
        End Get
        Set(ByVal Value As Integer)
            mvarLayout.ChartCount = Value
        End Set
    End Property

    Public ReadOnly Property ID() As String
        Get
            Return mvarID
        End Get
    End Property

    Public ReadOnly Property CurrentCode() As String
        Get
            Return mvarCurrentCodeHidden
        End Get
    End Property

#End Region

    Private Sub TransactionsToolStripMenuItem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TransactionsToolStripMenuItem.Click

        ' Flips the transactions overlay on the current chart and redraws it.
        cCh.Toggle(Layouts.eOverlays.TRANSOVERLAY)
        cCh.Redraw()

    End Sub


    Private Sub picStatus_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles picStatus.Click

    End Sub

    Private Sub mnuExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExport.Click
        ' Every loaded record with its prices and the indicators the chart menus offer (moving
        ' averages, RSI, MACD, momentum), to "<code>_All.txt" in DATAPATH beside the other exports.
        Try
            ' Numberloaded of zero means no chart has loaded data, so there is nothing to write.
            If PriceData.Numberloaded = 0 Then
                MsgBox("Please display a chart first")
                Return
            End If
            ' The file name is built from the cleaned stock code. Exporting the same code again
            ' targets the same path.
            Dim FPath As String = IO.Path.Combine(DATAPATH, CleanStockCode(PriceData.StockCode) & "_All.txt")
            Dim [OF] As IO.StreamWriter = SJVars.clsShared.cFile.CreateOutputFile(FPath)
            If [OF] Is Nothing Then
                MsgBox("Unable to create file " & FPath)
                Return
            End If
            Dim Cols As Double()() = {PriceData.Open, PriceData.High, PriceData.Low, PriceData.Close, PriceData.Volume, PriceData.SMA1, PriceData.SMA2, PriceData.SMA3, _
                                      PriceData.EMA1, PriceData.EMA2, PriceData.EMA3, PriceData.RSI, PriceData.MACDLine, PriceData.MACDSignal, PriceData.MACDHist, PriceData.Mom1}
            [OF].WriteLine("Date,Open,High,Low,Close,Volume,SMA1,SMA2,SMA3,EMA1,EMA2,EMA3,RSI,MACD,Signal,Histogram,Momentum")
            ' Rows run from index 0 to AbsoluteLastRecord inclusive, dated as yyyyMMdd. The Cols
            ' array order must match the header text or values land under the wrong column names.
            For i As Integer = 0 To PriceData.AbsoluteLastRecord
                [OF].Write(PriceData.DateOfTrade(i).ToString("yyyyMMdd"))
                For Each Col As Double() In Cols
                    ' A value an indicator has not reached is left empty; decimal points as in the other exports.
                    [OF].Write("," & If(Col IsNot Nothing AndAlso i < Col.Length, CDbl(MyRound(Col(i))).ToString(Globalization.CultureInfo.InvariantCulture), ""))
                Next
                [OF].WriteLine()
            Next
            [OF].Close()
            MsgBox("Data exported to " & FPath)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    ''' <summary>
    ''' Ctrl held while clicking clears every drawn line for the company of the current ticker. A
    ''' plain click removes only the most recent line. Charts are redrawn either way so the change
    ''' shows.
    ''' </summary>
    Private Sub tsbDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tsbDelete.Click
        If CtrlKeyHeld Then
            cCo.CompanyByCode(PriceData.Ticker).DeleteAllLines()
        Else
            cCo.CompanyByCode(PriceData.Ticker).DeleteLastLine()
        End If

        RedrawCharts(False)

    End Sub


    Private Sub frmWindow_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Applies the application's default UI font name and size to the whole form when it loads.
        cFormFont.SetFormFont(Me, cFormFont.DefaultUIFont.Name, cFormFont.DefaultUIFont.Size)

    End Sub


    Private Sub ShowToolStripMenuItem_Click(ByVal eventsender As System.Object, ByVal eventargs As System.EventArgs) Handles ShowToolStripMenuItem.Click
    End Sub

    Private Sub ShowToolStripMenuItem_DropDownOpening(ByVal eventsender As System.Object, ByVal eventargs As System.EventArgs) Handles ShowToolStripMenuItem.DropDownOpening
    End Sub


    ''' <summary>
    ''' Cuts the window down to the reduced feature set by hiding the more advanced drawing tools
    ''' and disabling panels, chart types and overlays. MarkProMenuItems then runs over the context
    ''' menu.
    ''' </summary>
    Private Sub SetupForSE()

        Dim ctl As ToolStripItem
        Dim FoundWMA As Boolean
        Dim ctl2 As ToolStripItem


        tsbDrawHFib.Visible = False
        tsbDrawParallel.Visible = False
        tsbDrawParallelFixed.Visible = False
        tsbDrawLSQR.Visible = False
        tsbDrawPitchfork.Visible = False
        tsbDrawCircle.Visible = False
        tsbDrawOval.Visible = False


        Show34FormulaBoxesToolStripMenuItem.Enabled = False
        ShowDatePickerToolStripMenuItem.Enabled = False
        ShowLayoutsToolStripMenuItem.Enabled = False
        ShowHoldingsToolStripMenuItem.Enabled = False
        ShowWatchlistsToolStripMenuItem.Enabled = False

        mnuPFInt.Enabled = False
        mnuHeikinAshi.Enabled = False
        mnuGannSwing.Enabled = False
        GannSwingnoTextLabelsToolStripMenuItem.Enabled = False
        mnuRenko.Enabled = False
        mnuKagi.Enabled = False
        sepProCharts.Enabled = False
        mnuEstimateEMA.Enabled = False

        ' Whole submenus are disabled first and the allowed items re-enabled afterwards.
        ' Reordering these steps would leave the allowed items disabled.
        For Each ctl In mnuIndicatorCharts.DropDownItems
            ctl.Enabled = False
        Next
        mnuMACD.Enabled = True
        mnuZMACD.Enabled = True
        mnuMACDColour.Enabled = True
        mnuMomentum.Enabled = True
        mnuRSI.Enabled = True
        mnuVolume.Enabled = True
        mnuHollowCandles.Enabled = False
        For Each ctl In mnuIndicatorOverlays.DropDownItems
            ctl.Enabled = False
        Next
        mnuShowVolume.Enabled = True
        mnuShowColourVolume.Enabled = True
        mnuShowMAVolume.Enabled = True
        mnuQuickSelect.Enabled = False
        For Each ctl In mnuLineOverlays.DropDownItems
            ctl.Enabled = False
        Next
        mnuTrendLines.Enabled = True
        For Each ctl In mnuOtherOverlays.DropDownItems
            ctl.Enabled = False
        Next
        mnu1and2Indicators.Enabled = True
        mnuAddToIndex.Enabled = False
        mnuLayoutMain.Enabled = False
        sepLayouts.Enabled = False

        FoundWMA = False
        ' Items before the sepWMA separator stay enabled. The separator and everything after it in
        ' the moving-average menu are disabled, because the flag stays set once that separator is
        ' seen.
        For Each ctl2 In mnuMovingAvg.DropDownItems
            If ctl2.Name = "sepWMA" Then FoundWMA = True
            If FoundWMA Then ctl2.Enabled = False
        Next

        mnuOffsetEMA.Enabled = False
        mnuOffsetSMA.Enabled = False
        mnuDefineEMAOffset.Enabled = False
        mnuDefineSMAOffset.Enabled = False

        FCSubs.MarkProMenuItems(ctxMain.Items)


    End Sub


    ''' <summary>
    ''' Builds twelve colour buttons on the drawing toolbar, one per entry 0 to 11 of
    ''' DrawingColours, so that array needs at least twelve entries. The buttons from any previous
    ''' call are removed first, so calling this again replaces them rather than adding more.
    ''' </summary>
    Private Sub FillColours()
        Dim btn As Windows.Forms.ToolStripButton
        Dim n As Integer

        If tsbColours IsNot Nothing Then
            For n = 1 To 12
                ToolStripDrawing.Items.Remove(tsbColours(n - 1))
            Next
        End If

        ReDim tsbColours(11)

        For n = 1 To 12
            ' Each button shows a colour square and keeps the Color in Tag, which picColour_Click
            ' reads back. CheckOnClick lets ShowSelectedColour mark the chosen one.
            btn = DirectCast(ToolStripDrawing.Items.Add(""), System.Windows.Forms.ToolStripButton)
            btn.ImageScaling = ToolStripItemImageScaling.None
            btn.ImageAlign = ContentAlignment.MiddleCenter
            btn.Padding = New Padding(0, 6, 0, 0)
            btn.Image = ColourBitmap(DrawingColours(n - 1))
            btn.CheckOnClick = True
            btn.Tag = DrawingColours(n - 1)
            AddHandler btn.Click, AddressOf picColour_Click
            tsbColours(n - 1) = btn
        Next

        ' The saved drawing colour is restored, falling back to the first palette colour when none
        ' was stored.
        SelectedColour = cSettings.sGet("DrawingColour", DrawingColours(0))
        ShowSelectedColour()

    End Sub

    ''' <summary>
    ''' Returns a 16 by 16 bitmap filled solid with the given colour, used as a palette button
    ''' image.
    ''' </summary>
    Private Function ColourBitmap(ByVal Colour As Color) As Bitmap

        Dim img As New Bitmap(16, 16)
        Dim gr As Graphics

        gr = Graphics.FromImage(img)

        gr.FillRectangle(New SolidBrush(Colour), 0, 0, 16, 16)
        gr.Dispose()

        Return img


    End Function


    ''' <summary>
    ''' Takes the colour from the clicked button's Tag, saves it as the drawing-colour setting and
    ''' pushes it to every chart slot that is not Nothing, then refreshes the palette's selected
    ''' marker. Exceptions are discarded.
    ''' </summary>
    Private Sub picColour_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim btn As System.Windows.Forms.ToolStripButton = DirectCast(eventSender, System.Windows.Forms.ToolStripButton)

        Try

            SelectedColour = btn.Tag
            cSettings.sSet("DrawingColour", SelectedColour)

            For Each chart As clsChart In cCharts
                If chart IsNot Nothing Then
                    chart.SetDrawColour(SelectedColour)
                End If
            Next

            ShowSelectedColour()

        Catch

        End Try


    End Sub

End Class
