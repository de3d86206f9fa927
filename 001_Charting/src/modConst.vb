''' <summary>
''' The strip above a chart (picFloat) is this many times the details font size high: two lines
''' of a 7 point font give the 21 pixels that a new chart starts with.
''' </summary>
Friend Module modConst
    Friend Const PicFloatMultiplier As Single = 3
End Module
