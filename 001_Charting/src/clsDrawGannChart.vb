' Keeps the chart variables it was built with, a label font field and a 7-point size, and offers
' Draw over graphics, borders, options and price data passed by value; the Boolean result starts
' False and any exception is logged to cLog.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports SJVars
Imports SJVars.clsShared
Imports FCGlobals.FCSubs
Imports Parser
Imports Lines

Public Class clsDrawGannChart : Inherits clsCommon

    Private cVar As clsChartVariables

#Region "Constructors"
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub
#End Region

#Region "Private Data"
    Private LabelFont As Font
    Private FontSize As Integer = 7
#End Region

    Public Function Draw(ByRef G As Graphics, _
                         ByRef chBorders As clsChartBorders, _
                         ByRef chOpt As clsChartOptions, _
                         ByVal PriceData As clsPriceData _
                           ) As Boolean

        Dim Result As Boolean = False   ' Assume the worst

        Try

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

        Return Result

    End Function

End Class
