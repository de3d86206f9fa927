' Holds one shared clsNews instance that any code can reach without passing it around.
Option Strict Off
Option Explicit On


Public Class clsGlobals
    Public Shared cNews As clsNews
End Class
