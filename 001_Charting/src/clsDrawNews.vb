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
        ' RecordNum counts the bars from the first one shown, as the other marks' X does.
        For i As Integer = chOpt.FirstRecord To chOpt.LastRecord
            If News.clsGlobals.cNews.NewsOnDate(Ticker, Pricedata.DateOfTrade(i)) Then
                DrawNews(G, chBorders, i - chOpt.FirstRecord)
            End If
        Next
        Return True
    End Function

    Private Sub DrawNews(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByVal RecordNum As Integer)
        Try
            ' A blue "N" box along the top of the chart, centred on the bar.
            X1 = chBorders.LeftSide + (cVar.PxPerDate * RecordNum) - 5
            G.FillRectangle(Brushes.Blue, X1, chBorders.TopOfChart, 11, 12)
            G.DrawString("N", New Font("Arial", 7, FontStyle.Bold), Brushes.White, X1, chBorders.TopOfChart)

        Catch Ex As Exception
            ' Exceptions are logged here rather than passed to the caller.
            SJVars.clsShared.cLog.AddAction(Ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

End Class
