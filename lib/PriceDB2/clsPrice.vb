''' <summary>
''' One bar of a ticker: date (and time for intraday), open, high, low, close, volume and open
''' interest.
''' </summary>
Public Class clsPrice
    ''' <summary>
    ''' Starts as "" rather than Nothing, so clsPriceDB.AddPriceToDisk can test it against "" and
    ''' fall back to the loaded ticker.
    ''' </summary>
    Private mvarTicker As String = ""
    ''' <summary>
    ''' clsPriceDB also uses this value as the key of its sorted list, so two bars with the same
    ''' date and time replace each other. Changing it after the price is stored does not move its
    ''' entry.
    ''' </summary>
    Private mvarDateOfTrade As Date
    Private mvarOpen As Double
    Private mvarHigh As Double
    Private mvarLow As Double
    Private mvarClose As Double
    ''' <summary>
    ''' Volume is a Double, and clsPriceDB writes it with the round-trip "R" format, so values read
    ''' back unchanged.
    ''' </summary>
    Private mvarVolume As Double
    Private mvarOpenInt As Double
    ''' <summary>
    ''' When prices are read from a file, clsPriceDB.ReadFile sets this from the kind of store, not
    ''' from the file.
    ''' </summary>
    Private mvarIntraday As Boolean
    ''' <summary>
    ''' clsPriceDB.AddPriceToRam refuses a price with this flag set; AddPriceToDisk does not check
    ''' it.
    ''' </summary>
    Private mvarDeleted As Boolean

    Public Property Ticker() As String
        Get
            Return mvarTicker
        End Get
        Set(ByVal value As String)
            mvarTicker = value
        End Set
    End Property

    Public Property DateOfTrade() As Date
        Get
            Return mvarDateOfTrade
        End Get
        Set(ByVal value As Date)
            mvarDateOfTrade = value
        End Set
    End Property

    ''' <summary>
    ''' The time part of DateOfTrade.
    ''' </summary>
    Public ReadOnly Property TimeOfTrade() As Date
        Get
            ' The date part is always the minimum date, so TimeOfTrade values compare by time
            ' alone. For example, a bar at 14:30 on any day gives the minimum date plus 14:30.
            Return Date.MinValue.Add(mvarDateOfTrade.TimeOfDay)
        End Get
    End Property

    Public Property Open() As Double
        Get
            Return mvarOpen
        End Get
        Set(ByVal value As Double)
            mvarOpen = value
        End Set
    End Property

    Public Property High() As Double
        Get
            Return mvarHigh
        End Get
        Set(ByVal value As Double)
            mvarHigh = value
        End Set
    End Property

    Public Property Low() As Double
        Get
            Return mvarLow
        End Get
        Set(ByVal value As Double)
            mvarLow = value
        End Set
    End Property

    Public Property Close() As Double
        Get
            Return mvarClose
        End Get
        Set(ByVal value As Double)
            mvarClose = value
        End Set
    End Property

    Public Property Volume() As Double
        Get
            Return mvarVolume
        End Get
        Set(ByVal value As Double)
            mvarVolume = value
        End Set
    End Property

    Public Property OpenInt() As Double
        Get
            Return mvarOpenInt
        End Get
        Set(ByVal value As Double)
            mvarOpenInt = value
        End Set
    End Property

    Public Property Intraday() As Boolean
        Get
            Return mvarIntraday
        End Get
        Set(ByVal value As Boolean)
            mvarIntraday = value
        End Set
    End Property

    ''' <summary>
    ''' A price marked deleted is not taken into a price store.
    ''' </summary>
    Public Property Deleted() As Boolean
        Get
            Return mvarDeleted
        End Get
        Set(ByVal value As Boolean)
            mvarDeleted = value
        End Set
    End Property
End Class
