' Holds fields for a point-and-figure chart: grid counts and sizes, month tracking, a font and
' brush, and references to borders, point-and-figure data and a Graphics object. Its constructor
' stores only the shared chart variables.
Imports System
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Math

Public Class clsDrawPF
    Inherits clsCommon
    Private cVar As clsChartVariables
    Private Month As Integer
    Private PrevMonth As Integer
    Private Boxsize As Integer
    Private Cols As Integer
    Private Rows As Integer
    Private ColWidth As Double
    Private RowHeight As Double
    Private LocalBorders As clsChartBorders
    Private LocalPFData As IndicatorsPro.clsPointAndFigure
    Private LocalG As Drawing.Graphics
    Dim F As New Font("Times New Roman", 10)
    Dim Br As SolidBrush
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub


End Class
