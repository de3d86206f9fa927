' Declares DrawHFibLines2, taking a bitmap, an HFib2 collection, a mode, borders and an Inverse
' flag, and CalcHFibLines2, taking the collection and two X/Y points.
Imports System.Drawing

Public Class clsDrawHFibLines

    Public Sub DrawHFibLines2(ByRef pbChart As Bitmap, ByRef HFib2 As Collection, ByVal mMode As FCGlobals.eModes, ByRef chBorders As clsChartBorders, _
                              ByVal Inverse As Boolean)

    End Sub

    Public Sub CalcHFibLines2(ByRef HFib2 As Collection, ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double)

    End Sub

End Class
