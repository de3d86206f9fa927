' Sets up shared chart-drawing defaults and fills a colour picker for chart elements. InitArrays
' loads colours, then reads Fib and fan line counts, percentages, angles, colours and dotted flags
' from settings, falling back to built-in defaults. A module flag makes it load only once after a
' run succeeds. FillColourCombo clears a combo box and a Collection, then adds one clsColour entry
' per chart element through AddColour, using the same name as the collection key and the combo
' text. LineName turns a line mode into a label.
Option Explicit On
Imports Spacejock.cColours
Imports SJVars
Public Module modSubs
    Private Initialised As Boolean
    ''' <summary>
    ''' Slots 1 to 6 get RedInk and slots 7 to 12 get BlackInk; slot 0 is never set here, and any
    ''' exception is logged rather than raised.
    ''' </summary>
    Public Sub InitialiseMMA()
        Try
            'Set arrays to defaults
            For i As Integer = 1 To 6
                DefaultMMAColour(i) = RedInk
            Next
            For i As Integer = 7 To 12
                DefaultMMAColour(i) = BlackInk
            Next
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True once loading has succeeded, and later calls return the cached flag without
    ''' reading settings again. A failure sets the flag to False, so the next call retries the whole
    ''' load, and values assigned before the failure stay in place.
    ''' </summary>
    Public Function InitArrays() As Boolean

        If Not Initialised Then
            Try

                'Colour arrays
                LoadColours()

                ' CInt throws on a stored value that is not numeric, and the Catch below then
                ' marks the load as failed.
                TotalFibLines = CInt(clsShared.cSettings.sGet("TotalFibLines", 6))

                TotalFanLines = CInt(clsShared.cSettings.sGet("TotalFanLines", 9))

                'Percentages
                FibPercent(0) = CSng(clsShared.cSettings.sGet("FibPC0", 0))
                ' The key suffix matches the array index here, so "FibPC3" fills FibPercent(3),
                ' with a default of 50; slots 5 to 9 all default to 100.
                FibPercent(1) = CSng(clsShared.cSettings.sGet("FibPC1", 23.6))
                FibPercent(2) = CSng(clsShared.cSettings.sGet("FibPC2", 38.2))
                FibPercent(3) = CSng(clsShared.cSettings.sGet("FibPC3", 50))
                FibPercent(4) = CSng(clsShared.cSettings.sGet("FibPC4", 61.8))
                FibPercent(5) = CSng(clsShared.cSettings.sGet("FibPC5", 100))
                FibPercent(6) = CSng(clsShared.cSettings.sGet("FibPC6", 100))
                FibPercent(7) = CSng(clsShared.cSettings.sGet("FibPC7", 100))
                FibPercent(8) = CSng(clsShared.cSettings.sGet("FibPC8", 100))
                FibPercent(9) = CSng(clsShared.cSettings.sGet("FibPC9", 100))

                'Angles
                FanAngle(1) = CSng(clsShared.cSettings.sGet("FanAngle0", 82.5))
                ' The fan arrays are offset by one: FanAngle(n) reads key "FanAngle" & (n - 1).
                ' For example, FanAngle(5) comes from "FanAngle4", with a default of 45.
                ' FanAngle(0) is left unset.
                FanAngle(2) = CSng(clsShared.cSettings.sGet("FanAngle1", 75))
                FanAngle(3) = CSng(clsShared.cSettings.sGet("FanAngle2", 71.25))
                FanAngle(4) = CSng(clsShared.cSettings.sGet("FanAngle3", 63.75))
                FanAngle(5) = CSng(clsShared.cSettings.sGet("FanAngle4", 45))
                FanAngle(6) = CSng(clsShared.cSettings.sGet("FanAngle5", 26.25))
                FanAngle(7) = CSng(clsShared.cSettings.sGet("FanAngle6", 18.75))
                FanAngle(8) = CSng(clsShared.cSettings.sGet("FanAngle7", 15))
                FanAngle(9) = CSng(clsShared.cSettings.sGet("FanAngle8", 7.5))


                For i As Integer = 0 To 9
                    ' If the stored value cannot be cast to Color, CType throws and the whole load
                    ' is treated as failed.
                    FibColour(i) = CType(clsShared.cSettings.sGet("Fib" & i & "Colour", DarkRedInk), Color)
                    FibDotted(i) = CBool(clsShared.cSettings.sGet("Fib" & i & "Dotted", True))
                Next
                ' Fan colours use indexes 0 to 8, keyed "Fan0Colour" to "Fan8Colour", while the
                ' fan angles above fill indexes 1 to 9.
                For i As Integer = 0 To 8
                    FanColour(i) = CType(clsShared.cSettings.sGet("Fan" & i & "Colour", DarkRedInk), Color)
                Next
                Initialised = True
            Catch
                Initialised = False
            End Try
        End If

        Return Initialised

    End Function

    ''' <summary>
    ''' Rebuilds both lists from scratch in a fixed order, so combo index 0 is always "Foreground".
    ''' Each combo item's text equals its Collection key.
    ''' </summary>
    Public Sub FillColourCombo(ByRef cmbColours As Windows.Forms.ComboBox, ByRef Colours As Collection)

        cmbColours.Items.Clear()
        Colours.Clear()

        ' Plain colour entries pass style 0, thickness 1 and HideLineChanges True; the
        ' moving-average and MACD line entries pass their own style and thickness and leave
        ' HideLineChanges False.
        AddColour(cmbColours, Colours, "Foreground", DefaultForegroundColour, ForegroundColour, 0, 1, True)
        AddColour(cmbColours, Colours, "Background", DefaultBackgroundColour, BackgroundColour, 0, 1, True)
        AddColour(cmbColours, Colours, "Gridlines", DefaultGridLinesColour, GridLinesColour, 0, 1, True)
        AddColour(cmbColours, Colours, "Comments", DefaultCommentsColour, CommentsColour, 0, 1, True)
        AddColour(cmbColours, Colours, "LineChart", DefaultLineChartColour, LineChartColour, 0, 1, True)
        AddColour(cmbColours, Colours, "CandleUp", DefaultCandleUpColour, CandleUpColour, 0, 1, True)
        AddColour(cmbColours, Colours, "CandleDown", DefaultCandleDownColour, CandleDownColour, 0, 1, True)
        AddColour(cmbColours, Colours, "OHLCUp", DefaultOHLCUpColour, OHLCUpColour, 0, 1, True)
        AddColour(cmbColours, Colours, "OHLCDown", DefaultOHLCDownColour, OHLCDownColour, 0, 1, True)
        AddColour(cmbColours, Colours, "EMA1", DefaultEMA1Colour, EMA1Colour, EMA1Style, EMA1Thickness)
        AddColour(cmbColours, Colours, "EMA2", DefaultEMA2Colour, EMA2Colour, EMA2Style, EMA2Thickness)
        AddColour(cmbColours, Colours, "EMA3", DefaultEMA3Colour, EMA3Colour, EMA3Style, EMA3Thickness)
        AddColour(cmbColours, Colours, "SMA1", DefaultSMA1Colour, SMA1Colour, SMA1Style, SMA1Thickness)
        AddColour(cmbColours, Colours, "SMA2", DefaultSMA2Colour, SMA2Colour, SMA2Style, SMA2Thickness)
        AddColour(cmbColours, Colours, "SMA3", DefaultSMA3Colour, SMA3Colour, SMA3Style, SMA3Thickness)
        AddColour(cmbColours, Colours, "MOM1", DefaultMOM1Colour, MOM1Colour, 0, 1, True)
        AddColour(cmbColours, Colours, "MACDSignal", DefaultMACDSignalColour, MACDSignalColour, MACDSignalStyle, MACDSignalThickness)
        AddColour(cmbColours, Colours, "MACDLine", DefaultMACDLineColour, MACDLineColour, MACDLineStyle, MACDLineThickness)
        AddColour(cmbColours, Colours, "MACDHist", DefaultMACDHistColour, MACDHistColour, 0, 1, True)
        AddColour(cmbColours, Colours, "VolumeUp", DefaultVolumeUpColour, VolumeUpColour, 0, 1, True)
        AddColour(cmbColours, Colours, "VolumeDown", DefaultVolumeDownColour, VolumeDownColour, 0, 1, True)
        AddColour(cmbColours, Colours, "VolumeOverlay", DefaultVolumeOverlayColour, VolumeOverlayColour, 0, 1, True)
        AddColour(cmbColours, Colours, "VolumeMAOverlay", DefaultMAVolumeOverlayColour, VolumeMAOverlayColour, 0, 1, True)
        AddColour(cmbColours, Colours, "MAVol", DefaultMAVolColour, MAVolColour, 0, 1, True)
        AddColour(cmbColours, Colours, "VolumeOverlayUp", DefaultVolumeOverlayUpColour, VolumeOverlayUpColour, 0, 1, True)
        AddColour(cmbColours, Colours, "VolumeOverlayDown", DefaultVolumeOverlayDownColour, VolumeOverlayDownColour, 0, 1, True)
        ' These entries keep their own line style but always get thickness 1.
        AddColour(cmbColours, Colours, "HighMA", DefaultHighMAColour, HighMAColour, HighMAStyle, 1)
        AddColour(cmbColours, Colours, "LowMA", DefaultLowMAColour, LowMAColour, LowMAStyle, 1)
        AddColour(cmbColours, Colours, "ATR", DefaultATRColour, ATRColour, ATRStyle, 1)
        AddColour(cmbColours, Colours, "TR", DefaultTRColour, TRColour, TRStyle, 1)
        AddColour(cmbColours, Colours, "RSI", DefaultRSIColour, RSIColour, RSIStyle, 1)
        AddColour(cmbColours, Colours, "MARSI", DefaultMARSIColour, MARSIColour, MARSIStyle, 1)

        ' Setting SelectedIndex can raise the combo's SelectedIndexChanged event, so any handler
        ' attached to it runs here.
        cmbColours.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Builds one clsColour with the current and default colours plus line settings. It stores that
    ''' entry in the Collection under IndName and adds the same name to the combo.
    ''' </summary>
    Private Sub AddColour(ByRef cmbColours As Windows.Forms.ComboBox, ByRef Colours As Collection, ByVal IndName As String, ByVal DefaultColour As System.Drawing.Color, ByVal IndColour As System.Drawing.Color, ByVal LineStyle As Integer, ByVal Thickness As Integer, Optional ByVal HideLineChanges As Boolean = False)

        On Error GoTo L0

        Dim DrawObj As clsColour

        DrawObj = New clsColour

        DrawObj.Indicator = IndName
        DrawObj.Colour = IndColour
        DrawObj.DefaultColour = DefaultColour
        DrawObj.LineStyle = LineStyle
        ' A zero thickness becomes 1, so an indicator whose stored thickness is 0 is listed as 1;
        ' other values, including negatives, pass through unchanged.
        If Thickness = 0 Then Thickness = 1
        DrawObj.Thickness = Thickness
        DrawObj.HideLineChanges = HideLineChanges

        ' Collection keys must be unique. A repeated IndName raises an error here, which is
        ' handled by the L0 block.
        Colours.Add(DrawObj, IndName)
        cmbColours.Items.Add(IndName)

        Exit Sub
L0:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        ' After logging, execution continues with the statement after the failing one. A failed
        ' Collection.Add therefore still adds the name to the combo.
        Resume Next


    End Sub

    ''' <summary>
    ''' Only 15 of the 25 modes have labels. eFixedParallel, eTargets, eDotted, eDashed, eLabel,
    ''' eText, eDateGridLine, eHorizontalLine, eSupportResistance, eFibCircles and any out-of-range
    ''' integer all return "Unknown".
    ''' </summary>
    Public Function LineName(ByVal Style As eLineModes) As String

        Select Case Style

            Case eLineModes.eAPF : Return "Pitchfork"
            Case eLineModes.eArc : Return "Arc"
            Case eLineModes.eBox : Return "Box"
            Case eLineModes.eCircle : Return "Circle"
            Case eLineModes.eComment : Return "Comment"
            Case eLineModes.eEllipse : Return "Ellipse"
            Case eLineModes.eFan : Return "Fan"
            Case eLineModes.eHFib : Return "Horizontal Fib"
            Case eLineModes.eInfinite : Return "Infinite"
            Case eLineModes.eLSQR : Return "LSQR"
            Case eLineModes.eParallel : Return "Parallel"
            Case eLineModes.ePlain : Return "Trendline"
            Case eLineModes.eVFib : Return "Fibonacci Lines"
            Case eLineModes.ePeak : Return "Peak"
            Case eLineModes.eTrough : Return "Trough"
            Case Else : Return "Unknown"

        End Select

    End Function


End Module
