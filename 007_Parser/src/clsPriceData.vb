' Holds one instrument's price history and derives indicator arrays from it on demand for charts,
' formula parsers and market scans. LoadPrices turns a span into a bar count, and LoadNPrices
' decides whether a reload is needed. PopulateFromdb fills cPrices from a price database,
' optionally dropping intraday bars outside configured time windows, and RestrictToCurrentSpan
' then sets the window from FirstRecordInSpan to LastRecordInSpan. Each indicator property checks
' a flag in cReady, sets it, then runs its Calc routine over that window; MakeIndicatorsNotReady
' replaces cReady, so a new load, span or frequency recomputes everything on next read.
' GetValueByName resolves formula variable names through a chain of lookups, and other tickers get
' their own instances in colExtraDB.
#Region "Imports"
Imports Indicators
Imports FCGlobals
Imports SJVars
#End Region

Public Class clsPriceData

#Region "Variables"
    ''' <summary>
    ''' One Boolean per lazily computed result group, all False in a new instance. Several public
    ''' properties share one flag when a single Calc routine fills several arrays. Because the whole
    ''' object is replaced rather than its flags cleared, adding a flag here needs no change to the
    ''' reset code.
    ''' </summary>
    Private Class clsReady
        Friend PricesReady As Boolean
        Friend WeeklyReady As Boolean
        Friend MonthlyReady As Boolean
        Friend LongEntryExitReady As Boolean
        Friend ShortEntryExitReady As Boolean
        Friend TypicalReady As Boolean
        Friend HeikinReady As Boolean
        Friend AroonReady As Boolean
        Friend RSIReady As Boolean
        Friend RSIOversoldReady As Boolean
        Friend SMA1Ready As Boolean
        Friend SMA2Ready As Boolean
        Friend SMA3Ready As Boolean
        Friend SMACrossoversReady As Boolean
        Friend WMA1Ready As Boolean
        Friend WMA2Ready As Boolean
        Friend WMA3Ready As Boolean
        Friend MACDReady As Boolean
        Friend DarvasReady As Boolean
        Friend EMA1Ready As Boolean
        Friend EMA2Ready As Boolean
        Friend EMA3Ready As Boolean
        Friend EMACrossoversReady As Boolean
        Friend MAVolReady As Boolean
        Friend MAVolMacrosReady As Boolean
        Friend MOMReady As Boolean
        Friend CMFOReady As Boolean
        Friend CHOReady As Boolean
        Friend COPPOCKReady As Boolean
        Friend OBVReady As Boolean
        Friend MMAReady As Boolean
        Friend DMIReady As Boolean
        Friend VolatilityReady As Boolean
        Friend DTReady As Boolean
        Friend ATRReady As Boolean
        Friend SARReady As Boolean
        Friend BollingerReady As Boolean
        Friend RVOLReady As Boolean
        Friend CVOLReady As Boolean
        Friend RSIVolReady As Boolean
        Friend ADReady As Boolean
        Friend CBLReady As Boolean
        Friend CCIReady As Boolean
        Friend Band3Ready As Boolean
        Friend Band2Ready As Boolean
        Friend Band1Ready As Boolean
        Friend LOReady As Boolean
        Friend HIReady As Boolean
        Friend CandlesReady As Boolean
        Friend PCRReady As Boolean
        Friend CandleShadowReady As Boolean
        Friend STOReady As Boolean
        Friend BullBearReady As Boolean
        Friend FIReady As Boolean
        Friend MFIReady As Boolean
        Friend LSQRready As Boolean
        Friend KagiReady As Boolean
        Friend GannReady As Boolean
        Friend PIVOTReady As Boolean
        ''' <summary>
        ''' Sized with MaxVariables, so V indexes 0 to 100 have a flag. The v property indexes this
        ''' array directly, so a larger index throws.
        ''' </summary>
        Friend VReady(MaxVariables) As Boolean
        Friend PointAndFigureReady As Boolean
    End Class
    ''' <summary>
    ''' Every indicator getter sets its flag before calling its Calc routine. A calculation that
    ''' fails is therefore not retried until this object is replaced by MakeIndicatorsNotReady.
    ''' </summary>
    Private cReady As New clsReady
    ''' <summary>
    ''' Count of bars loaded, copied from mvarRecCount after a load and zeroed by ClearAll.
    ''' RestrictToCurrentSpan and RestrictToFixedSpan compare it with Nothing, which for an Integer
    ''' is 0, to detect an empty instance.
    ''' </summary>
    Private mvarPriceCount As Integer = 0
    ''' <summary>
    ''' Bar index set through SetCurrentPrice. RecalcV saves it before evaluating a V formula over
    ''' every bar and restores it afterwards.
    ''' </summary>
    Private mvarCurrentRecord As Integer = 0
    Public SecondCode As String = ""
    Private CurrentArraySize As Integer
    ''' <summary>
    ''' Index of the last loaded bar, Close.Length - 1; mvarRecCount below is the length itself.
    ''' With 250 bars these hold 249 and 250.
    ''' </summary>
    Private mvarLastRec As Integer
    Private mvarRecCount As Integer
    ''' <summary>
    ''' Cache of date-sorted value series built by CreateHL, keyed by field name followed by
    ''' look-back period, for example "HIGHPRICE20". Emptied by ClearAll through ClearHILO.
    ''' </summary>
    Private colHILO As New Collection
    ''' <summary>
    ''' Computed UDI value arrays keyed by UDI ID. RecalcUDI adds an entry only when its calculation
    ''' succeeds, and ClearAll and ClearUDI empty it.
    ''' </summary>
    Private colUDI As New Collection
    ''' <summary>
    ''' Parser used for each V formula, keyed "V" followed by the index. RecalcV replaces the entry
    ''' each time it recomputes that V row.
    ''' </summary>
    Private VParser As New Collection
    ''' <summary>
    ''' Owns the open, high, low, close, volume, open-interest and date arrays for the whole loaded
    ''' range. Every price property and every indicator routine reads from it.
    ''' </summary>
    Private cPrices As New clsPrices
    ''' <summary>
    ''' Long entry/exit evaluator. Its Interpreter stores the formulas set through
    ''' SetLongEntryFormula and SetLongExitFormula, and RecalcV asks it first for V formulas.
    ''' </summary>
    Private cLongEntryExit As New clsCalcEntryExit("Long")
    Private mvarAlternatingLong As Boolean = True
    Private cTyp As clsTypical
    ''' <summary>
    ''' Set in PopulateFromdb from the database's latest price before any filtering. When the
    ''' database holds fewer than two records these three are set to 0 and OLE date 0.
    ''' </summary>
    Public MostRecentPrice As Double
    Public MostRecentVolume As Double
    Public MostRecentDate As Date
    Private cRSI As clsRSICommon
    Private cRSIOversold As clsRSIOverSold
    Private cWeekly As clsWeekly
    Private cMonthly As clsMonthly
    Private cSma1 As clsSMA
    Private cSma2 As clsSMA
    Private cSma3 As clsSMA
    Private mvarM_CloseCrossSMA1() As Integer
    Private mvarM_CloseCrossSMA2() As Integer
    Private mvarM_CloseCrossSMA3() As Integer
    Private mvarM_SMA2crossSMA3() As Integer
    Private mvarM_SMA1crossSMA2() As Integer
    Private mvarM_SMA1crossSMA3() As Integer
    Private cMACD As clsMACD
    Private mvarDBHigh() As Double
    Private mvarDBLow() As Double
    Private mvarDBEntry() As Boolean
    Private mvarDBExit() As Boolean
    Private mvarDBStart() As Integer
    Private cEma1 As clsEMA
    Private cEma2 As clsEMA
    Private cEma3 As clsEMA
    Private mvarM_CloseCrossEMA1() As Integer
    Private mvarM_CloseCrossEMA2() As Integer
    Private mvarM_CloseCrossEMA3() As Integer
    Private mvarM_EMA2crossEMA3() As Integer
    Private mvarM_EMA1crossEMA2() As Integer
    Private mvarM_EMA1crossEMA3() As Integer
    Private mvarMAVol() As Double
    Private mvarM_PercentVolChange() As Double
    Private mvarM_VolumeSpike() As Integer
    Private mvarM_VolumeRises() As Integer
    Private mvarM_VolumeFalls() As Integer
    Private mvarMOM1() As Double
    Private mvarMOM2() As Double
    Private mvarMOM3() As Double
    Private mvarCHO() As Double
    Private mvarDT3() As Double
    Private mvarDT7() As Double
    Private mvarMMA As New Collection
    Private mvarRSIVOL() As Double
    Private mvarMARSIVOL() As Double
    Private mvarCVOL() As Double
    Private mvarCVOLMA() As Double
    Private mvarRVOL() As Double
    Private mvarRVOLMA() As Double
    Private cAD As clsAD
    Private mvarHighMA() As Double
    Private mvarLowMA() As Double
    Private mvarCBand1() As Double
    Private mvarPBand1() As Double
    Private mvarNBand1() As Double
    Private mvarCBand2() As Double
    Private mvarPBand2() As Double
    Private mvarNBand2() As Double
    Private mvarCBand3() As Double
    Private mvarPBand3() As Double
    Private mvarNBand3() As Double
    Private cCandles As clsCandleParts
    Private mvarLSQR_Correl() As Double
    Private mvarLSQR_StdDev() As Double
    Private mvarLSQR_Residual() As Double
    Private mvarLSQR() As Double
    Private mvarLSQR_Slope() As Double
    Private mvarMFI() As Double
    Private mvarRes1() As Double
    Private mvarRes2() As Double
    Private mvarRes3() As Double
    Private mvarSupp1() As Double
    Private mvarSupp2() As Double
    Private mvarSupp3() As Double
    Private mvarPivot() As Double
    Private mvarKagiTurn() As Integer
    Private mvarKagiInLow() As Integer
    Private mvarKagiPrice() As Double
    ''' <summary>
    ''' Ticker of the loaded series, set at the start of LoadNPrices before the reload decision is
    ''' made.
    ''' </summary>
    Private mvarCurrentTicker As String = ""
    ''' <summary>
    ''' First date of the current span. RestrictToCurrentSpan recomputes the first record only when
    ''' the newly derived date differs from this one. ClearAll resets it to OLE date 0, so the first
    ''' span after a load is always recomputed.
    ''' </summary>
    Private mvarStartOfSpan As Date
    Private mvarFirstRecordInSpan As Integer
    Private mvarLastRecordInSpan As Integer
    Private mvarNumRecordsInSpan As Integer
    ''' <summary>
    ''' Set by ForceRefresh and cleared only at the end of PopulateFromdb. While it is True,
    ''' LoadNPrices reloads even when asked for the ticker already loaded.
    ''' </summary>
    Private mvarForceRefresh As Boolean
    ''' <summary>
    ''' Ticker of the last load request. LoadNPrices compares it with the requested ticker to decide
    ''' whether to skip reloading; ForceRefresh blanks it.
    ''' </summary>
    Private PreviousStockCode As String = ""
    Private mvarFrequency As eFrequency = eFrequency.DAILY
    Private mvarSpan As eSpan = eSpan.YEAR
    ''' <summary>
    ''' Extra instances keyed by ticker, filled by LoadSecondDB and read through the default
    ''' SecondDB property. Emptied by ClearAll and before every long entry/exit calculation.
    ''' </summary>
    Private colExtraDB As New Collection
    Public NextSar As Decimal
    ''' <summary>
    ''' Added to every bar count in PricesRequired, so indicators with long periods get bars before
    ''' the visible span begins.
    ''' </summary>
    Private mvarLongestPeriod As Integer
    Private Const MaxVariables As Integer = 100
    ''' <summary>
    ''' V formula results indexed by variable number and bar. PopulateFromdb resizes it to
    ''' MaxVariables by the last bar index without Preserve, which discards all earlier values.
    ''' </summary>
    Private mvarV(1, 1) As Double
#End Region

#Region "Public Functions"

#Region "Load and Calc Prices"
#Region "Main Load Function"
    ''' <summary>
    ''' Returns the number of records loaded, or 0 when LoadNPrices keeps the data already loaded or
    ''' the ticker is empty or unknown.
    ''' </summary>
    Public Function LoadPrices(ByVal StockCode As String, ByVal vFrequency As eFrequency, ByVal vSpan As eSpan) As Integer
        Dim TotalToLoad As Integer
        ' A count of -1 comes back for spans that need the whole file, and LoadNPrices then loads
        ' all prices instead of the last N.
        TotalToLoad = PricesRequired(vSpan)
        Return LoadNPrices(StockCode, TotalToLoad, vFrequency, vSpan)
    End Function
#End Region

#Region "Shortcut Load Function"
    ''' <summary>
    ''' The Static LastTotalToLoad keeps, per instance, the count used by the previous load. A
    ''' different count, span or frequency forces a reload even for the same ticker.
    ''' </summary>
    Public Function LoadNPrices(ByVal StockCode As String, ByVal TotalToLoad As Integer, ByVal NewFrequency As eFrequency, ByVal NewSpan As eSpan) As Integer
        Static LastTotalToLoad As Integer
        Dim LoadAllPrices As Boolean
        Dim RecordsLoaded As Integer
        Try
            mvarCurrentTicker = StockCode
            ' Zeroing the remembered count makes the count test below also fail, so a span or
            ' frequency change always reaches ClearAll and a fresh database read.
            If mvarSpan <> NewSpan Or mvarFrequency <> NewFrequency Then
                LastTotalToLoad = 0
                ForceRefresh()
            End If
            ' The new frequency is stored before the database type is chosen, because Intraday is
            ' derived from mvarFrequency.
            mvarFrequency = NewFrequency
            mvarSpan = NewSpan
            If TotalToLoad = -1 Then LoadAllPrices = True
            ' Force reload of data if needed
            If TotalToLoad <> LastTotalToLoad Then
                ForceRefresh()
            End If
            ' Fast path: same ticker and no pending refresh keeps the loaded bars and only
            ' reapplies the span window. The function then returns 0, not the number of bars held.
            If StockCode = PreviousStockCode And mvarForceRefresh = False Then
                RestrictToCurrentSpan(mvarSpan)
                Exit Function
            End If
            ' Remembered only on the reload path, so the next call with the same count and ticker
            ' can take the fast path.
            LastTotalToLoad = TotalToLoad
            ' Clears prices, caches, extra instances, UDIs and V parsers before anything is read.
            ' An empty or unknown ticker below therefore leaves the instance empty rather than
            ' holding the previous stock.
            ClearAll()
            PreviousStockCode = StockCode
            If StockCode = "" Then Exit Function
            ' An unrecognised ticker returns 0 with the instance already cleared.
            If CompanyDB2.clsShared.cCo.CompanyOrNothing(StockCode) Is Nothing Then Exit Function
            mvarCurrentTicker = StockCode
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        ' Exceptions in the preceding block are only logged, so control still reaches this load
        ' step.
        Try
            Dim MyDB As PriceDB2.clsPriceDB
            'Create object depending on data file
            If Intraday Then
                ' Intraday frequencies read from the intraday price store, all others from the
                ' end-of-day store.
                MyDB = New PriceDB2.clsIntradayDB
            Else
                MyDB = New PriceDB2.clsEODDB
            End If
            If LoadAllPrices Then
                MyDB.LoadPriceFile(mvarCurrentTicker)
            Else
                MyDB.LoadNPrices(mvarCurrentTicker, TotalToLoad)
            End If
            ' PopulateFromdb fills the arrays, applies the span and clears the refresh flag. If
            ' loading throws, RecordsLoaded stays 0.
            RecordsLoaded = PopulateFromdb(MyDB)
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return RecordsLoaded
    End Function
#End Region
#End Region

