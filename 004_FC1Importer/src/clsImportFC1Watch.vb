''' <summary>
''' Takes the older program's watchlist titles (WatchList1Name to WatchList20Name in its
''' FCharts.ini) into the watchlists; which companies are in each came with the company records.
''' </summary>
Public Class clsImportFC1Watch
    Public Function ImportFC1Watch(ByVal FC1DataFolder As String) As Boolean
        Dim cIni As New Spacejock.clsSettings(SJVars.clsShared.cLog)
        Dim cWL As WatchIndex.clsWatchListItem
        Dim Title As String

        cIni.LoadSettings(IO.Path.Combine(FC1DataFolder, "FCharts.ini"))
        For I As Integer = 1 To 20
            Title = cIni.sGet("WatchList" & I & "Name", "")
            If Title <> "" Then
                cWL = WatchIndex.clsGlobals.cWLs.WLByID(I)
                cWL.Title = Title
                WatchIndex.clsGlobals.cWLs.UpdateWL(cWL)
            End If
        Next
        Return WatchIndex.clsGlobals.cWLs.SaveWatchlists()
    End Function
End Class
