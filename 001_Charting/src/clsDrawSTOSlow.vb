''' <summary>
''' Keeps the chart variables passed to its constructor; its Draw method accepts graphics, borders,
''' options and price data and returns False.
''' </summary>
Public Class clsDrawSTOSlow
    Inherits clsCommon
    Private cVar As clsChartVariables
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        Me.cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As System.Drawing.Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByRef PriceData As Parser.clsPriceData) As Boolean
        Return False
    End Function

End Class
