Imports SJVars

''' <summary>
''' Floor-trader pivot levels for each bar, worked from the bar before it: pivot P = that bar's
''' typical price, Res1 = 2P - Low, Supp1 = 2P - High, Res2 = P + range, Supp2 = P - range,
''' Res3 = High + 2(P - Low), Supp3 = Low - 2(High - P).
''' </summary>
Public Class clsPivotPoints
    ''' <summary>
    ''' These arrays have no initializer, so the properties return Nothing until Calc has run once.
    ''' </summary>
    Private mvarSupp1(), mvarSupp2(), mvarSupp3() As Double
    Private mvarRes1(), mvarRes2(), mvarRes3() As Double

    Public ReadOnly Property Supp1() As Double()
        Get
            Return mvarSupp1
        End Get
    End Property
    Public ReadOnly Property Supp2() As Double()
        Get
            Return mvarSupp2
        End Get
    End Property
    Public ReadOnly Property Supp3() As Double()
        Get
            Return mvarSupp3
        End Get
    End Property
    Public ReadOnly Property Res1() As Double()
        Get
            Return mvarRes1
        End Get
    End Property
    Public ReadOnly Property Res2() As Double()
        Get
            Return mvarRes2
        End Get
    End Property
    Public ReadOnly Property Res3() As Double()
        Get
            Return mvarRes3
        End Get
    End Property

    ''' <summary>
    ''' The six arrays are sized to Typical. Low and High must reach at least index LastPrice - 1,
    ''' and bars outside FirstPrice..LastPrice stay 0.
    ''' </summary>
    Public Function Calc(ByVal Typical() As Double, ByVal Low() As Double, ByVal High() As Double, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Try
            Dim n As Integer = Typical.Length - 1
            ReDim mvarSupp1(n) : ReDim mvarSupp2(n) : ReDim mvarSupp3(n)
            ReDim mvarRes1(n) : ReDim mvarRes2(n) : ReDim mvarRes3(n)
            ' The loop starts at 1 or later because each bar is worked from the bar before it, so
            ' bar 0 is always left at 0.
            For i As Integer = Math.Max(FirstPrice, 1) To LastPrice
                ' For example, if the bar before has High 12, Low 8 and P 10, this bar gets Res1
                ' 12, Supp1 8, Res2 14, Supp2 6, Res3 16 and Supp3 4.
                Dim P As Double = Typical(i - 1)
                Dim H As Double = High(i - 1)
                Dim L As Double = Low(i - 1)
                mvarRes1(i) = 2 * P - L
                mvarSupp1(i) = 2 * P - H
                mvarRes2(i) = P + (H - L)
                mvarSupp2(i) = P - (H - L)
                mvarRes3(i) = H + 2 * (P - L)
                mvarSupp3(i) = L - 2 * (H - P)
            Next
            Return True
        Catch ex As Exception
            ' On an exception, such as an index past the end of Low or High, the arrays keep
            ' whatever was filled so far and False is returned.
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            Return False
        End Try
    End Function
End Class
