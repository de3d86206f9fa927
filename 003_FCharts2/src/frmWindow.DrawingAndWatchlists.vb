' Draws every chart for a chosen ticker and shows a centred message when there is nothing to draw.
' It also moves the current company between watchlists, exports price and UDI data to text files,
' and syncs toolbar and overlay menus. DrawAllCharts is the hub: the watchlist handlers,
' ChangeWatchlist and ChangeRating first change the shared filter WLP, rebuild WL with
' CreateFilter, then pass a ticker to it. Methods share PriceData, cCharts (loops stop at
' ChartCount), CurrentCompany, mvarCurrentCodeHidden, WL and WLP. The date pickers and mouse wheel
' narrow PriceData to a fixed span and redraw, and each toolbar item flips its Checked state
' before AfterChangingToolbars applies it.
Imports FCGlobals
Imports FCGlobals.FCSubs
Imports FCGlobals.FCVar
Imports Spacejock
Partial Public Class frmWindow
    Inherits System.Windows.Forms.Form

#Region " {Pre 19.07.11] Drawing allcharts "

    ''' <summary>
    ''' Returns True when it reaches the end. Every Exit Function path returns False because nothing
    ''' else assigns the function's value: the user declines to add an unknown ticker, or loading or
    ''' redrawing the layout throws.
    ''' </summary>
    Public Function DrawAllCharts(ByVal Ticker As String) As Boolean

        FirstSetup()

        'Some things mess with these, so we set them to null to ensure a full screen draw
        CurrentCompany = Nothing

        ' Cleared here and set again only once a non-empty ticker has passed the database check,
        ' so the empty-ticker path leaves it blank.
        mvarCurrentCodeHidden = ""

        Dim RetVal As Boolean = True

        Dim Msg As String = ""
        Dim ErrDesc As String

        StoreNewFormula()

        Dim i As Integer
        Dim ttl As Single = 0

        ' The loop stops at the first chart whose ChartIndex reaches ChartCount, so this relies on
        ' cCharts being in index order.
        For Each cc As Charting.clsChart In cCharts

            If cc.ChartIndex >= ChartCount Then Exit For
            cc.ResetMouseClickVars()
        Next

        ttl = 0

        Msg = "Ticker"

        ' Normalising case lets " bhp " and "BHP" both match PriceData.Ticker and TickerExists.
        Ticker = Ticker.Trim.ToUpper

        SJVars.clsShared.cSubs.BusyMouse()

        msg = "TotalAvg"
        ' A blank ticker falls back to the first ticker only when neither a watchlist nor a rating
        ' filter is chosen. With a filter chosen it stays blank, and the no-records message is
        ' shown below.
        If Ticker = "" AndAlso (WLP.WatchID = 0 And WLP.Rating = 0) Then

            'We must default to showing something
            msg = "TotalAvg"
            ' The code combo is updated to match, so the box shows what is about to be drawn.
            Ticker = WL.FirstTicker()
            Me.cmbCode.Text = Ticker
        End If

        msg = "BeforeTickerChangeCheck"
        ErrDesc = "No error"

        ' With no ticker, no prices are loaded: the charts are cleared, the empty-filter message
        ' is printed, the combos are refreshed and the watch menus are disabled.
        If Ticker = "" Then

            NoRecords(WLP.WatchID, WLP.Rating)

            UpdateCombos(WL, CurrentCode, PriceData.Intraday, WLP.Rating, WLP.WatchID, PriceData.Span, PriceData.Frequency, mvarZoomed)

            Try
                'Then we don't need to do any price redraw.
                Me.Text = "FCharts SE - Free 7 day trial of FCharts Pro at www.chartvendor.example"
            Catch ex As Exception
                SJVars.clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
            End Try

            DisableWatchMenus()

        Else

            i = 0

            Dim Retval2 As Integer

            'that's 'cos it's not a valid ticker!
            If Not CompanyDB2.clsShared.cCo.TickerExists(Ticker) Then

                ' The busy cursor is reset before the modal question so the user can answer it.
                SJVars.clsShared.cSubs.NormalMouse()

                ' DefaultButton2 makes No the default, so pressing Enter declines. Declining exits
                ' the function with False and draws nothing.
                Retval2 = MsgBox("'" & Ticker & "' is not in the database.  Do you want to add it?", MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.YesNo)

                Try

                    If Retval2 = MsgBoxResult.Yes Then
                        ' The new ticker is written to the company XML file straight away, and the
                        ' combos are refilled so the ticker appears in them.
                        CompanyDB2.clsShared.cCo.AddTicker(Ticker)
                        CompanyDB2.clsShared.CoDB.WriteDatabase(CompanyDB2.clsShared.cCo, XML_COMPANY_FILENAME)

                        FillCombos()
                    Else
                        SJVars.clsShared.cSubs.NormalMouse()
                        Exit Function
                    End If

                Catch ex As Exception

                    ' A failure while adding is only logged, and drawing continues with the ticker
                    ' as typed.
                    SJVars.clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())

                End Try

            End If

            ' Prices are reloaded only for a different ticker. Redrawing the same ticker reuses
            ' the loaded data unless something else forced a refresh.
            If Ticker <> PriceData.Ticker Then
                PriceData.ForceRefresh()
            End If

            RaiseEvent ChangeTicker(Ticker)

            'Make sure this gets set
            mvarCurrentCodeHidden = Ticker

            ' From here CurrentCompany drives the fixed-scale controls, the news flag and the
            ' watchlist checks below.
            CurrentCompany = CompanyDB2.clsShared.cCo.CompanyByCode(Ticker)

            chkFixedScale.Checked = CurrentCompany.FixedScale
            txtFixedLower.Text = CurrentCompany.FixedLowerScale
            txtFixedUpper.Text = CurrentCompany.FixedUpperScale

            ' SuppressNews is always the inverse of the company's AnyNews flag.
            If CurrentCompany.AnyNews Then
                SuppressNews = False
            Else
                SuppressNews = True
            End If

            ' A record whose ticker is blank takes the "Unknown stock code" path instead of being
            ' drawn.
            If Trim(CurrentCompany.Ticker) <> "" Then

                Try

                    ' The first draw loads the layout and redraws through it. Later draws redraw
                    ' the existing charts for the ticker. Either failing shows the message and
                    ' returns False, skipping the combo, menu and title updates below.
                    If Not LayoutLoaded Then
                        LoadLayout()
                        '10.10.08 New method
                        RedrawExistingChartsUsingLayout()
                    Else
                        RedrawAllCharts(Ticker)
                    End If
                Catch ex As Exception
                    Msg = ex.Message
                    MsgBox(Msg, MsgBoxStyle.OkOnly)
                    Exit Function
                End Try

                ' If the company is not in the shown watchlist, its first watchlist becomes
                ' current so that ChangeCurrentTo can find it. "All" (0) holds every company, so
                ' it stays, and its filter is made again.
                If Not CurrentCompany.InWatchByID(WLP.WatchID) Then
                    If WLP.WatchID <> 0 Then WLP.WatchID = modFCSubs.FirstWatch2(CurrentCompany)
                    WL.CreateFilter(WLP)
                End If

                'Be careful here. This takes a fair bit of memory in a long watchlist..
                WL.ChangeCurrentTo(Ticker)

                ' Combos are refreshed after ChangeCurrentTo so they show the company's new
                ' position in the filtered list.
                UpdateCombos(WL, CurrentCode, PriceData.Intraday, WLP.Rating, WLP.WatchID, PriceData.Span, PriceData.Frequency, mvarZoomed)

                EnableWatchMenus()

                Try
                Catch ex As Exception
                    SJVars.clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
                End Try

            Else
                Try

                    ' ChartMessage wipes every live chart and prints on the first one. Clearing
                    ' PriceData means no stale prices remain for the unknown code.
                    ChartMessage("Unknown stock code")
                    PriceData.ClearAll()
                Catch ex As Exception
                    SJVars.clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
                End Try
                DisableWatchMenus()
            End If

            SJVars.clsShared.cSubs.NormalMouse()

            ' The title and code box colours are refreshed on every path that had a non-empty
            ' ticker.
            UpdateWindowTitle()

            UpdateCodeboxColours()
        End If

        Return RetVal
    End Function

#End Region

    ''' <summary>
    ''' Applies the current theme colours to the live chart picture boxes and to formula boxes 0 to
    ''' 3, so txtFormula must hold at least four boxes.
    ''' </summary>
    Private Sub SetColors()
        Dim i As Integer

        Try
            For i = 0 To ChartCount - 1
                cCharts(i).PB.BackColor = Lines.modColours.BackgroundColour
            Next
            For i = 0 To 3
                txtFormula(i).BackColor = Lines.modColours.BackgroundColour
                txtFormula(i).ForeColor = Lines.modColours.ForegroundColour
            Next
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub


    Private Sub mnuExportEOD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExportEOD.Click
        On Error GoTo L0

        Dim FPath As String
        Dim [OF] As IO.StreamWriter
        Dim i As Integer
        Dim cleanStk As String

        If PriceData.Numberloaded > 0 Then

            cleanStk = PriceData.StockCode
            cleanStk = CleanStockCode(cleanStk)
            ' The cleaned code is used so the stock code is usable as a file name.
            FPath = IO.Path.Combine(DATAPATH, cleanStk & ".txt")

            [OF] = SJVars.clsShared.cFile.CreateOutputFile(FPath)

            ' CreateOutputFile gives Nothing when the file cannot be made, and that case ends with
            ' the message below.
            If Not [OF] Is Nothing Then

                If PriceData.Intraday Then
                    [OF].WriteLine("<ticker>,<per>,<date>,<time>,<open>,<high>,<low>,<close>,<vol>")
                End If

                For i = 0 To PriceData.AbsoluteLastRecord

                    [OF].Write(PriceData.StockCode & ",")

                    If PriceData.Intraday Then
                        [OF].Write("I,")
                        [OF].Write(Format(PriceData.DateOfTrade(i), "yyyyMMdd,HH:mm") & ",")
                    Else
                        [OF].Write(Format(PriceData.DateOfTrade(i), "yyyyMMdd") & ",")
                    End If

                    ' Format with an empty pattern follows the current culture, so a decimal comma
                    ' is turned into a dot to keep it apart from the field separators, e.g. 12,5
                    ' becomes 12.5.
                    [OF].Write(Replace(Format(PriceData.Open(i), ""), ",", ".") & ",")
                    [OF].Write(Replace(Format(PriceData.High(i), ""), ",", ".") & ",")
                    [OF].Write(Replace(Format(PriceData.Low(i), ""), ",", ".") & ",")
                    [OF].Write(Replace(Format(PriceData.Close(i), ""), ",", ".") & ",")
                    [OF].WriteLine(Format(PriceData.Volume(i), ""))
                Next
                [OF].Close()
                MsgBox("Data exported to " & FPath)

            Else
                MsgBox("Unable to create file " & FPath)

            End If
        End If

        Exit Sub
L0:
        SJVars.clsShared.cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod())
        Resume Next

    End Sub

    ''' <summary>
    ''' Exports dates with the UDI1 and UDI2 series to &lt;clean code&gt;_UDI.txt. Prices are first
    ''' reloaded for the same code, frequency and span so the UDI values are computed fresh. Nothing
    ''' happens until a chart has been loaded.
    ''' </summary>
    Private Sub mnuExportUDI_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuExportUDI.Click
        On Error GoTo L0

        Dim FPath As String
        Dim [OF] As IO.StreamWriter
        Dim i As Integer
        Dim u As Integer
        Dim Span As eSpan
        Dim Frequency As eFrequency
        Dim cleanStk As String

        If PriceData.Numberloaded = 0 Then
            MsgBox("Please display a chart first")
            Return
        End If

        Span = PriceData.Span
        Frequency = PriceData.Frequency

        PriceData.ForceRefresh()
        PriceData.LoadPrices(PriceData.StockCode, Frequency, Span)

        cleanStk = PriceData.StockCode
        cleanStk = CleanStockCode(cleanStk)
        FPath = IO.Path.Combine(DATAPATH, cleanStk & "_UDI.txt")

        [OF] = SJVars.clsShared.cFile.CreateOutputFile(FPath)

        If Not [OF] Is Nothing Then

            For i = 0 To PriceData.AbsoluteLastRecord
                ' The date is written with the default string conversion of DateOfTrade, so its
                ' form follows the machine's culture.
                [OF].Write(PriceData.DateOfTrade(i) & ",")
                ' This loop runs once, writing UDI1. UDI2 closes the line below.
                For u = 1 To 1
                    [OF].Write(MyRound(PriceData.UDI("UDI" & u, i)) & ",")
                Next
                [OF].WriteLine(MyRound(PriceData.UDI("UDI2", i)))
            Next
            [OF].Close()
            MsgBox("Data exported to " & FPath)

        Else
            MsgBox("Unable to create file " & FPath)

        End If


        Exit Sub
