''' <summary>
''' Carries the per-plot settings that drawing classes read: axis switches, the inclusive record
''' range to plot, style flags, colours, line style and an optional fixed price range. The Reset
''' methods each restore one group of defaults, and ResetToDefaults runs them all. The fixed range
''' survives any reset while ProtectHiLo is set.
''' </summary>
Public Class clsChartOptions

#Region "Declarations"
    Public DateAxis As Boolean, PriceAxis As Boolean, GridLines As Boolean

    'Charting data
    Public FirstRecord As Integer, LastRecord As Integer

    Public NoOpenTick As Boolean, isOverlay As Boolean, isLogscale As Boolean, SuppressOpen As Boolean
    Public SkinnyHistogramBars As Boolean, HistogramWithLine As Boolean, DistinguishPosNeg As Boolean, MultiColouredHistogram As Boolean
    Public HollowCandles As Boolean, CandleCentreLine As Boolean, ZeroBase As Boolean, UseTrendArray As Boolean
    Public ZeroCentre As Boolean, DrawLinesToCentre As Boolean, DistinguishRisingBars As Boolean, NoTextLabels As Boolean
    Public BWCandles As Boolean, UpColour As System.Drawing.Color = Spacejock.cColours.DarkGreenInk, DownColour As System.Drawing.Color = Spacejock.cColours.DarkRedInk, BarColour As System.Drawing.Color = Spacejock.cColours.BlueInk, Transparency As Boolean
    Public LineColour As System.Drawing.Color = Spacejock.cColours.RedInk, LineThickness As Integer = 1, LineStyle As System.Drawing.Drawing2D.DashStyle = System.Drawing.Drawing2D.DashStyle.Solid
    Public OnePercentMargins As Boolean = True

    ''' <summary>
    ''' The price range to scale against; clsDrawCandle overwrites it from the data unless
    ''' ProtectHiLo is set.
    ''' </summary>
    Public FixedLow As Double, FixedHigh As Double, ProtectHiLo As Boolean
#End Region

#Region "Main Settings"

    ''' <summary>
    ''' For example, 98 to 112 gives 14; the value is 0 after an unprotected ResetHiLo.
    ''' </summary>
    Public ReadOnly Property Range() As Double
        Get
            Return FixedHigh - FixedLow
        End Get
    End Property

#End Region

#Region "Reset methods"
    ''' <summary>
    ''' Clears only the style flags; axes, colours, line style, the fixed range and the record range
    ''' are left alone.
    ''' </summary>
    Public Sub ResetChartOptions()
        'Set all the chart options to false
        NoOpenTick = False
        isOverlay = False
        isLogscale = False
        SuppressOpen = False
        SkinnyHistogramBars = False
        HistogramWithLine = False
        DistinguishPosNeg = False
        MultiColouredHistogram = False
        HollowCandles = False
        CandleCentreLine = False
        ZeroBase = False
        UseTrendArray = False
        ZeroCentre = False
        DrawLinesToCentre = False
        DistinguishRisingBars = False
        NoTextLabels = False
        BWCandles = False
    End Sub

    Public Sub ResetColours()
        UpColour = Spacejock.cColours.DarkGreenInk
        DownColour = Spacejock.cColours.DarkRedInk
        BarColour = Spacejock.cColours.BlueInk
        LineColour = Spacejock.cColours.RedInk
        Transparency = False
    End Sub

    Public Sub ResetLineStyles()
        LineThickness = 1
        LineStyle = System.Drawing.Drawing2D.DashStyle.Solid
    End Sub

    Public Sub ResetChartAxes()
        DateAxis = False
        PriceAxis = False
        GridLines = False
    End Sub

    ''' <summary>
    ''' ResetHiLo runs first and keeps the fixed range when ProtectHiLo is set; no reset clears
    ''' ProtectHiLo itself.
    ''' </summary>
    Public Sub ResetToDefaults()
        ResetHiLo()
        ResetChartOptions()
        ResetColours()
        ResetLineStyles()
        ResetChartAxes()
    End Sub

    Public Sub ResetHiLo()
        If Not ProtectHiLo Then
            FixedHigh = 0.0#
            FixedLow = 0.0#
        End If
    End Sub

#End Region

#Region "First and Last record"
    Public Sub SetFirstLast(ByVal FirstRecordToPlot As Integer, ByVal LastRecordToPlot As Integer)
        FirstRecord = FirstRecordToPlot
        LastRecord = LastRecordToPlot
    End Sub

    ''' <summary>
    ''' Inclusive count: records 10 to 19 give 10, and FirstRecord equal to LastRecord gives 1. A
    ''' reversed range gives 0 or less.
    ''' </summary>
    Public ReadOnly Property NumberRecords() As Integer
        Get
            Return LastRecord - FirstRecord + 1
        End Get
    End Property

#End Region

End Class
