Imports SJVars
Imports Spacejock
''' <summary>
''' Holds one MACD run: two EMAs of the closes (MACD1 and MACD2), their difference (the MACD line),
''' an EMA of that line (the signal) and the histogram (line minus signal). It also keeps per-bar
''' run counts and sign flags for the histogram. Every array keeps the input's indexing, so bar i of
''' any output belongs to Closes(i).
''' </summary>
Public Class clsMACD
    Implements Indicator
    ' Class to contain the Moving Average Convergence Divergence

    Private mvarPeriod As Integer
    Private mvarTicker As String

    ''' <summary>
    ''' Each array starts with one element so the properties never return Nothing before CalcMACD
    ''' has run.
    ''' </summary>
    Private mvarMACD1() As Double = New Double(0) {} ' Eg: 12 Day
    Private mvarMACD2() As Double = New Double(0) {} ' Eg: 26 Day
    Private mvarMACDLine() As Double = New Double(0) {} ' Eg: 12 Day MA - 26 Day MA
    Private mvarMACDSignal() As Double = New Double(0) {} ' Exponential MA of MACDLine 
    Private mvarMACDHist() As Double = New Double(0) {} ' MACD - MACDSignal

    Private mvarMACDHistRiseDays() As Integer = New Integer(0) {} ' n bar High
    Private mvarMACDHistFallDays() As Integer = New Integer(0) {} ' n bar Low
    Private mvarMACDHistAboveZero() As Boolean = New Boolean(0) {} ' MACDHist is above zero
    Private mvarMACDHistBelowZero() As Boolean = New Boolean(0) {} ' MACDHist is below zero

    Private cEMA As New clsEMA

    '+--------------------------------------------------------------+
    '| Purpose : To calculate the MACD Histogram, EMA and MACD line | 
    '|           of an array                                        | 
    '|       Pass:   The array to be calculated                     | 
    '|               Periods for the two avgs                       | 
    '| Returns:      True or False success status                   | 
    '+--------------------------------------------------------------+
    Public Function CalcMACD(ByVal Closes() As Double, _
                            ByVal MACD1Period As Integer, _
                            ByVal MACD2Period As Integer, _
                            ByVal MACDSignalPeriod As Integer, _
                            ByVal FirstPrice As Integer, _
                            ByVal LastPrice As Integer) As Boolean

        Dim Count As Integer
        Dim Cnt As Integer                  ' index counter
        Dim Days As Integer = 0             ' Days counter used to skip the first bar
        Dim multiplier As Single
        Dim MACDLineValue As Double         ' mvarMACDLine = EMA12 - EMA26
        Dim MACDSignalValue As Double       ' mvarMACDSignal = 9-day EMA of mvarMACDLine
        Dim SignalLagBar1 As Double

        CalcMACD = False
        Try

            ' FirstPrice is replaced by the value returned for all three periods. Both EMA calls
            ' and the loop below start from this adjusted index.
            FirstPrice = FirstPriceRequired(FirstPrice, _
                    New Integer() {MACD1Period, MACD2Period, MACDSignalPeriod})

            Count = Closes.Length
            ' ReDim sizes each output to the full input length and clears old results. Bars before
            ' FirstPrice or after LastPrice therefore read as zero or False.
            ReDim mvarMACDHist(Count - 1)
            ReDim mvarMACDLine(Count - 1)
            ReDim mvarMACDSignal(Count - 1)

            ReDim mvarMACDHistBelowZero(Count - 1)
            ReDim mvarMACDHistAboveZero(Count - 1)
            ReDim mvarMACDHistFallDays(Count - 1)
            ReDim mvarMACDHistRiseDays(Count - 1)
            ' In order to Calculate Moving Average Convergenge/Divergence Line
            ' calculate the two EMA's for each bar
            ' we pass in an array of closes and EMA periods and dimension two arrays (MACD1() and MACD2())

            If cEMA.CalcEma(Closes, MACD1Period, FirstPrice, LastPrice) Then
                ' MACD1 is taken before cEMA is used again for the second period.
                mvarMACD1 = cEMA.EMA
            Else
                cLog.AddError("Unable to calculate MACD1", Reflection.MethodBase.GetCurrentMethod())
                ' On failure the function returns False with the output arrays already resized and
                ' zeroed.
                Exit Function
            End If

            If cEMA.CalcEma(Closes, MACD2Period, FirstPrice, LastPrice) Then
                mvarMACD2 = cEMA.EMA
            Else
                cLog.AddError("Unable to calculate MACD2", Reflection.MethodBase.GetCurrentMethod())
                Exit Function
            End If

            ' Calculate the 'Smoothing Factor' or the 'multiplier'
            ' The first time we calculate the EMA(2), we take the Closes of the first MACDSignalPeriod days
            ' and calculate the average, this is the first EMA value.
            ' Thereafter we calculate = ( (Last Close - EMAValue) * SmoothingFactor ) + EMAValue
            ' ie: (last close multiplied by the SF) + (previous EMAValue multiplied by the 1 - SF)
            ' so we have weighted the EMAValue by the number of days ie: EMAValue * (n...-1)

            multiplier = 2 / (MACDSignalPeriod + 1)
            ' The first calculation in EMAValue Calculations below will be:
            SignalLagBar1 = 0
            MACDSignalValue = 0

            ' Example: a 9-bar signal gives a multiplier of 2 / (9 + 1) = 0.2. SignalLagBar1
            ' starts at 0, so the first signal value is built from a zero previous EMA.
            For Cnt = FirstPrice To LastPrice

                ' The MACD Line is the difference between the EMA(1) and the EMA(2) at every bar
                MACDLineValue = mvarMACD1(Cnt) - mvarMACD2(Cnt)
                ' Example: MACD1 of 101.5 and MACD2 of 100.0 give a line value of 1.5.
                mvarMACDLine(Cnt) = MACDLineValue ' assign this value to the class variable

                'And so is the 9 Day EMA,  SignalLagBar1 is passed to calculate the EMA of the current bar
                MACDSignalValue = cEMA.CalcSingleEMA(MACDSignalPeriod, SignalLagBar1, MACDLineValue, multiplier)
                ' Each signal value becomes the previous EMA for the next bar, so the bars must be
                ' visited in ascending order.
                mvarMACDSignal(Cnt) = MACDSignalValue ' assign this value to the class variable

                ' remember it, pass it as parameter to the next iteration
                SignalLagBar1 = MACDSignalValue

                ' Now that we've calculated two values to hand , we can calculate the M_MACDHistogram value
                ' which is the MACD Value minus the EMA
                mvarMACDHist(Cnt) = MACDLineValue - MACDSignalValue

                ' MACDHist is visited later whilst we count up the number of consecutive higher highs and lower lows in MACD
                If Days > 0 Then
                    ' Days > 0 keeps Cnt - 1 inside the computed range, so the first computed bar
                    ' keeps zero run counts. Example: histogram values 0.1, 0.3, 0.5 give rise
                    ' counts 0, 1, 2. An equal value leaves both counts at the zero set by ReDim.
                    If mvarMACDHist(Cnt) > mvarMACDHist(Cnt - 1) Then
                        mvarMACDHistRiseDays(Cnt) = mvarMACDHistRiseDays(Cnt - 1) + 1
                        mvarMACDHistFallDays(Cnt) = 0
                    ElseIf mvarMACDHist(Cnt) < mvarMACDHist(Cnt - 1) Then
                        mvarMACDHistFallDays(Cnt) = mvarMACDHistFallDays(Cnt - 1) + 1
                        mvarMACDHistRiseDays(Cnt) = 0
                    End If
                End If

                ' Both flags are cleared for every bar, so a histogram of exactly zero leaves both
                ' False.
                mvarMACDHistBelowZero(Cnt) = False
                mvarMACDHistAboveZero(Cnt) = False

                If mvarMACDHist(Cnt) > 0.0# Then
                    mvarMACDHistAboveZero(Cnt) = True
                ElseIf mvarMACDHist(Cnt) < 0.0# Then
                    mvarMACDHistBelowZero(Cnt) = True
                End If

                Days += 1
            Next

            ' True only after the whole range is filled. Any exception is logged and the function
            ' returns False.
            CalcMACD = True

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

    '       +------------------------------------------------------------------------+
    '       I    Read Only Properties                                                I
    '       +------------------------------------------------------------------------+

    Public ReadOnly Property M_MACDHistRiseDays() As Integer()
        Get
            ' These properties return the stored arrays themselves, so a caller that writes into
            ' them changes this object's results.
            Return mvarMACDHistRiseDays
        End Get
    End Property

    Public ReadOnly Property M_MACDHistFallDays() As Integer()
        Get
            Return mvarMACDHistFallDays
        End Get
    End Property

    Public ReadOnly Property M_MACDHistAboveZero() As Boolean()
        Get
            Return mvarMACDHistAboveZero
        End Get
    End Property

    Public ReadOnly Property M_MACDHistBelowZero() As Boolean()
        Get
            Return mvarMACDHistBelowZero
        End Get
    End Property

    ''' <summary>
    ''' Value1 is the MACD line, the same array that MACDLine returns.
    ''' </summary>
    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarMACDLine
        End Get
    End Property

    Public ReadOnly Property MACDLine() As Double()
        Get
            Return mvarMACDLine
        End Get
    End Property

    Public ReadOnly Property MACD1() As Double()
        Get
            Return mvarMACD1
        End Get
    End Property

    Public ReadOnly Property MACD2() As Double()
        Get
            Return mvarMACD2
        End Get
    End Property

    Public ReadOnly Property MACDSignal() As Double()
        Get
            Return mvarMACDSignal
        End Get
    End Property

    Public ReadOnly Property MACDHist() As Double()
        Get
            Return mvarMACDHist
        End Get
    End Property

End Class
