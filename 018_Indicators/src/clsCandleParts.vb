''' <summary>
''' Classifies each bar of an OHLC range as a candlestick, with every result kept in its own array
''' and read back through a matching property. Calc sizes all arrays to the length of Closes. Then,
''' for each index from FirstPrice to LastPrice, it derives range, colour, shadows and body, and
''' from those a set of pattern flags. Later steps in the loop read values set earlier in the same
''' pass: body percent feeds the doji, hammer and spinning-top tests, and LongBody feeds the
''' long-line flags, so their order matters. Indexes outside the range keep 0 or False, and every
''' call replaces all arrays.
''' </summary>
Public Class clsCandleParts
    Implements Indicator
    Private mvarCandleRange() As Double
    Private mvarGreenCandle() As Boolean
    Private mvarRedCandle() As Boolean
    Private mVarUpperShadow() As Double
    Private mvarLowerShadow() As Double
    Private mVarBodyPercent() As Double
    Private mVarBody() As Double
    Private mvarLongBody() As Boolean
    Private mvarDojiBody() As Boolean
    Private mvarDoji() As Boolean
    Private mvarDragonflyDoji() As Boolean
    Private mvarGravestoneDoji() As Boolean
    Private mvarHammer() As Boolean
    Private mvarInvertedHammer() As Boolean
    Private mvarSpinningTop() As Boolean
    Private mvarLongWhiteLine() As Boolean
    Private mvarLongBlackLine() As Boolean
    Private mvarBodyTop() As Double
    Private mvarBodyBase() As Double
    ''' <summary>
    ''' Running tally of colours: +1 for each green bar and -1 for each red one, counted from
    ''' FirstPrice.
    ''' </summary>
    Private mvarRedVsGreen() As Double

    ''' <summary>
    ''' LastPrice must be below Closes.Length, and the other arrays must cover the same indexes.
    ''' There is no Try, so a bad index throws to the caller; otherwise the result is True.
    ''' </summary>
    Public Function Calc( _
            ByVal Opens() As Double, _
            ByVal Highs() As Double, _
            ByVal Lows() As Double, _
            ByVal Closes() As Double, _
            ByVal FirstPrice As Integer, _
            ByVal LastPrice As Integer) As Boolean
        Dim dblClose As Double
        Dim dblHigh As Double
        Dim dblLow As Double
        Dim dblOpen As Double
        Dim lngArraySize As Integer
        Dim I As Integer
        Dim intCandleColour As Integer

        lngArraySize = Closes.Length
        ReDim mvarCandleRange(lngArraySize - 1)
        ReDim mvarGreenCandle(lngArraySize - 1)
        ReDim mvarRedCandle(lngArraySize - 1)
        ReDim mVarUpperShadow(lngArraySize - 1)
        ReDim mvarLowerShadow(lngArraySize - 1)
        ReDim mVarBodyPercent(lngArraySize - 1)
        ReDim mVarBody(lngArraySize - 1)
        ReDim mvarLongBody(lngArraySize - 1)
        ReDim mvarDojiBody(lngArraySize - 1)
        ReDim mvarDoji(lngArraySize - 1)
        ReDim mvarDragonflyDoji(lngArraySize - 1)
        ReDim mvarGravestoneDoji(lngArraySize - 1)
        ReDim mvarHammer(lngArraySize - 1)
        ReDim mvarInvertedHammer(lngArraySize - 1)
        ReDim mvarSpinningTop(lngArraySize - 1)
        ReDim mvarLongWhiteLine(lngArraySize - 1)
        ReDim mvarLongBlackLine(lngArraySize - 1)
        ReDim mvarBodyTop(lngArraySize - 1)
        ReDim mvarBodyBase(lngArraySize - 1)
        ReDim mvarRedVsGreen(lngArraySize - 1)
        intCandleColour = 0
        For I = FirstPrice To LastPrice
            dblOpen = Opens(I)
            dblLow = Lows(I)
            dblHigh = Highs(I)
            dblClose = Closes(I)
            mvarCandleRange(I) = dblHigh - dblLow
            ' A bar whose close equals its open counts as green. Shadows are measured from
            ' whichever of open and close lies nearer the high or the low.
            If dblClose >= dblOpen Then
                mvarGreenCandle(I) = True
                mvarRedCandle(I) = False
                mVarUpperShadow(I) = dblHigh - dblClose
                mvarLowerShadow(I) = dblOpen - dblLow
                ' Example: green, green, red, green gives RedVsGreen values of 1, 2, 1, 2.
                intCandleColour += 1
                mvarRedVsGreen(I) = intCandleColour
            Else
                mvarGreenCandle(I) = False
                mvarRedCandle(I) = True
                mVarUpperShadow(I) = dblHigh - dblOpen
                mvarLowerShadow(I) = dblClose - dblLow
                intCandleColour -= 1
                mvarRedVsGreen(I) = intCandleColour
            End If
            ' Range minus both shadows leaves |close - open|. For example, open 10, high 12, low
            ' 9, close 11 gives range 3, shadows 1 and 1, body 1, and a body percent of 33.3
            ' below.
            mVarBody(I) = mvarCandleRange(I) - (mVarUpperShadow(I) + mvarLowerShadow(I))
            ' A zero-range bar gets 100 instead of a division by zero, which keeps it out of the
            ' doji and hammer bands below.
            If mvarCandleRange(I) = 0 Then
                mVarBodyPercent(I) = 100
            Else
                mVarBodyPercent(I) = Math.Abs((dblOpen - dblClose) / (mvarCandleRange(I))) * 100
            End If
            mvarLongBody(I) = False
            ' A long body must exceed 5% of the close, be more than five times the upper shadow,
            ' and be at least five times the lower one. With close 100, the body must be above 5.
            If mVarBody(I) > (dblClose * 0.05) Then
                If mVarBody(I) > (mVarUpperShadow(I) * 5) Then
                    If mVarBody(I) >= (mvarLowerShadow(I) * 5) Then
                        mvarLongBody(I) = True
                    End If
                End If
            End If
            mvarDoji(I) = False
            mvarDojiBody(I) = False
            ' A body under 10% marks DojiBody. Doji also needs the open near mid-range: high minus
            ' open must be within 5% of the range from half the range. With range 10, high - open
            ' must lie strictly between 4.5 and 5.5.
            If mVarBodyPercent(I) < 10 Then
                mvarDojiBody(I) = True
                If Math.Abs((mvarCandleRange(I) / 2) - (dblHigh - dblOpen)) < mvarCandleRange(I) * 0.05 Then
                    mvarDoji(I) = True
                End If
            End If
            mvarDragonflyDoji(I) = False
            mvarGravestoneDoji(I) = False
            ' Only DojiBody bars qualify. Open or close at the high gives dragonfly; otherwise
            ' open or close at the low gives gravestone, so a bar never gets both flags.
            If mvarDojiBody(I) Then
                If dblHigh = dblOpen Or dblHigh = dblClose Then
                    mvarDragonflyDoji(I) = True
                ElseIf dblLow = dblOpen Or dblLow = dblClose Then
                    mvarGravestoneDoji(I) = True
                End If
            End If
            mvarHammer(I) = False
            ' Hammer and inverted hammer share the 10 to 33% body band, which begins where
            ' DojiBody ends. They differ only in whether open or close sits at the high or at the
            ' low.
            If dblHigh = dblOpen Or dblHigh = dblClose Then
                If mVarBodyPercent(I) >= 10 And mVarBodyPercent(I) <= 33 Then
                    mvarHammer(I) = True
                End If
            End If
            mvarInvertedHammer(I) = False
            If dblLow = dblOpen Or dblLow = dblClose Then
                If mVarBodyPercent(I) >= 10 And mVarBodyPercent(I) <= 33 Then
                    mvarInvertedHammer(I) = True
                End If
            End If
            mvarSpinningTop(I) = False
            ' A spinning top must not be a Doji, but it may be a DojiBody bar. It needs both
            ' shadows, a body of at most 15%, and a range of at least 2.5% of the close, for
            ' example 2.5 at close 100.
            If mvarDoji(I) = False Then
                If mvarLowerShadow(I) <> 0 And mVarUpperShadow(I) <> 0 Then
                    If mVarBodyPercent(I) <= 15 Then
                        If mvarCandleRange(I) >= (dblClose * 0.025) Then
                            mvarSpinningTop(I) = True
                        End If
                    End If
                End If
            End If
            mvarLongWhiteLine(I) = False
            mvarLongBlackLine(I) = False
            If mvarGreenCandle(I) Then
                If mvarLongBody(I) Then mvarLongWhiteLine(I) = True
            Else
                If mvarLongBody(I) Then mvarLongBlackLine(I) = True
            End If
            ' BodyTop is the higher of open and close and BodyBase the lower, whatever the colour.
            If mvarGreenCandle(I) Then
                mvarBodyTop(I) = dblClose
                mvarBodyBase(I) = dblOpen
            Else
                mvarBodyTop(I) = dblOpen
                mvarBodyBase(I) = dblClose
            End If
        Next I
        Return True
    End Function
    ''' <summary>
    ''' Indicator.Value1 exposes the candle range.
    ''' </summary>
    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarCandleRange
        End Get
    End Property


    Public ReadOnly Property CandleRange() As Double()
        Get
            Return mvarCandleRange
        End Get
    End Property

    Public ReadOnly Property GreenCandle() As Boolean()
        Get
            Return mvarGreenCandle
        End Get
    End Property

    Public ReadOnly Property RedCandle() As Boolean()
        Get
            Return mvarRedCandle
        End Get
    End Property

    Public ReadOnly Property UpperShadow() As Double()
        Get
            Return mVarUpperShadow
        End Get
    End Property

    Public ReadOnly Property LowerShadow() As Double()
        Get
            Return mvarLowerShadow
        End Get
    End Property

    Public ReadOnly Property BodyPercent() As Double()
        Get
            Return mVarBodyPercent
        End Get
    End Property

    Public ReadOnly Property Body() As Double()
        Get
            Return mVarBody
        End Get
    End Property

    Public ReadOnly Property LongBody() As Boolean()
        Get
            Return mvarLongBody
        End Get
    End Property

    Public ReadOnly Property DojiBody() As Boolean()
        Get
            Return mvarDojiBody
        End Get
    End Property

    Public ReadOnly Property Doji() As Boolean()
        Get
            Return mvarDoji
        End Get
    End Property

    Public ReadOnly Property DragonflyDoji() As Boolean()
        Get
            Return mvarDragonflyDoji
        End Get
    End Property

    Public ReadOnly Property GravestoneDoji() As Boolean()
        Get
            Return mvarGravestoneDoji
        End Get
    End Property

    Public ReadOnly Property Hammer() As Boolean()
        Get
            Return mvarHammer
        End Get
    End Property

    Public ReadOnly Property InvertedHammer() As Boolean()
        Get
            Return mvarInvertedHammer
        End Get
    End Property

    Public ReadOnly Property SpinningTop() As Boolean()
        Get
            Return mvarSpinningTop
        End Get
    End Property

    Public ReadOnly Property LongWhiteLine() As Boolean()
        Get
            Return mvarLongWhiteLine
        End Get
    End Property

    Public ReadOnly Property LongBlackLine() As Boolean()
        Get
            Return mvarLongBlackLine
        End Get
    End Property

    Public ReadOnly Property BodyTop() As Double()
        Get
            Return mvarBodyTop
        End Get
    End Property

    Public ReadOnly Property BodyBase() As Double()
        Get
            Return mvarBodyBase
        End Get
    End Property

    Public ReadOnly Property RedVsGreen() As Double()
        Get
            Return mvarRedVsGreen
        End Get
    End Property
End Class