#Region "Populate from DB"
    'Read array of prices for current stock/index/fund/commodity and interpret variables.
    'Returns records actually loaded
    Public Function PopulateFromdb(ByRef MyDB As PriceDB2.clsPriceDB) As Integer
        Dim Records As Integer
        Dim FilterIntraday As Boolean
        Dim i As Integer

        Dim FilterActive1() As Boolean        'Intraday filters
        Dim FilterActive2() As Boolean        'Intraday filters
        Dim FilterActive3() As Boolean        'Intraday filters
        Dim ActiveTimes(,) As Date         'Intraday filters

        ' One less than the record count, so a database with a single record is treated like an
        ' empty one for the most recent values below.
        Records = MyDB.Count - 1

        If Records <= 0 Then
            MostRecentPrice = 0
            MostRecentDate = Date.FromOADate(0)
            MostRecentVolume = 0
        Else
            MostRecentPrice = MyDB.LatestPrice.Close
            MostRecentDate = MyDB.LatestPrice.DateOfTrade
            MostRecentVolume = MyDB.LatestPrice.Volume
        End If

        i = MyDB.Count

        Const FirstRecordToLoad As Integer = 0
        Dim LastRecordToLoad As Integer
        ' The load range covers every record in the database, from index 0 to Count - 1.
        LastRecordToLoad = i - 1
        ' Sized 0 to 7 so days can be indexed 1 to 7; index 0 is never read. Columns 1 to 6 of
        ' ActiveTimes hold three start/end pairs per day.
        ReDim FilterActive1(7), FilterActive2(7), FilterActive3(7)
        ReDim ActiveTimes(7, 6)

        ' Filtering happens only for intraday frequencies and only when the IntradayCutoffActive
        ' setting is True; otherwise every record goes to cPrices.
        If Intraday Then
            FilterIntraday = clsShared.cSettings.sGet("IntradayCutoffActive", False)
            If FilterIntraday Then
                ReadFilters(FilterActive1, FilterActive2, FilterActive3, ActiveTimes)
            End If
        End If

        If FilterIntraday Then
            ' Bars are deleted from the database in memory before cPrices.Calc reads it, so
            ' filtered bars never appear in any price or indicator array.
            RemoveFilteredIntraday(MyDB, FirstRecordToLoad, LastRecordToLoad, FilterActive1, FilterActive2, FilterActive3, ActiveTimes)
        End If

        ' cPrices builds its arrays from the database for the current frequency. PricesReady
        ' records the outcome, and the sizes below come from whatever arrays it produced.
        If cPrices.Calc(MyDB, mvarFrequency) Then
            cReady.PricesReady = True
        Else
            cReady.PricesReady = False
        End If

        ' Sizes come from cPrices after filtering and frequency conversion, not from MyDB.Count,
        ' so they can be smaller than the number of records read.
        mvarLastRec = cPrices.Close.Length - 1
        mvarRecCount = cPrices.Close.Length
        ReDim mvarV(MaxVariables, mvarLastRec)

        ' Numberloaded and the empty checks in the span routines follow this value.
        mvarPriceCount = mvarRecCount

        ' Applying the span also resets every indicator flag, so nothing calculated for the
        ' previous stock survives.
        RestrictToCurrentSpan(mvarSpan)
        mvarForceRefresh = False
        Return mvarRecCount
    End Function
    'Read filters for each day of the week and the two time zones for that day
    Private Sub ReadFilters(ByRef Active1() As Boolean, ByRef Active2() As Boolean, ByRef Active3() As Boolean, ByRef ActiveTimes(,) As Date)
        ' Day i reads IDYActive{i}, IDYActive{i}Range2 and IDYActive{i}Range3, and six cutoff keys
        ' numbered (i - 1) * 6 + 1 to (i - 1) * 6 + 6. Day 1 uses IDYCutoff1 to IDYCutoff6 and day
        ' 2 uses IDYCutoff7 to IDYCutoff12. Missing settings give each range 00:01 to 23:59. An
        ' exception skips the rest of that day's reads and the loop goes on to the next day.
        Dim i As Integer

        For i = 1 To 7
            Try
                Active1(i) = clsShared.cSettings.sGet("IDYActive" & i, False)
                Active2(i) = clsShared.cSettings.sGet("IDYActive" & i & "Range2", False)
                Active3(i) = clsShared.cSettings.sGet("IDYActive" & i & "Range3", False)
                ' TimeValue keeps only the time of day, so every stored cutoff shares the same
                ' date part and only times are compared later.
                ActiveTimes(i, 1) = TimeValue(clsShared.cSettings.sGet("IDYCutoff" & ((i - 1) * 6 + 1), "00:01"))
                ActiveTimes(i, 2) = TimeValue(clsShared.cSettings.sGet("IDYCutoff" & ((i - 1) * 6 + 2), "23:59"))
                ActiveTimes(i, 3) = TimeValue(clsShared.cSettings.sGet("IDYCutoff" & ((i - 1) * 6 + 3), "00:01"))
                ActiveTimes(i, 4) = TimeValue(clsShared.cSettings.sGet("IDYCutoff" & ((i - 1) * 6 + 4), "23:59"))
                ActiveTimes(i, 5) = TimeValue(clsShared.cSettings.sGet("IDYCutoff" & ((i - 1) * 6 + 5), "00:01"))
                ActiveTimes(i, 6) = TimeValue(clsShared.cSettings.sGet("IDYCutoff" & ((i - 1) * 6 + 6), "23:59"))
            Catch ex As Exception
                clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            End Try
        Next
    End Sub
    'Remove prices outside time filters
    Private Sub RemoveFilteredIntraday(ByRef MyDB As PriceDB2.clsPriceDB, ByVal FirstRec As Integer, ByVal LastRec As Integer, ByRef Active1() As Boolean, ByRef Active2() As Boolean, ByRef Active3() As Boolean, ByRef ActiveTimes(,) As Date)
        ' A bar is kept when its time lies inside any of its day's active ranges.
        Dim Rem1 As Boolean      'Remove due to Idx1
        ' Each bar is tested against the three ranges of its own weekday and deleted from the
        ' in-memory database when none of them admits it.
        Dim ThisPrice As PriceDB2.clsPrice
        Dim thisDay As Integer
        ' Walking from the last index down means a removal can only affect positions already
        ' visited.
        For i As Integer = LastRec To FirstRec Step -1
            Rem1 = False
            ThisPrice = MyDB.PriceByIndex(i)
            ' DayOfWeek gives 0 for Sunday through 6 for Saturday; the filter arrays run from 1.
            thisDay = ThisPrice.DateOfTrade.DayOfWeek + 1
            ' Example: a bar on Monday at 10:30 uses day 2. If range 1 is active for day 2 with
            ' 09:00 to 16:00, the first test passes and the bar stays. If all three ranges for day
            ' 2 are inactive, every test fails and the bar is deleted.
            Rem1 = Not (PassesIntradayFilters(ActiveTimes, Active1, thisDay, 1, 2, ThisPrice.DateOfTrade) OrElse _
                        PassesIntradayFilters(ActiveTimes, Active2, thisDay, 3, 4, ThisPrice.DateOfTrade) OrElse _
                        PassesIntradayFilters(ActiveTimes, Active3, thisDay, 5, 6, ThisPrice.DateOfTrade))
            If Rem1 Then
                MyDB.DeletePriceFromRam(ThisPrice.DateOfTrade)
            End If
        Next

    End Sub
#End Region

#Region "Chart Variables"
    ''' <summary>
    ''' Warm-up bar count that PricesRequired adds to every span's bar count.
    ''' </summary>
    Public Property LongestPeriod() As Integer
        Get
            Return mvarLongestPeriod
        End Get
        Set(ByVal Value As Integer)
            mvarLongestPeriod = Value
        End Set
    End Property
    ''' <summary>
    ''' Index of the last loaded bar, independent of the current span window.
    ''' </summary>
    Public ReadOnly Property AbsoluteLastRecord() As Integer
        Get
            Return mvarLastRec
        End Get
    End Property
#End Region

#Region "External Database Access"
    ''' <summary>
    ''' Number of bars in the price arrays after filtering; LoadSecondDB reads it from cached
    ''' instances.
    ''' </summary>
    Public ReadOnly Property RecCount() As Integer
        Get
            Return mvarRecCount
        End Get
    End Property
#End Region

#Region "External Variables"
    ''' <summary>
    ''' First bar of the current span window, set by RestrictToCurrentSpan or RestrictToFixedSpan.
    ''' </summary>
    Public ReadOnly Property FirstRecordInSpan() As Integer
        Get
            Return mvarFirstRecordInSpan
        End Get
    End Property
    ''' <summary>
    ''' Number of bars in the span window, from RecordsInSpan or from RestrictToFixedSpan.
    ''' </summary>
    Public ReadOnly Property NumRecordsInSpan() As Integer
        Get
            Return mvarNumRecordsInSpan
        End Get
    End Property
    Public Property Span() As eSpan
        Get
            Return mvarSpan
        End Get
        Set(ByVal Value As eSpan)
            ' Only a different span triggers ForceRefresh, which resets indicators and makes the
            ' next LoadNPrices reload. The window itself is not moved until RestrictToCurrentSpan
            ' runs.
            If Value <> mvarSpan Then
                mvarSpan = Value
                ForceRefresh()
            End If
        End Set
    End Property
    'Return another instance of clsPriceData currently loaded in colExtraDBs
    Default Public ReadOnly Property SecondDB(ByVal Ticker As String) As clsPriceData
        Get
            ' Default property, so an indexer call with a ticker returns that ticker's extra
            ' instance. It returns Nothing until LoadSecondDB has loaded the ticker, or after
            ' colExtraDB has been emptied.
            If colExtraDB.Contains(Ticker) Then
                Return colExtraDB(Ticker)
            Else
                Return Nothing
            End If
        End Get
    End Property
    ''' <summary>
    ''' End of the span window. RestrictToCurrentSpan always sets it to the last loaded bar, and
    ''' RestrictToFixedSpan sets it to the bar on or before its end date.
    ''' </summary>
    Public Property LastRecordInSpan() As Integer
        Get
            Return mvarLastRecordInSpan
        End Get
        Set(ByVal Value As Integer)
            mvarLastRecordInSpan = Value
        End Set
    End Property
    Public Property Frequency() As eFrequency
        Get
            Return mvarFrequency
        End Get
        Set(ByVal Value As eFrequency)
            ' Unlike Span, this refreshes even when the value is unchanged. The refresh runs
            ' before the new value is stored.
            ForceRefresh()
            mvarFrequency = Value
        End Set
    End Property
    Public ReadOnly Property Intraday() As Boolean
        Get
            ' Decides which database type LoadNPrices creates and whether intraday filters are
            ' applied.
            Return FCSubs.IntradayFrequency(mvarFrequency)
        End Get
    End Property
    Public ReadOnly Property Ticker() As String
        Get
            ' Ticker and StockCode both return the same field.
            Return mvarCurrentTicker
        End Get
    End Property
    Public ReadOnly Property StockCode() As String
        Get
            Return mvarCurrentTicker
        End Get
    End Property
    Public ReadOnly Property Numberloaded() As Integer
        Get
            ' Used by FirstDateOfSpan for the spans measured in a number of bars.
            Return mvarPriceCount
        End Get
    End Property
    Public ReadOnly Property CurrentRecord() As Integer
        Get
            Return mvarCurrentRecord
        End Get
    End Property
    Public ReadOnly Property Close() As Double()
        Get
            Return cPrices.Close
        End Get
    End Property
    Public ReadOnly Property Open() As Double()
        Get
            Return cPrices.Open
        End Get
    End Property
    Public ReadOnly Property High() As Double()
        Get
            Return cPrices.High
        End Get
    End Property
    Public ReadOnly Property Low() As Double()
        Get
            Return cPrices.Low
        End Get
    End Property
    Public ReadOnly Property Volume() As Double()
        Get
            Return cPrices.Volume
        End Get
    End Property
    Public ReadOnly Property OpenInt() As Double()
        Get
            Return cPrices.OpenInt
        End Get
    End Property
    Public ReadOnly Property DateOfTrade() As Date()
        Get
            Return cPrices.DateOfTrade
        End Get
    End Property
    Public ReadOnly Property TimeOfTrade() As TimeSpan()
        Get
            Return cPrices.TimeOfTrade
        End Get
    End Property
    Public ReadOnly Property OpenInterest() As Double()
        Get
            ' Same array as OpenInt.
            Return cPrices.OpenInt
        End Get
    End Property
    Public ReadOnly Property Typical() As Double()
        Get
            ' Typical price is computed once per reset of the ready flags. Pivot points, money
            ' flow and CVOL read it through this property, so any of them triggers the
            ' calculation.
            If cReady.TypicalReady = False Then
                cReady.TypicalReady = True
                CalcTypical()
            End If
            Return cTyp.Typical
        End Get
    End Property
    Public ReadOnly Property MedianPrice(ByVal Index As Integer) As Double
        Get
            ' Average of the bar's high and low; a high of 10 and a low of 8 give 9.
            Return (High(Index) + Low(Index)) / 2
        End Get
    End Property
#End Region

