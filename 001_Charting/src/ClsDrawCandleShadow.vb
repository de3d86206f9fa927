' Holds the shared clsChartVariables; Draw only sets its result to False and draws nothing on the
' Graphics passed in.
Imports Parser

Public Class clsDrawCandleShadow
    Inherits clsCommon
    Private cVar As clsChartVariables
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub
#Region "Drawing Code"
    Public Function Draw(ByRef G As System.Drawing.Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As clsPriceData)

        Draw = False

    End Function
#End Region
End Class
