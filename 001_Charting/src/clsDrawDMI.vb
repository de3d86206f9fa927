' Stores the chart variables given at construction and exposes Draw over graphics, borders,
' options and price data, returning a Boolean flag boxed as an Object.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports SJVars
Imports SJVars.clsShared
Imports FCGlobals.FCSubs
Imports Parser
Imports Lines

Public Class clsDrawDMI : Inherits clsCommon

    Private cVar As clsChartVariables

#Region "Constructors"
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

#End Region
    
#Region "Draw"
    Public Function Draw(ByRef G As Graphics, _
                         ByRef chBorders As clsChartBorders, _
                         ByRef chOpt As clsChartOptions, _
                         ByRef PriceData As clsPriceData) _
        As Object

        Dim Result = False  ' Assume the worst

        Try

        Catch ex As Exception
            ' Any exception is recorded in cLog with the current method and swallowed, leaving the
            ' flag False.
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

        Return Result

    End Function
#End Region

End Class
