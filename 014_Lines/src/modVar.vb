' Line counts that InitArrays fills from settings, defaulting to 6 and 9.
Option Strict On
Option Explicit On
Public Module modVar

    Public TotalFibLines As Integer
    Public TotalFanLines As Integer

End Module
