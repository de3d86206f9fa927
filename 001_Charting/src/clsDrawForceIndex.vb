' Keeps the chart variables from its constructor and one clsFindHighLow instance per drawer; Draw
' takes graphics, borders, options and price data and returns a plain Boolean, False unless set,
' logging any exception to cLog.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports SJVars
Imports SJVars.clsShared
Imports FCGlobals.FCSubs
Imports Parser
Imports Lines

Public Class clsDrawForceIndex : Inherits clsCommon

    Private cVar As clsChartVariables

#Region "Constructors"
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

#End Region


#Region "Private Data"
    ''' <summary>
    ''' Created with the instance, so repeated draws reuse the same finder.
    ''' </summary>
    Private cHighLow As New Indicators.clsFindHighLow
#End Region
    
#Region "Draw"
    Public Function Draw(ByRef G As Graphics, _
                         ByRef chBorders As clsChartBorders, _
                         ByRef chOpt As clsChartOptions, _
                         ByRef PriceData As clsPriceData) _
        As Boolean

        Dim Result = False  ' Assume the worst

        Try

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

        Return Result

    End Function
#End Region    

End Class
