' Computes the typical price (the mean of high, low and close) for each bar in a chosen range. It
' exposes the series both through the Indicator interface and through its own property.
Imports System.Math
Imports SJVars

Public Class clsTypical
    Implements Indicator

    Private mvarTypical As Double()

    Public ReadOnly Property Value1() As Double() Implements Indicator.Value1
        Get
            Return mvarTypical
        End Get
    End Property

    Public ReadOnly Property Typical() As Double()
        Get
            Return mvarTypical
        End Get
    End Property

    Public Function CalcTypical(ByVal Lows As Double(), ByVal Highs As Double(), ByVal Closes As Double(), ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Dim blnReturn As Boolean = False
        Try
            Dim index As Integer

            Dim intArraySize As Integer = Closes.Length
            ' The array is sized to match Closes, so bars outside FirstPrice..LastPrice keep 0.
            ReDim mvarTypical(intArraySize - 1)

            For index = FirstPrice To LastPrice
                ' Example: high 12, low 9 and close 12 give 33 / 3 = 11.
                mvarTypical(index) = (Highs(index) + Lows(index) + Closes(index)) / 3
            Next
            blnReturn = True
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

        Return blnReturn
    End Function

End Class
