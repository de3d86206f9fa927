''' <summary>
''' One trade or quote as a feed delivers it: the ticker, when it was made, its price and the
''' running volume, with the bar's open, high and low where the feed gives them (0 where not).
''' </summary>
Public Class clsTrade
    Private mvarTicker As String = ""
    Private mvarDate As Date
    Private mvarPrice As Double
    Private mvarVolume As Double
    Private mvarOpenPrice As Double
    Private mvarHighPrice As Double
    Private mvarLowPrice As Double

    Public Property Ticker() As String
        Get
            Return mvarTicker
        End Get
        Set(ByVal Value As String)
            mvarTicker = Value
        End Set
    End Property

    Public Property dDate() As Date
        Get
            Return mvarDate
        End Get
        Set(ByVal Value As Date)
            mvarDate = Value
        End Set
    End Property

    Public Property Price() As Double
        Get
            Return mvarPrice
        End Get
        Set(ByVal Value As Double)
            mvarPrice = Value
        End Set
    End Property

    Public Property Volume() As Double
        Get
            Return mvarVolume
        End Get
        Set(ByVal Value As Double)
            mvarVolume = Value
        End Set
    End Property

    Public Property OpenPrice() As Double
        Get
            Return mvarOpenPrice
        End Get
        Set(ByVal Value As Double)
            mvarOpenPrice = Value
        End Set
    End Property

    Public Property HighPrice() As Double
        Get
            Return mvarHighPrice
        End Get
        Set(ByVal Value As Double)
            mvarHighPrice = Value
        End Set
    End Property

    Public Property LowPrice() As Double
        Get
            Return mvarLowPrice
        End Get
        Set(ByVal Value As Double)
            mvarLowPrice = Value
        End Set
    End Property
End Class