#Region "Export Indicator Variables"
    Public ReadOnly Property SMA1() As Double()
        Get
            ' Each SMA getter computes its own average from closes on first read after a reset,
            ' starting at FirstRecordInSpan.
            If cReady.SMA1Ready = False Then
                cReady.SMA1Ready = True
                CalcSMA1()
            End If
            Return cSma1.SMA
        End Get
    End Property
    Public ReadOnly Property SMA2() As Double()
        Get
            If cReady.SMA2Ready = False Then
                cReady.SMA2Ready = True
                CalcSMA2()
            End If
            Return cSma2.SMA
        End Get
    End Property
    Public ReadOnly Property SMA3() As Double()
        Get
            If cReady.SMA3Ready = False Then
                cReady.SMA3Ready = True
                CalcSMA3()
            End If
            Return cSma3.SMA
        End Get
    End Property
    Public ReadOnly Property M_CloseCrossSMA1() As Integer()
        Get
            ' All six SMA crossover arrays come from one CalcSMACrossovers run and share one flag.
            ' Reading any of them fills all six.
            If cReady.SMACrossoversReady = False Then
                cReady.SMACrossoversReady = True
                CalcSMACrossovers()
            End If
            Return mvarM_CloseCrossSMA1
        End Get
    End Property
    Public ReadOnly Property M_CloseCrossSMA2() As Integer()
        Get
            If cReady.SMACrossoversReady = False Then
                cReady.SMACrossoversReady = True
                CalcSMACrossovers()
            End If
            Return mvarM_CloseCrossSMA2
        End Get
    End Property
    Public ReadOnly Property M_CloseCrossSMA3() As Integer()
        Get
            If cReady.SMACrossoversReady = False Then
                cReady.SMACrossoversReady = True
                CalcSMACrossovers()
            End If
            Return mvarM_CloseCrossSMA3
        End Get
    End Property
    Public ReadOnly Property M_SMA1CrossSMA3() As Integer()
        Get
            If cReady.SMACrossoversReady = False Then
                cReady.SMACrossoversReady = True
                CalcSMACrossovers()
            End If
            Return mvarM_SMA1crossSMA3
        End Get
    End Property
    Public ReadOnly Property M_SMA1CrossSMA2() As Integer()
        Get
            If cReady.SMACrossoversReady = False Then
                cReady.SMACrossoversReady = True
                CalcSMACrossovers()
            End If
            Return mvarM_SMA1crossSMA2
        End Get
    End Property
    Public ReadOnly Property M_SMA2CrossSMA3() As Integer()
        Get
            If cReady.SMACrossoversReady = False Then
                cReady.SMACrossoversReady = True
                CalcSMACrossovers()
            End If
            Return mvarM_SMA2crossSMA3
        End Get
    End Property
    Public ReadOnly Property EMA1() As Double()
        Get
            ' EMA1 to EMA3 are computed from closes starting at FirstRecordInSpan, each with the
            ' period read from its own setting.
            If cReady.EMA1Ready = False Then
                cReady.EMA1Ready = True
                CalcEMA1()
            End If
            Return cEma1.EMA
        End Get
    End Property
    Public ReadOnly Property EMA2() As Double()
        Get
            If cReady.EMA2Ready = False Then
                cReady.EMA2Ready = True
                CalcEMA2()
            End If
            Return cEma2.EMA
        End Get
    End Property
    Public ReadOnly Property EMA3() As Double()
        Get
            If cReady.EMA3Ready = False Then
                cReady.EMA3Ready = True
                CalcEMA3()
            End If
            Return cEma3.EMA
        End Get
    End Property
    Public ReadOnly Property M_CloseCrossEMA1() As Integer()
        Get
            ' All six EMA crossover arrays come from one CalcEMACrossovers run and share one flag.
            If cReady.EMACrossoversReady = False Then
                cReady.EMACrossoversReady = True
                CalcEMACrossovers()
            End If
            Return mvarM_CloseCrossEMA1
        End Get
    End Property
    Public ReadOnly Property M_CloseCrossEMA2() As Integer()
        Get
            If cReady.EMACrossoversReady = False Then
                cReady.EMACrossoversReady = True
                CalcEMACrossovers()
            End If
            Return mvarM_CloseCrossEMA2
        End Get
    End Property
    Public ReadOnly Property M_CloseCrossEMA3() As Integer()
        Get
            If cReady.EMACrossoversReady = False Then
                cReady.EMACrossoversReady = True
                CalcEMACrossovers()
            End If
            Return mvarM_CloseCrossEMA3
        End Get
    End Property
    Public ReadOnly Property M_EMA1CrossEMA3() As Integer()
        Get
            If cReady.EMACrossoversReady = False Then
                cReady.EMACrossoversReady = True
                CalcEMACrossovers()
            End If
            Return mvarM_EMA1crossEMA3
        End Get
    End Property
    Public ReadOnly Property M_EMA1CrossEMA2() As Integer()
        Get
            If cReady.EMACrossoversReady = False Then
                cReady.EMACrossoversReady = True
                CalcEMACrossovers()
            End If
            Return mvarM_EMA1crossEMA2
        End Get
    End Property
    Public ReadOnly Property M_EMA2CrossEMA3() As Integer()
        Get
            If cReady.EMACrossoversReady = False Then
                cReady.EMACrossoversReady = True
                CalcEMACrossovers()
            End If
            Return mvarM_EMA2crossEMA3
        End Get
    End Property
    Public ReadOnly Property v(ByVal vIndex As Integer, ByVal Index As Integer) As Double
        Get
            ' The first read of a V index after a reset computes that V row for every bar through
            ' RecalcV. Later reads return stored values, including the zeros left when no formula
            ' exists for the index.
            If cReady.VReady(vIndex) = False Then
                cReady.VReady(vIndex) = True
                RecalcV(vIndex)
            End If
            Return mvarV(vIndex, Index)
        End Get
    End Property
    Public ReadOnly Property RSI() As Double()
        Get
            ' RSI and MARSI come from the same CalcRSI run and share one flag.
            If cReady.RSIReady = False Then
                cReady.RSIReady = True
                CalcRSI()
            End If
            Return cRSI.RSI
        End Get
    End Property
    Public ReadOnly Property MARSI() As Double()
        Get
            If cReady.RSIReady = False Then
                cReady.RSIReady = True
                CalcRSI()
            End If
            Return cRSI.MARSI
        End Get
    End Property
    Public ReadOnly Property RSIVOL() As Double()
        Get
            ' RSIVOL and MARSIVOL are RSI and its average computed on volume instead of closes.
            If cReady.RSIVolReady = False Then
                cReady.RSIVolReady = True
                CalcRSIVol()
            End If
            Return mvarRSIVOL
        End Get
    End Property
    Public ReadOnly Property MARSIVOL() As Double()
        Get
            If cReady.RSIVolReady = False Then
                cReady.RSIVolReady = True
                CalcRSIVol()
            End If
            Return mvarMARSIVOL
        End Get
    End Property
    Public ReadOnly Property M_Overbought() As Boolean()
        Get
            ' The four overbought/oversold arrays come from one CalcRSIOversold run, which also
            ' makes sure RSI is computed first.
            If cReady.RSIOversoldReady = False Then
                cReady.RSIOversoldReady = True
                CalcRSIOversold()
            End If
            Return cRSIOversold.OverBought
        End Get
    End Property
    Public ReadOnly Property M_OverSold() As Boolean()
        Get
            If cReady.RSIOversoldReady = False Then
                cReady.RSIOversoldReady = True
                CalcRSIOversold()
            End If
            Return cRSIOversold.OverSold
        End Get
    End Property
    Public ReadOnly Property M_OutOfOversold() As Boolean()
        Get
            If cReady.RSIOversoldReady = False Then
                cReady.RSIOversoldReady = True
                CalcRSIOversold()
            End If
            Return cRSIOversold.OutOfOverSold
        End Get
    End Property
    Public ReadOnly Property M_OutOfOverbought() As Boolean()
        Get
            If cReady.RSIOversoldReady = False Then
                cReady.RSIOversoldReady = True
                CalcRSIOversold()
            End If
            Return cRSIOversold.OutOfOverBought
        End Get
    End Property
    Public ReadOnly Property MACD1() As Double()
        Get
            ' Every MACD array, histogram counter and above/below-zero flag is filled by one
            ' CalcMACD run and shares MACDReady.
            If cReady.MACDReady = False Then
                cReady.MACDReady = True
                CalcMACD()
            End If
            Return cMACD.MACD1
        End Get
    End Property
    Public ReadOnly Property MACD2() As Double()
        Get
            If cReady.MACDReady = False Then
                cReady.MACDReady = True
                CalcMACD()
            End If
            Return cMACD.MACD2
        End Get
    End Property
    Public ReadOnly Property MACDHist() As Double()
        Get
            If cReady.MACDReady = False Then
                cReady.MACDReady = True
                CalcMACD()
            End If
            Return cMACD.MACDHist
        End Get
    End Property
    Public ReadOnly Property MACDSignal() As Double()
        Get
            If cReady.MACDReady = False Then
                cReady.MACDReady = True
                CalcMACD()
            End If
            Return cMACD.MACDSignal
        End Get
    End Property
    Public ReadOnly Property MACDLine() As Double()
        Get
            If cReady.MACDReady = False Then
                cReady.MACDReady = True
                CalcMACD()
            End If
            Return cMACD.MACDLine
        End Get
    End Property
    Public ReadOnly Property M_MACDHistRiseDays() As Integer()
        Get
            If cReady.MACDReady = False Then
                cReady.MACDReady = True
                CalcMACD()
            End If
            Return cMACD.M_MACDHistRiseDays
        End Get
    End Property
    Public ReadOnly Property M_MACDHistFallDays() As Integer()
        Get
            If cReady.MACDReady = False Then
                cReady.MACDReady = True
                CalcMACD()
            End If
            Return cMACD.M_MACDHistFallDays
        End Get
    End Property
    Public ReadOnly Property M_MACDHistBelowZero() As Boolean()
        Get
            If cReady.MACDReady = False Then
                cReady.MACDReady = True
                CalcMACD()
            End If
            Return cMACD.M_MACDHistBelowZero
        End Get
    End Property
    Public ReadOnly Property M_MACDHistAboveZero() As Boolean()
        Get
            If cReady.MACDReady = False Then
                cReady.MACDReady = True
                CalcMACD()
            End If
            Return cMACD.M_MACDHistAboveZero
        End Get
    End Property
    Public Function MAVol() As Double()
        Dim vMAVol() As Double = Nothing
        ' Computes the volume EMA on first read after a reset. The result is Nothing when the
        ' calculation did not succeed.
        If cReady.MAVolReady = False Then
            cReady.MAVolReady = True
            CalcMAVol()
        End If
        Try
            vMAVol = mvarMAVol
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return vMAVol
    End Function
    Public ReadOnly Property M_PercentVolChange() As Double()
        Get
            Dim vM_PercentVolChange() As Double = Nothing
            Return vM_PercentVolChange
        End Get
    End Property
    Public ReadOnly Property M_VolumeSpike() As Integer()
        Get
            Dim vM_VolumeSpike() As Integer = Nothing
            Return vM_VolumeSpike
        End Get
    End Property
    Public ReadOnly Property M_VolumeRises() As Integer()
        Get
            Dim vM_VolumeRises() As Integer = Nothing
            Return vM_VolumeRises
        End Get
    End Property
    Public ReadOnly Property M_VolumeFalls() As Integer()
        Get
            Dim vM_VolumeFalls() As Integer = Nothing
            Return vM_VolumeFalls
        End Get
    End Property
    ' HA Variables removed but probably not gone forever
    Public ReadOnly Property HA_Open() As Double()
        Get
            Dim vHA_Open() As Double = Nothing
            Return vHA_Open
        End Get
    End Property
    Public ReadOnly Property HA_High() As Double()
        Get
            Dim vHA_High() As Double = Nothing
            Return vHA_High
        End Get
    End Property
    Public ReadOnly Property HA_Low() As Double()
        Get
            Dim vHA_Low() As Double = Nothing
            Return vHA_Low
        End Get
    End Property
    Public ReadOnly Property HA_Close() As Double()
        Get
            Dim vHA_Close() As Double = Nothing
            Return vHA_Close
        End Get
    End Property
    Public ReadOnly Property Mom1() As Double()
        Get
            ' Only the first momentum series is exposed; CalcMOM sets the other two to Nothing.
            If cReady.MOMReady = False Then
                cReady.MOMReady = True
                CalcMOM()
            End If
            Return mvarMOM1
        End Get
    End Property
    Public ReadOnly Property LongEntry() As Boolean()
        Get
            ' Entries, exits, holds and waits all come from one CalcLongEntryExit run over the
            ' span, which also empties colExtraDB before evaluating the formulas.
            If cReady.LongEntryExitReady = False Then
                cReady.LongEntryExitReady = True
                CalcLongEntryExit()
            End If
            Return cLongEntryExit.Entries
        End Get
    End Property
    Public ReadOnly Property LongExit() As Boolean()
        Get
            If cReady.LongEntryExitReady = False Then
                cReady.LongEntryExitReady = True
                CalcLongEntryExit()
            End If
            Return cLongEntryExit.Exits
        End Get
    End Property
    Public ReadOnly Property LongHold() As Boolean()
        Get
            If cReady.LongEntryExitReady = False Then
                cReady.LongEntryExitReady = True
                CalcLongEntryExit()
            End If
            Return cLongEntryExit.Holds
        End Get
    End Property
    Public ReadOnly Property LongWait() As Boolean()
        Get
            If cReady.LongEntryExitReady = False Then
                cReady.LongEntryExitReady = True
                CalcLongEntryExit()
            End If
            Return cLongEntryExit.Waits
        End Get
    End Property
    Public ReadOnly Property CoppockSum() As Double()
        Get
            Dim vCoppockSum() As Double = Nothing
            Return vCoppockSum
        End Get
    End Property
    Public ReadOnly Property Coppock() As Double()
        Get
            Dim vCoppock() As Double = Nothing
            Return vCoppock
        End Get
    End Property
    Public ReadOnly Property WeeklyOpen() As Double()
        Get
            ' The weekly open, high, low, close and volume arrays are filled by one CalcWeekly
            ' run.
            If cReady.WeeklyReady = False Then
                cReady.WeeklyReady = True
                CalcWeekly()
            End If
            Return cWeekly.WeeklyOpen
        End Get
    End Property
    Public ReadOnly Property WeeklyHigh() As Double()
        Get
            If cReady.WeeklyReady = False Then
                cReady.WeeklyReady = True
                CalcWeekly()
            End If
            Return cWeekly.WeeklyHigh
        End Get
    End Property
    Public ReadOnly Property WeeklyLow() As Double()
        Get
            If cReady.WeeklyReady = False Then
                cReady.WeeklyReady = True
                CalcWeekly()
            End If
            Return cWeekly.WeeklyLow
        End Get
    End Property
    Public ReadOnly Property WeeklyClose() As Double()
        Get
            If cReady.WeeklyReady = False Then
                cReady.WeeklyReady = True
                CalcWeekly()
            End If
            Return cWeekly.WeeklyClose
        End Get
    End Property
    Public ReadOnly Property WeeklyVolume() As Double()
        Get
            If cReady.WeeklyReady = False Then
                cReady.WeeklyReady = True
                CalcWeekly()
            End If
            Return cWeekly.WeeklyVolume
        End Get
    End Property
    Public ReadOnly Property MonthlyOpen() As Double()
        Get
            ' The monthly arrays are filled by one CalcMonthly run, in the same way as the weekly
            ' ones.
            If cReady.MonthlyReady = False Then
                cReady.MonthlyReady = True
                CalcMonthly()
            End If
            Return cMonthly.MonthlyOpen
        End Get
    End Property
    Public ReadOnly Property MonthlyHigh() As Double()
        Get
            If cReady.MonthlyReady = False Then
                cReady.MonthlyReady = True
                CalcMonthly()
            End If
            Return cMonthly.MonthlyHigh
        End Get
    End Property
    Public ReadOnly Property MonthlyLow() As Double()
        Get
            If cReady.MonthlyReady = False Then
                cReady.MonthlyReady = True
                CalcMonthly()
            End If
            Return cMonthly.MonthlyLow
        End Get
    End Property
    Public ReadOnly Property MonthlyClose() As Double()
        Get
            If cReady.MonthlyReady = False Then
                cReady.MonthlyReady = True
                CalcMonthly()
            End If
            Return cMonthly.MonthlyClose
        End Get
    End Property
    Public ReadOnly Property MonthlyVolume() As Double()
        Get
            If cReady.MonthlyReady = False Then
                cReady.MonthlyReady = True
                CalcMonthly()
            End If
            Return cMonthly.MonthlyVolume
        End Get
    End Property
    Public ReadOnly Property OBV() As Double()
        Get
            Dim vOBV() As Double = Nothing
            Return vOBV
        End Get
    End Property
    Public ReadOnly Property MAOBV() As Double()
        Get
            Dim vMAOBV() As Double = Nothing
            Return vMAOBV
        End Get
    End Property
    Public ReadOnly Property OBVTrigger() As Double()
        Get
            Dim vOBVTrigger() As Double = Nothing
            Return vOBVTrigger
        End Get
    End Property
    Public ReadOnly Property DT3() As Double()
        Get
            DT3 = Close()
        End Get
    End Property
    Public ReadOnly Property DT7() As Double()
        Get
            Return mvarDT7
        End Get
    End Property
    Public ReadOnly Property ATR() As Double()
        Get
            Dim vATR() As Double = Nothing
            Return vATR
        End Get
    End Property
    Public ReadOnly Property Volatility() As Double()
        Get
            Dim vVolatility() As Double = Nothing
            Return vVolatility
        End Get
    End Property
    Private Function CalcVolatility() As Boolean
        CalcVolatility = False
    End Function
    Public ReadOnly Property BollUpper() As Double()
        Get
            Dim vUpper() As Double = Nothing
            Return vUpper
        End Get
    End Property
    Public ReadOnly Property Supp1() As Double()
        Get
            ' The three support and three resistance arrays are all filled by one CalcPivot run
            ' and share PIVOTReady.
            If cReady.PIVOTReady = False Then
                cReady.PIVOTReady = True
                CalcPivot()
            End If
            Return mvarSupp1
        End Get
    End Property
    Public ReadOnly Property Supp2() As Double()
        Get
            If cReady.PIVOTReady = False Then
                cReady.PIVOTReady = True
                CalcPivot()
            End If
            Return mvarSupp2
        End Get
    End Property
    Public ReadOnly Property Supp3() As Double()
        Get
            If cReady.PIVOTReady = False Then
                cReady.PIVOTReady = True
                CalcPivot()
            End If
            Return mvarSupp3
        End Get
    End Property
    Public ReadOnly Property Res1() As Double()
        Get
            If cReady.PIVOTReady = False Then
                cReady.PIVOTReady = True
                CalcPivot()
            End If
            Return mvarRes1
        End Get
    End Property
    Public ReadOnly Property Res2() As Double()
        Get
            If cReady.PIVOTReady = False Then
                cReady.PIVOTReady = True
                CalcPivot()
            End If
            Return mvarRes2
        End Get
    End Property
    Public ReadOnly Property Res3() As Double()
        Get
            If cReady.PIVOTReady = False Then
                cReady.PIVOTReady = True
                CalcPivot()
            End If
            Return mvarRes3
        End Get
    End Property
    Public ReadOnly Property DBHigh() As Double()
        Get
            ' DBHigh, DBLow and DBStart are filled by one CalcDarvas run and share DarvasReady.
            If cReady.DarvasReady = False Then
                cReady.DarvasReady = True
                CalcDarvas()
            End If
            Return mvarDBHigh
        End Get
    End Property
    Public ReadOnly Property DBLow() As Double()
        Get
            If cReady.DarvasReady = False Then
                cReady.DarvasReady = True
                CalcDarvas()
            End If
            Return mvarDBLow
        End Get
    End Property
    Public ReadOnly Property DBStart() As Integer()
        Get
            If cReady.DarvasReady = False Then
                cReady.DarvasReady = True
                CalcDarvas()
            End If
            Return mvarDBStart
        End Get
    End Property
#End Region

#Region "Populate Arrays"
#Region "General Procedures"
    Public Sub ForceRefresh()
        ' Three effects: every indicator flag is reset, PreviousStockCode is blanked so no ticker
        ' matches the fast path, and the flag makes the next LoadNPrices reload.
        MakeIndicatorsNotReady()
        PreviousStockCode = ""
        mvarForceRefresh = True
    End Sub
#End Region

#Region "Additional Stocks"
    Private Sub ResetExtraDB()
        ' Dropping the extra instances makes any later use of another ticker load it again.
        colExtraDB.Clear()
    End Sub
#End Region

#Region "Set Position Number"
    Public Sub SetCurrentPrice(ByVal PriceIndex As Integer)
        ' Stores the index only, with no range check. RecalcV uses it to restore the caller's
        ' position after evaluating a formula.
        mvarCurrentRecord = PriceIndex
    End Sub
#End Region

