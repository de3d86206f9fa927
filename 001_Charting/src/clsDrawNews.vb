''' <summary>
''' Keeps the chart variables passed in at construction for use by its news-drawing members.
''' </summary>
Public Class clsDrawNews
    Inherits clsCommon
    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal Pricedata As Parser.clsPriceData, ByVal Ticker As String) As Boolean

    End Function

    Private Sub DrawNews(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByVal RecordNum As Integer)
        Try

        Catch Ex As Exception
            ' Exceptions are logged here rather than passed to the caller.
            SJVars.clsShared.cLog.AddAction(Ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

End Class
