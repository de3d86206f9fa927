' Returns the percent change from SecondPrice to FirstPrice, e.g. 110 against 100 gives 10; a zero
' SecondPrice yields -100.
Imports SJVars
Public Class clsROC
    Public Function Calc(ByVal FirstPrice As Double, ByVal SecondPrice As Double) As Double
        Try
            If SecondPrice = 0.0# Then
                Calc = -100.0#
            Else
                Calc = (FirstPrice - SecondPrice) / SecondPrice * 100
            End If
        Catch ex As Exception

        End Try
    End Function
End Class
