' Wraps one chart pane: a panel holding a header picture box and a main picture box, which the
' nested drawer fills with a freshly rendered price or indicator bitmap on each Redraw. Mouse
' input drives crosshairs, tooltip text raised through MouseTooltip, a background status-bar
' update, drag-to-zoom, and the drawing, moving and deleting of lines stored on the current
' company. On each left press the rendered image is copied into CBM; every drag step paints that
' copy back before drawing the rubber-band line or zoom rectangle, and the release commits the
' change and redraws. ApplySettings must be called before Redraw or any mouse use, since both read
' ChartSettings, and the move, release and double-click handlers stay inert until a Redraw gets
' past its empty-ticker and empty-data checks.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports Indicators.modPeriods
Imports Lines
Imports FCGlobals

Public Class clsChart

    ''' <summary>
    ''' SetToActive is raised on every mouse press, before any drawing starts; MouseTooltip carries
    ''' the text built for the pointer (price, measurement, news or candle pattern); ZoomCancelled
    ''' is raised before the zoom state is cleared.
    ''' </summary>
    Event SetToActive(ByVal ChartIndex As Integer)
    Event MouseTooltip(ByVal ChartIndex As Integer, ByVal StatusString As String)
    Event DisplayRelevantWatchlists(ByVal ChartIndex As Integer)
    Event ZoomCancelled(ByVal ChartIndex As Integer)
    Event SplitterMoved()
    Event DoubleClicked()

    ''' <summary>
    ''' Stays True until a Redraw runs past its empty-ticker and empty-data checks; while True,
    ''' mouse move, mouse up, double-click, resize, DrawMouseValue and DrawCrosshairs all return at
    ''' once.
    ''' </summary>
    Private Initialising As Boolean = True
    Private cDraw As New clsDraw

    Private picStatus As PictureBox
    Private cDrawStatus As New clsDrawStatus
    ''' <summary>
    ''' Chooses what a left press does: when False it starts a drag-to-zoom, when True it starts
    ''' drawing or editing a line. Changed only through EnableLineDrawing and DisableLineDrawing.
    ''' </summary>
    Private mvarLineDrawingEnabled As Boolean
    Public CurrentY As Single
    ''' <summary>
    ''' Record index under the pointer, refreshed by every mouse move via RecordAtX. Zoom start and
    ''' end dates, the news lookup, the status bar and the least-squares start all read the value
    ''' left by the latest move, not a fresh hit test.
    ''' </summary>
    Private mvarPointedToRecord As Integer

    Private PointedToValue As Double
    ''' <summary>
    ''' Record from which DrawMouseValue measures bars, days and range; the measurement is only
    ''' appended while this is nonzero, and ResetMouseClickVars sets it back to zero.
    ''' </summary>
    Private FirstBar As Integer
    ''' <summary>
    ''' Record pointed to on the previous move; the status bar is only refreshed when the pointer
    ''' crosses onto a different record, so moving within one bar starts no background work.
    ''' </summary>
    Private PreviousPointedTo As Integer

    ''' <summary>
    ''' Panel hosting picFloat docked along its top and PB filling the rest; both picture boxes are
    ''' parented to it in the constructor.
    ''' </summary>
    Public WithEvents Pnl As New System.Windows.Forms.Panel
    Public WithEvents Spl As New System.Windows.Forms.Splitter
    Public WithEvents PB As New System.Windows.Forms.PictureBox
    Public WithEvents picFloat As New System.Windows.Forms.PictureBox
    Private WithEvents cmdResetZoom As New Button

    Public ChartIndex As Integer
    Public PriceData As Parser.clsPriceData
    Public chOpt As New clsChartOptions
    Public chBorders As New clsChartBorders
    Public cVar As New clsChartVariables
    ''' <summary>
    ''' Snapshot of PB.Image taken on each left press; RestoreChart paints it back before every drag
    ''' step so the previous rubber-band line or zoom rectangle disappears instead of piling up.
    ''' </summary>
    Private CBM As System.Drawing.Bitmap
    ''' <summary>
    ''' Converts and draws the single line being edited during a drag; the full set of saved lines
    ''' is drawn by a separate instance inside DrawChart.
    ''' </summary>
    Private CTR As New clsDrawTrendlines(cVar)
    Private cConv As New clsConvertCoords
    Private mvarCurrentCompany As CompanyDB2.clsCompany
    Private mvarCurrentTicker As String
    Public ChartSettings As Layouts.clsChartSettings

    Private WithEvents fSelectOverlays As frmSelectOverlays
    Public RightBorderMargin As Integer = 3000

    Private Const DefaultFloatWidth As Integer = 500
    Private DefaultFloatHeight As Integer
    Private MovingFloat As Boolean
    Private FloatXOffset As Single
    Private FloatYOffset As Single

    Public SuppressRedraw As Boolean
    ''' <summary>
    ''' ShowCrosshairs is reread from settings on every Redraw; SuppressCrosshairs is set while PB
    ''' lacks focus and blocks drawing them.
    ''' </summary>
    Private ShowCrosshairs As Boolean
    Private SuppressCrosshairs As Boolean

    ''' <summary>
    ''' Where the last reversible crosshair lines were drawn and whether they are still on screen.
    ''' Reversible lines are erased by drawing them again at the same place, so these values must
    ''' match what is visible.
    ''' </summary>
    Private OldxPos As Single
    Private VerticalLineExists As Boolean
    Private OldYPos As Single
    Private HorizontalLineExists As Boolean

    ''' <summary>
    ''' Hit radius in pixels for picking a line or one of its points. The test is a strict
    ''' less-than, so a pointer 4.9 px from a segment selects it while one 5 px away does not.
    ''' </summary>
    Private Const END_POINT_DIST As Integer = 5
    ''' <summary>
    ''' LineMode is the kind of line the next press creates, set by SetDrawMode; mMode is the
    ''' interaction state that StartLineDraw, LineDrawMoving and EndLineDraw pass between them.
    ''' </summary>
    Private LineMode As eLineModes
    ''' <summary>
    ''' mPos1 is the press point and mPos2 the latest drag point, in PB pixels. While a whole line
    ''' is moved, mPos1 is advanced to each new point so every step adds only the movement since the
    ''' previous one.
    ''' </summary>
    Private mPos1 As Point
    Private mPos2 As Point
    Private linedrawG As Graphics
    Private linedrawB As Bitmap
    Private mvarSelectedLine As clsLine
    ''' <summary>
    ''' Which point of the selected line is being dragged, counted from 1: 1 and 2 are the line
    ''' ends, 3 the pitchfork's third point. Indexes into DX, DY, cX and cY are one less.
    ''' </summary>
    Private m_MovingEndPoint As Integer
    ''' <summary>
    ''' True from the start of a zoom drag until the release; while set, LineDrawMoving only redraws
    ''' the zoom rectangle.
    ''' </summary>
    Private ZoomDrawMode As Boolean
    Private AlreadyTryingToDrawZoomed As Boolean
    Private LinedrawColour As Color
    ''' <summary>
    ''' Record under the pointer when a least-squares line was started.
    ''' </summary>
    Private FirstLSQRRecord As Integer
    Private SecondLSQRRecord As Integer
    ''' <summary>
    ''' How many pitchfork points have been placed, 0 to 2; the third press completes the pitchfork
    ''' and sets this back to 0. SetDrawMode also resets it.
    ''' </summary>
    Private PitchforkPointCount As Integer
    ''' <summary>
    ''' Pitchfork assembled across three presses: the first fills point index 2, the second index 0,
    ''' the third index 1, after which it is added to the company.
    ''' </summary>
    Private APFSeg As clsLine
    Private mvarMode As FCGlobals.eModes = 0
    ''' <summary>
    ''' True while a drag-to-zoom date range is applied; each Redraw shows the Reset Zoom button
    ''' exactly while it is set. After ZoomIn, FixedDateStart is never later than FixedDateEnd.
    ''' </summary>
    Public FixedDateSpan As Boolean
    Public FixedDateStart As Date
    Public FixedDateEnd As Date

    ''' <summary>
    ''' Set through SetClickedLastRecord and SetLastDate and read back through FixedLastRecord and
    ''' FixedLastDate; nothing else in this class reads them.
    ''' </summary>
    Private vClickedLastRecord As Integer
    Private vClickedLastDate As Date

    ''' <summary>
    ''' PriceDataClass must not be Nothing, since its ticker is read at once to look up the company
    ''' whose lines, scale and targets the chart uses. ChartSettings is still unset here, so
    ''' ApplySettings must follow before the first Redraw.
    ''' </summary>
    Public Sub New(ByVal Index As Integer, ByRef StatusPicture As PictureBox, ByRef PriceDataClass As Parser.clsPriceData)

        ChartIndex = Index
        picStatus = StatusPicture
        PriceData = PriceDataClass
        CurrentTicker = PriceDataClass.Ticker
        mvarCurrentCompany = CompanyDB2.clsShared.cCo.CompanyByCode(CurrentTicker)

        PB.Cursor = Cursors.Cross
        PB.Parent = Me.Pnl
        picFloat.Parent = Me.Pnl
        picFloat.Dock = DockStyle.Top
        PB.Dock = DockStyle.Fill
        cmdResetZoom.Text = "Reset Zoom"
        cmdResetZoom.AutoSize = True
        cmdResetZoom.AutoSizeMode = AutoSizeMode.GrowOnly
        ' WinForms lays out docked controls from the back of the z-order forward, so sending
        ' picFloat to the back gives it the top strip before PB fills what remains.
        picFloat.SendToBack()
        HideResetZoomButton()

        DefaultFloatHeight = 21
        ' Equal minimum and maximum heights of 5 pin the splitter at 5 px thick; a width of 0
        ' leaves the width unconstrained.
        Me.Spl.MinimumSize = New Size(0, 5)
        Me.Spl.MaximumSize = New Size(0, 5)

        ' Starting colour for new lines, read from settings with black as the default;
        ' SetDrawColour can replace it later.
        LinedrawColour = SJVars.clsShared.cSettings.sGet("DrawingColour", Color.Black)

    End Sub

    ''' <summary>
    ''' Must be called before Redraw, the mouse handlers and the overlay methods, which all read
    ''' ChartSettings; it does not redraw by itself.
    ''' </summary>
    Public Sub ApplySettings(ByRef ChartSettingsClass As Layouts.clsChartSettings)

        Me.ChartSettings = ChartSettingsClass

    End Sub

    ''' <summary>
    ''' Parenting the button to PB places it over the chart image at its top-left corner; any error
    ''' is logged, not raised.
    ''' </summary>
    Public Sub ShowResetZoomButton()

        Try
            cmdResetZoom.Parent = PB
            cmdResetZoom.Left = 5
            cmdResetZoom.Top = 2
            cmdResetZoom.Visible = True
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Public Sub HideResetZoomButton()
        cmdResetZoom.Visible = False
    End Sub

    ''' <summary>
    ''' Clears the measuring start and the last pointed record, so the next move refreshes the
    ''' status bar and DrawMouseValue stops appending measurements.
    ''' </summary>
    Public Sub ResetMouseClickVars()

        FirstBar = 0
        PreviousPointedTo = 0

    End Sub

    Public ReadOnly Property PointedToRecord() As Integer
        Get
            PointedToRecord = mvarPointedToRecord
        End Get
    End Property

    ''' <summary>
    ''' An empty ticker shows a message and returns False without drawing. Otherwise the company is
    ''' looked up for the new ticker; PriceData is not touched here, so the drawing uses whatever it
    ''' already holds.
    ''' </summary>
    Function Draw(ByVal Ticker As String) As Boolean

        If Ticker = "" Then
            MsgBox("Can't redraw with an empty ticker")
        Else
            CurrentTicker = Ticker
            mvarCurrentCompany = CompanyDB2.clsShared.cCo.CompanyByCode(Ticker)
            Draw = Redraw()
        End If

    End Function

    ''' <summary>
    ''' Undocks PB so the explicit size sticks; it stays undocked until its Dock is set again.
    ''' </summary>
    Public Sub ResizePBForPrinting(ByVal Width As Integer, ByVal Height As Integer)

        PB.Dock = DockStyle.None
        PB.Size = New Size(Width, Height)

    End Sub

    Public Sub ResizePicFloatForPrinting(ByVal Width As Integer, ByVal Height As Integer)

        picFloat.Dock = DockStyle.None
        picFloat.Width = Width
        picFloat.Height = Height

    End Sub

    ''' <summary>
    ''' Returns True only when DrawChart finishes; it returns False when already busy, when no
    ''' ticker is known, when PriceData has no records, or when drawing fails or throws. The static
    ''' flag belongs to this instance and stops a redraw from starting while another is running.
    ''' </summary>
    Public Function Redraw(Optional ByVal Ticker As String = "") As Boolean

        Static vIsBusy As Boolean

        If vIsBusy Then
            SJVars.clsShared.cLog.AddAction("Already redrawing - exiting", System.Reflection.MethodBase.GetCurrentMethod)
            Exit Function
        End If

        If FixedDateSpan Then
            ShowResetZoomButton()
        Else
            HideResetZoomButton()
        End If

        ShowCrosshairs = SJVars.clsShared.cSettings.sGet("ShowCrosshairs", True)

        ' With neither a stored nor a passed ticker there is nothing to draw; the function returns
        ' False and Initialising stays True.
        If CurrentTicker = "" And Ticker = "" Then
            SJVars.clsShared.cLog.AddAction("Chart " & ChartIndex & " - can't call redraw until you set the current ticker", System.Reflection.MethodBase.GetCurrentMethod)
            Exit Function
        End If

        ' A different ticker replaces the stored one and reloads the company; passing the same
        ' ticker skips the lookup.
        If Ticker <> "" Then
            If CurrentTicker <> Ticker Then
                CurrentTicker = Ticker
                mvarCurrentCompany = CompanyDB2.clsShared.cCo.CompanyByCode(Ticker)
            End If
        End If

        Try

            ' No data means no drawing; the busy flag is not yet set, and Initialising stays True,
            ' so the mouse handlers remain inert until data arrives.
            If PriceData.AbsoluteLastRecord = 0 Then
                Exit Function
            End If

            vIsBusy = True
            PB.SuspendLayout()

            ' ProtectHiLo is cleared on every redraw so a fixed scale set for one company does not
            ' carry over to the next. Only price charts of a company marked FixedScale get its
            ' fixed low and high, with the 1% margins turned off.
            chOpt.ProtectHiLo = False
            If FCGlobals.FCSubs.IsPriceChart(ChartSettings.ChartType) Then
                If mvarCurrentCompany.FixedScale Then
                    chOpt.ProtectHiLo = True
                    chOpt.OnePercentMargins = False
                    chOpt.FixedLow = mvarCurrentCompany.FixedLowerScale
                    chOpt.FixedHigh = mvarCurrentCompany.FixedUpperScale
                End If
            End If


            ' Exceptions thrown anywhere in the drawing reach the Catch below, so layout is
            ' resumed and the busy flag cleared after a failure too.
            Redraw = cDraw.DrawChart(PB, picFloat, Me.ChartSettings, PriceData, chBorders, chOpt, cVar)
            PB.ResumeLayout()
            PB.Refresh()

        Catch ex As Exception
            ' Error 23500 has its description shown in a message box; any other error is only
            ' logged.
            If Err.Number = 23500 Then
                MsgBox(Err.Description)
            Else
                SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End If
            PB.ResumeLayout()
        End Try

        ' Reached on success and after a caught error alike, so even a failed draw ends the
        ' initialising state.
        vIsBusy = False
        Me.Initialising = False

    End Function

    ''' <summary>
    ''' SegmentIndex is the 1-based position in the company's line collection. Comments are edited
    ''' in an input box, and blank input keeps the old text; other lines go through the trendline
    ''' dialog, whose saved dates are cut to the day while the line keeps the mode it had before.
    ''' Any error is logged and execution resumes at the next statement, and the chart is redrawn
    ''' either way.
    ''' </summary>
    Private Sub EditLine(ByVal Index As Integer, ByVal SegmentIndex As Integer)

        On Error GoTo ErrHandler

        Dim NewDesc As String
        Dim fNewTrendLine As frmAddTrendLine
        Dim cSeg As clsLine

        cSeg = mvarCurrentCompany.colLines.Item(SegmentIndex)
        If cSeg.Mode = eLineModes.eComment Then
            NewDesc = FCGlobals.modGetinput.GetInput("Enter comment", cSeg.Desc, 50, True)
            If Trim(NewDesc) <> "" Then
                cSeg.Desc = NewDesc
            End If
        Else
            fNewTrendLine = New frmAddTrendLine
            fNewTrendLine.Price1 = cSeg.cY(0)
            fNewTrendLine.Price2 = cSeg.cY(1)
            fNewTrendLine.Date1 = cSeg.cX(0)
            fNewTrendLine.Date2 = cSeg.cX(1)
            Dim LineColour = cSeg.Colour
            Dim LineMode = cSeg.Mode
            fNewTrendLine.SelectedColour = cSeg.Colour
            fNewTrendLine.PriceData = PriceData
            fNewTrendLine.ShowDialog()
            If fNewTrendLine.Saved Then
                With cSeg
                    .cX(0) = fNewTrendLine.Date1.Date
                    .cX(1) = fNewTrendLine.Date2.Date
                    .cY(0) = fNewTrendLine.Price1
                    .cY(1) = fNewTrendLine.Price2
                    .Colour = fNewTrendLine.SelectedColour
                    .Mode = LineMode
                End With
            End If
        End If

        Redraw()

        Exit Sub

ErrHandler:
        SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    ''' <summary>
    ''' Scans lines in collection order from 1 and returns the first non-deleted one within
    ''' END_POINT_DIST pixels, so where lines overlap the earlier one wins; returns Nothing when
    ''' none is near.
    ''' </summary>
    Private Function SegmentAt(ByVal x As Single, ByVal y As Single) As clsLine

        Dim SegNum As Integer
        Dim cSeg As clsLine

        For SegNum = 1 To mvarCurrentCompany.LineCount
            cSeg = mvarCurrentCompany.colLines.Item(SegNum)
            If Not cSeg.Deleted Then
                With cSeg
                    If DistToSegment(x, y, .cX(0), .cY(0), .cX(1), .cY(1)) < END_POINT_DIST Then
                        SegmentAt = cSeg
                        Exit Function
                    End If
                    ' A pitchfork is also hit along its handle, the segment from its third point
                    ' to a point whose price is the mean of the first two points' prices.
                    If .Mode = eLineModes.eAPF Then
                        If DistToSegment(x, y, .cX(2), .cY(2), Date.FromOADate((.cX(0).AddTicks(.cX(1).Ticks).ToOADate / 2)), ((.cY(0) + .cY(1)) / 2)) < END_POINT_DIST Then
                            SegmentAt = cSeg
                            Exit Function
                        End If
                    End If
                End With
            End If
        Next

        SegmentAt = Nothing

    End Function

    ''' <summary>
    ''' Pixel distance from the pointer to a line given in dates and prices. The projection factor t
    ''' is clamped to 0..1, so beyond either end the nearer end is used. Example: ends (0,0) and
    ''' (10,0), pointer (5,3): t = 50/100 = 0.5, nearest point (5,0), distance 3, a hit; pointer
    ''' (14,3): t = 1.4, nearest end (10,0), distance 5, not a hit.
    ''' </summary>
    Private Function DistToSegment(ByVal Px As Single, ByVal Py As Single, ByVal cX1 As Date, ByVal cY1 As Single, ByVal cX2 As Date, ByVal cY2 As Single) As Single

        ' Find the x value of our trendline point
        Dim X1 As Single = cConv.ConvertDateToXCoord(PriceData, cX1, cVar, chOpt, chBorders)
        Dim X2 As Single = cConv.ConvertDateToXCoord(PriceData, cX2, cVar, chOpt, chBorders)
        Dim Y1 As Single = cConv.ConvertPriceToYCoord(PriceData, cY1, cVar, chOpt, chBorders)
        Dim Y2 As Single = cConv.ConvertPriceToYCoord(PriceData, cY2, cVar, chOpt, chBorders)

        Dim Dx As Single
        Dim Dy As Single
        Dim Dist As Single

        Dist = 0
        Dx = X2 - X1
        Dy = Y2 - Y1

        ' Both ends on the same pixel would make the divisor below zero, so the plain distance to
        ' that point is used instead.
        If Dx = 0 And Dy = 0 Then
            ' segment is very short    'If the two points provided are the same
            Dx = Px - X1                            'The difference between the x and y coords and what was passed in
            Dy = Py - Y1
            Dist = Math.Sqrt(Dx * Dx + Dy * Dy)
        Else
            ' Find the t that minimizes
            ' the distance.
            Dim t As Single
            t = ((Px - X1) * Dx + (Py - Y1) * Dy) / (Dx * Dx + Dy * Dy)

            If t < 0 Then
                ' Point P0 is the closes point.
                Dx = Px - X1                        'Calculate the differene between the x and y coords of the points. This should be the same as in the case where P1 = P2 above
                Dy = Py - Y1
            ElseIf (t > 1) Then
                ' Point P1 is the closes point.
                Dx = Px - X2
                Dy = Py - Y2
            Else
                ' Projection of point onto line
                ' is closes point.
                X2 = X1 + t * Dx        'This is the point of minimum distance on the line
                Y2 = Y1 + t * Dy        'This is the point of minimum distance on the line
                Dx = Px - X2            'This is the distance in the direction of X
                Dy = Py - Y2            'This is the distance in the direction of Y
            End If

            ' Return the distance
            Dist = Math.Sqrt(Dx * Dx + Dy * Dy)     'And the hypotenuse.
        End If
        DistToSegment = Dist

    End Function

    ''' <summary>
    ''' Pixel distance from the pointer to one stored point of a line, after converting its date and
    ''' price with the chart's current scale.
    ''' </summary>
    Private Function DistToPoint(ByVal X1 As Single, ByVal Y1 As Single, ByVal cX As Date, ByVal cY As Single) As Single

        Dim Dx As Single
        Dim Dy As Single
        Dim Dist As Single
        Dist = 0

        ' Find the x value of our trendline point
        Dim X2 As Single
        Dim Y2 As Single

        X2 = cConv.ConvertDateToXCoord(PriceData, cX, cVar, chOpt, chBorders)
        Y2 = cConv.ConvertPriceToYCoord(PriceData, cY, cVar, chOpt, chBorders)

        Dx = X1 - X2
        Dy = Y1 - Y2
        Dist = Math.Sqrt(Dx * Dx + Dy * Dy)

        DistToPoint = Dist

    End Function

    ''' <summary>
    ''' Resetting the count means switching tools abandons any half-placed pitchfork; the next
    ''' pitchfork press starts again from its first point.
    ''' </summary>
    Public Sub SetDrawMode(ByVal NewLineMode As eLineModes)

        PitchforkPointCount = 0
        LineMode = NewLineMode

    End Sub

    Public Sub SetDrawColour(ByVal NewColour As Color)

        LinedrawColour = NewColour

    End Sub

    Private Sub ClearLinesLoaded()

    End Sub

    ''' <summary>
    ''' The selector is given ChartSettings.Overlays and asks for a redraw through its RedrawChart
    ''' event, handled below.
    ''' </summary>
    Public Sub ShowOverlaySelector()

        ' OK and Cancel only hide the selector, so a hidden one is closed and a new one shows
        ' the overlays active now.
        If Not fSelectOverlays Is Nothing AndAlso Not fSelectOverlays.Visible Then fSelectOverlays.Close()
        If fSelectOverlays Is Nothing OrElse fSelectOverlays.IsDisposed Then
            fSelectOverlays = New frmSelectOverlays
            fSelectOverlays.cOverlays = ChartSettings.Overlays
        End If
        fSelectOverlays.Show()
        fSelectOverlays.BringToFront()

    End Sub

    ''' <summary>
    ''' Redraws with the current overlays, then brings the selector back in front of the chart.
    ''' </summary>
    Private Sub fSelectOverlays_RedrawChart() Handles fSelectOverlays.RedrawChart

        Me.Redraw()
        fSelectOverlays.BringToFront()

    End Sub

    ''' <summary>
    ''' Drops the reference so the next ShowOverlaySelector builds a new selector.
    ''' </summary>
    Private Sub fSelectOverlays_Finished() Handles fSelectOverlays.Finished

        fSelectOverlays = Nothing

    End Sub

    ''' <summary>
    ''' Flips one overlay in the chart settings; none of these three overlay methods redraws, so the
    ''' chart shows the change only after the next Redraw.
    ''' </summary>
    Public Sub Toggle(ByVal Overlay As Layouts.eOverlays)

        If ChartSettings.Overlays.IsActive(Overlay) Then
            ChartSettings.Overlays.DeactivateOverlay(Overlay)
        Else
            ChartSettings.Overlays.ActivateOverlay(Overlay, False)
        End If

    End Sub

    Public Sub Activate(ByVal Overlay As Layouts.eOverlays)

        ChartSettings.Overlays.ActivateOverlay(Overlay, False)

    End Sub

    Public Sub Deactivate(ByVal Overlay As Layouts.eOverlays)

        ChartSettings.Overlays.DeactivateOverlay(Overlay)

    End Sub

    Public Sub SetClickedLastRecord(ByVal vLastRecord As Integer)
        vClickedLastRecord = vLastRecord
    End Sub

    Public ReadOnly Property FixedLastRecord As Integer
        Get
            Return vClickedLastRecord
        End Get
    End Property

    Public ReadOnly Property FixedLastDate As Date
        Get
            Return vClickedLastDate
        End Get
    End Property

    Public Sub SetLastDate(ByVal vLastDate As Date)
        vClickedLastDate = vLastDate
    End Sub

    Private Sub Chart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PB.Click

    End Sub

    ''' <summary>
    ''' Any button makes this chart active first. A left press with data either starts a zoom drag
    ''' or starts line work, depending on mvarLineDrawingEnabled.
    ''' </summary>
    Private Sub Chart_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB.MouseDown
        RaiseEvent SetToActive(ChartIndex)
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso PriceData.AbsoluteLastRecord > 0 Then
            StartLineDraw(e.X, e.Y)
        End If

    End Sub

    ''' <summary>
    ''' Order matters: the pointed record and readouts are updated first, then LineDrawMoving
    ''' handles the drag, and crosshairs are drawn last. Performance and sector charts get no
    ''' readout at all.
    ''' </summary>
    Private Sub Chart_MouseMove(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB.MouseMove

        Dim X As Integer
        Dim Y As Integer
        Dim AnnotationFound As Boolean

        If Me.Initialising Then
            Exit Sub
        End If

        If SuppressRedraw Then
            Exit Sub
        End If

        X = e.X
        Y = e.Y

        If PriceData.NumRecordsInSpan = 0 Then
            mvarPointedToRecord = 0
            PointedToValue = 0
        Else
            If ChartSettings.ChartType = eChartTypes.ctPerformance OrElse ChartSettings.ChartType = eChartTypes.ctSectorChart Then

            Else
                ' NumberRecords of 0 means no bars are laid out, so no record is looked up at X.
                If chOpt.NumberRecords > 0 Then
                    mvarPointedToRecord = cConv.RecordAtX(cVar, PriceData, chBorders, X)
                    ' Values outside 0..AbsoluteLastRecord are kept in mvarPointedToRecord but
                    ' produce no status update or readout.
                    If mvarPointedToRecord >= 0 And mvarPointedToRecord <= PriceData.AbsoluteLastRecord Then
                        If mvarPointedToRecord <> PreviousPointedTo Then
                            DrawStatusBar()
                        End If

                        PointedToValue = cConv.PriceAtY(cVar, chOpt, chBorders, Y)


                        ' Above y=20 the pointer is over the title. There, news on the
                        ' pointed date takes precedence over the price readout.
                        If Y > 20 Then '  If the point is below the main title
                            ' Candle names need a Japanese candle chart, the setting on, and a
                            ' record above 1; CheckCandlePattern shows the price itself, so
                            ' DrawMouseValue is skipped here.
                            If ShowCandleNames AndAlso ChartSettings.ChartType = eChartTypes.ctJapaneseCandle AndAlso mvarPointedToRecord > 1 AndAlso mvarPointedToRecord <= PriceData.AbsoluteLastRecord Then
                                CheckCandlePattern(mvarPointedToRecord, PointedToValue)
                                AnnotationFound = True
                            End If
                            If Not AnnotationFound Then
                                DrawMouseValue(PointedToValue)
                            End If
                        ElseIf News.clsGlobals.cNews.NewsOnDate(CurrentTicker, PriceData.DateOfTrade(mvarPointedToRecord)) Then
                            ShowNews(False)
                        Else
                            DrawMouseValue(PointedToValue)
                        End If
                    End If
                End If
                ' Stored even when the record is out of range, so returning onto the data
                ' refreshes the status bar again.
                PreviousPointedTo = mvarPointedToRecord
            End If
        End If

        ' Called on every move with the button state, so hovering updates the cursor and dragging
        ' updates the line or zoom rectangle.
        LineDrawMoving(e.Button, e.X, e.Y)

        If ShowCrosshairs Then
            DrawCrosshairs(X, Y)
            PB.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Only the initialising check is made here; EndLineDraw decides what the release completes.
    ''' </summary>
    Private Sub Chart_MouseUp(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PB.MouseUp

        If Me.Initialising Then
            Exit Sub
        End If

        EndLineDraw()

    End Sub


    ''' <summary>
    ''' A new worker is made on each record change; its work runs off the UI thread, and its
    ''' completion handler runs back on the UI thread, where the status picture is refreshed. The
    ''' work reads mvarPointedToRecord when it runs, so after rapid moves it may show a later record
    ''' than the one that started it.
    ''' </summary>
    Private Sub DrawStatusBar()

        Dim BGWS As System.ComponentModel.BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        AddHandler BGWS.DoWork, AddressOf BGWS_DrawStatus
        AddHandler BGWS.RunWorkerCompleted, AddressOf BGWS_Finished
        BGWS.RunWorkerAsync()

    End Sub

    Private Sub BGWS_DrawStatus()
        cDrawStatus.UpdateChartDetails(picStatus, Me.ChartSettings, ChartIndex, PriceData, mvarPointedToRecord)

    End Sub

    Private Sub BGWS_Finished()
        picStatus.Refresh()
    End Sub

    Private Sub Chart_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PB.DoubleClick
        If Me.Initialising Then
            Exit Sub
        End If
        RaiseEvent DoubleClicked()
    End Sub

    ''' <summary>
    ''' A zero price raises nothing, leaving the previous tooltip text in place; with
    ''' ShowPriceAtMouse off an empty string is raised instead. With a measuring start, bars,
    ''' calendar days and range are appended: pointer on record 120 and start on record 100, 28 days
    ''' apart, gives Bars:20 and Days:28, plus the pointed high minus the start low rounded to 2
    ''' places.
    ''' </summary>
    Private Sub DrawMouseValue(ByVal NewValue As Double)

        Dim DaysFromFirstBar As Integer
        Dim CentralString As String = ""
        Dim VolSum As Double

        If Me.Initialising Then
            Exit Sub
        End If

        Try
            If NewValue = 0 Then
                Exit Sub
            End If

            If FCGlobals.FCVar.ShowPriceAtMouse Then
                CentralString = FCGlobals.FCSubs.MyRound(NewValue)

                ' An Integer used as a condition is True for any nonzero value, so record 0 cannot
                ' serve as a measuring start.
                If FirstBar Then
                    DaysFromFirstBar = (PriceData.DateOfTrade(mvarPointedToRecord).ToOADate - PriceData.DateOfTrade(FirstBar).ToOADate)
                    CentralString = CentralString & "  Bars:" & mvarPointedToRecord - FirstBar & _
                            "  Days:" & DaysFromFirstBar & "  VolSum:" & VolSum & _
                            "  H-L Range:" & Math.Round(PriceData.High(mvarPointedToRecord) - PriceData.Low(FirstBar), 2)
                End If
            Else
                CentralString = ""
            End If

            RaiseEvent MouseTooltip(ChartIndex, CentralString)

        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Skipped when crosshairs are off, since none were drawn.
    ''' </summary>
    Private Sub RemoveCrosshairs()

        If Not ShowCrosshairs Then
            Exit Sub
        End If

        RemoveVerticalCrosshair()
        RemoveHorizontalCrosshair()

    End Sub

    ''' <summary>
    ''' DrawReversibleLine works in screen coordinates, hence PointToScreen, and drawing the same
    ''' line again restores the pixels, so this must use exactly the stored position.
    ''' </summary>
    Private Sub RemoveVerticalCrosshair()

        Try
            If Not VerticalLineExists Then
                Exit Sub
            End If

            Dim P1 As Point = New Point(CInt(OldxPos), chBorders.BotOfChart)
            Dim P2 As Point = New Point(CInt(OldxPos), chBorders.TopOfChart)

            ControlPaint.DrawReversibleLine(PB.PointToScreen(P1), PB.PointToScreen(P2), Lines.modColours.BackgroundColour)

            VerticalLineExists = False

        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Each line is handled on its own, so an unchanged coordinate leaves its line alone.
    ''' </summary>
    Private Sub DrawCrosshairs(ByVal X As Integer, ByVal Y As Integer)

        If Me.Initialising Then
            Exit Sub
        End If

        Try
            If SuppressCrosshairs Then
                Exit Sub
            End If


            DrawVerticalCrosshair(X)
            DrawHorizontalCrosshair(Y)
            PB.Refresh()

        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' An unchanged X returns at once, keeping the line already on screen. Otherwise the old line
    ''' is erased before the suppression and bounds checks, so a pointer outside the plot's left and
    ''' right edges leaves no vertical line.
    ''' </summary>
    Private Sub DrawVerticalCrosshair(ByVal X As Integer)

        Try
            If X = OldxPos Then
                Exit Sub
            End If

            RemoveVerticalCrosshair()

            If SuppressCrosshairs Then
                Exit Sub
            End If

            If X < chBorders.LeftSide Or X > chBorders.RightSide Then
                Exit Sub
            End If

            Dim P1 As Point = New Point(X, chBorders.BotOfChart)
            Dim P2 As Point = New Point(X, chBorders.TopOfChart)

            ControlPaint.DrawReversibleLine(PB.PointToScreen(P1), PB.PointToScreen(P2), Lines.modColours.BackgroundColour)

            OldxPos = X
            VerticalLineExists = True

        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Same rule as the vertical line, with Y bounded by the plot's top and bottom.
    ''' </summary>
    Private Sub DrawHorizontalCrosshair(ByVal Y As Integer)

        Try
            If Y = OldYPos Then
                Exit Sub
            End If

            RemoveHorizontalCrosshair()

            If SuppressCrosshairs Then
                Exit Sub
            End If

            If Y < chBorders.TopOfChart Or Y > chBorders.BotOfChart Then
                Exit Sub
            End If

            Dim P1 As Point = New Point(chBorders.LeftSide, Y)
            Dim P2 As Point = New Point(chBorders.RightSide, Y)

            ControlPaint.DrawReversibleLine(PB.PointToScreen(P1), PB.PointToScreen(P2), Lines.modColours.BackgroundColour)

            OldYPos = Y
            HorizontalLineExists = True

        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub RemoveHorizontalCrosshair()

        Try
            If Not HorizontalLineExists Then
                Exit Sub
            End If

            Dim P1 As Point = New Point(chBorders.LeftSide, CInt(OldYPos))
            Dim P2 As Point = New Point(chBorders.RightSide, CInt(OldYPos))

            ControlPaint.DrawReversibleLine(PB.PointToScreen(P1), PB.PointToScreen(P2), Lines.modColours.BackgroundColour)

            HorizontalLineExists = False

        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    Private Sub cmdResetZoom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdResetZoom.Click
        CancelZoom()
    End Sub

    ''' <summary>
    ''' Listeners hear of the cancel before the state changes; the span is restored from
    ''' PriceData.Span and redrawn, and Redraw then hides the button because FixedDateSpan is False.
    ''' </summary>
    Public Sub CancelZoom()
        RaiseEvent ZoomCancelled(ChartIndex)
        FixedDateSpan = False
        PriceData.RestrictToCurrentSpan(PriceData.Span)
        Me.Redraw()
    End Sub

    ''' <summary>
    ''' Clears only the on-screen pixels of both boxes; PB.Image is untouched, so the next repaint
    ''' of PB shows the chart again.
    ''' </summary>
    Public Sub Wipe()

        Dim g As Graphics

        g = picFloat.CreateGraphics
        g.Clear(Lines.modColours.BackgroundColour)
        g.Dispose()

        g = PB.CreateGraphics
        g.Clear(Lines.modColours.BackgroundColour)
        g.Dispose()

    End Sub


    Private Sub Spl_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Spl.SplitterMoved
        RaiseEvent SplitterMoved()
    End Sub

    ''' <summary>
    ''' The start date comes from the record under the pointer at the last move, and a 1-pixel band
    ''' marks the start. Any failure leaves zoom mode off so later moves draw no rectangle.
    ''' </summary>
    Private Sub StartZoomDrag(ByVal X As Integer, ByVal Y As Integer)

        Try
            ZoomDrawMode = True
            mPos1.X = X
            mPos1.Y = Y
            FixedDateStart = PriceData.DateOfTrade(mvarPointedToRecord)
            PlotZoomRect(X, Y, 1)

        Catch ex As Exception
            ZoomDrawMode = False
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Paints the snapshot back, then a full-height translucent band from X across Width; Y is not
    ''' used. A leftward drag's negative width is turned round: X 200 with width -50 becomes X 150,
    ''' width 50. Zero width becomes 1 so a plain press still shows a line.
    ''' </summary>
    Private Sub PlotZoomRect(ByVal X As Single, ByVal Y As Single, ByVal Width As Single)

        Dim G As Graphics = Graphics.FromImage(PB.Image)
        Dim MySolidBrush As SolidBrush
        Dim MyPen As Pen
        Dim ZoomFillColour As Color = Color.FromArgb(50, SystemColors.Highlight)
        MySolidBrush = New SolidBrush(ZoomFillColour)
        MyPen = New Pen(SystemColors.Highlight)

        Try
            If Width < 0 Then
                X = X + Width
                Width = -Width
            End If

            If Width = 0 Then
                Width = 1
            End If
            G.SmoothingMode = SmoothingMode.HighQuality
            RestoreChart(G)

            G.DrawRectangle(MyPen, X, 0, Width, PB.ClientSize.Height - 1)
            G.FillRectangle(MySolidBrush, X, 1, Width, PB.ClientSize.Height - 3)


            G.Dispose()
            PB.Refresh()

        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' The end date is the record under the pointer at release; a leftward drag is swapped into
    ''' ascending order, so start record 40 and end record 25 become 25 to 40. Equal dates, as after
    ''' a click without a drag, apply no zoom and only remove the band.
    ''' </summary>
    Private Sub ZoomIn()

        ZoomDrawMode = False
        FixedDateEnd = PriceData.DateOfTrade(mvarPointedToRecord)

        If FixedDateEnd < FixedDateStart Then
            Dim TempDate As Date = FixedDateEnd
            FixedDateEnd = FixedDateStart
            FixedDateStart = TempDate
        End If

        ' The fixed span restricts PriceData, which the forced refresh and Redraw then use;
        ' FixedDateSpan makes Redraw show the Reset Zoom button.
        If FixedDateEnd > FixedDateStart Then
            Me.FixedDateSpan = True
            PriceData.RestrictToFixedSpan(FixedDateStart, FixedDateEnd)
            PriceData.ForceRefresh()
            Me.Redraw()
        Else
            Dim G As Graphics = Graphics.FromImage(PB.Image)
            G.SmoothingMode = SmoothingMode.HighQuality
            RestoreChart(G)
            G.Dispose()
            PB.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' The snapshot is taken first, on every left press, since both the zoom and line paths paint
    ''' it back. Presses are ignored while a line drag or move is still in progress, except in
    ''' pitchfork mode, which spans several presses.
    ''' </summary>
    Private Sub StartLineDraw(ByVal X As Integer, ByVal Y As Integer)

        CBM = New Drawing.Bitmap(Me.PB.ClientSize.Width, Me.PB.ClientSize.Height)

        Dim G As Graphics = Graphics.FromImage(CBM)

        G.DrawImage(PB.Image, 0, 0)
        G.Dispose()

        If Not mvarLineDrawingEnabled Then
            StartZoomDrag(X, Y)
            Exit Sub
        End If

        If Not (mMode = FCGlobals.eModes.emNoDrawing) And Not (mMode = FCGlobals.eModes.emPitchfork) Then
            Exit Sub
        End If

        mPos1.X = X
        mPos1.Y = Y
        mPos2.X = X
        mPos2.Y = Y

        ' A press near an existing line edits it; anywhere else starts a new line with both ends
        ' at the pointer's date and price.
        mvarSelectedLine = SegmentAt(X, Y)

        If mvarSelectedLine Is Nothing Then
            mvarSelectedLine = New clsLine
            mvarSelectedLine.Colour = LinedrawColour
            mvarSelectedLine.Mode = LineMode
            mvarSelectedLine.DashStyle = DashStyle.Solid
            mvarSelectedLine.cX(0) = cConv.DateAtX(cVar, chBorders, PriceData, chOpt, X)
            mvarSelectedLine.cX(1) = mvarSelectedLine.cX(0)
            mvarSelectedLine.cY(0) = cConv.PriceAtY(cVar, chOpt, chBorders, Y)
            mvarSelectedLine.cY(1) = mvarSelectedLine.cY(0)
            mvarSelectedLine.ChartType = Me.ChartSettings.ChartType
            mvarSelectedLine.Tickercode = CurrentTicker

            ' A comment is asked for at once and saved on the press itself; blank input cancels it
            ' and mMode stays idle, so the release just redraws.
            If LineMode = eLineModes.eComment Then
                Dim NewComment As String
                NewComment = FCGlobals.modGetinput.GetInput("Enter comment", "", 50, True).Trim
                If NewComment <> "" Then
                    mvarSelectedLine.Desc = NewComment
                    mvarCurrentCompany.AddLine(mvarSelectedLine)
                    Me.Redraw()
                End If
            Else
                Select Case LineMode
                    ' Each press adds one point and a red numbered dot; the third sets point 1,
                    ' adds the pitchfork and clears APFSeg. mMode stays emPitchfork, so
                    ' EndLineDraw only returns to idle and redraws once the count is back to 0.
                    Case eLineModes.eAPF
                        If PitchforkPointCount = 2 Then
                            PitchforkPointCount = 0
                            With APFSeg
                                .cX(1) = cConv.DateAtX(cVar, chBorders, PriceData, chOpt, X)
                                .cY(1) = cConv.PriceAtY(cVar, chOpt, chBorders, Y)
                            End With
                            mvarCurrentCompany.AddLine(APFSeg)
                            APFSeg = Nothing
                            mMode = FCGlobals.eModes.emPitchfork
                        ElseIf PitchforkPointCount = 1 Then
                            PitchforkPointCount = 2
                            With APFSeg
                                .cX(0) = cConv.DateAtX(cVar, chBorders, PriceData, chOpt, X)
                                .cY(0) = cConv.PriceAtY(cVar, chOpt, chBorders, Y)
                            End With
                            PlotPitchforkProgressDot(X, Y, PitchforkPointCount)
                            mMode = FCGlobals.eModes.emPitchfork
                        Else
                            APFSeg = mvarSelectedLine
                            With APFSeg
                                .cX(2) = cConv.DateAtX(cVar, chBorders, PriceData, chOpt, X)
                                .cY(2) = cConv.PriceAtY(cVar, chOpt, chBorders, Y)
                            End With
                            PitchforkPointCount = 1
                            PlotPitchforkProgressDot(X, Y, PitchforkPointCount)
                            mMode = FCGlobals.eModes.emPitchfork
                        End If
                    ' Only the start record is kept; the release returns to idle and redraws.
                    Case eLineModes.eLSQR
                        Me.FirstLSQRRecord = Me.PointedToRecord
                        mMode = FCGlobals.eModes.emLSRStartDrawNext
                    ' Dotted and dashed lines get a fixed colour and style whatever LinedrawColour
                    ' is, and are kept level while dragging.
                    Case eLineModes.eDotted
                        mvarSelectedLine.DashStyle = Lines.modColours.Dot
                        mvarSelectedLine.Colour = Color.Green
                        mMode = FCGlobals.eModes.emNewLineStartDrawNext
                    Case eLineModes.eDashed
                        mvarSelectedLine.DashStyle = Lines.modColours.Dash
                        mvarSelectedLine.Colour = Color.Red
                        mMode = FCGlobals.eModes.emNewLineStartDrawNext
                    Case Else
                        mMode = FCGlobals.eModes.emNewLineStartDrawNext
                End Select
            End If
        Else
            ' A Shift-press marks the line deleted; mMode stays idle, so the release redraws the
            ' chart.
            If FCGlobals.FCSubs.ShiftKeyHeld Then
                mvarSelectedLine.Deleted = True
            Else
                With mvarSelectedLine
                    ' Comments can only be moved whole. For other lines a press near point 1, 2
                    ' or, for a pitchfork, 3 drags that point; the checks run in that order, so
                    ' where points overlap the lower number wins. A press elsewhere on the line
                    ' drags the whole line.
                    If .Mode = eLineModes.eComment Then
                        PB.Cursor = Cursors.SizeAll
                        mMode = FCGlobals.eModes.emMovingLine
                    ElseIf DistToPoint(X, Y, .cX(0), CType(.cY(0), Single)) < END_POINT_DIST Then
                        PB.Cursor = Cursors.NoMoveHoriz
                        m_MovingEndPoint = 1
                        mMode = FCGlobals.eModes.emMovingEndPoint
                    ElseIf DistToPoint(X, Y, .cX(1), CType(.cY(1), Single)) < END_POINT_DIST Then
                        PB.Cursor = Cursors.NoMoveHoriz
                        m_MovingEndPoint = 2
                        mMode = FCGlobals.eModes.emMovingEndPoint
                    ElseIf .Mode = eLineModes.eAPF And DistToPoint(X, Y, .cX(2), CType(.cY(2), Single)) < END_POINT_DIST Then
                        PB.Cursor = Cursors.NoMoveHoriz
                        m_MovingEndPoint = 3
                        mMode = FCGlobals.eModes.emMovingEndPoint
                    Else
                        PB.Cursor = Cursors.SizeAll
                        mMode = FCGlobals.eModes.emMovingLine
                    End If
                End With
            End If
        End If

    End Sub

    ''' <summary>
    ''' A zoom drag only updates its band; with no button, or when idle, the line under the pointer
    ''' sets the cursor shape and becomes mvarSelectedLine; a left drag repaints the snapshot and
    ''' redraws the edited line. Nothing happens in pitchfork mode, whose points come from presses.
    ''' </summary>
    Private Sub LineDrawMoving(ByVal Button As MouseButtons, ByVal X As Integer, ByVal Y As Integer)

        Dim G As Graphics
        Dim MoveX As Single
        Dim MoveY As Single
        Dim i As Integer

        If ZoomDrawMode Then
            PlotZoomRect(mPos1.X, mPos1.Y, X - mPos1.X)
            Exit Sub
        End If

        If Not mvarLineDrawingEnabled Then Exit Sub

        If mMode = FCGlobals.eModes.emPitchfork Then
            Exit Sub
        End If

        Try
            If Button = MouseButtons.None Or mMode = FCGlobals.eModes.emNoDrawing Then

                mvarSelectedLine = SegmentAt(X, Y)

                If mvarSelectedLine IsNot Nothing Then
                    With mvarSelectedLine
                        If mvarSelectedLine.Mode = eLineModes.eComment Then
                            PB.Cursor = Cursors.SizeAll
                        ElseIf DistToPoint(X, Y, .cX(0), CType(.cY(0), Single)) < END_POINT_DIST Then
                            PB.Cursor = Cursors.NoMoveHoriz
                        ElseIf DistToPoint(X, Y, .cX(1), CType(.cY(1), Single)) < END_POINT_DIST Then
                            PB.Cursor = Cursors.NoMoveHoriz
                        ElseIf .Mode = eLineModes.eAPF And DistToPoint(X, Y, .cX(2), CType(.cY(2), Single)) < END_POINT_DIST Then
                            PB.Cursor = Cursors.NoMoveHoriz
                        Else
                            PB.Cursor = Cursors.SizeAll
                        End If
                    End With
                Else
                    PB.Cursor = Cursors.Cross
                End If

            ElseIf Button = MouseButtons.Left Then
                Select Case mMode
                    Case FCGlobals.eModes.emPitchfork
                    Case FCGlobals.eModes.emNewLineStartDrawNext, FCGlobals.eModes.emMovingLine, FCGlobals.eModes.emMovingEndPoint, FCGlobals.eModes.emLSRStartDrawNext
                        G = Graphics.FromImage(PB.Image)
                        G.SmoothingMode = SmoothingMode.HighQuality
                        RestoreChart(G)

                        mPos2.X = X
                        mPos2.Y = Y

                        ' ConvertCtoD runs before DX and DY are read or changed; below they are
                        ' used as pixel positions and turned back into dates and prices with
                        ' DateAtX and PriceAtY.
                        CTR.ConvertCtoD(G, chBorders, chOpt, mvarSelectedLine, PriceData)

                        If mMode = FCGlobals.eModes.emMovingEndPoint And m_MovingEndPoint > 0 Then
                            With mvarSelectedLine
                                .DX(m_MovingEndPoint - 1) = mPos2.X
                                ' With Ctrl held, or when the current draw mode (LineMode, not the
                                ' line's own mode) is dotted or dashed, a dragged end takes the
                                ' other end's Y so the line stays level; a pitchfork's third point
                                ' always follows the pointer.
                                If (FCGlobals.FCSubs.CtrlKeyHeld Or LineMode = eLineModes.eDotted Or LineMode = eLineModes.eDashed) Then
                                    If m_MovingEndPoint = 1 Then
                                        .DY(m_MovingEndPoint - 1) = mvarSelectedLine.DY(1)
                                    ElseIf m_MovingEndPoint = 2 Then
                                        .DY(m_MovingEndPoint - 1) = mvarSelectedLine.DY(0)
                                    Else
                                        .DY(m_MovingEndPoint - 1) = mPos2.Y
                                    End If
                                Else
                                    .DY(m_MovingEndPoint - 1) = mPos2.Y
                                End If
                                ' Every point is converted back, not just the dragged one, so all
                                ' stored dates and prices match the current pixel positions.
                                For i = 0 To mvarSelectedLine.HighestPair
                                    .cX(i) = cConv.DateAtX(cVar, chBorders, PriceData, chOpt, CInt(mvarSelectedLine.DX(i)))
                                    .cY(i) = cConv.PriceAtY(cVar, chOpt, chBorders, CInt(mvarSelectedLine.DY(i)))
                                Next
                            End With
                        ElseIf mMode = FCGlobals.eModes.emMovingLine Then
                            With mvarSelectedLine
                                ' Press at (100,50) and move to (104,47): every point shifts by +4
                                ' and -3 and mPos1 becomes (104,47), so the next step adds only
                                ' its own movement.
                                MoveX = mPos2.X - mPos1.X
                                MoveY = mPos2.Y - mPos1.Y
                                For i = 0 To mvarSelectedLine.HighestPair
                                    .DX(i) += MoveX
                                    .DY(i) += MoveY
                                    .cX(i) = cConv.DateAtX(cVar, chBorders, PriceData, chOpt, CInt(mvarSelectedLine.DX(i)))
                                    .cY(i) = cConv.PriceAtY(cVar, chOpt, chBorders, CInt(mvarSelectedLine.DY(i)))
                                Next
                            End With
                            mPos1.X = X
                            mPos1.Y = Y
                        ElseIf mMode = FCGlobals.eModes.emNewLineStartDrawNext Then
                            With mvarSelectedLine
                                ' Only the second end follows the pointer; with Ctrl or a dotted
                                ' or dashed mode it keeps the press Y, giving a level line.
                                .cX(1) = cConv.DateAtX(cVar, chBorders, PriceData, chOpt, mPos2.X)
                                If (FCGlobals.FCSubs.CtrlKeyHeld Or LineMode = eLineModes.eDotted Or LineMode = eLineModes.eDashed) Then
                                    .cY(1) = cConv.PriceAtY(cVar, chOpt, chBorders, mPos1.Y)
                                Else
                                    .cY(1) = cConv.PriceAtY(cVar, chOpt, chBorders, mPos2.Y)
                                End If
                            End With
                        End If

                        ' Drawn on PB.Image over the restored snapshot, so the snapshot stays
                        ' clean for the next step.
                        CTR.DrawTrendLine(G, chBorders, chOpt, mvarSelectedLine, PriceData)

                        G.Dispose()
                        PB.Refresh()
                End Select

            End If

        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub
    ''' <summary>
    ''' A zoom is finished first, whatever the drawing setting. Each mode returns to idle except a
    ''' pitchfork still collecting points; a new line is saved as a line, or in targets mode turned
    ''' into buy and sell targets. The chart is redrawn whenever the mode ends idle, including after
    ''' a plain click.
    ''' </summary>
    Private Sub EndLineDraw()

        If ZoomDrawMode Then
            ZoomIn()
        End If

        If Not mvarLineDrawingEnabled Then Exit Sub

        If CurrentTicker = "" Then
            SJVars.clsShared.cLog.AddAction("currentticker is empty", System.Reflection.MethodBase.GetCurrentMethod)
            Exit Sub
        End If

        Select Case mMode
            Case FCGlobals.eModes.emMovingEndPoint
                mMode = FCGlobals.eModes.emNoDrawing
            Case FCGlobals.eModes.emMovingLine
                mMode = FCGlobals.eModes.emNoDrawing
            Case FCGlobals.eModes.emSelected
                mMode = FCGlobals.eModes.emNoDrawing
            Case FCGlobals.eModes.emLSRStartDrawNext
                mMode = FCGlobals.eModes.emNoDrawing
            Case FCGlobals.eModes.emNewLineStartDrawNext
                If LineMode = eLineModes.eTargets Then
                    SaveTargets()
                Else
                    ' A press and release without movement adds a line whose two ends are the same
                    ' point.
                    CompanyDB2.clsShared.cCo.CompanyByCode(CurrentTicker).AddLine(mvarSelectedLine)
                End If
                mMode = FCGlobals.eModes.emNoDrawing
            Case FCGlobals.eModes.emPitchfork
                If PitchforkPointCount = 0 Then
                    mMode = FCGlobals.eModes.emNoDrawing
                End If
        End Select

        PB.Cursor = Cursors.Cross

        If mMode = FCGlobals.eModes.emNoDrawing Then
            Me.Redraw()
        End If

    End Sub

    ''' <summary>
    ''' A release at the press height saves nothing, including a click without a drag, since mPos2
    ''' then still equals the press point. Existing targets are only replaced after the user agrees.
    ''' The end lower on screen (larger Y) gives the buy price and the upper one the sell price:
    ''' press at y 80 and release at y 200 set buy from y 200 and sell from y 80. Both target lines
    ''' are then switched on.
    ''' </summary>
    Private Sub SaveTargets()

        Dim SaveIt As Boolean
        Dim Buy As Integer
        Dim Sell As Integer

        SaveIt = False
        If mPos1.Y = mPos2.Y Then
            SaveIt = False
        ElseIf CompanyDB2.clsShared.cCo.CompanyByCode(CurrentTicker).TargetBuy <> 0 Or CompanyDB2.clsShared.cCo.CompanyByCode(CurrentTicker).TargetSell <> 0 Then
            If MsgBox("Replace existing target buy/sell values?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SaveIt = True
            End If
        Else
            SaveIt = True
        End If

        If SaveIt Then
            If mPos1.Y < mPos2.Y Then
                Buy = mPos2.Y
                Sell = mPos1.Y
            Else
                Buy = mPos1.Y
                Sell = mPos2.Y
            End If
            CompanyDB2.clsShared.cCo.CompanyByCode(CurrentTicker).TargetBuy = FCGlobals.FCSubs.MyRound(cConv.PriceAtY(cVar, chOpt, chBorders, Buy))
            CompanyDB2.clsShared.cCo.CompanyByCode(CurrentTicker).TargetSell = FCGlobals.FCSubs.MyRound(cConv.PriceAtY(cVar, chOpt, chBorders, Sell))
            ChartSettings.ShowTargetBuyLine = True
            ChartSettings.ShowTargetSellLine = True

        End If

    End Sub


    ''' <summary>
    ''' On a conversion error the error is logged, and whichever output was not yet set keeps its
    ''' passed-in value.
    ''' </summary>
    Public Sub ConvertPointToPriceAndDate(ByVal P As Point, ByRef dDate As Date, ByRef dPrice As Double)

        Try
            dDate = cConv.DateAtX(cVar, chBorders, PriceData, chOpt, P.X)
            dPrice = cConv.PriceAtY(cVar, chOpt, chBorders, P.Y)
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub


    Private Property CurrentTicker() As String

        Get
            CurrentTicker = mvarCurrentTicker
        End Get

        Set(ByVal value As String)
            mvarCurrentTicker = value
        End Set

    End Property

    ''' <summary>
    ''' A size change leaves the image at the old size, so the chart is redrawn into a new bitmap
    ''' unless still initialising or redraws are suppressed.
    ''' </summary>
    Private Sub PB_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB.ClientSizeChanged
        If Initialising Then
            Exit Sub
        End If
        If Me.SuppressRedraw Then
            Exit Sub
        End If
        Redraw()
    End Sub

    ''' <summary>
    ''' Draws into PB.Image rather than the snapshot, so the next press's snapshot keeps the earlier
    ''' dots until the completed pitchfork's Redraw builds a new image.
    ''' </summary>
    Private Sub PlotPitchforkProgressDot(ByVal X As Single, ByVal Y As Single, ByVal DotNum As Integer)

        Dim G As Graphics = Graphics.FromImage(PB.Image)
        Dim MySolidBrush As SolidBrush
        Dim MyPen As Pen = New Pen(Color.Red)
        MySolidBrush = New SolidBrush(Color.Red)

        G.FillEllipse(MySolidBrush, X, Y, 3, 3)

        G.DrawString(CStr(DotNum), PB.Font, MySolidBrush, X + 3, Y)
        G.Dispose()
        PB.Refresh()

    End Sub

    ''' <summary>
    ''' States used here: emNoDrawing idle, emPitchfork collecting pitchfork presses,
    ''' emNewLineStartDrawNext dragging a new line's end, emMovingLine and emMovingEndPoint editing
    ''' a saved line, emLSRStartDrawNext after a least-squares start; emSelected is only reset to
    ''' idle.
    ''' </summary>
    Private Property mMode() As FCGlobals.eModes
        Get
            mMode = mvarMode
        End Get
        Set(ByVal Value As FCGlobals.eModes)
            mvarMode = Value
        End Set
    End Property

    ''' <summary>
    ''' Erases the reversible lines, which are drawn on the screen itself and would otherwise remain
    ''' after the pointer leaves.
    ''' </summary>
    Private Sub PB_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB.MouseLeave
        RemoveCrosshairs()
        PB.Refresh()
    End Sub

    Private Sub PB_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB.MouseEnter
    End Sub

    Private Sub PB_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles PB.Invalidated

    End Sub

    ''' <summary>
    ''' Shows the news for the pointed record's date, as a message box or as tooltip text; errors
    ''' are logged and execution resumes at the next statement.
    ''' </summary>
    Private Sub ShowNews(ByVal WithMessageBox As Boolean)

        On Error GoTo ErrHandler

        Dim NewsText As String = News.clsGlobals.cNews.GetNewsOnDate(CurrentTicker, PriceData.DateOfTrade(mvarPointedToRecord))
        If WithMessageBox Then
            MsgBox(NewsText)
        Else
            RaiseEvent MouseTooltip(ChartIndex, NewsText)
        End If
        Exit Sub

ErrHandler:
        SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

    ''' <summary>
    ''' The same menu serves both the chart and the header box.
    ''' </summary>
    Public Sub SetContextMenu(ByRef ctx As ContextMenuStrip)
        PB.ContextMenuStrip = ctx
        picFloat.ContextMenuStrip = ctx
    End Sub

    Public Sub EnableLineDrawing()
        mvarLineDrawingEnabled = True
    End Sub

    Public Sub DisableLineDrawing()
        mvarLineDrawingEnabled = False
    End Sub

    ''' <summary>
    ''' Crosshairs are erased first, then blocked until focus returns, so an unfocused chart does
    ''' not draw them.
    ''' </summary>
    Private Sub PB_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB.LostFocus
        RemoveCrosshairs()
        PB.Refresh()
        SuppressCrosshairs = True
    End Sub

    Private Sub PB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles PB.GotFocus
        SuppressCrosshairs = False
    End Sub

    ''' <summary>
    ''' Callers run only after a press has made the snapshot in StartLineDraw.
    ''' </summary>
    Private Sub RestoreChart(ByRef G As Graphics)

        G.DrawImage(CBM, 0, 0)

    End Sub

    ''' <summary>
    ''' Read from settings on each call, which happens on mouse moves, so a changed setting applies
    ''' at once; the default is True.
    ''' </summary>
    Private ReadOnly Property ShowCandleNames() As Boolean
        Get
            ShowCandleNames = SJVars.clsShared.cSettings.sGet("ShowCandleNames", True)
        End Get
    End Property

    ''' <summary>
    ''' Candle parts are computed for the pointed record alone. The tests run in order and the first
    ''' match names the candle, so one that is both a Gravestone Doji and a Doji is called
    ''' Gravestone Doji. With no pattern, the plain readout from DrawMouseValue stays.
    ''' </summary>
    Private Sub CheckCandlePattern(ByVal RecNum As Integer, ByVal MousePrice As Double)

        ' The mouse price is shown as elsewhere, with the name of the pointed candle's pattern
        ' after it when it has one.
        Dim cCandles As New Indicators.clsCandleParts
        Dim PatternName As String = ""
        cCandles.Calc(PriceData.Open, PriceData.High, PriceData.Low, PriceData.Close, RecNum, RecNum)
        If cCandles.DragonflyDoji(RecNum) Then
            PatternName = "Dragonfly Doji"
        ElseIf cCandles.GravestoneDoji(RecNum) Then
            PatternName = "Gravestone Doji"
        ElseIf cCandles.Doji(RecNum) Then
            PatternName = "Doji"
        ElseIf cCandles.Hammer(RecNum) Then
            PatternName = "Hammer"
        ElseIf cCandles.InvertedHammer(RecNum) Then
            PatternName = "Inverted Hammer"
        ElseIf cCandles.SpinningTop(RecNum) Then
            PatternName = "Spinning Top"
        ElseIf cCandles.LongWhiteLine(RecNum) Then
            PatternName = "Long White Line"
        ElseIf cCandles.LongBlackLine(RecNum) Then
            PatternName = "Long Black Line"
        End If
        DrawMouseValue(MousePrice)
        If PatternName <> "" Then RaiseEvent MouseTooltip(ChartIndex, FCGlobals.FCSubs.MyRound(MousePrice) & "  " & PatternName)

    End Sub

    ''' <summary>
    ''' Renders a whole chart into a new bitmap on each call and hands it to the picture box; the
    ''' two detail drawers it keeps fill the header box for price and indicator charts.
    ''' </summary>
    Private Class clsDraw

        Private cDrawPriceDetails As New clsDrawPriceDetails
        Private cDrawIndicatorDetails As New clsDrawIndicatorDetails

        ''' <summary>
        ''' Draws in this order: size check, options and borders, background, volume underlay, the
        ''' chart type's own drawing, saved lines, overlays and news, then axes underneath. Returns
        ''' False when the picture box has no area or the borders cannot be worked out, and True
        ''' once the image is set.
        ''' </summary>
        Public Function DrawChart(ByRef Chart As PictureBox, ByRef picFloat As PictureBox, ByVal ChartSettings As Layouts.clsChartSettings, ByRef PriceData As Parser.clsPriceData, _
                               ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef cVar As clsChartVariables) As Boolean

            Dim Success As Boolean = False
            Dim DoOverlays As Boolean
            Dim Overlays As Layouts.clsOverlays
            Dim ChartType As FCGlobals.eChartTypes

            If Chart.ClientSize.Width <= 0 OrElse Chart.ClientSize.Height <= 0 Then
                Return Success
            End If

            Overlays = ChartSettings.Overlays
            ChartType = ChartSettings.ChartType

            Dim ChartImage As Bitmap = New Bitmap(Chart.ClientSize.Width, Chart.ClientSize.Height)

            ' Cleared before the record range and scales are set for this draw.
            chOpt.ResetHiLo()

            chOpt.SetFirstLast(PriceData.FirstRecordInSpan, PriceData.LastRecordInSpan)
            chOpt.GridLines = Overlays.IsActive(Layouts.eOverlays.GRIDLINESOVERLAY)
            chOpt.DateAxis = Overlays.IsActive(Layouts.eOverlays.DATEAXIS)
            chOpt.PriceAxis = Overlays.IsActive(Layouts.eOverlays.PRICEAXIS)
            chOpt.isLogscale = ChartSettings.LogScale : chOpt.isOverlay = False

            Dim cPA As New clsDrawPriceAxis(cVar)
            Dim cDA As New clsDrawDateAxis(cVar)

            ' Border sizes depend on which axes are shown and on the bitmap size, so they are
            ' recalculated on every draw.
            If Not chBorders.Recalc(chOpt.DateAxis, chOpt.PriceAxis, ChartImage.Width, ChartImage.Height) Then
                SJVars.clsShared.cLog.AddAction("Error recalculating Borders", System.Reflection.MethodBase.GetCurrentMethod)
                Return Success
            End If

            Dim BufferImage As Bitmap
            Dim BufferGraphics As Graphics

            Dim G As Graphics = Drawing.Graphics.FromImage(ChartImage)
            G.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
            G.Clear(Lines.modColours.BackgroundColour)

            ' Scaling values are worked out from the new borders and options before anything is
            ' drawn; every drawer below shares cVar.
            cVar.Recalc(chBorders, chOpt, G)

            ' Volume is drawn first so the price bars land on top of it.
            If Overlays.IsActive(Layouts.eOverlays.VOLUMEOVERLAY) OrElse Overlays.IsActive(Layouts.eOverlays.VOLUMESMALLOVERLAY) Then
                Dim cVU As New clsDrawVolumeUnderlay(cVar)
                cVU.DrawVolumeUnderlay(G, chBorders, Overlays, PriceData)
            End If

            ' Cleared again after the underlay so the chart drawing below starts from a fresh
            ' high-low range.
            chOpt.ResetHiLo()

            ' Only price charts fill the header with price details and get overlays and news;
            ' indicator charts set their header text in their own case below.
            If FCGlobals.FCSubs.IsPriceChart(ChartType) Then
                cDrawPriceDetails.DisplayPriceDetails(picFloat, PriceData, chOpt, chBorders, Overlays)
                DoOverlays = True
            Else
                DoOverlays = False
            End If

            ' Chart types without a case here, such as ctPerformance, draw nothing of their own
            ' but still get saved lines when ShowTrendlines is set.
            Select Case ChartType
                Case eChartTypes.ctJapaneseCandle
                    Dim J As New clsDrawCandle(cVar)
                    chOpt.BWCandles = ChartSettings.BWCandles
                    chOpt.CandleCentreLine = ChartSettings.CandleCenterLine
                    J.Draw(G, chBorders, chOpt, PriceData.Open, PriceData.High, PriceData.Low, PriceData.Close)
                    J = Nothing
                Case eChartTypes.ctGeorgeCandle
                    Dim J As New clsDrawCandle(cVar)
                    chOpt.CandleCentreLine = ChartSettings.CandleCenterLine
                    J.Draw(G, chBorders, chOpt, PriceData.Open, PriceData.High, PriceData.Low, PriceData.Close)
                    J = Nothing
                Case eChartTypes.ctPointFig, eChartTypes.HLC
                    Dim pf As New clsDrawOHLCChart(cVar)
                    If ChartSettings.ThickPriceBars Then
                        chOpt.LineThickness = 2
                    Else
                        chOpt.LineThickness = 1
                    End If
                    ' ctPointFig and the HLC bar are drawn with the OHLC drawer, without the open tick.
                    chOpt.NoOpenTick = True
                    pf.Draw(G, chBorders, chOpt, PriceData)
                    pf = Nothing
                    ' Set back to 1 so the thick setting does not reach later drawers that share
                    ' chOpt.
                    chOpt.LineThickness = 1
                Case eChartTypes.ctLine
                    Dim J As New clsDrawLineChart(cVar)
                    J.Draw(G, chBorders, chOpt, PriceData)
                    J = Nothing
                Case eChartTypes.ctMomentum
                    Dim J As New clsDrawMomentum(cVar)
                    J.Draw(G, chBorders, chOpt, PriceData)
                    cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, Overlays, chOpt, "Momentum")
                    J = Nothing
                Case eChartTypes.ctMACD
                    Dim J As New clsDrawMACD(cVar)
                    J.DrawNormal(G, chBorders, chOpt, PriceData)
                    cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, Overlays, chOpt, "MACD")
                    J = Nothing
                Case eChartTypes.ctMACDzerocentred
                    Dim J As New clsDrawMACD(cVar)
                    J.DrawZeroCentred(G, chBorders, chOpt, PriceData)
                    cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, Overlays, chOpt, "Zero-Centre MACD")
                    J = Nothing
                Case eChartTypes.ctOHLC
                    Dim O As New clsDrawOHLCChart(cVar)
                    If ChartSettings.ThickPriceBars Then
                        chOpt.LineThickness = 2
                    Else
                        chOpt.LineThickness = 1
                    End If
                    chOpt.NoOpenTick = False
                    O.Draw(G, chBorders, chOpt, PriceData)
                    O = Nothing
                    chOpt.LineThickness = 1
                Case eChartTypes.ctRSI
                    ' The setting only picks the header label; the same PriceData.RSI and MARSI
                    ' values are drawn either way.
                    Dim UseCalculatedRSI As Boolean = SJVars.clsShared.cSettings.sGet("UseCalculatedRSI", True)
                    Dim J As New clsDrawRSI(cVar)
                    J.Draw(G, chBorders, chOpt, PriceData, PriceData.RSI, PriceData.MARSI, RSIPeriod, MARSIPeriod)
                    If UseCalculatedRSI Then
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, Overlays, chOpt, "Calculated RSI")
                    Else
                        cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, Overlays, chOpt, "Averaged RSI")
                    End If
                    J = Nothing
                Case eChartTypes.eRSIVOL
                    Dim J As New clsDrawRSIVOL(cVar)
                    J.DrawChart(G, chBorders, chOpt, PriceData)
                    cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, Overlays, chOpt, "RSI of Volume")
                    J = Nothing
                Case eChartTypes.ctUDI
                    ' The formula is looked up by the id stored in the settings; its id and name
                    ' form the header label.
                    Dim udi As Formulae.clsUDI = Formulae.clsShared.UDIDB.UDI(ChartSettings.UDIID)
                    Dim J As New clsDrawUDI(cVar)
                    J.DrawUdiChart(G, chBorders, chOpt, udi, PriceData)
                    cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, Overlays, chOpt, udi.ID & " " & udi.Name)
                Case eChartTypes.ctVolume
                    Dim J As New clsDrawVolume(cVar)
                    J.Draw(G, chBorders, chOpt, PriceData, True)
                    cDrawIndicatorDetails.DrawIndicatorDetails(picFloat, PriceData, chBorders, Overlays, chOpt, "Volume")
                    J = Nothing
                Case eChartTypes.ctCCIAvC
                    ' ctCCIAvC is drawn with the plain line chart drawer and sets no header text.
                    Dim lc As New clsDrawLineChart(cVar)
                    lc.Draw(G, chBorders, chOpt, PriceData)
                    lc = Nothing
            End Select

            G.SmoothingMode = SmoothingMode.AntiAlias

            ' Lines are drawn for the company found by the price data's ticker, after the chart
            ' itself so they sit on top.
            If ChartSettings.ShowTrendlines = True Then
                Dim CTR As New clsDrawTrendlines(cVar)
                CTR.DrawAll(G, chBorders, chOpt, ChartType, CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker), PriceData)
            End If

            If DoOverlays Then
                Dim oo As New clsDrawOverlays(cVar)
                oo.DrawOverlays(G, chBorders, Overlays, chOpt, PriceData)
                If Overlays.IsActive(Layouts.eOverlays.PIVOTPOINTLINES) Then
                    Dim PL As New clsDrawPivotLines(cVar)
                    PL.Draw(G, chBorders, chOpt, PriceData)
                End If
                If Overlays.IsActive(Layouts.eOverlays.DarvasOverlay) Then
                    Dim DB As New clsDrawDarvas(cVar)
                    DB.DrawChart(G, chBorders, chOpt, PriceData)
                End If
                ' The formula 1 and 2 boxes mark their entries and exits; a syntax error in them
                ' reaches the error handler below, which shows it.
                If Overlays.IsActive(Layouts.eOverlays.INDICATOR12OVERLAY) Then
                    Dim EE As New clsDrawEntryExit(cVar)
                    EE.Draw(G, chBorders, chOpt, PriceData, False)
                End If
            End If

            ' News markers are drawn last on the chart, and only on price charts.
            If DoOverlays AndAlso Overlays.IsActive(Layouts.eOverlays.NEWSOVERLAY) Then
                Dim cDN As New clsDrawNews(cVar)
                cDN.Draw(G, chBorders, chOpt, PriceData, PriceData.Ticker)
            End If
            G.Dispose()

            ' Performance, average-volume and correlation charts are left without axes.
            If Not (ChartType = eChartTypes.ctPerformance OrElse ChartType = eChartTypes.ctAverageVolume OrElse ChartType = eChartTypes.ctCorrelation) Then
                ' Axes are drawn on a blank buffer; the chart, made transparent, is then laid over
                ' them and the buffer becomes the final image.
                If chOpt.DateAxis OrElse chOpt.PriceAxis Then
                    BufferImage = New Bitmap(ChartImage.Width, ChartImage.Height)
                    BufferGraphics = Drawing.Graphics.FromImage(BufferImage)
                    BufferGraphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
                    BufferGraphics.SmoothingMode = SmoothingMode.HighQuality
                    BufferGraphics.Clear(Lines.modColours.BackgroundColour)
                    If chOpt.DateAxis Then
                        cDA.Draw(BufferGraphics, chBorders, chOpt, PriceData)
                    End If

                    If chOpt.PriceAxis Then
                        cPA.Draw(BufferGraphics, chBorders, chOpt, PriceData, DoOverlays)
                    End If

                    ChartImage.MakeTransparent()
                    BufferGraphics.DrawImageUnscaled(ChartImage, New Point(0, 0))
                    ChartImage = BufferImage
                    BufferGraphics.Dispose()
                End If
            End If

            ' Replaces the picture box's image; the snapshot for line and zoom drawing is copied
            ' from this image on the next press.
            Chart.Image = ChartImage

            Success = True

            Return Success

ErrHandler:
            If Err.Number = 23500 Then
                MsgBox(Err.Description)
                Exit Function
            End If
            SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
            Resume Next

        End Function

    End Class

End Class
