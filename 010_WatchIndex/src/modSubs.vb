''' <summary>
''' Helpers of the watchlist and index forms.
''' </summary>
Public Module modSubs
    ''' <summary>
    ''' Fills clsGlobals.IndexTitle and IndexCode 1 to 10 from the settings, a missing one taking
    ''' the name that frmSetupIndexTitles saves for a blank slot ("Index 3", "IDX3").
    ''' </summary>
    Public Sub LoadIndexTitles()
        For i As Integer = 1 To 10
            clsGlobals.IndexTitle(i) = SJVars.clsShared.cSettings.sGet("IndexTitle" & i, "Index " & i)
            clsGlobals.IndexCode(i) = SJVars.clsShared.cSettings.sGet("IndexCode" & i, "IDX" & i)
        Next i
    End Sub
End Module