#Region "Populate V() Array"
    ''' <summary>
    ''' The formula for V(K) is looked up first in the long entry/exit interpreter, then in each UDI
    ''' parser, and the first non-empty one is used. It is evaluated for every loaded bar, not only
    ''' the span, with this instance passed in so the formula can read other values by name. Returns
    ''' True on success. Error 23500 stops the row and shows a message; other errors are logged and
    ''' execution continues at the next statement.
    ''' </summary>
    Private Function RecalcV(ByVal K As Integer) As Boolean
        'Calculates V(K) from formulas entered into VParser.  There is one VParser for each V() array.
        On Error GoTo PROC_ERR
        Dim Formula As String
        Dim ErrorMessage As String = ""
        Dim tmpParser As clsParser
        Dim UDIParser As clsParser
        Dim VName As String
        Dim CurrentRecordNumber As Integer

        Dim ErrorNum As Integer
        Dim ErrorContext As String
        Dim i As Integer

        VName = "V" & K
        tmpParser = New clsParser(VName)

        VName = "V" & K
        Formula = cLongEntryExit.Interpreter.ExtractVFormula(K)
        'If it's not in the parser for long entry formulae, check the Udis
        If Formula = "" Then
            For Each UDIParser In colUDI
                Formula = UDIParser.ExtractVFormula(K)
                If Formula <> "" Then Exit For
            Next
        End If

        ' With no formula the function returns False and the row keeps its earlier contents, which
        ' are zeros after a load. VReady for K is already True, so the row is not looked up again
        ' until the flags are reset.
        If Formula = "" Then 'There is no long entry V() formula
            Exit Function
        End If

        tmpParser.SetFormula(Formula)

        ' Saved so PROC_RESUME can put the caller's current record back after evaluation.
        CurrentRecordNumber = mvarCurrentRecord
        ErrorContext = " in V" & K
        tmpParser.ResetVariables()
        For i = 0 To mvarLastRec
            ' Each bar is zeroed before evaluation, so a bar whose evaluation raises a logged
            ' error keeps 0.
            mvarV(K, i) = 0
            If ErrorNum = 0 And Formula <> "" Then
                mvarV(K, i) = tmpParser.Evaluate(Me, i)
            End If
        Next i
        ' Replaces any parser stored for this V under the same key, so VParser holds one parser
        ' per V name.
        If VParser.Contains(VName) Then
            VParser.Remove(VName)
        End If
        VParser.Add(tmpParser, VName)

PROC_RESUME:
        SetCurrentPrice(CurrentRecordNumber)

        ' Only a formula error (23500) sets ErrorNum. The message then ends with " in V" and the
        ' index, for example " in V3".
        If ErrorNum Then
            MsgBox(ErrorMessage)
            RecalcV = False
            Exit Function
        Else
            RecalcV = True
        End If
        Exit Function

PROC_ERR:
        If Err.Number Then
            ' Error 23500 is treated as a formula error: its text is kept and control jumps to
            ' PROC_RESUME, so the rest of the row is not evaluated.
            If Err.Number = 23500 Then
                ErrorNum = 23500
                ErrorMessage = Err.Description & ErrorContext
                Resume PROC_RESUME
            End If
            clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
            ' Any other error is logged and execution resumes at the statement after the failing
            ' one.
            Resume Next
        End If
    End Function

#End Region

#Region "Reset All Variables"
    ''' <summary>
    ''' Returns the instance to an empty state before a load. Each error is logged and the next
    ''' statement still runs, so one failure does not leave later fields uncleared.
    ''' </summary>
    Public Sub ClearAll()
        On Error GoTo PROC_ERR

        ResetExtraDB()
        colUDI.Clear()
        VParser.Clear()
        mvarPriceCount = 0

        mvarStartOfSpan = Date.FromOADate(0)
        mvarFirstRecordInSpan = 0

        cPrices.Clear()

        mvarLastRecordInSpan = 0
        mvarNumRecordsInSpan = 0
        mvarLastRec = 0
        mvarRecCount = 0

        ClearHILO()
        ' Resetting flags here means the first read after the next load recalculates every
        ' indicator.
        MakeIndicatorsNotReady()

PROC_EXIT:
        Exit Sub

PROC_ERR:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
#End Region

#Region "MOM Array"
    Private Function CalcMOM() As Boolean
        Dim ok As Boolean = True

        Dim myMom As New Indicators.clsMom

        Try
            ' Momentum of closes over MOM1Period within the span window. An exception is logged
            ' and the function returns False, leaving mvarMOM1 unchanged.
            mvarMOM1 = myMom.CalcMom(Close, MOM1Period, _
            FirstRecordInSpan, LastRecordInSpan)
        Catch ex As Exception
            ok = False
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        mvarMOM2 = Nothing
        mvarMOM3 = Nothing
        Return ok
    End Function
#End Region


#Region "Calc Momma (seasonal)"
    Private Function CalcMMA() As Boolean
        Dim OK As Boolean
        CalcMMA = OK
    End Function
#End Region

#Region "Calc Bollinger Bands"
    Private Function CalcBol() As Boolean
        CalcBol = False
    End Function
#End Region

#Region "Calc Bull/Bear Indicators"
    Private Function CalcBullBear() As Boolean
        CalcBullBear = False
    End Function
#End Region

#Region "Calculate Candle Bounds"
    ''' <summary>
    ''' Creates a new candle-parts object each time and returns True only when its calculation over
    ''' the span succeeds.
    ''' </summary>
    Private Function CalcCandles() As Boolean
        CalcCandles = False
        Try
            cCandles = New clsCandleParts
            If cCandles.Calc _
            (Open, High, Low, Close, _
            FirstRecordInSpan, LastRecordInSpan) Then
                CalcCandles = True
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
#End Region

#Region "Calc MACD"
    Private Function CalcMACD() As Boolean
        CalcMACD = False
        Try
            ' The MACD object is created once and reused, so its arrays are replaced by each
            ' recalculation.
            If cMACD Is Nothing Then
                cMACD = New clsMACD
            End If
            If cMACD.CalcMACD _
            (Close, MACD1Period, MACD2Period, MACDSignalPeriod, _
            FirstRecordInSpan, LastRecordInSpan) Then
                CalcMACD = True
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
#End Region

#Region "Moving Average Volume"
    Private Sub CalcMAVolMacros()
        Dim i As Integer
        On Error GoTo PROC_ERR

        If cReady.MAVolReady = False Then
            cReady.MAVolReady = True
            CalcMAVol()
        End If

        mvarMAVol = Nothing

        For i = FirstRecordInSpan To LastRecordInSpan
            If Volume(i) = 0 Or Volume(i - 1) = 0 Then
                mvarM_VolumeSpike(i) = 0
                mvarM_VolumeFalls(i) = 0
                mvarM_VolumeRises(i) = 0
                mvarM_PercentVolChange(i) = 0
            Else
                mvarM_PercentVolChange(i) = clsShared.cMath.Percentage(Volume(i), Volume(i - 1))
                ' A spike is flagged with -1 when volume is at least twice its moving average on
                ' that bar; for example volume 2000 against an average of 900 gives -1.
                If Volume(i) >= mvarMAVol(i) * 2 Then
                    mvarM_VolumeSpike(i) = -1
                Else
                    mvarM_VolumeSpike(i) = 0
                End If
                ' Rise and fall counters run as streaks and reset each other. Volumes 100, 120,
                ' 150, 140 give rises 1 and 2 on the second and third bars, then falls 1 with
                ' rises back to 0. Equal volumes reset both.
                If Volume(i - 1) < Volume(i) Then
                    mvarM_VolumeRises(i) = mvarM_VolumeRises(i - 1) + 1
                    mvarM_VolumeFalls(i) = 0
                ElseIf Volume(i - 1) > Volume(i) Then
                    mvarM_VolumeFalls(i) = mvarM_VolumeFalls(i - 1) + 1
                    mvarM_VolumeRises(i) = 0
                Else
                    mvarM_VolumeFalls(i) = 0
                    mvarM_VolumeRises(i) = 0
                End If
            End If
        Next i

PROC_EXIT:
        Exit Sub

PROC_ERR:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
    End Sub

    'Calculate exponential moving average
    Private Function CalcMAVol() As Boolean
        Dim ok As Boolean
        Dim MaVolPeriod As Integer

        Try
            ' Cleared first so a failed calculation leaves MAVol returning Nothing rather than the
            ' previous stock's values.
            mvarMAVol = Nothing
            ' The period comes from the MAVolPeriod setting, 21 when missing, and the EMA starts
            ' at FirstRecordInSpan.
            MaVolPeriod = clsShared.cSettings.sGet("MAVolPeriod", 21)
            Dim cEMAVol As New clsEMA
            ok = cEMAVol.CalcEma(Volume, MaVolPeriod, FirstRecordInSpan)
            If ok Then
                mvarMAVol = cEMAVol.EMA
            End If
            Return ok
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function
#End Region

#Region "Calc MFI"
    Private Function CalcMoneyFlowIndex() As Boolean
        CalcMoneyFlowIndex = False
        Try
            Dim cMFI As New IndicatorsPro.clsMFI
            ' Reading Typical here may compute the typical-price array first. mvarMFI is replaced
            ' only when the calculation succeeds.
            If cMFI.CalcMFI _
            (Typical, Volume, IndicatorsPro.modPeriods.MFIPeriod, FirstRecordInSpan, LastRecordInSpan) Then
                mvarMFI = cMFI.Value1
                CalcMoneyFlowIndex = True
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
#End Region

#Region "Calc Pivot points"
    Private Function CalcPivot() As Boolean
        CalcPivot = False
        Try
            Dim cPivot As New IndicatorsPro.clsPivotPoints
            ' Pivots are calculated from typical price, lows and highs over the span. The six
            ' arrays are replaced only on success, otherwise they keep what they held before.
            If cPivot.Calc _
            (Typical, Low, High, FirstRecordInSpan, LastRecordInSpan) Then
                mvarSupp1 = cPivot.Supp1
                mvarSupp2 = cPivot.Supp2
                mvarSupp3 = cPivot.Supp3
                mvarRes1 = cPivot.Res1
                mvarRes2 = cPivot.Res2
                mvarRes3 = cPivot.Res3
                CalcPivot = True
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
#End Region

#Region "Calc RSI"
    Private Function CalcRSI() As Boolean
        CalcRSI = False
        Try
            ' UseCalculatedRSI chooses between two RSI implementations. A new object replaces cRSI
            ' on every call, so RSI and MARSI always come from the same run.
            If UseCalculatedRSI Then
                cRSI = New clsRSICalc
            Else : cRSI = New clsRSIAvg
            End If
            If cRSI.CalcRSI _
            (Close, RSIPeriod, MARSIPeriod, FirstRecordInSpan, LastRecordInSpan) Then
                Return (True)
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try


    End Function
#End Region

#Region "Calc RSI Oversold"
    Private Function CalcRSIOversold() As Boolean

        Dim NewRSILow As Integer
        Dim NewRSIHigh As Integer

        CalcRSIOversold = False

        Try
            ' Thresholds come from the RSIlow and RSIHigh settings, 30 and 70 when missing, and
            ' are read again on every calculation.
            NewRSILow = clsShared.cSettings.sGet("RSIlow", 30)
            NewRSIHigh = clsShared.cSettings.sGet("RSIHigh", 70)

            If cRSIOversold Is Nothing Then
                cRSIOversold = New clsRSIOverSold
            End If
            ' RSI is calculated here and its flag set afterwards, so a later read of RSI or MARSI
            ' does not recompute it.
            If cReady.RSIReady = False Then
                CalcRSI()
                cReady.RSIReady = True
            End If
            If cRSIOversold.Calc _
            (cRSI.RSI, NewRSIHigh, NewRSILow, FirstRecordInSpan, LastRecordInSpan) Then
                CalcRSIOversold = True
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function
#End Region

#Region "Restricted Span"

    ''' <summary>
    ''' Counts bars from the first record of the span to its end, inclusive. When
    ''' mvarLastRecordInSpan is 0 (Nothing), the last loaded bar is used as the end. Example: first
    ''' 30 and end 249 give 220. On error it logs and returns 0.
    ''' </summary>
    Private Function RecordsInSpan() As Integer
        On Error GoTo PROC_ERR

        If mvarLastRecordInSpan = Nothing Then
            If Me.mvarFirstRecordInSpan = mvarLastRec Then
                RecordsInSpan = 1
            Else
                RecordsInSpan = mvarLastRec - mvarFirstRecordInSpan + 1
            End If
        Else
            If mvarFirstRecordInSpan = mvarLastRecordInSpan Then
                RecordsInSpan = 1
            Else
                RecordsInSpan = mvarLastRecordInSpan - mvarFirstRecordInSpan + 1
            End If
        End If

PROC_EXIT:
        Exit Function
PROC_ERR:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Exit Function
    End Function


#Region "Seek a Date on or Before"
    ''' <summary>
    ''' Returns the index of the bar dated vDate, otherwise the nearest earlier bar. A date before
    ''' the first bar gives 0 and a date after the last bar gives the last index. Dates compare
    ''' including time of day. On an exception it logs and returns 0.
    ''' </summary>
    Public Function SeekDateOrFirstLower(ByVal vDate As Date) As Integer
        SeekDateOrFirstLower = Nothing
        Dim ResultIndex As Integer
        Try
            ' Array.FindIndex scans linearly from index 0 and passes only the element to its
            ' predicate, so the target date is placed in the DateToMatch field first.
            DateToMatch = vDate
            ResultIndex = Array.FindIndex(DateOfTrade, AddressOf MatchDate)
            If ResultIndex >= 0 Then
                SeekDateOrFirstLower = ResultIndex
                Exit Function
            End If
            'If not found, assume it's after the last date or before the first, and try to find the nearest below
            Dim Start1 As Integer = 0
            Dim Last1 As Integer = mvarLastRec
            Dim L As Integer
            Dim Found As Boolean

            If Last1 = 0 Then 'There is only one price record
                SeekDateOrFirstLower = 0
            Else
                If DateOfTrade(Start1) = vDate Then
                    Return Start1
                ElseIf DateOfTrade(Last1) = vDate Then
                    Return Last1
                Else    'Do a binary search
                    ' Binary search assuming DateOfTrade is in ascending order. Example with bars
                    ' dated 1, 3, 5 and 7 January and vDate 4 January: L = 1 (3 Jan is earlier)
                    ' moves Start1 to 2; L = 2 (5 Jan is later) moves Last1 to 1, and the loop
                    ' ends.
                    Do While Not (Start1 > Last1 Or Found)
                        L = (Start1 + Last1) \ 2
                        If DateOfTrade(L) = vDate Then
                            'The date is found
                            Found = True
                        ElseIf DateOfTrade(Start1) = vDate Then
                            L = Start1
                            Found = True
                        ElseIf DateOfTrade(Last1) = vDate Then
                            L = Last1
                            Found = True
                        ElseIf DateOfTrade(L) > vDate Then
                            Last1 = L - 1
                        ElseIf DateOfTrade(L) < vDate Then
                            Start1 = L + 1
                        End If
                    Loop
                    If Found Then
                        SeekDateOrFirstLower = L
                    ElseIf DateOfTrade(L) > vDate Then
                        SeekDateOrFirstLower = L - 1
                        If SeekDateOrFirstLower < 0 Then SeekDateOrFirstLower = 0
                    Else
                        SeekDateOrFirstLower = L
                    End If
                End If
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Returns the index of the bar dated vDate, otherwise the nearest later bar. An empty series
    ''' gives -1. A date after the last bar gives the last index, and a date before the first bar
    ''' gives 0.
    ''' </summary>
    Public Function SeekDateOrFirstHigher(ByVal vDate As Date) As Integer
        'Return index of record with this date or the next higher; -1 if date is beyond right-hand end of graph; 0 if graph is empty
        SeekDateOrFirstHigher = Nothing
        Dim ResultIndex As Integer
        Try
            ' Length 0 is checked before anything indexes the array.
            If DateOfTrade.Length = 0 Then
                SeekDateOrFirstHigher = -1
                Exit Function
            End If
            DateToMatch = vDate
            ResultIndex = Array.FindIndex(DateOfTrade, AddressOf MatchDate)
            If ResultIndex >= 0 Then
                SeekDateOrFirstHigher = ResultIndex
                Exit Function
            End If
            'If not found, assume it's after the last date or before the first, and try to find the nearest above
            Dim Start1 As Integer = 0
            Dim Last1 As Integer = mvarLastRec
            Dim L As Integer
            Dim Found As Boolean

            If Last1 = 0 Then 'There is only one price record
                SeekDateOrFirstHigher = 0
            Else
                If DateOfTrade(Start1) = vDate Then
                    Return Start1
                ElseIf DateOfTrade(Last1) = vDate Then
                    Return Last1
                Else    'Do a binary search
                    ' Same binary search as SeekDateOrFirstLower. With bars on 1, 3, 5 and 7
                    ' January and vDate 6 January, the probes are 1 (earlier), 2 (earlier) and 3
                    ' (later), so the loop ends with L = 3 and the result is 3 (7 January).
                    Do While Not (Start1 > Last1 Or Found)
                        L = (Start1 + Last1) \ 2
                        If DateOfTrade(L) = vDate Then
                            'The date is found
                            Found = True
                        ElseIf DateOfTrade(Start1) = vDate Then
                            L = Start1
                            Found = True
                        ElseIf DateOfTrade(Last1) = vDate Then
                            L = Last1
                            Found = True
                        ElseIf DateOfTrade(L) > vDate Then
                            Last1 = L - 1
                        ElseIf DateOfTrade(L) < vDate Then
                            Start1 = L + 1
                        End If
                    Loop
                    If Found Then
                        Return L
                    ElseIf DateOfTrade(L) < vDate Then
                        If L < mvarLastRec Then
                            SeekDateOrFirstHigher = L + 1
                            If SeekDateOrFirstHigher < 0 Then SeekDateOrFirstHigher = 0
                        Else
                            SeekDateOrFirstHigher = L
                        End If
                    Else
                        SeekDateOrFirstHigher = L
                    End If
                End If
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' Target date for MatchDate. It is an instance field, so the two Seek functions must set it
    ''' immediately before each FindIndex call.
    ''' </summary>
    Private DateToMatch As Date
    Private Function MatchDate(ByVal S As Date) As Boolean
        If S = DateToMatch Then
            MatchDate = True
        Else
            MatchDate = False
        End If
    End Function

#End Region

