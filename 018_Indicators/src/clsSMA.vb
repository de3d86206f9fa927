Imports SJVars
''' <summary>
''' A simple moving average with the same indexing as the input. Bars outside the calculated range
''' stay 0.
''' </summary>
Public Class clsSMA
    Implements Indicator
    ' SMA = SUM ( Close of Days) / N

    Private mvarPeriod As Integer
    Private mvarTicker As String

    'local variable to hold data values
    Private mvarSMA() As Double = New Double(0) {} ' Eg: 14 Day

    ''' <summary>
    ''' Holds a single zero element before the first Calc, so it is never Nothing.
    ''' </summary>
    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarSMA
        End Get
    End Property

    ''' <summary>
    ''' Same as the four-argument Calc, running to the last element of PriceArray.
    ''' </summary>
    Public Function Calc(ByVal PriceArray() As Double, _
                            ByVal Period As Integer, _
                            ByVal FirstPrice As Integer) As Boolean
        ' IN: period and array of data to apply MA calc on
        ' >>: clear SMA array
        Return Calc(PriceArray, Period, FirstPrice, PriceArray.Length - 1)
    End Function
    Public Function Calc(ByVal PriceArray() As Double, _
                            ByVal Period As Integer, _
                            ByVal FirstPrice As Integer, _
                            ByVal LastPrice As Integer) As Boolean
        Dim j, MAOffset As Integer
        Dim SMACalc As Double

        Calc = False

        Try
            SMACalc = 0.0#
            MAOffset = 0
            ' Resized to the full input length, which also clears results from an earlier run.
            ReDim mvarSMA(PriceArray.Length - 1)

            ' loop thru prices in normal order
            For j = FirstPrice To LastPrice

                ' Until Period bars have been summed, each value is the average of the bars seen
                ' so far. Example with period 3 and prices 10, 20, 30, 40: 10, 15, 20, then (100 -
                ' 10) / 3 = 30. Since MAOffset counts from FirstPrice, j - Period is only read
                ' once it is inside the range.
                MAOffset = MAOffset + 1
                ' add the amount to the sum
                SMACalc = SMACalc + PriceArray(j)

                ' if past the first SMA period 
                If MAOffset > Period Then

                    ' take away smallest amount and put on new value
                    SMACalc = SMACalc - PriceArray(j - Period)

                    mvarSMA(j) = SMACalc / Period

                Else

                    ' we haven't reached the correct value yet, so continually refresh the average
                    mvarSMA(j) = SMACalc / MAOffset

                End If

            Next

            Calc = True

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

    ' single calculation for when called from the Indicator Code
    Public Function CalcSingleSMA(ByVal CurrentClose As Double, _
                                  ByVal CloseToDrop As Double, _
                                  ByRef SMASum As Double, _
                                  ByVal SMACount As Integer) As Double

        'revised function to no longer store a list of SMASum array
        SMASum = SMASum - CloseToDrop
        ' SMASum is ByRef, so the caller's running total is updated. Example: a sum of 60,
        ' dropping 10 and adding 40, gives 90, and 30 for a count of 3. An SMACount of 0 gives an
        ' infinite or NaN result instead of an error.
        SMASum = SMASum + CurrentClose
        CalcSingleSMA = SMASum / SMACount

    End Function

    ''' <summary>
    ''' Length of the stored array, which includes bars outside the calculated range.
    ''' </summary>
    Public ReadOnly Property Count() As Integer
        Get
            Return mvarSMA.Length
        End Get
    End Property

    Public ReadOnly Property SMA() As Double()
        Get
            Return mvarSMA
        End Get
    End Property

    Public ReadOnly Property SMA(ByVal Index As Integer) As Double
        Get
            Return mvarSMA(Index)
        End Get
    End Property

End Class