L0:
        ' Error 55 is the file-already-open error, reported with its own message. Any other error
        ' goes to the error dialog.
        If Err.Number = 55 Then
            MsgBox("Cannot write file. Please ensure " & cleanStk & "_UDI.txt is not in use by another program.")
        Else
            SJVars.clsShared.cShowError.ShowErrObj(Err, Reflection.MethodBase.GetCurrentMethod(), "index.htm")
        End If
        Exit Sub
        Resume Next

    End Sub

    ''' <summary>
    ''' Opens the split dialog for the record under the pointer on the active chart, pre-filled with
    ''' the code and that record's date. A pointer outside 0 to AbsoluteLastRecord does nothing.
    ''' </summary>
    Private Sub mnuStockSplit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuStockSplit.Click
        Dim PtdTo As Integer
        PtdTo = cCharts(ActiveChart).PointedToRecord
        If PtdTo < 0 Or PtdTo > PriceData.AbsoluteLastRecord Then
            Exit Sub
        End If

        Dim fStkSp As New Cleanup.frmSplits

        fStkSp.txtSplitCode.Text = CurrentCode

        fStkSp.lblSplitDate.Text = SJVars.clsShared.cDateSubs.ShortFormatDate(PriceData.DateOfTrade(PtdTo))

        fStkSp.ShowDialog()

        fStkSp = Nothing
    End Sub

    ''' <summary>
    ''' The refresh must come first so the redraw reads fresh prices rather than cached ones.
    ''' </summary>
    Public Sub RefreshAndDraw()
        ForceRefreshAll()
        RedrawAllCharts(CurrentCode)
    End Sub

    ''' <summary>
    ''' Restores the layout's last viewed ticker and rebuilds the filter without drawing. A later
    ''' DrawAllCharts call does the drawing.
    ''' </summary>
    Public Sub SetToLastTickerUsed()
        mvarCurrentCodeHidden = Layouts.clsShared.cLayouts.Layout(LayoutID).LastTickerViewed
        WL.CreateFilter(WLP)
    End Sub

    ''' <summary>
    ''' The code box colours are set on each pass, so the last live chart decides them. For example,
    ''' with EndDateSet off, a fixed-span chart 0 and an unfixed chart 1 end with the default window
    ''' colours. Each chart's reset-zoom button follows its own state.
    ''' </summary>
    Private Sub UpdateCodeboxColours()

        Dim cc As Charting.clsChart

        For Each cc In cCharts

            If cc.ChartIndex >= ChartCount Then Exit For

            If EndDateSet = True Or cc.FixedDateSpan Then
                CodeBoxBackColour = cColours.BlueInk
                CodeBoxForeColour = cColours.WhiteInk
                cc.ShowResetZoomButton()
            Else
                cc.HideResetZoomButton()
                CodeBoxBackColour = SystemColors.Window
                CodeBoxForeColour = SystemColors.WindowText
            End If
        Next

    End Sub

    ''' <summary>
    ''' The neighbour is looked up before the filter is rebuilt, while WL still holds the old list.
    ''' If there is no neighbour, the view stays on the current company and switches to its first
    ''' watchlist.
    ''' </summary>
    Private Sub RemovefromWatch(ByVal WatchID As Integer)
        Dim Ticker As String
        'Reload WL
        CurrentCompany.RemoveFromWatchByID(WatchID)

        'get neighbour
        Ticker = WL.NextTicker(CurrentCompany.Ticker)

        If Ticker = "" Then
            'Then the last WL if empty, so we must return to the first
            Ticker = CurrentCompany.Ticker
            WLP.WatchID = FirstWatch2(CurrentCompany)
        End If

        WL.CreateFilter(WLP)
        WL.ChangeCurrentTo(Ticker)

        RaiseEvent ChangeTicker(Ticker)

        UpdateCombos(WL, CurrentCode, PriceData.Intraday, WLP.Rating, WLP.WatchID, PriceData.Span, PriceData.Frequency, mvarZoomed)

        DrawAllCharts(Ticker)
    End Sub

    ''' <summary>
    ''' When no neighbour exists, the ticker stays blank. DrawAllCharts then shows the first ticker
    ''' or the no-records message for the newly chosen watchlist. Here the combos are updated after
    ''' drawing.
    ''' </summary>
    Private Sub RemovefromAllWatch()
        Dim Ticker As String
        'Reload WL
        CurrentCompany.RemoveFromAllWatchlists()

        'get neighbour
        Ticker = WL.NextTicker(CurrentCode)

        If Ticker = "" Then
            'Then the last WL if empty, so we must return to the first
            WLP.WatchID = FirstWatch2(CurrentCompany)

        End If

        RaiseEvent ChangeTicker(Ticker)

        DrawAllCharts(Ticker)
        UpdateCombos(WL, CurrentCode, PriceData.Intraday, WLP.Rating, WLP.WatchID, PriceData.Span, PriceData.Frequency, mvarZoomed)

    End Sub

    'watchlister code
    Private Sub ctxAddToWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Try

            Dim WatchID As Integer
            ' The watchlist ID is carried in the clicked menu item's Tag.
            WatchID = eventSender.tag

            CurrentCompany.AddToWatchByID(WatchID)

            'Do a full update, in case it's the currently visible watchlist.
            UpdateCombos(WL, CurrentCode, PriceData.Intraday, WLP.Rating, WLP.WatchID, PriceData.Span, PriceData.Frequency, mvarZoomed)

        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    'watchlister code
    Private Sub ctxMoveToWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Try
            'Get the next ticker, then remove it from CurrentWatchlist,
            'and if necessary reset  CurrentTicker
            'and CurrentWatchlist

            Dim WatchID, FromWatchID As Integer
            Dim NewTicker As String
            WatchID = CType(eventSender.tag, Integer)

            'NB Must do this before removing company from WL
            NewTicker = WL.NextTicker(CurrentCode)

            ' When the current company is last in the list, the view falls back to the list's
            ' first ticker.
            If NewTicker = "" Then
                NewTicker = WL.FirstTicker()

            End If

            ' The company is added to the target list before being removed from the shown
            ' watchlist WLP.WatchID, so it never ends up in neither.
            CurrentCompany.AddToWatchByID(WatchID)
            CompanyDB2.clsShared.cCo.CompanyByCode(CurrentCode).RemoveFromWatchByID(WLP.WatchID)

            ' Still blank only when the old list had no ticker at all. The view then stays on this
            ' company in its first watchlist.
            If NewTicker = "" Then
                'Then the last WL if empty, so we must return to the first
                WLP.WatchID = modFCSubs.FirstWatch2(CurrentCompany)
                NewTicker = CurrentCompany.Ticker
            End If

            ' The filter is rebuilt before drawing so DrawAllCharts checks membership against the
            ' new list.
            WL.CreateFilter(WLP)

            DrawAllCharts(NewTicker)
            RaiseEvent ChangeTicker(NewTicker)

            UpdateCombos(WL, CurrentCode, PriceData.Intraday, WLP.Rating, WLP.WatchID, PriceData.Span, PriceData.Frequency, mvarZoomed)


        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    ''' <summary>
    ''' Wipes every live chart, then prints the text in 12 point Times New Roman on chart 0 only,
    ''' since Cnt stays 0.
    ''' </summary>
    Private Sub ChartMessage(ByVal ToShow As String)

        Dim Dr As clsDraw
        Dim i As Integer
        Dim ErrDesc As String
        Dim Cnt As Integer

        ErrDesc = "Preclear"
        Try

            For i = 0 To ChartCount - 1

                cCharts(i).Wipe()

            Next i

            ErrDesc = "CreateDraw"
            Dr = New clsDraw("Times New Roman", 12)

            ErrDesc = "PrintDraw"
            Cnt = 0
            With Dr
                .PrintDeadCenter(cCharts(Cnt).PB, ToShow, True, 12, Lines.modColours.ForegroundColour)
            End With
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    Public Sub ParseClickedWatch()

    End Sub

    Private Sub mnuQuickQuote_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuQuickQuote.Click
        RaiseEvent QuickQuote(CurrentCode)
    End Sub

    Private Sub mnuDataSheet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataSheet.Click
        SJVars.clsShared.cLog.AddAction("Stub", Reflection.MethodBase.GetCurrentMethod())
    End Sub

    Private Sub ShowChartHelp(ByVal ChartNumber As Integer, ByVal ChartType As Integer)

        SJVars.clsShared.cLog.AddAction("Stub", Reflection.MethodBase.GetCurrentMethod())
    End Sub

    Private Sub lblFormulaNumber_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        ResetFormulaLabelColours()
    End Sub

    Private Sub lblFormulaNumber_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

        SJVars.clsShared.cLog.AddAction("Stub", Reflection.MethodBase.GetCurrentMethod())

    End Sub

    ''' <summary>
    ''' Prints the text centred on the first chart at height yPos using the form's font, in window
    ''' text colour.
    ''' </summary>
    Private Sub PrintOnChart(ByVal ToShow As String, ByVal Centered As Boolean, ByVal ChartIndex As Integer, ByVal yPos As Integer)

        'Always centers...


        Dim d As New clsDraw(Me.Font)


        With d
            .PrintDeadCenter(cCharts(0).PB, ToShow, False, 12, SystemColors.WindowText, yPos)
        End With


    End Sub

    ''' <summary>
    ''' Clears the main and floating images of each live chart to the background colour, skipping
    ''' any that have no image, then prints a red message on chart 0. A rating of 0 means no rating
    ''' filter. Watchlist "Mining" with rating 3 gives "There are no records with a rating of '3' in
    ''' watchlist 'Mining'".
    ''' </summary>
    Private Sub NoRecords(ByVal WatchID As Integer, ByVal Rating As Integer)

        Dim i As Integer
        Dim TheMessage As String
        Dim g As Graphics

        For i = 0 To ChartCount - 1
            If Not cCharts(i).PB.Image Is Nothing Then
                g = Graphics.FromImage(cCharts(i).PB.Image)
                g.Clear(Lines.modColours.BackgroundColour)
                g.Dispose()
            End If

            If Not cCharts(i).picFloat.Image Is Nothing Then
                g = Graphics.FromImage(cCharts(i).picFloat.Image)
                g.Clear(Lines.modColours.BackgroundColour)
                g.Dispose()
            End If
        Next

        If Rating = 0 Then
            TheMessage = "There are no records in watchlist '" & WatchIndex.clsGlobals.cWLs.WLByID(WatchID).Title & "'"
        Else
            TheMessage = "There are no records with a rating of '" & Rating & "' in watchlist '" & WatchIndex.clsGlobals.cWLs.WLByID(WatchID).Title & "'"
        End If
        With SJVars.clsShared.cProgress
            .PrintCentered(cCharts(0).PB, TheMessage, True, cColours.RedInk)
        End With

    End Sub

    Private Sub LineDrawMouseDown(ByRef Index As Integer, ByRef Button As Integer, ByRef Shift As Integer, ByRef x As Single, ByRef y As Single)

        SJVars.clsShared.cLog.AddAction("Stub", Reflection.MethodBase.GetCurrentMethod())
    End Sub

    Public Sub RememberCurrentTicker()

        ' Saved under the LastViewed setting, keyed by the code currently loaded in PriceData.
        SJVars.clsShared.cSettings.sSet("LastViewed", PriceData.StockCode)
    End Sub

    Private Sub mnuBackFill_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuBackfill.Click
        RaiseEvent BackFill(CurrentCode)
    End Sub

    ''' <summary>
    ''' Each toolbar item or hide button only changes a Checked state. AfterChangingToolbars then
    ''' applies all of them together.
    ''' </summary>
    Private Sub ShowDatePickerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowDatePickerToolStripMenuItem.Click
        ShowDatePickerToolStripMenuItem.Checked = Not ShowDatePickerToolStripMenuItem.Checked
        AfterChangingToolbars()
    End Sub

    Private Sub cmdHideDatePicker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHideDatePicker.Click
        ShowDatePickerToolStripMenuItem.Checked = False
        AfterChangingToolbars()

    End Sub

    Private Sub cmdHide3and4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHide3and4.Click
        Show34FormulaBoxesToolStripMenuItem.Checked = False
        AfterChangingToolbars()
    End Sub

    Private Sub cmdHide1and2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHide1and2.Click
        Show12FormulaBoxesToolStripMenuItem.Checked = False
        AfterChangingToolbars()
    End Sub

    Private Sub DateTimePicker2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        ' Both pickers restrict the span the same way, so one mouse-wheel step that sets both runs
        ' the restriction and redraw twice.
        PriceData.RestrictToFixedSpan(DateTimePicker1.Value, DateTimePicker2.Value)
        RedrawCharts(False)
        HScroll1.Visible = True
    End Sub

    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        PriceData.RestrictToFixedSpan(DateTimePicker1.Value, DateTimePicker2.Value)
        RedrawCharts(False)
        HScroll1.Visible = True
    End Sub

    Private Sub Show34FormulaBoxesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Show34FormulaBoxesToolStripMenuItem.Click
        Show34FormulaBoxesToolStripMenuItem.Checked = Not Show34FormulaBoxesToolStripMenuItem.Checked
        AfterChangingToolbars()
    End Sub

    Private Sub lblFormulaNumber_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)

    End Sub

    ''' <summary>
    ''' This button hides the status bar by unchecking its menu item.
    ''' </summary>
    Private Sub cmdToggleFormulae_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdToggleFormulae.Click
        ShowStatusBarToolStripMenuItem.Checked = False
        AfterChangingToolbars()
    End Sub

    ''' <summary>
    ''' The layout always records the new frequency and span. Prices are refreshed only when one of
    ''' them changed or a fixed date span was active. For example, with the same frequency and span
    ''' but FixedDateSpan on, the span is cleared to OADate 0 and a refresh is still forced.
    ''' </summary>
    Public Sub ChangeFreqAndSpan(ByVal NewFreq As eFrequency, ByVal NewSpan As eSpan)

        Dim NeedsRefresh As Boolean

        If PriceData.Frequency <> NewFreq Then
            PriceData.Frequency = NewFreq
            NeedsRefresh = True
        End If


        If PriceData.Span <> NewSpan Then
            PriceData.Span = NewSpan
            NeedsRefresh = True
        End If

        mvarLayout.Span = NewSpan
        mvarLayout.Freq = NewFreq

        If FixedDateSpan Then
            NeedsRefresh = True
            FixedDateSpan = False
            FixedDateEnd = Date.FromOADate(0)
            FixedDateStart = Date.FromOADate(0)
        End If

        If NeedsRefresh Then
            PriceData.ForceRefresh()
        End If

        DrawAllCharts()

    End Sub

    Private Sub AllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllToolStripMenuItem.Click
        ToggleAllToolbars()

    End Sub

    ''' <summary>
    ''' Redraw is suppressed on every live chart first, so the visibility changes below do not each
    ''' trigger a redraw. The second loop re-enables it per chart. Price charts only have overlays
    ''' switched on here, never off.
    ''' </summary>
    Private Sub UpdateToolbarVisibility()
        'check box if toggling on

        Dim cc As Charting.clsChart
        Dim i As Integer

        For IndexCC = 0 To ChartCount - 1

            cc = cCharts(IndexCC)
            cc.SuppressRedraw = True

        Next

        If Show12FormulaBoxesToolStripMenuItem.Checked Then
            TableLayout1And2.Visible = True
        Else
            TableLayout1And2.Visible = False
        End If
        TableLayout3And4.Visible = Show34FormulaBoxesToolStripMenuItem.Checked

        If ShowStatusBarToolStripMenuItem.Checked Then
            TableLayoutStatusbar.Visible = True
        Else
            TableLayoutStatusbar.Visible = False
        End If

        If ShowDrawingToolsToolStripMenuItem.Checked Then
            PanelDrawing.Visible = True
        Else
            PanelDrawing.Visible = False
        End If


        For i = 0 To ChartCount - 1

            cc = cCharts(i)

            If ShowInfoBarsToolStripMenuItem.Checked Then
                cc.picFloat.Visible = True
            Else
                cc.picFloat.Visible = False
            End If

            If ShowDrawingToolsToolStripMenuItem.Checked Then
                cc.EnableLineDrawing()
            Else
                cc.DisableLineDrawing()
            End If

            ' Charts with no settings yet take theirs from the layout slot of the same index,
            ' because the ChartType check below needs them.
            If cc.ChartSettings Is Nothing Then
                cc.ApplySettings(mvarLayout.ChartSettings(i))
            End If

            If IsPriceChart(cc.ChartSettings.ChartType) Then

                If Show12FormulaBoxesToolStripMenuItem.Checked Then
                    cc.Activate(Layouts.eOverlays.INDICATOR12OVERLAY)
                End If

                If ShowHoldingsToolStripMenuItem.Checked Then
                    cc.Activate(Layouts.eOverlays.TRANSOVERLAY)
                    cc.ChartSettings.ShowPaidLine = True
                End If

            End If

            cc.SuppressRedraw = False

        Next

        'figure out drawing
        SetDrawMode(CType(CInt(SJVars.clsShared.cSettings.sGet("LineDrawMode", 0)), Lines.eLineModes))

    End Sub

    Private Sub InfoBarsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowInfoBarsToolStripMenuItem.Click
        ShowInfoBarsToolStripMenuItem.Checked = Not ShowInfoBarsToolStripMenuItem.Checked
        AfterChangingToolbars()
    End Sub

    ''' <summary>
    ''' Toggles the axes as a group on the active chart cCh. If either axis is on, gridlines and
    ''' both axes go off; otherwise all three go on. A date axis that is on while the price axis is
    ''' off therefore turns all three off.
    ''' </summary>
    Private Sub AllOfTheAboveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllOfTheAboveToolStripMenuItem.Click

        Dim cO As Layouts.clsOverlays

        Try

            cO = cCh.ChartSettings.Overlays


            If cO.IsActive(Layouts.eOverlays.DATEAXIS) Or cO.IsActive(Layouts.eOverlays.PRICEAXIS) Then
                cO.DeactivateOverlay(Layouts.eOverlays.GRIDLINESOVERLAY)
                cO.DeactivateOverlay(Layouts.eOverlays.DATEAXIS)
                cO.DeactivateOverlay(Layouts.eOverlays.PRICEAXIS)
            Else
                cO.ActivateOverlay(Layouts.eOverlays.GRIDLINESOVERLAY, False)
                cO.ActivateOverlay(Layouts.eOverlays.DATEAXIS, False)
                cO.ActivateOverlay(Layouts.eOverlays.PRICEAXIS, False)
            End If

            RedrawCharts(CurrentCode)

            cO = Nothing


        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

    ''' <summary>
    ''' Ticks the axis items to match the active chart's overlays each time the menu opens.
    ''' </summary>
    Private Sub ChartToolStripMenuItem_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChartToolStripMenuItem.DropDownOpening


        'Check items on menu here: 13.11.16

        Dim cO As Layouts.clsOverlays

        Try

            cO = cCh.ChartSettings.Overlays


            DateAxisToolStripMenuItem.Checked = cO.IsActive(Layouts.eOverlays.DATEAXIS)
            DrawPriceAxisToolStripMenuItem.Checked = cO.IsActive(Layouts.eOverlays.PRICEAXIS)
            cO = Nothing

        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try


    End Sub

    Private Sub frmChart_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel

        ' Delta is 120 per wheel notch, so one notch up with 3 scroll lines gives 120*3/120 = 3
        ' days, and one notch down gives -3.
        Dim WheelDays As Integer = e.Delta * SystemInformation.MouseWheelScrollLines / 120

        ' Both branches move the start back and the end on by WheelDays days: a positive value
        ' widens the range on both sides and a negative one narrows it. Each picker assignment
        ' raises its ValueChanged handler, which restricts the span and redraws.
        If WheelDays < 0 Then
            DateTimePicker1.Value = DateTimePicker1.Value.AddDays(-WheelDays)
            DateTimePicker2.Value = DateTimePicker2.Value.AddDays(WheelDays)
        ElseIf WheelDays > 0 Then
            DateTimePicker1.Value = DateTimePicker1.Value.AddDays(-WheelDays)
            DateTimePicker2.Value = DateTimePicker2.Value.AddDays(WheelDays)
        End If

    End Sub

    ''' <summary>
    ''' A new filter is always built. The charts are redrawn from the first ticker only when no
    ''' ticker is shown, or when a specific watchlist is chosen that the current company is not in.
    ''' Otherwise the current chart stays.
    ''' </summary>
    Public Sub ChangeWatchlist(ByVal NewWatchID As Integer)

        WLP.WatchID = NewWatchID
        WL.CreateFilter(WLP)

        If CurrentCode = "" Then
            WL.MoveFirst()
            DrawAllCharts(WL.CurrentTicker)
        Else
            If NewWatchID <> 0 AndAlso CurrentCompany.InWatchByID(NewWatchID) = False Then

                WL.MoveFirst()
                DrawAllCharts(WL.CurrentTicker)


            End If

        End If
    End Sub

    ''' <summary>
    ''' The charts are redrawn from the first ticker only when no ticker is shown or the current
    ''' company's rating differs from the new one. Choosing the company's own rating keeps the
    ''' current chart.
    ''' </summary>
    Public Sub ChangeRating(ByVal NewRating As Integer)

        WLP.Rating = NewRating
        WL.CreateFilter(WLP)
        If CurrentCode = "" Then
            WL.MoveFirst()
            DrawAllCharts(WL.CurrentTicker)
        Else

            If CurrentCompany.Rating <> NewRating Then

                WL.MoveFirst()
                DrawAllCharts(WL.CurrentTicker)

            End If
        End If


    End Sub

End Class