#Region "Restrict to Current Span"
    ''' <summary>
    ''' Calendar spans step back from the last bar's date: one month before 31 March gives 28 or 29
    ''' February, because DateAdd clamps to the end of the month. Bar-count spans take the date of a
    ''' bar counted back from Numberloaded. A span not listed leaves the default Date. Errors are
    ''' logged and also return the default.
    ''' </summary>
    Private Function FirstDateOfSpan(ByVal Span As eSpan) As Date
        On Error GoTo PROC_ERR

        Dim LastDate As Date
        Dim vMonth As Integer
        Dim vDay As Integer
        Dim vyear As Integer
        Dim NewFirstDate As Date

        LastDate = DateOfTrade(AbsoluteLastRecord)

        vyear = LastDate.Year
        vMonth = LastDate.Month
        vDay = LastDate.Day

        Select Case Span

            Case eSpan.MONTH
                FirstDateOfSpan = DateAdd(DateInterval.Month, -1, LastDate)
            Case eSpan.TWO_MONTHS
                FirstDateOfSpan = DateAdd(DateInterval.Month, -2, LastDate)
            Case eSpan.QUARTER
                FirstDateOfSpan = DateAdd(DateInterval.Month, -3, LastDate)
            Case eSpan.FOUR_MONTHS
                FirstDateOfSpan = DateAdd(DateInterval.Month, -4, LastDate)
            Case eSpan.FIVE_MONTHS
                FirstDateOfSpan = DateAdd(DateInterval.Month, -5, LastDate)
            Case eSpan.SIX_MONTHS
                FirstDateOfSpan = DateAdd(DateInterval.Month, -6, LastDate)
            Case eSpan.NINE_MONTHS
                FirstDateOfSpan = DateAdd(DateInterval.Month, -9, LastDate)
            Case eSpan.TEN_MONTHS
                FirstDateOfSpan = DateAdd(DateInterval.Month, -10, LastDate)
            Case eSpan.YEAR
                FirstDateOfSpan = DateAdd(DateInterval.Year, -1, LastDate)
            Case eSpan.YEAR_AND_HALF
                FirstDateOfSpan = DateAdd(DateInterval.Month, -18, LastDate)
            Case eSpan.TWO_YEARS
                FirstDateOfSpan = DateAdd(DateInterval.Year, -2, LastDate)
            Case eSpan.THREE_YEARS
                FirstDateOfSpan = DateAdd(DateInterval.Year, -3, LastDate)
            Case eSpan.FIVE_YEARS
                FirstDateOfSpan = DateAdd(DateInterval.Year, -5, LastDate)
            Case eSpan.SEVEN_YEARS
                FirstDateOfSpan = DateAdd(DateInterval.Year, -7, LastDate)
            Case eSpan.TEN_YEARS
                FirstDateOfSpan = DateAdd(DateInterval.Year, -10, LastDate)
            Case eSpan.ALL
                FirstDateOfSpan = DateOfTrade(0)
            Case eSpan.FIFTY_DAYS
                ' Bar-count spans: with 1000 bars loaded, FIFTY_DAYS starts at bar 950 and
                ' HUNDRED_DAYS at bar 900. The other cases step back 250, 500, 750 and 1200 bars,
                ' and fall back to bar 0 when fewer bars are loaded.
                If Numberloaded <= 50 Then
                    FirstDateOfSpan = DateOfTrade(0)
                Else
                    FirstDateOfSpan = DateOfTrade(Numberloaded - 50)
                End If
            Case eSpan.HUNDRED_DAYS
                If Numberloaded <= 100 Then
                    FirstDateOfSpan = DateOfTrade(0)
                Else
                    FirstDateOfSpan = DateOfTrade(Numberloaded - 100)
                End If
            Case eSpan.TWO_HUNDRED_DAYS
                If Numberloaded <= 250 Then
                    FirstDateOfSpan = DateOfTrade(0)
                Else
                    FirstDateOfSpan = DateOfTrade(Numberloaded - 250)
                End If
            Case eSpan.THREE_HUNDRED_DAYS
                If Numberloaded <= 500 Then
                    FirstDateOfSpan = DateOfTrade(0)
                Else
                    FirstDateOfSpan = DateOfTrade(Numberloaded - 500)
                End If
            Case eSpan.FIVE_HUNDRED_DAYS
                If Numberloaded <= 750 Then
                    FirstDateOfSpan = DateOfTrade(0)
                Else
                    FirstDateOfSpan = DateOfTrade(Numberloaded - 750)
                End If
            Case eSpan.NINE_HUNDRED_DAYS
                If Numberloaded <= 1200 Then
                    FirstDateOfSpan = DateOfTrade(0)
                Else
                    FirstDateOfSpan = DateOfTrade(Numberloaded - 1200)
                End If
            Case eSpan.WEEK
                ' WEEK starts on the last bar's own date. A Sunday moves back two days and a
                ' Saturday one day, so both land on the Friday before.
                NewFirstDate = DateSerial(vyear, vMonth, vDay)
                If Weekday(NewFirstDate) = FirstDayOfWeek.Sunday Then NewFirstDate = DateOfTrade(AbsoluteLastRecord).AddDays(-2)
                If Weekday(NewFirstDate) <> FirstDayOfWeek.Saturday Then
                    FirstDateOfSpan = NewFirstDate
                Else : FirstDateOfSpan = DateOfTrade(AbsoluteLastRecord).AddDays(-1)
                End If

            Case eSpan.FORTNIGHT
                ' FORTNIGHT starts one day before the last bar. If that day is a Sunday it goes
                ' three days back from the last bar, and if it is a Saturday two days back,
                ' landing on a Friday in both cases.
                NewFirstDate = DateOfTrade(AbsoluteLastRecord).AddDays(-1)
                If Weekday(NewFirstDate) = FirstDayOfWeek.Sunday Then NewFirstDate = DateOfTrade(AbsoluteLastRecord).AddDays(-3)
                If Weekday(NewFirstDate) <> FirstDayOfWeek.Saturday Then
                    FirstDateOfSpan = NewFirstDate
                Else : FirstDateOfSpan = DateOfTrade(AbsoluteLastRecord).AddDays(-2)
                End If
            Case eSpan.TWO_WEEKS
                ' DateSerial accepts day numbers below 1 and rolls into the previous month, so the
                ' 1st minus 2 days becomes the second-to-last day of the month before.
                NewFirstDate = DateSerial(vyear, vMonth, vDay - 2)
                If Weekday(NewFirstDate) = FirstDayOfWeek.Sunday Then NewFirstDate = DateSerial(vyear, vMonth, vDay - 4)
                If Weekday(NewFirstDate) <> FirstDayOfWeek.Saturday Then
                    FirstDateOfSpan = NewFirstDate
                Else : FirstDateOfSpan = DateSerial(vyear, vMonth, vDay - 3)
                End If
            Case eSpan.NEXT_BAR
                ' NEXT_BAR spans seven calendar days before the last bar.
                FirstDateOfSpan = DateSerial(vyear, vMonth, vDay - 7)
            Case eSpan.NEXT_TO_LAST_BAR
                FirstDateOfSpan = DateOfTrade(0)    'default to load ALL data
        End Select

PROC_EXIT:
        Exit Function

PROC_ERR:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Exit Function
    End Function

    'Set restricted span in array.  The whole Stocks()() array is loaded when a stock is Clsed.  Then 
    'this function is used to find the starting record number for the Span of records wanted for the
    'current chart or calculation.
    'Updates RecsInSpan
    Public Sub RestrictToCurrentSpan(ByVal Span As eSpan)
        On Error GoTo PROC_ERR
        Dim NewSpan As Date

        ' Every call resets all indicator flags, even when the window ends up unchanged.
        MakeIndicatorsNotReady()

        ' Comparing with Nothing tests for zero bars; the window is set empty and left there.
        If mvarPriceCount = Nothing Then
            mvarStartOfSpan = Date.FromOADate(0)
            mvarFirstRecordInSpan = 0
            mvarLastRecordInSpan = 0
            mvarNumRecordsInSpan = 0
            Exit Sub
        End If

        ' The window always ends at the last loaded bar here.
        LastRecordInSpan = mvarLastRec

        NewSpan = FirstDateOfSpan(Span)
        If NewSpan <> mvarStartOfSpan Then
            mvarStartOfSpan = NewSpan
            ' NEXT_BAR frequency always starts the window at bar 0; other frequencies start at the
            ' bar on or before the span's first date.
            If mvarFrequency = eFrequency.NEXT_BAR Then
                mvarFirstRecordInSpan = 0
            Else : mvarFirstRecordInSpan = SeekDateOrFirstLower(mvarStartOfSpan)
            End If
            mvarNumRecordsInSpan = RecordsInSpan()
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        ' Error 23500 is raised again with the source appended; anything else is logged and the
        ' procedure exits.
        If Err.Number <> 23500 Then
            clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Else
            Err.Raise(Err.Number, System.Reflection.MethodBase.GetCurrentMethod, Err.Description & " in " & Err.Source)
        End If
    End Sub

    ''' <summary>
    ''' Sets the window to the bars on or before StartDate and EndDate using SeekDateOrFirstLower
    ''' for both ends. Unlike RestrictToCurrentSpan, an empty instance returns before the indicator
    ''' flags are reset.
    ''' </summary>
    Public Sub RestrictToFixedSpan(ByVal StartDate As Date, ByVal EndDate As Date)
        On Error GoTo PROC_ERR

        Dim thisDate As Date

        If mvarPriceCount = Nothing Then
            mvarStartOfSpan = Date.FromOADate(0)
            mvarFirstRecordInSpan = 0
            mvarLastRecordInSpan = 0
            mvarNumRecordsInSpan = 0
            Exit Sub
        End If
        MakeIndicatorsNotReady()


        thisDate = StartDate
        mvarLastRecordInSpan = SeekDateOrFirstLower(EndDate)
        mvarStartOfSpan = thisDate
        mvarFirstRecordInSpan = SeekDateOrFirstLower(mvarStartOfSpan)
        mvarNumRecordsInSpan = mvarLastRecordInSpan - mvarFirstRecordInSpan
        ' Restores the bar count from mvarRecCount, so Numberloaded reflects all loaded bars
        ' again.
        mvarPriceCount = mvarRecCount

PROC_EXIT:
        Exit Sub

PROC_ERR:
        If Err.Number <> 23500 Then
            clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Else
            Err.Raise(Err.Number, System.Reflection.MethodBase.GetCurrentMethod, Err.Description & " in " & Err.Source)
        End If
    End Sub
#End Region

#Region "Calc SMA 1,2,3"
    Private Function CalcSMA1() As Boolean
        CalcSMA1 = False

        Try
            If cSma1 Is Nothing Then
                cSma1 = New clsSMA
            End If

            Dim SMA1Period As Integer
            ' Period from the SMA1Period setting, 9 when missing. SMA2 and SMA3 below use 14 and
            ' 26 as their fallbacks.
            SMA1Period = clsShared.cSettings.sGet("SMA1Period", 9)
            If cSma1.Calc _
            (cPrices.Close, SMA1Period, FirstRecordInSpan) Then
                Return True
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    Private Function CalcSMA2() As Boolean
        CalcSMA2 = False
        Try
            If cSma2 Is Nothing Then
                cSma2 = New clsSMA
            End If
            Dim SMA2Period As Integer
            SMA2Period = clsShared.cSettings.sGet("SMA2Period", 14)
            If cSma2.Calc(cPrices.Close, SMA2Period, FirstRecordInSpan) Then
                Return True
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    Private Function CalcSMA3() As Boolean
        CalcSMA3 = False
        Try
            If cSma3 Is Nothing Then
                cSma3 = New clsSMA
            End If
            Dim SMA3Period As Integer
            SMA3Period = clsShared.cSettings.sGet("SMA3Period", 26)
            If cSma3.Calc(cPrices.Close, SMA3Period, FirstRecordInSpan) Then
                Return True
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
#End Region

#Region "Calc SMA Crossovers (M_CloseCrossSMA 1,2,3)"
    'Determine direction price crosses SMA
    'M_CloseCrossMA(i) = 0  Price doesn't cross the MA
    'M_CloseCrossMA(i) = 1  Price crosses upwards
    'M_CloseCrossMA(i) = 2  Price crosses downwards
    Private Function CalcSMACrossovers() As Boolean

        CalcSMACrossovers = False

        ' The three averages must exist before the loop compares against them. The loop reads them
        ' through the SMA properties, which also compute on first read.
        If cReady.SMA1Ready = False Then
            CalcSMA1()
        End If

        If cReady.SMA2Ready = False Then
            CalcSMA2()
        End If

        If cReady.SMA3Ready = False Then
            CalcSMA3()
        End If

        Dim LastClose As Double
        Dim i As Integer
        Dim CurrentClose As Double
        Dim Samples As Integer

        Try
            ' Each array is reallocated over every loaded bar, so bars outside the span, and the
            ' span's first bar, stay 0.
            ReDim mvarM_CloseCrossSMA1(mvarLastRec), mvarM_CloseCrossSMA2(mvarLastRec), mvarM_CloseCrossSMA3(mvarLastRec), mvarM_SMA1crossSMA2(mvarLastRec), mvarM_SMA1crossSMA3(mvarLastRec), mvarM_SMA2crossSMA3(mvarLastRec)

            For i = FirstRecordInSpan To LastRecordInSpan
                LastClose = CurrentClose
                CurrentClose = Close(i)

                ' The first bar in the span has no earlier close to compare with, so it is never
                ' marked. From the second bar on, i - 1 is always inside the span.
                If Samples > 0 Then

                    'Record rise/fall of price above/below Moving averages
                    'M_CloseCrossMA(x) = 1 means price has risen through MA
                    'M_CloseCrossMA(x) = 2 means price has fallen below MA
                    'M_CloseCrossMA(x) = 0 means no change on this bar

                    If CurrentClose >= SMA3(i) And LastClose < SMA3(i - 1) Then
                        mvarM_CloseCrossSMA3(i) = 1
                    ElseIf CurrentClose < SMA3(i) And LastClose > SMA3(i - 1) Then
                        mvarM_CloseCrossSMA3(i) = 2
                    Else
                        mvarM_CloseCrossSMA3(i) = 0
                    End If

                    If CurrentClose >= SMA2(i) And LastClose < SMA2(i - 1) Then
                        mvarM_CloseCrossSMA2(i) = 1
                    ElseIf CurrentClose < SMA2(i) And LastClose > SMA2(i - 1) Then
                        mvarM_CloseCrossSMA2(i) = 2
                    Else
                        mvarM_CloseCrossSMA2(i) = 0
                    End If

                    If CurrentClose >= SMA1(i) And LastClose < SMA1(i - 1) Then
                        mvarM_CloseCrossSMA1(i) = 1
                    ElseIf CurrentClose < SMA1(i) And LastClose > SMA1(i - 1) Then
                        mvarM_CloseCrossSMA1(i) = 2
                    Else
                        mvarM_CloseCrossSMA1(i) = 0
                    End If

                    'Record when the smaller Simple moving average crosses a longer SMA
                    'eg M_SMA1crossSMA2=1 when MA1 rises through MA2
                    'M_SMA1crossSMA2=2 when MA1 falls through Ma2

                    If SMA1(i - 1) < SMA2(i - 1) And SMA1(i) > SMA2(i) Then
                        mvarM_SMA1crossSMA2(i) = 1
                    ElseIf SMA1(i - 1) > SMA2(i - 1) And SMA1(i) < SMA2(i) Then
                        mvarM_SMA1crossSMA2(i) = 2
                    Else
                        mvarM_SMA1crossSMA2(i) = 0
                    End If

                    If SMA1(i - 1) < SMA3(i - 1) And SMA1(i) > SMA3(i) Then
                        mvarM_SMA1crossSMA3(i) = 1
                    ElseIf SMA1(i - 1) > SMA3(i - 1) And SMA1(i) < SMA3(i) Then
                        mvarM_SMA1crossSMA3(i) = 2
                    Else
                        mvarM_SMA1crossSMA3(i) = 0
                    End If

                    If SMA2(i - 1) < SMA3(i - 1) And SMA2(i) > SMA3(i) Then
                        mvarM_SMA2crossSMA3(i) = 1
                    ElseIf SMA2(i - 1) > SMA3(i - 1) And SMA2(i) < SMA3(i) Then
                        mvarM_SMA2crossSMA3(i) = 2
                    Else
                        mvarM_SMA2crossSMA3(i) = 0
                    End If
                End If

                Samples += 1
            Next i
            Return True

        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            Return False
        End Try

    End Function

#End Region

#Region "Calc EMA1,2,3"

    Private Function CalcEMA1() As Boolean
        CalcEMA1 = False

        Try
            If cEma1 Is Nothing Then
                cEma1 = New clsEMA
            End If
            Dim EMA1Period As Integer
            ' Period from the EMA1Period setting, 8 when missing. EMA2 and EMA3 below use 13 and
            ' 21 as their fallbacks.
            EMA1Period = clsShared.cSettings.sGet("EMA1Period", 8)
            If cEma1.CalcEma _
            (cPrices.Close, EMA1Period, FirstRecordInSpan) Then
                Return True
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function

    Private Function CalcEMA2() As Boolean
        CalcEMA2 = False
        Try
            If cEma2 Is Nothing Then
                cEma2 = New clsEMA
            End If
            Dim EMA2Period As Integer
            EMA2Period = clsShared.cSettings.sGet("EMA2Period", 13)
            If cEma2.CalcEma _
            (cPrices.Close, EMA2Period, FirstRecordInSpan) Then
                Return True
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function

    Private Function CalcEMA3() As Boolean
        CalcEMA3 = False
        Try
            If cEma3 Is Nothing Then
                cEma3 = New clsEMA
            End If
            Dim EMA3Period As Integer
            EMA3Period = clsShared.cSettings.sGet("EMA3Period", 21)
            If cEma3.CalcEma _
            (cPrices.Close, EMA3Period, FirstRecordInSpan) Then
                Return True
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function
#End Region

#Region "Calc EMA Crossovers (M_CloseCrossEMA 1,2,3)"
    'Determine direction price crosses EMA
    'M_CloseCrossMA(i) = 0  Price doesn't cross the MA
    'M_CloseCrossMA(i) = 1  Price crosses upwards
    'M_CloseCrossMA(i) = 2  Price crosses downwards
    Private Function CalcEMACrossovers() As Boolean
        ' The same 0/1/2 coding as the SMA crossovers, but the previous bar's averages are carried
        ' in local variables and closes are read straight from cPrices.
        Dim CurrentClose As Double
        Dim LastEMA1 As Double, LastEMA2 As Double, LastEMA3 As Double
        Dim CurrentEMA1 As Double, CurrentEMA2 As Double, CurrentEMA3 As Double
        Dim LastClose As Double
        Dim i As Integer
        Dim Samples As Integer

        CalcEMACrossovers = False

        Try
            ' Reallocated over every loaded bar, so bars outside the span and the span's first bar
            ' keep 0.
            ReDim mvarM_CloseCrossEMA1(mvarLastRec), mvarM_CloseCrossEMA2(mvarLastRec), mvarM_CloseCrossEMA3(mvarLastRec), mvarM_EMA1crossEMA2(mvarLastRec), mvarM_EMA1crossEMA3(mvarLastRec), mvarM_EMA2crossEMA3(mvarLastRec)
            For i = FirstRecordInSpan To LastRecordInSpan

                ' Reading through the EMA properties computes each average on its first read.
                CurrentEMA1 = EMA1(i)
                CurrentEMA2 = EMA2(i)
                CurrentEMA3 = EMA3(i)
                ' The first EMA may return MaxInt values
                If Samples > 0 Then
                    CurrentClose = cPrices.Close(i)
                    LastClose = cPrices.Close(i - 1)
                    ' Upward crossing needs the close at or above the average now and strictly
                    ' below it on the previous bar. Downward uses strict comparisons both times.
                    If CurrentClose >= CurrentEMA3 And LastClose < LastEMA3 Then
                        mvarM_CloseCrossEMA3(i) = 1
                    ElseIf CurrentClose < CurrentEMA3 And LastClose > LastEMA3 Then
                        mvarM_CloseCrossEMA3(i) = 2
                    Else
                        mvarM_CloseCrossEMA3(i) = 0
                    End If

                    If CurrentClose >= CurrentEMA2 And LastClose < LastEMA2 Then
                        mvarM_CloseCrossEMA2(i) = 1
                    ElseIf CurrentClose < CurrentEMA2 And LastClose > LastEMA2 Then
                        mvarM_CloseCrossEMA2(i) = 2
                    Else
                        mvarM_CloseCrossEMA2(i) = 0
                    End If

                    If CurrentClose >= CurrentEMA1 And LastClose < LastEMA1 Then
                        mvarM_CloseCrossEMA1(i) = 1
                    ElseIf CurrentClose < CurrentEMA1 And LastClose > LastEMA1 Then
                        mvarM_CloseCrossEMA1(i) = 2
                    Else
                        mvarM_CloseCrossEMA1(i) = 0
                    End If

                    If LastEMA1 < LastEMA2 And CurrentEMA1 > CurrentEMA2 Then
                        mvarM_EMA1crossEMA2(i) = 1
                    ElseIf LastEMA1 > LastEMA2 And CurrentEMA1 < CurrentEMA2 Then
                        mvarM_EMA1crossEMA2(i) = 2
                    Else
                        mvarM_EMA1crossEMA2(i) = 0
                    End If

                    If LastEMA1 < LastEMA3 And CurrentEMA1 > CurrentEMA3 Then
                        mvarM_EMA1crossEMA3(i) = 1
                    ElseIf LastEMA1 > LastEMA3 And CurrentEMA1 < CurrentEMA3 Then
                        mvarM_EMA1crossEMA3(i) = 2
                    Else
                        mvarM_EMA1crossEMA3(i) = 0
                    End If

                    If LastEMA2 < LastEMA3 And CurrentEMA2 > CurrentEMA3 Then
                        mvarM_EMA2crossEMA3(i) = 1
                    ElseIf LastEMA2 > LastEMA3 And CurrentEMA2 < CurrentEMA3 Then
                        mvarM_EMA2crossEMA3(i) = 2
                    Else
                        mvarM_EMA2crossEMA3(i) = 0
                    End If
                End If

                ' Carried forward so the next bar compares against this bar's averages.
                LastEMA1 = CurrentEMA1
                LastEMA2 = CurrentEMA2
                LastEMA3 = CurrentEMA3
                Samples += 1
            Next i
            Return True
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            Return False
        End Try
    End Function
#End Region

#Region "Calc RSI Vol"
    Private Function CalcRSIVol() As Boolean
        Dim tmpRSI As clsRSICalc

        Try
            tmpRSI = New clsRSICalc
            ' Applies the RSI routine to volume with periods from IndicatorsPro.modPeriods. Both
            ' arrays are replaced only when the calculation succeeds.
            If tmpRSI.CalcRSI _
            (cPrices.Volume, IndicatorsPro.modPeriods.RSIVolPeriod, IndicatorsPro.modPeriods.MARSIVolPeriod, FirstRecordInSpan, LastRecordInSpan) Then

                mvarRSIVOL = tmpRSI.RSI
                mvarMARSIVOL = tmpRSI.MARSI
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
#End Region

#Region "Calc CCI"
    Private Function CalcCCI() As Boolean

        CalcCCI = False
    End Function
#End Region

#Region "Calc AD"
    Private Function CalcAD() As Boolean
        CalcAD = False
        Try
            ' The accumulation/distribution object is created once and reused, then calculated
            ' from high, low, close and volume over the span.
            If cAD Is Nothing Then
                cAD = New clsAD
            End If
            If cAD.Calc _
            (cPrices.High, cPrices.Low, cPrices.Close, cPrices.Volume, _
            FirstRecordInSpan, LastRecordInSpan) Then
                CalcAD = True
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
#End Region

#Region "Calculate HILOFLs"
#Region "Functions to return highest/lowest in n periods of a field"
    Private Sub ClearHILO()
        colHILO.Clear()
    End Sub
    Public Function HighestInPeriod(ByVal Field As String, ByVal CurrentRecord As Integer, ByVal DaysToGoBack As Integer) As Double
        ' Field is a variable name such as "HIGHPRICE". The result is the highest value over the
        ' DaysToGoBack bars ending at CurrentRecord.
        HighestInPeriod = HighestOrLowestInPeriod(Field, CurrentRecord, DaysToGoBack, True, False)
    End Function
    Public Function LowestInPeriod(ByVal Field As String, ByVal CurrentRecord As Integer, ByVal DaysToGoBack As Integer) As Double
        LowestInPeriod = HighestOrLowestInPeriod(Field, CurrentRecord, DaysToGoBack, False, False)
    End Function
    Public Function LowestWithZero(ByVal Field As String, ByVal CurrentRecord As Integer, ByVal DaysToGoBack As Integer) As Double
        'Used in EMM Swing Index
        LowestWithZero = HighestOrLowestInPeriod(Field, CurrentRecord, DaysToGoBack, False, True)
    End Function

    'Returns 0 if current record is the first one; error on arithmetic overflow or invalid inputs
    'Zeroes in the calculation are ignored unless WithZero = True
    Private Function HighestOrLowestInPeriod(ByVal Field As String, ByVal CurrentRecord As Integer, ByVal DaysToGoBack As Integer, ByVal Highest As Boolean, ByVal WithZero As Boolean) As Double
        On Error GoTo PROC_ERR
        Dim tmpHILO As clsDataItems
        Dim Key As String
        Dim SearchStart As Integer
        Dim SearchEnd As Integer
        Dim tmpSwap As Integer
        Dim HighestValue As Double
        Dim LowestValue As Double
        Dim i As Integer

        ' The cached series depends only on Field, but the key also carries the period, so each
        ' period of the same field builds its own series.
        Key = Field & DaysToGoBack
        If colHILO.Contains(Key) Then
            tmpHILO = colHILO(Key)
        Else
            tmpHILO = CreateHL(Field, True)
            colHILO.Add(tmpHILO, Key)
        End If

        ' Bars 0 and 1 both return 0, the function's default value.
        If CurrentRecord <= 1 Then Exit Function

        ' The look-back is clamped so the window never starts before bar 1. Example: CurrentRecord
        ' 5 with DaysToGoBack 10 becomes 4, starting the window at bar 1.
        If DaysToGoBack >= CurrentRecord Then DaysToGoBack = CurrentRecord - 1

        ' A window starting at or beyond the last bar uses the last position directly instead of
        ' searching for its date.
        If CurrentRecord - DaysToGoBack >= AbsoluteLastRecord Then
            SearchStart = AbsoluteLastRecord
        Else : SearchStart = SeekDateInHL(tmpHILO, DateOfTrade(CurrentRecord - DaysToGoBack))
        End If


        SearchEnd = SeekDateInHL(tmpHILO, DateOfTrade(CurrentRecord))

        ' SeekDateInHL returns -1 when a date is not found, and the function then returns 0.
        If SearchStart = -1 Or SearchEnd = -1 Then Exit Function

        ' The swap makes the scan run from the lower position to the higher one whichever date
        ' sorts first.
        If SearchStart > SearchEnd Then
            tmpSwap = SearchStart
            SearchStart = SearchEnd
            SearchEnd = tmpSwap
        End If

        Dim tmpTimer As Single

        tmpTimer = CSng(Timer)
        ' Both start at the window's first value, so all positive or all negative values are
        ' not measured against 0.
        LowestValue = tmpHILO(SearchStart).dValue
        HighestValue = LowestValue
        For i = SearchStart To SearchEnd
            ' With WithZero, a plain comparison keeps zeros: values 5, 0 and 3 give a low of 0 and
            ' a high of 5.
            If WithZero Then
                If tmpHILO(i).dValue < LowestValue Then LowestValue = tmpHILO(i).dValue
            Else : LowestValue = clsShared.cMath.SetToMin(LowestValue, tmpHILO(i).dValue)
            End If
            HighestValue = clsShared.cMath.SetToMax(HighestValue, tmpHILO(i).dValue)
        Next i

        If Highest Then
            Return HighestValue
        Else : Return LowestValue
        End If


PROC_EXIT:

        Exit Function

PROC_ERR:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
    End Function
    ''' <summary>
    ''' Binary search for an exact date among positions 1 to ArrayElements of a date-sorted series.
    ''' Returns the position, -1 when no entry has that date, or 1 when ArrayElements is 0. Errors
    ''' are logged and the next statement runs.
    ''' </summary>
    Private Function SeekDateInHL(ByRef Dataitems As clsDataItems, ByVal vDate As Date) As Integer
        On Error GoTo PROC_ERR
        Dim First As Integer = 1
        Dim Last As Integer = Dataitems.ArrayElements
        Dim L As Integer
        Dim Found As Boolean
        If Last = Nothing Then
            SeekDateInHL = 1
            Exit Function
        End If

        Do While Not (First > Last Or Found)
            L = (First + Last) \ 2
            If Dataitems(L).dDate = vDate Then
                'The date is found
                Found = True
            ElseIf Dataitems(Last).dDate = vDate Then
                L = Last
                Found = True
            ElseIf Dataitems(First).dDate = vDate Then
                L = First
                Found = True
            ElseIf Dataitems(L).dDate > vDate Then
                Last = L - 1
            ElseIf Dataitems(L).dDate < vDate Then
                First = L + 1
            End If
        Loop

        If Found Then
            SeekDateInHL = L
            Exit Function
        Else : SeekDateInHL = -1
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Function
    ''' <summary>
    ''' Builds a series of (date, value) items for every loaded bar, then sorts it. Seven field
    ''' names map straight to price arrays; any other name is looked up per bar through
    ''' GetValueByName, then through a property or function of this class with that name. Errors are
    ''' raised again with the field name and last record index in the message.
    ''' </summary>
    Private Function CreateHL(ByVal Field As String, _
    ByVal SortOnDate As Boolean) As clsDataItems

        On Error GoTo RecordInHLErr
        Dim i As Integer
        Dim FieldValueDbl As Double
        Dim FieldValueObj As Object
        Dim FieldArray() As Double
        Dim tmpHILO As New clsDataItems

        Dim ArraysetFromVariable As Boolean = True
        'If this is an array of Doubles, high, low, etc, set array pointer to
        'that array.   Otherwise find the array using GetValueByName
        If Field = "HIGHPRICE" Then
            FieldArray = cPrices.High
        ElseIf Field = "LOWPRICE" Then
            FieldArray = cPrices.Low
        ElseIf Field = "CLOSEPRICE" Then
            FieldArray = cPrices.Close
        ElseIf Field = "OPENPRICE" Then
            FieldArray = cPrices.Open
        ElseIf Field = "VOLUME" Then
            FieldArray = cPrices.Volume
        ElseIf Field = "OPENINT" Then
            FieldArray = cPrices.OpenInt
        ElseIf Field = "TYPICAL" Then
            ' Reading Typical computes the typical-price array if its flag is not set.
            FieldArray = Typical
        Else : ArraysetFromVariable = False
            ReDim FieldArray(0)
        End If

        tmpHILO = New clsDataItems
        tmpHILO.FieldName = Field

        tmpHILO.CreateArray(cPrices.Close.Length)

        For i = 0 To mvarLastRec
            If ArraysetFromVariable Then
                FieldValueObj = FieldArray(i)
            Else
                FieldValueObj = GetValueByName(i, Field)
                If FieldValueObj Is Nothing Then
                    ' CallByName makes a late-bound call to a member of this class whose name
                    ' equals Field, passing the bar index as its argument.
                    FieldValueObj = CallByName(Me, Field, CallType.Get, i)
                End If
            End If
            ' Conversion to Double turns Boolean results into numbers: True becomes -1 and False
            ' 0.
            FieldValueDbl = CType(FieldValueObj, Double)
            ' Set through the default property, so the date and value reach the sort keys too.
            tmpHILO(i) = New clsDataItem With {.dDate = cPrices.DateOfTrade(i), .dValue = FieldValueDbl}
        Next i
        ' Sorting by date lets SeekDateInHL binary-search the series.
        tmpHILO.SortArray(SortOnDate)
        Return tmpHILO

