''' <summary>
''' What a chart's mouse is doing with a drawn line. A chart starts idle, at emNoDrawing (0).
''' </summary>
Public Enum eModes
    emNoDrawing = 0
    emNewLineStartDrawNext = 1
    emLSRStartDrawNext = 2
    emMovingEndPoint = 3
    emMovingLine = 4
    emPitchfork = 5
    emSelected = 6
End Enum
