''' <summary>
''' Holds the shared constant MaxSEWindowCount, set to two.
''' </summary>
Module modConst

    Public Const MaxSEWindowCount As Integer = 2

End Module
