''' <summary>
''' Holds the shared clsChartVariables and a clsFindHighLow helper; Draw has no body beyond a local
''' flag, so it returns False and draws nothing.
''' </summary>
Public Class clsDrawCCI
    Inherits clsCommon

    Private cVar As clsChartVariables
    Private cHighLow As New Indicators.clsFindHighLow

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

#Region "Draw Methods"

    Public Function Draw(ByRef G As System.Drawing.Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As Parser.clsPriceData) As Boolean

        Dim OK As Boolean = False

    End Function
#End Region

End Class
