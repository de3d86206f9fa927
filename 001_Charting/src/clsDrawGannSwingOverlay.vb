' Stores the chart variables from its constructor and declares up and down pens; Draw accepts
' graphics, borders, options and price data and returns False, boxed as Object, on each call.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports SJVars
Imports SJVars.clsShared
Imports Parser
Imports Lines
Imports FCGlobals.FCSubs

Public Class clsDrawGannSwingOverlay : Inherits clsCommon

    Private cVar As clsChartVariables

#Region "Constructors"
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

#End Region

#Region "Private Data"
    Dim DownPen As Pen
    Dim UpPen As Pen
#End Region

    Public Function Draw(ByRef G As Graphics, _
                         ByRef chBorders As clsChartBorders, _
                         ByRef chOpt As clsChartOptions, _
                         ByRef PriceData As clsPriceData _
                        ) As Object
        Return False
    End Function

End Class
