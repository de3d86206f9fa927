Imports SJVars

''' <summary>
''' Money flow index: 100 - 100 / (1 + positive flow / negative flow), where each bar's flow is its
''' typical price times its volume, positive when the typical price rose from the bar before and
''' negative when it fell, summed over the period. Bars before a full period stay 0.
''' </summary>
Public Class clsMFI
    Private mvarMFI() As Double = New Double(0) {}

    Public ReadOnly Property Value1() As Double()
        Get
            Return mvarMFI
        End Get
    End Property

    Public Function CalcMFI(ByVal Typical() As Double, ByVal Volume() As Double, ByVal Period As Integer, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        Try
            ReDim mvarMFI(Typical.Length - 1)
            For i As Integer = Math.Max(FirstPrice, Period) To LastPrice
                Dim PosFlow As Double = 0
                Dim NegFlow As Double = 0
                For j As Integer = i - Period + 1 To i
                    If Typical(j) > Typical(j - 1) Then
                        PosFlow += Typical(j) * Volume(j)
                    ElseIf Typical(j) < Typical(j - 1) Then
                        NegFlow += Typical(j) * Volume(j)
                    End If
                Next
                If NegFlow = 0 Then
                    mvarMFI(i) = If(PosFlow = 0, 50, 100)
                Else
                    mvarMFI(i) = 100 - 100 / (1 + PosFlow / NegFlow)
                End If
            Next
            Return True
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            Return False
        End Try
    End Function
End Class
