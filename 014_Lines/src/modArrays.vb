' Five public module arrays, each with ten slots indexed 0 through 9, are shared program-wide.
Option Strict Off
Option Explicit On

Public Module modArrays
    Public FibPercent(9) As Single
    Public FibColour(9) As Color
    Public FibDotted(9) As Boolean
    Public FanAngle(9) As Single
    Public FanColour(9) As Color
End Module
