''' <summary>
''' Holds LongestPeriod, a single integer shared across the program.
''' </summary>
Public Module modGlobals

    Public LongestPeriod As Integer

End Module
