' Declares a single private dividend-drawing routine taking a chart object, dividend number,
' borders, record number and line colour.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports SJVars
Imports SJVars.clsShared
Imports Lines

Public Class clsDrawExDiv

    Private Sub DrawDividend(ByRef Chart1 As Object, ByVal DivNumber As Integer, ByRef chBorders As clsChartBorders, ByVal RecordNum As Integer, ByVal LineColour As Color)

    End Sub

End Class