RecordInHLErr:
        Err.Raise(Err.Number, _
        System.Reflection.MethodBase.GetCurrentMethod.Name, Err.Description _
        & " in " & System.Reflection.MethodBase.GetCurrentMethod.Name _
        & " (Field$ = " & Field & ", Absolutelastrecord = " _
        & AbsoluteLastRecord & ")")
    End Function
#End Region

#End Region

#Region "Determine Stock Rating"

    ''' <summary>
    ''' Rates only the last loaded bar, checking entry, exit, hold and wait in that order and
    ''' returning the first that is set. With one bar or none it returns 0. The first check computes
    ''' the long entry/exit arrays over the span.
    ''' </summary>
    Public Function DetermineRating(ByVal LastBarOnly As Boolean) As Integer

        '0  No new position action today
        '1  Enter position today at open
        '2  Place sell order at open
        '3  Already long position (but no signal)
        '4  Already flat (but no signal)

        Dim Entry As clsEntryExitSettings = New clsEntryExitSettings
        Dim tmpRating As Integer
        tmpRating = 0

        Entry.MarketScan = True
        Entry.LastBarOnly = LastBarOnly

        Try
            If mvarPriceCount > 1 Then

                If LongEntry(AbsoluteLastRecord) Then
                    tmpRating = 1
                ElseIf LongExit(AbsoluteLastRecord) Then
                    tmpRating = 2
                ElseIf LongHold(AbsoluteLastRecord) Then
                    tmpRating = 3
                ElseIf LongWait(AbsoluteLastRecord) Then
                    tmpRating = 4
                Else : tmpRating = 0
                End If
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)

        End Try

        Return tmpRating
    End Function

#End Region

#Region "Calc Stochastic"
    Private Function CalcSTO() As Boolean
        CalcSTO = False
    End Function
#End Region

#Region "Calc PCR"
    Private Function CalcPCR() As Boolean
        CalcPCR = False
    End Function
#End Region

#Region "Calc DMI, DMIplus, DMIminus"
    Private Function CalcDMI() As Boolean
        CalcDMI = False
    End Function
#End Region

#Region "Calc Chaiken Volatility"
    Private Function CalcCVOL() As Boolean
        Dim CVOL As IndicatorsPro.clsCVol
        Dim tmpCVolPeriod As Integer
        CalcCVOL = False
        Try
            CVOL = New IndicatorsPro.clsCVol

            tmpCVolPeriod = clsShared.cSettings.sGet("CVolPeriod", 4)

            ' Reads EMA1, EMA2, MAVol and Typical through their properties, which computes any of
            ' them not already computed. The period comes from the CVolPeriod setting, 4 when
            ' missing.
            If CVOL.Calc _
                (EMA1, EMA2, cPrices.Volume, MAVol(), Typical, _
                tmpCVolPeriod, FirstRecordInSpan, LastRecordInSpan) Then
                mvarCVOL = CVOL.Value1
                mvarCVOLMA = CVOL.CVolMA
                CalcCVOL = True
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
#End Region

#Region "Calculate Weekly prices"
    Private Function CalcWeekly() As Boolean
        CalcWeekly = False
        Try
            If cWeekly Is Nothing Then
                cWeekly = New clsWeekly
            End If
            ' Passes the dates so each bar can be matched to its week. The arrays stay in cWeekly,
            ' which is created once and reused.
            If cWeekly.Calc _
            (cPrices.Open, cPrices.High, cPrices.Low, _
            cPrices.Close, cPrices.Volume, cPrices.DateOfTrade, _
            FirstRecordInSpan, LastRecordInSpan) Then
                CalcWeekly = True
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    Private Function CalcMonthly() As Boolean
        CalcMonthly = False
        Try
            If cMonthly Is Nothing Then
                cMonthly = New clsMonthly
            End If
            ' Same pattern as the weekly calculation, grouped by month and kept in cMonthly.
            If cMonthly.Calc _
            (cPrices.Open, cPrices.High, cPrices.Low, _
            cPrices.Close, cPrices.Volume, cPrices.DateOfTrade, _
            FirstRecordInSpan, LastRecordInSpan) Then
                CalcMonthly = True
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
#End Region


#Region "LSQR"
    Private Function CalcLSQR() As Boolean
        CalcLSQR = False
        Try
            Dim tmpLSQR As New IndicatorsPro.clsLSQR
            Dim tmpPeriod As Integer

            ' Period from the LSQRPeriod setting, 15 when missing. The five regression arrays are
            ' replaced only on success.
            tmpPeriod = clsShared.cSettings.sGet("LSQRPeriod", 15)
            If tmpLSQR.Calc _
            (cPrices.Close, tmpPeriod, FirstRecordInSpan, LastRecordInSpan) Then

                mvarLSQR = tmpLSQR.LSQR
                mvarLSQR_Correl = tmpLSQR.LSQR_Correl
                mvarLSQR_Residual = tmpLSQR.LSQR_Residual
                mvarLSQR_Slope = tmpLSQR.LSQR_slope
                mvarLSQR_StdDev = tmpLSQR.LSQR_StdDev
                CalcLSQR = True
            End If

        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
#End Region

#Region "Check Confirmation Filters"
    Private Function CalcCBL() As Boolean
        CalcCBL = False
    End Function
#End Region

#Region "Calc Low MA"
    Private Function CalcLO() As Boolean
        CalcLO = False
        Try
            Dim LOPeriod As Integer
            Dim tmpEMA As New clsEMA

            ' Reads the EMA1Period setting, so this average of lows always uses the same period as
            ' EMA1.
            LOPeriod = clsShared.cSettings.sGet("EMA1Period", 8)
            If tmpEMA.CalcEma _
            (cPrices.Low, LOPeriod, FirstRecordInSpan) Then

                mvarLowMA = tmpEMA.EMA()
                CalcLO = True
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
#End Region

#Region "Calc High MA"
    Private Function CalcHI() As Boolean
        CalcHI = False
        Try
            Dim HIPeriod As Integer
            Dim tmpEMA As New clsEMA

            ' Also reads EMA1Period, so the average of highs shares EMA1's period.
            HIPeriod = clsShared.cSettings.sGet("EMA1Period", 8)

            If tmpEMA.CalcEma _
            (cPrices.High, HIPeriod, FirstRecordInSpan) Then

                mvarHighMA = tmpEMA.EMA()
                CalcHI = True
            End If

        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
#End Region

#Region "Calc Trading Band 1"
    Private Function CalcTradingBand1() As Boolean
        Dim tmpTB As New IndicatorsPro.clsTradingBand

        Dim TradingBand1Period As Integer
        Dim PCBandUp As Integer
        Dim PCBandDown As Integer
        Try
            ' Band 1 reads the TradingBand1Period setting, 8 when missing. PCBandUp and PCBandDown
            ' are the same keys read by bands 2 and 3, so once they are set all three bands use
            ' the same values and only the fallbacks 5, 3 and 1 differ.
            TradingBand1Period = clsShared.cSettings.sGet("TradingBand1Period", 8)
            PCBandUp = clsShared.cSettings.sGet("PCBandUp", 5)
            PCBandDown = clsShared.cSettings.sGet("PCBandDown", 5)

            'band 1 is calced on closes
            If tmpTB.Calc _
            (cPrices.Close, TradingBand1Period, PCBandUp, _
            PCBandDown, FirstRecordInSpan, LastRecordInSpan) Then

                mvarCBand1 = tmpTB.CenterBand
                mvarPBand1 = tmpTB.UpperBand
                mvarNBand1 = tmpTB.LowerBand
                CalcTradingBand1 = True
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
#End Region

#Region "Calc Trading Band 2"
    Private Function CalcTradingBand2() As Boolean
        Dim tmpTB As New IndicatorsPro.clsTradingBand
        Dim OK As Boolean
        OK = True
        Dim TradingBand2Period As Integer
        Dim PCBandUp As Integer
        Dim PCBandDown As Integer
        Try
            TradingBand2Period = clsShared.cSettings.sGet("TradingBand2Period", 8)
            PCBandUp = clsShared.cSettings.sGet("PCBandUp", 3)
            PCBandDown = clsShared.cSettings.sGet("PCBandDown", 3)


            ' Bands 2 and 3 return True unless an exception occurs, even when the band calculation
            ' itself reports failure; band 1 returns True only on success.
            If tmpTB.Calc _
            (cPrices.Close, TradingBand2Period, PCBandUp, _
            PCBandDown, FirstRecordInSpan, LastRecordInSpan) Then

                mvarCBand2 = tmpTB.CenterBand
                mvarPBand2 = tmpTB.UpperBand
                mvarNBand2 = tmpTB.LowerBand
            End If
        Catch ex As Exception
            OK = False
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return OK
    End Function
#End Region

#Region "Calc Trading Band 3"

    Private Function CalcTradingBand3() As Boolean
        Dim tmpTB As New IndicatorsPro.clsTradingBand
        Dim OK As Boolean

        OK = True
        Dim TradingBand3Period As Integer
        Dim PCBandUp As Integer
        Dim PCBandDown As Integer

        Try
            TradingBand3Period = clsShared.cSettings.sGet("TradingBand3Period", 8)
            PCBandUp = clsShared.cSettings.sGet("PCBandUp", 1)
            PCBandDown = clsShared.cSettings.sGet("PCBandDown", 1)

            'band 3 is calced on closes
            If tmpTB.Calc _
            (cPrices.Close, TradingBand3Period, PCBandUp, _
            PCBandDown, FirstRecordInSpan, LastRecordInSpan) Then

                mvarCBand3 = tmpTB.CenterBand
                mvarPBand3 = tmpTB.UpperBand
                mvarNBand3 = tmpTB.LowerBand
            End If
        Catch ex As Exception
            OK = False
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return OK
    End Function
#End Region

#Region "Second DB"
    'Load another stock into its own instance held in colExtraDB
    Public Function LoadSecondDB(ByVal StockCode As String) As Integer
        On Error GoTo PROC_ERR
        Dim RecordsLoaded As Integer

        ' A ticker already loaded returns its stored record count without reloading. The call to
        ' reccount is late-bound and reaches the RecCount property.
        If colExtraDB.Contains(StockCode) Then
            LoadSecondDB = CInt(colExtraDB(StockCode).reccount)
            Exit Function
        End If
        Dim NewDB As New clsPriceData
        ' The extra instance loads its whole price file (-1) with this instance's frequency and
        ' span. Errors jump to a handler that resumes at the next statement.
        RecordsLoaded = NewDB.LoadNPrices(StockCode, -1, Frequency, Span)
        colExtraDB.Add(NewDB, StockCode)
        LoadSecondDB = RecordsLoaded
        Exit Function

PROC_ERR:
        Resume Next
    End Function
#End Region

#Region "Prices Required"
    Public Function PricesRequired(ByVal Span As eSpan) As Integer
        Select Case Span
            ' Select Case takes the first matching case, so any span whose enumeration value is at
            ' most YEAR gets 280 bars even if it is also listed in a later case. Example: YEAR
            ' with LongestPeriod 50 requires 330 bars.
            Case Is <= eSpan.YEAR
                PricesRequired = 280 + mvarLongestPeriod
            Case eSpan.YEAR_AND_HALF, eSpan.TWO_YEARS
                PricesRequired = 500 + mvarLongestPeriod
            Case eSpan.THREE_YEARS
                PricesRequired = 740 + mvarLongestPeriod
            Case eSpan.FIVE_YEARS
                PricesRequired = 1350 + mvarLongestPeriod
            Case eSpan.SEVEN_YEARS
                PricesRequired = 1950 + mvarLongestPeriod
            Case eSpan.TEN_YEARS
                PricesRequired = 2900 + mvarLongestPeriod
            Case eSpan.ALL
                ' -1 tells LoadNPrices to load the whole price file. A span matching no case
                ' returns 0.
                PricesRequired = -1
            Case eSpan.FIFTY_DAYS, eSpan.HUNDRED_DAYS, eSpan.TWO_HUNDRED_DAYS, eSpan.THREE_HUNDRED_DAYS, _
                eSpan.FIVE_HUNDRED_DAYS, eSpan.NINE_HUNDRED_DAYS, eSpan.WEEK
                PricesRequired = 1500 + mvarLongestPeriod
            Case eSpan.FORTNIGHT
                PricesRequired = 3000 + mvarLongestPeriod
            Case eSpan.TWO_WEEKS
                PricesRequired = 4500 + mvarLongestPeriod
            Case eSpan.NEXT_BAR
                PricesRequired = 6000 + mvarLongestPeriod
            Case eSpan.NEXT_TO_LAST_BAR
                PricesRequired = -1
        End Select
    End Function
#End Region

#Region "Get Values by Name"
    'Returns the value of a named variable at the given price index
    Public Function GetValueByName(ByVal PriceIndex As Integer, ByVal Variable As String) As Object
        On Error GoTo PROC_ERR
        Dim Matched As Boolean
        Dim Value As Double

        ' Price fields come first and use a Matched flag, because 0 is a valid price and cannot
        ' signal "not found".
        Me.GetOHLCByName(PriceIndex, Variable, Value, Matched)
        If Matched Then
            GetValueByName = Value
            Exit Function
        End If
        ' Each later lookup returns Nothing for names it does not know, so the first lookup that
        ' recognises the name wins. A name no lookup knows returns Nothing.
        GetValueByName = GetMAByName(PriceIndex, Variable)
        If GetValueByName IsNot Nothing Then Exit Function
        GetValueByName = GetMatchesByName(Variable)
        If GetValueByName IsNot Nothing Then Exit Function
        GetValueByName = GetIndicatorsByName(PriceIndex, Variable)
        If GetValueByName IsNot Nothing Then Exit Function
        GetValueByName = GetDatesByName(PriceIndex, Variable)
        If GetValueByName IsNot Nothing Then Exit Function
        GetValueByName = GetMacrosByName(PriceIndex, Variable)
        If GetValueByName IsNot Nothing Then Exit Function
        GetValueByName = GetUDIByName(PriceIndex, Variable)
        If GetValueByName IsNot Nothing Then Exit Function
        GetValueByName = GetVByName(PriceIndex, Variable)
        If GetValueByName IsNot Nothing Then Exit Function
        Exit Function

PROC_ERR:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Function

    Private Sub GetOHLCByName(ByVal PriceIndex As Integer, ByVal Variable As String, ByRef Value As Object, ByRef Matched As Boolean)
        Value = 0
        ' Matched starts True and is cleared only for unknown names. An exception while reading an
        ' array is logged and leaves Matched True with a value of 0.
        Matched = True
        Try
            Select Case Variable
                Case "PRICEINDEX"
                    Value = PriceIndex
                Case "OPENPRICE"
                    Value = Open(PriceIndex)
                Case "HIGHPRICE"
                    Value = High(PriceIndex)
                Case "LOWPRICE"
                    Value = Low(PriceIndex)
                Case "CLOSEPRICE"
                    Value = Close(PriceIndex)
                Case "VOLUME"
                    Value = Volume(PriceIndex)
                Case "OPENINTEREST"
                    Value = OpenInt(PriceIndex)
                Case "Typical"
                    Value = Typical(PriceIndex)
                Case "MEDIANPRICE"
                    Value = MedianPrice(PriceIndex)
                Case "WEEKOPEN"
                    Value = WeeklyOpen(PriceIndex)
                Case "WEEKHIGH"
                    Value = WeeklyHigh(PriceIndex)
                Case "WEEKLOW"
                    Value = WeeklyLow(PriceIndex)
                Case "WEEKCLOSE"
                    Value = WeeklyClose(PriceIndex)
                Case "WEEKVOLUME"
                    Value = WeeklyVolume(PriceIndex)
                Case "MONTHOPEN"
                    Value = MonthlyOpen(PriceIndex)
                Case "MONTHHIGH"
                    Value = MonthlyHigh(PriceIndex)
                Case "MONTHLOW"
                    Value = MonthlyLow(PriceIndex)
                Case "MONTHCLOSE"
                    Value = MonthlyClose(PriceIndex)
                Case "MONTHVOLUME"
                    Value = MonthlyVolume(PriceIndex)
                Case Else
                    Matched = False
            End Select
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Function GetDatesByName(ByVal PriceIndex As Integer, ByVal Variable As String) As Object
        GetDatesByName = Nothing
        Try
            Select Case Variable
                Case "DATEOFTRADE", "DATE"
                    GetDatesByName = cPrices.DateOfTrade(PriceIndex)
                Case "TIME"
                    ' TIME gives hour and minute with two digits each, for example 09:05. DAY
                    ' gives the abbreviated weekday name of the current culture in upper case.
                    GetDatesByName = Format(Hour(cPrices.DateOfTrade(PriceIndex)), "00") & ":" & Format(Minute(cPrices.DateOfTrade(PriceIndex)), "00")
                Case "DAY"
                    GetDatesByName = Format(cPrices.DateOfTrade(PriceIndex), "ddd").ToUpper
                Case "DD"
                    ' DD, MM and YYYY return the day, month and year as strings, such as "07",
                    ' "03" and "2015".
                    GetDatesByName = Format(DateOfTrade(PriceIndex), "dd")
                Case "MM"
                    GetDatesByName = Format(DateOfTrade(PriceIndex), "MM")
                Case "YYYY"
                    GetDatesByName = Format(DateOfTrade(PriceIndex), "yyyy")
            End Select
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    Private Function GetMAByName(ByVal PriceIndex As Integer, ByVal Variable As String) As Object
        ' Each name triggers its average's calculation on first read.
        GetMAByName = Nothing
        Try
            Select Case Variable
                Case "EMA1"
                    GetMAByName = EMA1(PriceIndex)
                Case "EMA2"
                    GetMAByName = EMA2(PriceIndex)
                Case "EMA3"
                    GetMAByName = EMA3(PriceIndex)
                Case "SMA1"
                    GetMAByName = SMA1(PriceIndex)
                Case "SMA2"
                    GetMAByName = SMA2(PriceIndex)
                Case "SMA3"
                    GetMAByName = SMA3(PriceIndex)
            End Select
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    Private Function GetVByName(ByVal PriceIndex As Integer, ByVal Variable As String) As Object
        GetVByName = Nothing
        Try
            ' A name such as "V12" gives index 12. Only 1 to 99 are accepted, so "V0" and "V100"
            ' return Nothing even though storage exists for them, and non-numeric suffixes such as
            ' "VX" return Nothing.
            If Len(Variable) < 2 Then Exit Function
            If Left(Variable, 1) = "V" Then
                Dim tmpStr As String
                tmpStr = Mid(Variable, 2)
                If IsNumeric(tmpStr) Then
                    Dim tmpVIndex As Integer
                    tmpVIndex = CInt(Val(tmpStr))
                    If tmpVIndex > 0 And tmpVIndex < MaxVariables Then
                        GetVByName = v(tmpVIndex, PriceIndex)
                    End If
                End If
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    Private Function GetIndicatorsByName(ByVal PriceIndex As Integer, ByVal Variable As String) As Object
        GetIndicatorsByName = Nothing
        Try
            Select Case Variable
                Case "RSI1"
                    GetIndicatorsByName = RSI(PriceIndex)
                Case "MARSI"
                    GetIndicatorsByName = MARSI(PriceIndex)
                Case "MACDLINE"
                    GetIndicatorsByName = MACDLine(PriceIndex)
                Case "MACDSIGNAL"
                    GetIndicatorsByName = MACDSignal(PriceIndex)
                Case "MACD1"
                    GetIndicatorsByName = MACD1(PriceIndex)
                Case "MACD2"
                    GetIndicatorsByName = MACD2(PriceIndex)
                ' MAHIST and MACDHIST are two names for the same histogram.
                Case "MAHIST", "MACDHIST"
                    GetIndicatorsByName = MACDHist(PriceIndex)
                Case "M_MACDHISTRISEDAYS"
                    GetIndicatorsByName = M_MACDHistRiseDays(PriceIndex)
                Case "M_MACDHISTFALLDAYS"
                    GetIndicatorsByName = M_MACDHistFallDays(PriceIndex)
                Case "M_MACDHISTBELOWZERO"
                    GetIndicatorsByName = M_MACDHistBelowZero(PriceIndex)
                Case "M_MACDHISTABOVEZERO"
                    GetIndicatorsByName = M_MACDHistAboveZero(PriceIndex)
                Case "MAVOL"
                    GetIndicatorsByName = MAVol()(PriceIndex)
                Case "MOM1"
                    GetIndicatorsByName = Mom1(PriceIndex)
            End Select
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    Private Function GetMacrosByName(ByVal PriceIndex As Integer, ByVal Variable As String) As Object
        GetMacrosByName = Nothing
        Try
            Select Case Variable
                ' Names without the letters EMA or SMA, such as M_CLOSECROSSMA1, map to the EMA
                ' versions.
                Case "M_CLOSECROSSEMA1", "M_CLOSECROSSMA1"
                    GetMacrosByName = M_CloseCrossEMA1(PriceIndex)
                Case "M_CLOSECROSSEMA2", "M_CLOSECROSSMA2"
                    GetMacrosByName = M_CloseCrossEMA2(PriceIndex)
                Case "M_CLOSECROSSEMA3", "M_CLOSECROSSMA3"
                    GetMacrosByName = M_CloseCrossEMA3(PriceIndex)
                Case "M_EMA1CROSSEMA2", "M_MA1CROSSMA2"
                    GetMacrosByName = M_EMA1CrossEMA2(PriceIndex)
                Case "M_EMA1CROSSEMA3", "M_MA1CROSSMA3"
                    GetMacrosByName = M_EMA1CrossEMA3(PriceIndex)
                Case "M_EMA2CROSSEMA3", "M_MA2CROSSMA3"
                    GetMacrosByName = M_EMA2CrossEMA3(PriceIndex)
                Case "M_CLOSECROSSSMA1"
                    GetMacrosByName = M_CloseCrossSMA1(PriceIndex)
                Case "M_CLOSECROSSSMA2"
                    GetMacrosByName = M_CloseCrossSMA2(PriceIndex)
                Case "M_CLOSECROSSSMA3"
                    GetMacrosByName = M_CloseCrossSMA3(PriceIndex)
                Case "M_SMA1CROSSSMA2"
                    GetMacrosByName = M_SMA1CrossSMA2(PriceIndex)
                Case "M_SMA1CROSSSMA3"
                    GetMacrosByName = M_SMA1CrossSMA3(PriceIndex)
                Case "M_SMA2CROSSSMA3"
                    GetMacrosByName = M_SMA2CrossSMA3(PriceIndex)
                ' Gap amount is the low minus the previous bar's high when the bar opens above it,
                ' otherwise 0. A low of 10.5 after a high of 10.2 gives 0.3. Bar 0 always gives 0
                ' or False.
                Case "M_GAPAMOUNT"
                    GetMacrosByName = 0
                    If PriceIndex > 0 Then
                        If Low(PriceIndex) > High(PriceIndex - 1) Then
                            GetMacrosByName = Low(PriceIndex) - High(PriceIndex - 1)
                        End If
                    End If
                Case "M_GAPPEDDOWN"
                    GetMacrosByName = False
                    If PriceIndex > 0 Then
                        If High(PriceIndex) < Low(PriceIndex - 1) Then
                            GetMacrosByName = True
                        End If
                    End If
                Case "M_GAPPEDUP"
                    GetMacrosByName = False
                    If PriceIndex > 0 Then
                        If Low(PriceIndex) > High(PriceIndex - 1) Then
                            GetMacrosByName = True
                        End If
                    End If
                Case "M_OVERSOLD"
                    GetMacrosByName = M_OverSold(PriceIndex)
                Case "M_OVERBOUGHT"
                    GetMacrosByName = M_Overbought(PriceIndex)
                Case "M_OUTOFOVERSOLD"
                    GetMacrosByName = M_OutOfOversold(PriceIndex)
                Case "M_OUTOFOVERBOUGHT"
                    GetMacrosByName = M_OutOfOverbought(PriceIndex)
                Case "M_VOLUMEFALLS"
                    GetMacrosByName = M_VolumeFalls(PriceIndex)
                Case "M_VOLUMERISES"
                    GetMacrosByName = M_VolumeRises(PriceIndex)
                Case "M_VOLUMESPIKE"
                    GetMacrosByName = M_VolumeSpike(PriceIndex)
                Case "M_PERCENTVOLCHANGE"
                    GetMacrosByName = M_PercentVolChange(PriceIndex)
                Case "M_MACDHISTABOVEZERO"
                    GetMacrosByName = M_MACDHistAboveZero(PriceIndex)
                Case "M_MACDHISTBELOWZERO"
                    GetMacrosByName = M_MACDHistBelowZero(PriceIndex)
                Case "M_MACDHISTRISEDAYS"
                    GetMacrosByName = M_MACDHistFallDays(PriceIndex)
                Case "M_MACDHISTFALLDAYS"
                    GetMacrosByName = M_MACDHistRiseDays(PriceIndex)
            End Select
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    Private Function GetMatchesByName(ByVal Variable As String) As Object
        ' These values do not depend on the bar index; each one reads the long entry/exit results,
        ' computing them on first use.
        GetMatchesByName = Nothing
        Try
            Select Case Variable
                Case "C1"
                    GetMatchesByName = C1Price
                Case "C2"
                    GetMatchesByName = C2Price
                Case "C1MATCHES"
                    GetMatchesByName = C1Matches
                Case "C2MATCHES"
                    GetMatchesByName = C2Matches
            End Select
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
#End Region

#End Region


#Region "Heikin Ashi Smoothing"
    Private Function CalcHeikinAshi() As Boolean
        CalcHeikinAshi = False
    End Function
#End Region

#Region "Force Recalc of gmp Price Type"
    Public Sub MakeIndicatorsNotReady()
        ' A new instance sets every flag to False, including every VReady entry. Arrays already
        ' computed stay in their fields until they are recalculated.
        cReady = New clsReady
    End Sub
#End Region

#Region "Calculate Typical Price array and MA array"
    Public Function CalcTypical() As Boolean
        CalcTypical = False
        Try
            If cTyp Is Nothing Then
                cTyp = New clsTypical
            End If
            ' Calculated from bar 0, not from the span's first bar, up to the span's last bar, so
            ' bars before the window also get a typical price.
            If cTyp.CalcTypical _
            (cPrices.Low, cPrices.High, cPrices.Close, 0, LastRecordInSpan) Then
                CalcTypical = True
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
#End Region

#Region "Add prices by frequency functions"

    ''' <summary>
    ''' The ChartSpacingPercent setting is clamped to 0.05 to 0.25, then rounded to two decimals.
    ''' Example: 0.3 becomes 0.25 and 0.123 becomes 0.12.
    ''' </summary>
    Public Function ReadSpacingPercent() As Single
        Dim tmp As Single
        tmp = clsShared.cSettings.sGet("ChartSpacingPercent", 0.05)
        If tmp < 0.05 Then
            tmp = 0.05
        ElseIf tmp > 0.25 Then
            tmp = 0.25
        End If
        Return CSng(Math.Round(tmp, 2))
    End Function
#End Region

#Region "Functions to process Deltas"

#Region "Functions processing intraday filters"
    Private Function PassesIntradayFilters(ByRef ActiveTimes(,) As Date, ByRef Active() As Boolean, ByVal CurrentDay As Integer, _
    ByVal TimeSlot1 As Integer, ByVal TimeSlot2 As Integer, ByVal ThisDate As Date) _
    As Boolean
        'Determines if intraday date/time passes the cutoff tests
        'ActiveTimes is array of date strings (1 col) for times for each day and timeslot,
        'Active(currentday) is the active flag for each day
        On Error GoTo PROC_ERR
        Dim StartTime As Date
        Dim EndTime As Date
        Dim thisTime As Date
        If Active(CurrentDay) Then 'If this period is active for this day
            'Note - ActiveTimes have a constant date part, so only the time part changes.
            'The constant date is not usually today's date, but it works.
            'For this function, we have to use this date to maintain the time differences
            'correctly over the date boundary
            thisTime = TimeValue(ThisDate)
            StartTime = TimeValue(ActiveTimes(CurrentDay, TimeSlot1))
            EndTime = TimeValue(ActiveTimes(CurrentDay, TimeSlot2))
            ' Both ends are inclusive: with 09:30 to 16:00, a bar at 16:00 passes and one at 16:01
            ' fails. A range whose start is later than its end matches no time. An inactive range,
            ' or an error, returns False.
            If thisTime >= StartTime Then
                If thisTime <= EndTime Then
                    Return True
                End If
            End If
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Function
#End Region

#End Region

#Region "Darvas box"
    ''' <summary>
    ''' Scans the span with a five-state machine. A box top is the last new high, followed by lower
    ''' highs. The bottom is a low after which two further bars make lower highs and higher lows. In
    ''' state 5, a high at or above the top marks an entry and a low at or below the bottom marks an
    ''' exit. Any high at or above the top before state 5 restarts from state 1 at that bar.
    ''' </summary>
    Private Sub CalcDarvas()
        Dim LastHigh As Double
        Dim LastLow As Double
        Dim BoxBroken As Boolean
        Dim i As Integer
        Dim tmpIndex As Integer

        On Error GoTo PROC_ERR

        ' Comparing with Nothing tests for 0, so one bar or none leaves the arrays unchanged.
        If AbsoluteLastRecord = Nothing Then Exit Sub
        ' Reallocated over every loaded bar, so bars outside the span keep 0 and False.
        ReDim mvarDBHigh(mvarLastRec), mvarDBLow(mvarLastRec), mvarDBEntry(mvarLastRec), mvarDBExit(mvarLastRec), mvarDBStart(mvarLastRec)

        'State 1 - testing for full year high
        'State 2 - Found full year high, look for next lower low
        'State 3 - Found lower low, look for new lower low toprice down
        'State 4 - Making new lows, check if lower high
        'State 5 - Found max height of box


        Dim state As Integer = 1

        mvarDBLow(Nothing) = LastLow
        mvarDBHigh(Nothing) = LastHigh
        mvarDBEntry(Nothing) = False
        mvarDBExit(Nothing) = False
        ' Nothing converts to index 0, so the first box top starts from the high of the first
        ' loaded bar.
        LastHigh = cPrices.High(Nothing)

        Dim BoxStart As Integer = 0
        Dim TempStart As Integer = 0


        For i = FirstRecordInSpan To LastRecordInSpan
            mvarDBEntry(i) = False
            mvarDBExit(i) = False
            mvarDBLow(i) = CDbl(Nothing)
            mvarDBHigh(i) = CDbl(Nothing)
            If state = 1 Then
                If LastHigh > cPrices.High(i) Then
                    state = 2
                Else
                    state = 1
                    LastHigh = cPrices.High(i)
                    BoxStart = i
                End If

            ElseIf state = 2 Then
                ' Example run in state 2: a bar with a high below the top records its low as the
                ' provisional bottom and moves to state 3.
                If LastHigh > cPrices.High(i) Then
                    LastLow = cPrices.Low(i)
                    state = 3
                Else
                    state = 1
                    LastHigh = cPrices.High(i)
                    BoxStart = i
                End If

            ElseIf state = 3 Then
                If LastHigh > cPrices.High(i) Then
                    ' A higher low advances the machine, while a new lower low replaces the bottom
                    ' and returns to state 3, so the bottom is always the lowest low seen since
                    ' the top.
                    If LastLow < cPrices.Low(i) Then
                        state = 4
                    Else
                        state = 3
                        LastLow = cPrices.Low(i)
                    End If
                Else
                    state = 1
                    LastHigh = cPrices.High(i)
                    BoxStart = i
                End If
            ElseIf state = 4 Then
                If LastHigh > cPrices.High(i) Then
                    If LastLow < cPrices.Low(i) Then
                        state = 5
                    Else
                        state = 3
                        LastLow = cPrices.Low(i)
                    End If
                Else
                    state = 1
                    LastHigh = cPrices.High(i)
                    BoxStart = i
                End If

                'Test for a break of the top
            ElseIf state = 5 Then
                If cPrices.High(i) >= LastHigh Then
                    mvarDBEntry(i) = True
                    BoxBroken = True
                ElseIf cPrices.Low(i) <= LastLow Then
                    mvarDBExit(i) = True
                    BoxBroken = True
                End If

                'If the box broke at the top or bottom, store the top and bottom values
                If BoxBroken Then

                    mvarDBStart(i) = BoxStart
                    mvarDBLow(i) = LastLow
                    mvarDBHigh(i - 1) = LastHigh
                    For tmpIndex = TempStart To i - 1
                        If mvarDBHigh(tmpIndex) = Nothing Then mvarDBHigh(tmpIndex) = LastHigh
                    Next tmpIndex

                    LastHigh = cPrices.High(i)
                    BoxStart = i
                    TempStart = i - 1
                    state = 1
                    BoxBroken = False
                End If
            End If

        Next i

PROC_EXIT:
        Exit Sub

PROC_ERR:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

#End Region

#Region "Code to manage UDIs, Vs and Entry/Exit conditons"

#Region "UDIs"
    Public Sub ClearUDI()
        colUDI.Clear()
    End Sub
    Public Function UDI(ByVal ID As String, _
    ByVal Index As Integer) As Double
        Try
            ' Computes and caches the UDI on first request. Any exception, including a UDI that
            ' did not compute, is raised again to the caller.
            If colUDI.Contains(ID) = False Then RecalcUDI(ID)
            UDI = colUDI(ID)(Index)
        Catch ex As Exception
            Err.Raise(Err.Number, , Err.Description)
        End Try
    End Function
    Public Function UDI(ByVal ID As String) As Double()
        Try
            If colUDI.Contains(ID) = False Then RecalcUDI(ID)
            UDI = colUDI(ID)
        Catch ex As Exception
            Err.Raise(Err.Number, , Err.Description)
        End Try
    End Function
    ''' <summary>
    ''' Fetches the UDI definition by ID, drops any cached array and recalculates over the span.
    ''' Only a successful calculation is cached, so a failed one leaves no entry under that ID.
    ''' </summary>
    Private Function RecalcUDI(ByVal ID As String) As Boolean
        Dim tmpCalc As clsCalcUDI
        Dim tmpUDI As Formulae.clsUDI

        Try
            tmpUDI = Formulae.clsShared.UDIDB.UDI(ID)
            If colUDI.Contains(ID) Then colUDI.Remove(ID)
            tmpCalc = New clsCalcUDI(tmpUDI.Name)
            If tmpCalc.CalcUDI(Me, tmpUDI, FirstRecordInSpan, LastRecordInSpan) Then
                colUDI.Add(tmpCalc.UDI, ID)
            End If

        Catch ex As Exception
            Err.Raise(Err.Number, , Err.Description)
        End Try
    End Function
    Private Function GetUDIByName( _
    ByVal PriceIndex As Integer, ByVal Variable As String) As Object
        On Error GoTo PROC_ERR

        'This function takes a variable by name and returns it
        GetUDIByName = Nothing

        ' Names shorter than four characters, such as "UDI" alone, return Nothing.
        If Len(Variable) < 4 Then Exit Function
        If Left(Variable, 3) = "UDI" Then
            Dim tmpStr As String
            tmpStr = Mid(Variable, 4)
            Dim tmpUDIid As Integer
            If IsNumeric(tmpStr) Then
                tmpUDIid = CInt(Val(tmpStr))
                ' Only UDI1 and UDI2 pass this check, as with LASTUDI; other numbers return
                ' Nothing. The UDI is looked up by its ID, "UDI" and the number.
                If tmpUDIid > 0 And tmpUDIid < 3 Then
                    GetUDIByName = UDI("UDI" & tmpUDIid, PriceIndex)
                End If
            End If
        End If

PROC_EXIT:
        Exit Function

PROC_ERR:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Function

    'Find min and max UDI values
    Public Sub FindUDIHighLow(ByVal FirstRecord As Integer, ByVal LastRecord As Integer, _
    ByVal PriceData As clsPriceData, ByVal ID As String, ByRef LowestUDI As Double, _
    ByRef HighestUDI As Double)
        ' Reads the cached array directly without computing it, so the UDI must already be in
        ' colUDI. Otherwise the lookup throws and is only logged.
        Dim tmpUDI As Formulae.clsUDI
        Dim tmpArray() As Double
        Dim tmpValue As Double
        Dim i As Integer
        Try

            tmpUDI = Formulae.clsShared.UDIDB.UDI(ID)
            tmpArray = colUDI(ID)

            For i = FirstRecord To LastRecord
                tmpValue = tmpArray(i)
                ' Zero values are skipped. A LowestUDI of 0 counts as unset, so the first nonzero
                ' value replaces it. Example: values 0, -2 and 5 with both bounds starting at 0
                ' give a low of -2 and a high of 5.
                If tmpValue Then
                    If tmpValue < LowestUDI Or LowestUDI = CDbl(Nothing) Then LowestUDI = tmpValue
                    If tmpValue > HighestUDI Then HighestUDI = tmpValue
                End If
            Next i

        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    'Find min and max UV pair values
    Public Sub FindUVHighLowPaired(ByVal FirstRecord As Integer, ByVal LastRecord As Integer, _
    ByVal PriceData As clsPriceData, ByVal UVIndex1 As Integer, ByVal UVIndex2 As Integer, _
    ByRef LowestUV As Double, ByRef HighestUV As Double)
        On Error GoTo PROC_ERR
        Dim CalculatedValue As Double
        Dim i As Integer
        For i = FirstRecord To LastRecord
            ' Uses the difference between two UDI series on each bar. Zero differences are
            ' skipped, and a LowestUV of 0 counts as unset, as in FindUDIHighLow.
            CalculatedValue = UDI(UVIndex1, i) - UDI(UVIndex2, i)
            If CalculatedValue Then
                If CalculatedValue < LowestUV Or LowestUV = Nothing Then LowestUV = CalculatedValue
                If CalculatedValue > HighestUV Then HighestUV = CalculatedValue
            End If
        Next i

PROC_EXIT:
        Exit Sub

PROC_ERR:
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

#End Region

#Region "Alternating entries property and price properties"
    Public Property AlternatingLong() As Boolean
        Get
            Return mvarAlternatingLong
        End Get
        Set(ByVal Value As Boolean)
            ' Copied into the entry settings at each CalcLongEntryExit. Setting it does not reset
            ' LongEntryExitReady, so the new value applies only after the flags are next reset.
            mvarAlternatingLong = Value
        End Set
    End Property
    Private Sub CalcLongEntryExit()
        Dim EntrySettings As New clsEntryExitSettings
        EntrySettings.Alternating = mvarAlternatingLong
        EntrySettings.MarketScan = False
        EntrySettings.LastBarOnly = False
        ' Extra instances are dropped before every evaluation, so formulas that refer to other
        ' tickers reload them.
        ResetExtraDB()
        ' Runs over the span for every bar, with market-scan and last-bar-only both off.
        cLongEntryExit.Calc(Me, EntrySettings, FirstRecordInSpan, LastRecordInSpan)
    End Sub
    Public ReadOnly Property C1Price() As Double
        Get
            If cReady.LongEntryExitReady = False Then
                cReady.LongEntryExitReady = True
                CalcLongEntryExit()
            End If
            ' Entry price of the last entry; C2Price below gives the last exit price, and both
            ' compute the entry/exit results on first use.
            Return cLongEntryExit.LastEntryPrice()
        End Get
    End Property
    Public ReadOnly Property C2Price() As Double
        Get
            If cReady.LongEntryExitReady = False Then
                cReady.LongEntryExitReady = True
                CalcLongEntryExit()
            End If
            Return cLongEntryExit.LastExitPrice()
        End Get
    End Property
    Public ReadOnly Property C1Matches() As Integer
        Get
            If cReady.LongEntryExitReady = False Then
                cReady.LongEntryExitReady = True
                CalcLongEntryExit()
            End If
            ' Number of entry matches; C2Matches gives the exit matches.
            Return cLongEntryExit.EntryMatches
        End Get
    End Property
    Public ReadOnly Property C2Matches() As Integer
        Get
            If cReady.LongEntryExitReady = False Then
                cReady.LongEntryExitReady = True
                CalcLongEntryExit()
            End If
            Return cLongEntryExit.ExitMatches
        End Get
    End Property
#End Region
#End Region

    'Void shortcut to set one formula.  Formulas must be set before performing long or short
    'entry/exit formulas.
    ' Must call Calc after resetting any formulae
    Public Sub SetFormula(ByVal Index As Integer, ByVal Formula As String)
        ' Index 1 sets the entry formula and 2 the exit formula; any other index is ignored.
        ' Setting a formula does not reset the ready flags, so cached entry/exit results remain
        ' until they are reset.
        Select Case Index
            Case 1
                SetLongEntryFormula(Formula)
            Case 2
                SetLongExitFormula(Formula)
        End Select
    End Sub
    ' Must call Calc after resetting any formulae
    Public Function SetFormula(ByVal Formula() As String) As Boolean
        Dim OK As Boolean = False
        Try
            ' Needs at least two elements. A shorter array throws on the exit formula, reports a
            ' minor error and returns False. The entry formula from a one-element array has
            ' already been set by then.
            SetLongEntryFormula(Formula(0))
            SetLongExitFormula(Formula(1))
            OK = True

        Catch ex As Exception
            clsShared.cLog.ShowMinorError("Error: Formula Array must contain at least 4 elements", System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return OK
    End Function
    Public Sub SetLongEntryFormula(ByVal EntryFormula As String)
        ' The formula is stored in the evaluator's interpreter, which RecalcV also asks for V
        ' formulas.
        cLongEntryExit.Interpreter.SetEntryFormula(EntryFormula)
    End Sub
    Public Sub SetLongExitFormula(ByVal ExitFormula As String)
        cLongEntryExit.Interpreter.SetExitFormula(ExitFormula)
    End Sub

#End Region

End Class
