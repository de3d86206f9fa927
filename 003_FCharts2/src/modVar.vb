''' <summary>
''' Holds program-wide settings and flags as public module fields that any code in the project can
''' reach unqualified. Only BourseName has an initializer, so every other field keeps its type's
''' default until some code assigns it.
''' </summary>
Module modVar
    Public RunOnExit As String
    Public TrialVersion As Boolean
    Public WaitForMKTImport As Boolean
    Public NoDaoRuntimes As Boolean
    Public SimVersion As Boolean
    Public BodhiDB As Boolean 'Use a bodhiDB database
    Public BourseName As String = ""
    Public STARTUPOK As Boolean
    Public ImportPath As String
    Public UserDBPath As String
    Public MultiPriceTables As Boolean
    Public TrendlineThickness As Integer
    Public DebugLogging As Boolean
    Public Expiry As Date
    Public OutputAll As Boolean
    Public DisplayOutput As Integer
    Public ShowToolTips As Boolean
    Public ScreenDrawWidth As Integer
    Public PrinterDrawWidth As Integer
    Public CBLPeriods As Integer
    Public Precision As Short
End Module
