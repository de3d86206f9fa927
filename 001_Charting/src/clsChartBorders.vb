''' <summary>
''' Holds the pixel layout of a chart bitmap: outer borders, margins kept for the price and date
''' axes, and a horizontal offset. The setters record new borders. Recalc, given the bitmap size,
''' derives the plot rectangle (LeftSide, RightSide, TopOfChart, BotOfChart), its MidLine and its
''' pixel width and height, which drawing and scaling classes then read.
''' </summary>
Public Class clsChartBorders

#Region "Declarations"
    Public MaxX As Integer = 0
    Public MaxY As Integer = 0
    Public MinX As Integer = 0
    Public MinY As Integer = 0

    Public TotalYPx As Integer
    Public TotalXPx As Integer

    Public MidLine As Integer

    ''' <summary>
    ''' Plot-area edges in bitmap pixels, valid only after Recalc.
    ''' </summary>
    Public BotOfChart As Integer, TopOfChart As Integer
    Public LeftSide As Integer
    Public RightSide As Integer

    ''' <summary>
    ''' Set by every border setter and by ForceRecalc, and cleared by Recalc.
    ''' </summary>
    Private mvarChanged As Boolean
    Private mvarRightBorder As Integer = 5
    Private mvarLeftBorder As Integer = 5
    Private mvarTopBorder As Integer = 5
    Private mvarBottomBorder As Integer = 5
    Private mvarPriceAxisMargin As Integer = 50
    Private mvarDateAxisMargin As Integer = 20
    ''' <summary>
    ''' Added to both LeftBorder and RightBorder, so a positive offset moves the left edge right and
    ''' the right edge left, narrowing the plot by twice the offset; Clear sets it back to 0.
    ''' </summary>
    Public ChartOffsetPixels As Integer
#End Region

#Region "Border Methods"
    Public Sub Clear()
        ChartOffsetPixels = 0
    End Sub

    Public Sub ForceRecalc()
        mvarChanged = True
    End Sub

    ''' <summary>
    ''' New borders take effect only on the next Recalc; the plot edges are not updated here.
    ''' </summary>
    Public Sub SetBorders(ByVal Left As Integer, ByVal Right As Integer, ByVal Top As Integer, ByVal Bottom As Integer)
        mvarLeftBorder = Left
        mvarRightBorder = Right
        mvarTopBorder = Top
        mvarBottomBorder = Bottom
        mvarChanged = True
    End Sub

    Public Sub SetBorders(ByVal Left As Integer, ByVal Right As Integer, ByVal Top As Integer, ByVal Bottom As Integer, ByVal PriceAxisMargin As Integer, ByVal DateAxisMargin As Integer)
        mvarLeftBorder = Left
        mvarRightBorder = Right
        mvarTopBorder = Top
        mvarBottomBorder = Bottom
        mvarPriceAxisMargin = PriceAxisMargin
        mvarDateAxisMargin = DateAxisMargin
        mvarChanged = True
    End Sub

    Public Sub SetRightBorder(ByVal Right As Integer)
        mvarRightBorder = Right
        mvarChanged = True
    End Sub

    Public ReadOnly Property BottomBorder() As Integer
        Get
            BottomBorder = mvarBottomBorder
        End Get
    End Property

    Public ReadOnly Property TopBorder() As Integer
        Get
            TopBorder = mvarTopBorder
        End Get
    End Property

    ''' <summary>
    ''' Only the horizontal border getters include ChartOffsetPixels; TopBorder and BottomBorder do
    ''' not.
    ''' </summary>
    ReadOnly Property LeftBorder() As Integer
        Get
            LeftBorder = mvarLeftBorder + ChartOffsetPixels
        End Get
    End Property

    ReadOnly Property RightBorder() As Integer
        Get
            RightBorder = mvarRightBorder + ChartOffsetPixels
        End Get
    End Property

    ReadOnly Property PriceAxisMargin() As Integer
        Get
            PriceAxisMargin = mvarPriceAxisMargin
        End Get
    End Property

    ReadOnly Property DateAxisMargin() As Integer
        Get
            DateAxisMargin = mvarDateAxisMargin
        End Get
    End Property
#End Region

#Region "Recalc Code"
    ''' <summary>
    ''' Example with default borders, a 400 x 300 bitmap and both axes: TopOfChart 5, BotOfChart
    ''' 275, LeftSide 5, RightSide 345, so TotalXPx 340, TotalYPx 270 and MidLine 140.
    ''' </summary>
    Public Function Recalc(ByVal WithDateAxis As Boolean, ByVal WithPriceAxis As Boolean, ByVal ChartBitmapWidth As Integer, ByVal ChartBitmapHeight As Integer) As Boolean
        'V2: we get the bitmap dimensions passed in as arguments
        MinX = 0
        MinY = 0
        MaxX = ChartBitmapWidth
        MaxY = ChartBitmapHeight

        TopOfChart = MinY + TopBorder

        If WithDateAxis Then
            ' Add room for the date axis
            BotOfChart = MaxY - (mvarBottomBorder + DateAxisMargin)
        Else
            BotOfChart = MaxY - mvarBottomBorder
        End If
        ' MidLine adds TopBorder rather than TopOfChart; the two match because MinY is 0.
        MidLine = CInt(TopBorder + ((BotOfChart - TopOfChart) / 2))
        LeftSide = MinX + LeftBorder

        If WithPriceAxis Then
            ' Add room for the price axis
            RightSide = MaxX - (RightBorder + PriceAxisMargin)
        Else
            RightSide = MaxX - RightBorder
        End If

        TotalXPx = RightSide - LeftSide
        TotalYPx = BotOfChart - TopOfChart
        mvarChanged = False
        Return True
    End Function
#End Region

End Class
