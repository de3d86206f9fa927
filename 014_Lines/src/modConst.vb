Public Module modConst
    ''' <summary>
    ''' Pen style codes 0, 2, 3 and 4; no constant is defined for 1.
    ''' </summary>
    Public Const vbSolid As Integer = 0
    'The Pen is solid.
    Public Const vbDot As Integer = 2
    'The Pen is dotted.
    Public Const vbDashDot As Integer = 3
    'The Pen has alternating dashes and dots.
    Public Const vbDashDotDot As Integer = 4
    'The Pen has alternating 1 dashes and two dots.
End Module
