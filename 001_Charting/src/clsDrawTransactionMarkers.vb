' Holds the shared chart variables, a dark green and a red brush-and-pen pair, and a coordinate
' converter, each created once per instance.
Option Explicit On
Imports Lines
Imports Spacejock
Imports Layouts
Imports Parser
Imports CompanyDB2
Public Class clsDrawTransactionMarkers
    Inherits clsCommon
    Private cVar As clsChartVariables
    Private GreenBrush As New SolidBrush(cColours.DarkGreenInk)
    Private GreenPen As New Pen(cColours.DarkGreenInk)
    Private RedBrush As New SolidBrush(cColours.RedInk)
    Private RedPen As New Pen(cColours.RedInk)
    Private cConv As New clsConvertCoords
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        Me.cVar = VariablesClass
    End Sub
End Class
