''' <summary>
''' Drawing modes for chart lines and annotations, numbered 0 to 24; LineName gives display names
''' for only some of them, and every other mode maps to "Unknown".
''' </summary>
Public Enum eLineModes As Integer
    ePlain = 0
    eInfinite = 1
    eVFib = 2
    eHFib = 3
    eBox = 4
    eFan = 5
    eParallel = 6
    eArc = 7
    eCircle = 8
    eEllipse = 9
    eAPF = 10
    eComment = 11
    eLSQR = 12
    eFixedParallel = 13
    ePeak = 14
    eTrough = 15
    eTargets = 16
    eDotted = 17
    eDashed = 18
    eLabel = 19
    eText = 20
    eDateGridLine = 21
    eHorizontalLine = 22
    eSupportResistance = 23
    eFibCircles = 24
End Enum
