' Copies loaded settings into shared variables, forcing the draw widths back to defaults when they
' fall outside allowed ranges, then loads the rating and index titles. SetPrecision stores the
' price decimal places.
Imports Lines.modStack
Imports Lines.modSubs
Imports Lines.modVar
Imports SJVars.clsShared
Imports FCGlobals.FCVar
Imports Ratings.modShared
Module modSettingsLoad

    Public Sub CopyLoadedSettingsToVariables()
        ' A failing line, such as CInt on a non-numeric setting, is skipped, and the variable
        ' keeps its earlier value.
        On Error GoTo ErrOut
        Dim DefVol(3) As String
        Dim DefGrp(3) As String
        InitArrays()
        ScreenDrawWidth = CInt(cSettings.sGet("ScreenDrawWidth", 1))
        ' Screen width must be 1 or 2; for example, a stored 3 becomes 1.
        If ScreenDrawWidth <= 0 Or ScreenDrawWidth >= 3 Then ScreenDrawWidth = 1
        PrinterDrawWidth = CInt(cSettings.sGet("PrinterDrawWidth", 2))
        ' Printer width must be 1 to 4; any other value becomes 2.
        If PrinterDrawWidth <= 0 Or PrinterDrawWidth >= 5 Then PrinterDrawWidth = 2

        ShowToolTips = CBool(cSettings.sGet("ShowToolTips", True))
        ShowPriceAtMouse = CBool(cSettings.sGet("ShowPriceAtMouse", True))
        TrendlineThickness = CInt(cSettings.sGet("TrendLineThickness", 1))
        DebugLogging = CBool(cSettings.sGet("DebugLogging", False))
        LoadRatingTitles()
        WatchIndex.modSubs.LoadIndexTitles()
        Exit Sub

ErrOut: Resume Next
    End Sub

    ''' <summary>
    ''' The decimal places for prices: -1 none, 0 automatic.
    ''' </summary>
    Public Sub SetPrecision(ByVal Places As Short)
        Precision = Places
    End Sub
End Module
