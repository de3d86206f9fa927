' Finds the highest and lowest values, and their indexes, across an index range of one, two or
' three parallel arrays, keeping the results in fields read through four properties. Each scan
' seeds from FirstRecord and moves an index only when a strictly new extreme appears, so ties keep
' the earliest index. The FindHighLowBetween overloads zero the stored amounts first. The
' three-array FindHighLowBetweenNoReset folds non-zero amounts from a previous call into its seed,
' while the two-array one always reseeds from FirstRecord. Each search returns False at once when
' an array is Nothing, and returns False after logging any exception.
Imports SJVars
Imports System.Reflection
Public Class clsFindHighLow
    Private mvarLowestAmt As Double
    Private mvarHighestAmt As Double
    Private mvarIndexOfLow As Integer
    Private mvarIndexOfHigh As Integer

    Public ReadOnly Property HighestHigh() As Double
        Get
            Return mvarHighestAmt
        End Get
    End Property

    Public ReadOnly Property LowestLow() As Double
        Get
            Return mvarLowestAmt
        End Get
    End Property
    Public ReadOnly Property IndexOfLow() As Integer
        Get
            Return mvarIndexOfLow
        End Get
    End Property

    Public ReadOnly Property IndexOfHigh() As Integer
        Get
            Return mvarIndexOfHigh
        End Get
    End Property

    ''' <summary>
    ''' Values 5, 7, 7, 3 over indexes 0 to 3 give a high of 7 at index 1 and a low of 3 at index 3.
    ''' If LastRecord is below FirstRecord, the loop is skipped and both results are the FirstRecord
    ''' value.
    ''' </summary>
    Public Function FindHighLowBetween(ByVal DataArray() As Double, _
            ByVal FirstRecord As Integer, _
            ByVal LastRecord As Integer) As Boolean
        Dim I As Integer
        Dim dblHighestNow As Double
        Dim dblLowestNow As Double

        mvarLowestAmt = 0
        mvarHighestAmt = 0
        FindHighLowBetween = False
        ' This exit leaves both amounts at 0 but keeps the indexes from the previous call.
        If DataArray Is Nothing Then Exit Function
        Try
            mvarLowestAmt = DataArray(FirstRecord)
            mvarHighestAmt = DataArray(FirstRecord)
            mvarIndexOfHigh = FirstRecord
            mvarIndexOfLow = FirstRecord
            For I = FirstRecord + 1 To LastRecord
                ' The amounts from before the update are kept so that an index moves only when Min
                ' or Max actually changes the amount.
                dblHighestNow = mvarHighestAmt
                dblLowestNow = mvarLowestAmt
                mvarLowestAmt = Math.Min(mvarLowestAmt, DataArray(I))
                mvarHighestAmt = Math.Max(mvarHighestAmt, DataArray(I))
                If mvarLowestAmt <> dblLowestNow Then
                    mvarIndexOfLow = I
                End If
                If mvarHighestAmt <> dblHighestNow Then
                    mvarIndexOfHigh = I
                End If
            Next I
            FindHighLowBetween = True
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod())
        End Try
    End Function

    ''' <summary>
    ''' The two-array scan below reseeds both amounts from FirstRecord, so zeroing them here does
    ''' not change its result.
    ''' </summary>
    Public Function FindHighLowBetween(ByVal DataArray1() As Double, _
            ByVal DataArray2() As Double, _
            ByVal FirstRecord As Integer, _
            ByVal LastRecord As Integer) As Boolean
        mvarLowestAmt = 0
        mvarHighestAmt = 0
        FindHighLowBetween = FindHighLowBetweenNoReset(DataArray1, DataArray2, _
             FirstRecord, LastRecord)
    End Function

    ''' <summary>
    ''' Seeds from the larger and smaller of the two values at FirstRecord without reading the
    ''' stored amounts, then widens them with both arrays at each later index.
    ''' </summary>
    Public Function FindHighLowBetweenNoReset(ByVal DataArray1() As Double, _
            ByVal DataArray2() As Double, _
            ByVal FirstRecord As Integer, _
            ByVal LastRecord As Integer) As Boolean
        Dim I As Integer
        Dim dblHighestNow As Double
        Dim dblLowestNow As Double

        FindHighLowBetweenNoReset = False
        If DataArray1 Is Nothing Then Exit Function
        If DataArray2 Is Nothing Then Exit Function
        Try
            mvarLowestAmt = clsShared.cMath.SetToMin(DataArray1(FirstRecord), _
                DataArray2(FirstRecord))
            mvarHighestAmt = clsShared.cMath.SetToMax(DataArray1(FirstRecord), _
                DataArray2(FirstRecord))
            mvarIndexOfHigh = FirstRecord
            mvarIndexOfLow = FirstRecord
            For I = FirstRecord + 1 To LastRecord
                dblHighestNow = mvarHighestAmt
                dblLowestNow = mvarLowestAmt
                mvarHighestAmt = clsShared.cMath.SetToMax(mvarHighestAmt, _
                    DataArray1(I), DataArray2(I))
                mvarLowestAmt = clsShared.cMath.SetToMin(mvarLowestAmt, _
                    DataArray1(I), DataArray2(I))
                If mvarLowestAmt <> dblLowestNow Then
                    mvarIndexOfLow = I
                End If
                If mvarHighestAmt <> dblHighestNow Then
                    mvarIndexOfHigh = I
                End If
            Next I
            FindHighLowBetweenNoReset = True
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod())
        End Try
    End Function

    ''' <summary>
    ''' Zeroing first makes the three-array scan start fresh instead of folding in the previous
    ''' result.
    ''' </summary>
    Public Function FindHighLowBetween(ByVal DataArray1() As Double, _
            ByVal DataArray2() As Double, _
            ByVal DataArray3() As Double, _
            ByVal FirstRecord As Integer, _
            ByVal LastRecord As Integer) As Boolean
        mvarLowestAmt = 0
        mvarHighestAmt = 0
        FindHighLowBetween = FindHighLowBetweenNoReset(DataArray1, DataArray2, _
            DataArray3, FirstRecord, LastRecord)
    End Function

    Public Function FindHighLowBetweenNoReset(ByVal DataArray1() As Double, _
            ByVal DataArray2() As Double, _
             ByVal DataArray3() As Double, _
            ByVal FirstRecord As Integer, _
            ByVal LastRecord As Integer) As Boolean
        Dim I As Integer
        Dim dblHighestNow As Double
        Dim dblLowestNow As Double

        FindHighLowBetweenNoReset = False
        If DataArray1 Is Nothing Then Exit Function
        If DataArray2 Is Nothing Then Exit Function
        If DataArray3 Is Nothing Then Exit Function
        Try
            ' A stored amount of 0 means there is no earlier result, so the seed comes from the
            ' three values at FirstRecord alone. A non-zero amount is carried in, so a later call
            ' over another range keeps the earlier extreme while it is still the most extreme.
            If mvarLowestAmt = 0 Then 'first record
                mvarLowestAmt = clsShared.cMath.SetToMin(DataArray1(FirstRecord), _
                    DataArray2(FirstRecord), DataArray3(FirstRecord))
            Else
                mvarLowestAmt = clsShared.cMath.SetToMin(mvarLowestAmt, _
                DataArray1(FirstRecord), DataArray2(FirstRecord), _
                DataArray3(FirstRecord))
            End If
            If mvarHighestAmt = 0 Then 'first record
                mvarHighestAmt = clsShared.cMath.SetToMax(DataArray1(FirstRecord), _
                    DataArray2(FirstRecord), DataArray3(FirstRecord))
            Else
                mvarHighestAmt = clsShared.cMath.SetToMax(mvarHighestAmt, _
                    DataArray1(FirstRecord), DataArray2(FirstRecord), DataArray3(FirstRecord))
            End If
            ' The indexes are set to FirstRecord on every call, even when the carried amount came
            ' from an earlier range.
            mvarIndexOfHigh = FirstRecord
            mvarIndexOfLow = FirstRecord
            For I = FirstRecord + 1 To LastRecord
                dblHighestNow = mvarHighestAmt
                dblLowestNow = mvarLowestAmt
                mvarHighestAmt = clsShared.cMath.SetToMax(mvarHighestAmt, _
                    DataArray1(I), DataArray2(I), DataArray3(I))
                mvarLowestAmt = clsShared.cMath.SetToMin(mvarLowestAmt, _
                    DataArray1(I), DataArray2(I), DataArray3(I))
                If mvarLowestAmt <> dblLowestNow Then
                    mvarIndexOfLow = I
                End If
                If mvarHighestAmt <> dblHighestNow Then
                    mvarIndexOfHigh = I
                End If
            Next I
            FindHighLowBetweenNoReset = True
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod())
        End Try
    End Function

End Class
