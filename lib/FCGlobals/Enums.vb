''' <summary>
''' The chart types that charts, lines and layouts are drawn as.
''' </summary>
Public Enum eChartTypes
    ''' <summary>
    ''' IsPriceChart counts only the candles, point and figure, line, OHLC, HLC, Renko bricks, line
    ''' break and Kase types as price charts, so those are the only types that take drawn lines,
    ''' overlays and the price details.
    ''' </summary>
    Trend = 0
    ctJapaneseCandle = 1
    ctGeorgeCandle = 2
    ctPointFig = 3
    ctLine = 4
    ctOHLC = 5
    ctMomentum = 6
    ctMACD = 7
    ctMACDzerocentred = 8
    ctRSI = 9
    ctUDI = 10
    ctVolume = 11
    ctCCIAvC = 12
    ctPerformance = 13
    ctSectorChart = 14
    ctAverageVolume = 15
    ctCorrelation = 16
    RenkoBricks = 17
    LineBreak = 18
    Kase = 19
    MACDBars = 20
    Time = 21
    Seperator = 22
    SeperatorTime = 23
    HollowCandles = 24
    HLC = 25
    GannSwing = 26
    PercentB = 27
    PercentBReversed = 28
    rvGannGraph2 = 29
    KnoxChart = 30
    CandleRedVsGreen = 31
    eCoppock = 32
    eCMROC = 33
    eBullBear = 34
    eRSIVOL = 35
    eMoneyFlow = 36
    eMFI = 37
    eCHO = 38
    eAD = 39
    eDMI = 40
    FI = 41
    AverageTrueRange = 42
    Volatility = 43
    ThreeWayMomentum = 44
    FastStochastic = 45
    SlowStochastic = 46
    OnBalanceVolume = 47
    DowntrendsChart = 48
    GuppyMMA = 49
    Aroon = 50
    AroonOsc = 51
End Enum

''' <summary>
''' How much of a ticker's history a chart shows.
''' </summary>
Public Enum eSpan
    ''' <summary>
    ''' GetSpan returns NotSet when no list entry is picked, and SelectSpanInCombo given NotSet in
    ''' end-of-day mode works out index -1 and leaves the selection as it is.
    ''' </summary>
    NotSet = 0
    ''' <summary>
    ''' MONTH to NINE_HUNDRED_DAYS (1 to 22) are read as SpanNames(Span - 1), so these values must
    ''' stay in the list's order; for example YEAR (9) is entry 8, "1 Year".
    ''' </summary>
    MONTH = 1
    TWO_MONTHS = 2
    QUARTER = 3
    FOUR_MONTHS = 4
    FIVE_MONTHS = 5
    SIX_MONTHS = 6
    NINE_MONTHS = 7
    TEN_MONTHS = 8
    YEAR = 9
    YEAR_AND_HALF = 10
    TWO_YEARS = 11
    THREE_YEARS = 12
    FIVE_YEARS = 13
    SEVEN_YEARS = 14
    TEN_YEARS = 15
    ALL = 16
    FIFTY_DAYS = 17
    HUNDRED_DAYS = 18
    TWO_HUNDRED_DAYS = 19
    THREE_HUNDRED_DAYS = 20
    FIVE_HUNDRED_DAYS = 21
    NINE_HUNDRED_DAYS = 22
    ''' <summary>
    ''' Minutes10 (23) is the base of the intraday list: the five values after it (24 to 28) are
    ''' IntraDaySpanNames entries 0 to 4, and GetSpan turns an index back into 23 + 1 + index.
    ''' </summary>
    Minutes10 = 23
    WEEK = 24
    FORTNIGHT = 25
    TWO_WEEKS = 26
    NEXT_BAR = 27
    NEXT_TO_LAST_BAR = 28
End Enum

''' <summary>
''' The length of one bar.
''' </summary>
Public Enum eFrequency
    ''' <summary>
    ''' GetFrequency returns NotSet for list entry 0, the entry that switches between the end-of-day
    ''' and intraday lists.
    ''' </summary>
    NotSet = 0
    ''' <summary>
    ''' Daily to Yearly (1 to 4) equal their index in FreqNames, so GetFrequency casts the index
    ''' straight to the enum, and it returns Daily when nothing is picked.
    ''' </summary>
    Daily = 1
    Weekly = 2
    Monthly = 3
    Yearly = 4
    NEXT_BAR = 5
    CurrentFrequency = 6
    Tick = 10
    Second = 11
    Minute = 12
    ''' <summary>
    ''' OneMinute (20) to TwelveHourlyUK (29) are the values IntradayFrequency accepts, and each
    ''' sits at index Frequency - 19 in IntradayFreqNames; for example FifteenMinute (25) is entry
    ''' 6, "15 Minutes".
    ''' </summary>
    OneMinute = 20
    TwoMinute = 21
    ThreeMinute = 22
    FiveMinute = 23
    TenMinute = 24
    FifteenMinute = 25
    HalfHour = 26
    HourlyUK = 27
    TwoHourlyUK = 28
    TwelveHourlyUK = 29
End Enum

''' <summary>
''' The kinds of share transaction kept for a company.
''' </summary>
Public Enum eTranTypes
    ''' <summary>
    ''' No member has the value 0, so a variable left at its default holds none of these kinds.
    ''' </summary>
    BuyShares = 1
    SellShares = 2
    DividendPaid = 3
    eTran_Opening_balance = 4
End Enum
