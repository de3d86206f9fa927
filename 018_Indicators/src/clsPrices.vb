Imports FCGlobals
Imports PriceDB2
''' <summary>
''' Loads bars from a clsPriceDB into parallel arrays indexed by position in the collection, and
''' derives per-bar close direction and run counts. For weekly, monthly, yearly and intraday
''' frequencies it then replaces the OHLCV and date arrays with rolled-up ones.
''' </summary>
Public Class clsPrices
    Implements Indicator
    ' Class to manage an array of priced data

    Private mvarClose() As Double = New Double(0) {}        ' Closing price
    Private mvarOpen() As Double    ' Opening price
    Private mvarHigh() As Double    ' Highest price
    Private mvarLow() As Double ' Lowest price
    Private mvarVolume() As Double  ' Number of contracts traded
    Private mvarOpenInterest() As Double    ' Open Interest
    Private mvarDateOfTrade() As Date   ' Date of price
    Private mvarTimeOfTrade() As TimeSpan ' Time of price

    ' variables used to determine price trend

    Private mvarCloseUP() As Double
    Private mvarCloseDOWN() As Double
    Private mvarGapUP() As Boolean

    Private mvarGapDOWN() As Boolean  ' Gap occurs                          
    Private mvarGapAmount() As Double       ' Gap fills (not refreshed)

    Private M_PercentCloseChange() As Double
    Private M_PriceRises() As Integer
    Private M_PriceFalls() As Integer

    Private M_InsideRangeDay() As Boolean ' H/L inside the previous day's
    Private M_OutsideRangeDay() As Boolean  ' H/L outside of the previous day's
    Private M_OpenCloseReversal() As Boolean     ' Close below Open vs. Prev day **

    Private M_RisingBars() As Integer
    Private M_FallingBars() As Integer

    Private mvarLastRecord As Integer = 0

    Private mvarFrequency As eFrequency

    ''' <summary>
    ''' The frequency must be stored before the private Calc runs, because SummariseIfRequired reads
    ''' mvarFrequency. The call covers rows 0 to Count - 1. With Count 0, ReDim(-1) leaves every
    ''' array empty.
    ''' </summary>
    Public Function Calc(ByVal cPrices As clsPriceDB, ByVal Frequency As eFrequency) As Boolean

        mvarFrequency = Frequency

        Calc = Calc(cPrices, 0, cPrices.Count - 1)

    End Function

    ''' <summary>
    ''' Restores Close to a single zero element and LastRecord to 0. The other arrays keep their
    ''' previous contents.
    ''' </summary>
    Public Sub Clear()
        ReDim mvarClose(0)
        mvarLastRecord = 0
    End Sub

    ''' <summary>
    ''' First and Last only size the arrays. Rows are written in the order the collection enumerates
    ''' them.
    ''' </summary>
    Private Function Calc(ByVal cPrices As clsPriceDB, ByVal First As Integer, ByVal Last As Integer) As Boolean
        Dim objPrice As clsPrice
        Dim LastClose As Double
        Dim LastHigh As Double
        Dim LastLow As Double
        Dim RowCount As Integer
        Dim RowsToAllocate As Integer
        Dim DaysUpCount As Integer
        Dim DaysDownCount As Integer
        Dim D As Date
        Dim C, H, L As Double

        Calc = False

        Try

            ' determine the size of the array required to carry out this operation
            ' the date range is passed to the class module and used to dimension the arrays
            RowsToAllocate = (Last - First) + 1

            ' Example: First 0 and Last 249 give 250 rows, indices 0 to 249.
            ReDim mvarClose(RowsToAllocate - 1)
            ReDim mvarCloseUP(RowsToAllocate - 1)
            ReDim mvarCloseDOWN(RowsToAllocate - 1)
            ReDim mvarOpen(RowsToAllocate - 1)
            ReDim mvarHigh(RowsToAllocate - 1)
            ReDim mvarLow(RowsToAllocate - 1)
            ReDim mvarVolume(RowsToAllocate - 1)
            ReDim mvarOpenInterest(RowsToAllocate - 1)
            ReDim mvarDateOfTrade(RowsToAllocate - 1)
            ReDim mvarTimeOfTrade(RowsToAllocate - 1)
            ReDim mvarGapUP(RowsToAllocate - 1)
            ReDim mvarGapDOWN(RowsToAllocate - 1)
            ReDim mvarGapAmount(RowsToAllocate - 1)

            ' These variables belong in the clsPrices class
            ReDim M_PercentCloseChange(RowsToAllocate - 1)
            ReDim M_PriceRises(RowsToAllocate - 1) ' Absolute count
            ReDim M_PriceFalls(RowsToAllocate - 1) ' Absolute count

            ' These variables belong in the clsPrices class and calc when performed
            ReDim M_InsideRangeDay(RowsToAllocate - 1) ' H/L inside the previous day's
            ReDim M_OutsideRangeDay(RowsToAllocate - 1) ' H/L outside of the previous day's
            ReDim M_OpenCloseReversal(RowsToAllocate - 1) ' Close below Open vs. Prev day **

            ' These variables belong in another class but could calc when Calc function is called 
            ReDim M_RisingBars(RowsToAllocate - 1) ' Absolute count
            ReDim M_FallingBars(RowsToAllocate - 1) ' Absolute count

            ' this variable identifies the last valid record in the Indicators price array
            ' Indicators can be executed in any order and can also be re-executed if new
            ' prices are added without forcing them to recalc the full array.
            ' - every time the program identifies that price have been added to the database
            ' the "LastRecord" variable in every Indicator class will be updated with the
            ' current record count.

            ' this variable can then be used by both the indicator and any other process that
            ' wants to start processing the array from the count level it is currently at.

            mvarLastRecord = Last

            ' RowCount is the write position. More items than RowsToAllocate would overrun the
            ' arrays; the error is caught and Calc returns False.
            RowCount = 0
            DaysUpCount = 0
            DaysDownCount = 0

            ' Assign the prices into the local variables first. Later on just resize the arrays larger
            ' when required or refigure with a modulus of the arrays count. - this would also mean
            ' maintaining an object recordset within this class that knows the recordest for any
            ' instrument that the object is instantiated against.

            For Each objPrice In cPrices

                C = objPrice.Close
                D = objPrice.DateOfTrade
                H = objPrice.High
                L = objPrice.Low

                mvarClose(RowCount) = C
                mvarOpen(RowCount) = objPrice.Open
                mvarHigh(RowCount) = H
                mvarLow(RowCount) = L
                mvarVolume(RowCount) = objPrice.Volume
                mvarOpenInterest(RowCount) = objPrice.OpenInt

                mvarDateOfTrade(RowCount) = D
                mvarTimeOfTrade(RowCount) = D.TimeOfDay

                ' LastClose starts at 0, so on the first row any positive close is flagged up. The
                ' flags use -1 for set and 0 for not set.
                If LastClose > C Then
                    ' Price is DOWN
                    mvarCloseDOWN(RowCount) = -1
                ElseIf LastClose < C Then
                    mvarCloseUP(RowCount) = -1
                Else
                    ' Price is UNCHANGED
                    mvarCloseUP(RowCount) = 0
                    mvarCloseDOWN(RowCount) = 0
                End If

                ' The first row has no previous close, so no run count is written for it. An
                ' unchanged close leaves both running counts as they were and writes no entry.
                If RowCount > 0 Then

                    If LastClose < C Then
                        ' Price is UP
                        DaysUpCount = DaysUpCount + 1
                        DaysDownCount = 0
                        M_PriceRises(RowCount) = DaysUpCount
                    ElseIf LastClose > C Then
                        ' Price is DOWN
                        DaysUpCount = 0
                        DaysDownCount = DaysDownCount + 1
                        M_PriceFalls(RowCount) = DaysDownCount
                    Else
                        ' Price is UNCHANGED
                    End If

                End If

                LastClose = C
                LastHigh = H
                LastLow = L
                RowCount = RowCount + 1

            Next

            ' Runs after the raw arrays are filled, because the roll-up classes read them.
            SummariseIfRequired(First, Last)

            ' Any exception leaves Calc False, with the arrays partly filled.
            Calc = True

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Tick, second and minute bars are kept as loaded.
    ''' </summary>
    Private Sub SummariseIfRequired(ByVal First As Integer, ByVal Last As Integer)
        ' this is used here, but could be better applied in the clsPriceDB object

        If mvarFrequency = eFrequency.Tick Then Exit Sub
        If mvarFrequency = eFrequency.Second Then Exit Sub
        If mvarFrequency = eFrequency.Minute Then Exit Sub

        Select Case mvarFrequency

            Case eFrequency.Weekly
                Dim C As New clsCalcWeekly
                ' the above function may not return any data since the date range may not span the required range
                If C.Calc(mvarOpen, mvarHigh, mvarLow, mvarClose, _
                        mvarVolume, mvarDateOfTrade, First, Last) Then
                    ' The arrays are replaced only when the roll-up succeeds; on failure the raw
                    ' bars stay. CloseUP, CloseDOWN, TimeOfTrade and OpenInt keep the raw per-row
                    ' indexing, so after a roll-up they need not line up with the replaced arrays.
                    mvarOpen = C.WeeklyOpen
                    mvarHigh = C.WeeklyHigh
                    mvarLow = C.WeeklyLow
                    mvarClose = C.WeeklyClose
                    mvarVolume = C.WeeklyVolume
                    mvarDateOfTrade = C.WeeklyDate
                End If
            Case eFrequency.Monthly
                Dim C As New clsCalcMonthly
                ' the above function may not return any data since the date range may not span the required range
                If C.Calc(mvarOpen, mvarHigh, mvarLow, mvarClose, _
                        mvarVolume, mvarDateOfTrade, First, Last) Then
                    mvarOpen = C.MonthlyOpen
                    mvarHigh = C.MonthlyHigh
                    mvarLow = C.MonthlyLow
                    mvarClose = C.MonthlyClose
                    mvarVolume = C.MonthlyVolume
                    mvarDateOfTrade = C.MonthlyDate
                End If
            Case eFrequency.Yearly
                Dim C As New clsCalcYearly
                ' the above function may not return any data since the date range may not span the required range
                If C.Calc(mvarOpen, mvarHigh, mvarLow, mvarClose, _
                        mvarVolume, mvarDateOfTrade, First, Last) Then
                    mvarOpen = C.YearlyOpen
                    mvarHigh = C.YearlyHigh
                    mvarLow = C.YearlyLow
                    mvarClose = C.YearlyClose
                    mvarVolume = C.YearlyVolume
                    mvarDateOfTrade = C.YearlyDate
                End If
            Case Else
                ' A frequency that none of the cases match and for which IntradayFrequency returns
                ' False keeps the bars as loaded.
                If IntradayFrequency(mvarFrequency) Then
                    Dim C As New clsCalcIntraday

                    If C.Calc(mvarOpen, mvarHigh, mvarLow, mvarClose, _
                            mvarVolume, mvarDateOfTrade, First, Last, _
                            mvarFrequency) Then
                        mvarOpen = C.Open
                        mvarHigh = C.High
                        mvarLow = C.Low
                        mvarClose = C.Close
                        mvarVolume = C.Volume
                        mvarDateOfTrade = C.Dates
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Value1 returns the closes after any roll-up.
    ''' </summary>
    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarClose
        End Get
    End Property
    '       +------------------------------------------------------------------------+
    '       I    Read Only Properties                                                I
    '       +------------------------------------------------------------------------+

    Public ReadOnly Property Open() As Double()
        Get
            Return mvarOpen
        End Get
    End Property

    Public ReadOnly Property High() As Double()
        Get
            Return mvarHigh
        End Get
    End Property

    Public ReadOnly Property Low() As Double()
        Get
            Return mvarLow
        End Get
    End Property

    Public ReadOnly Property Close() As Double()
        Get
            Return mvarClose
        End Get
    End Property

    Public ReadOnly Property CloseDOWN() As Double()
        Get
            Return mvarCloseDOWN
        End Get
    End Property

    Public ReadOnly Property CloseUP() As Double()
        Get
            Return mvarCloseUP
        End Get
    End Property

    Public ReadOnly Property Volume() As Double()
        Get
            Return mvarVolume
        End Get
    End Property

    Public ReadOnly Property DateOfTrade() As Date()
        Get
            Return mvarDateOfTrade
        End Get
    End Property

    Public ReadOnly Property TimeOfTrade() As TimeSpan()
        Get
            Return mvarTimeOfTrade
        End Get
    End Property

    Public ReadOnly Property OpenInt() As Double()
        Get
            Return mvarOpenInterest
        End Get
    End Property

    ''' <summary>
    ''' Holds the Last index passed to Calc, one less than the row count. It is set before the rows
    ''' are filled.
    ''' </summary>
    Public ReadOnly Property LastRecord() As Integer
        Get
            Return mvarLastRecord
        End Get
    End Property

End Class
