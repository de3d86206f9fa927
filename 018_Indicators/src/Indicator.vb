''' <summary>
''' Contract for types exposing a read-only Double array through Value1.
''' </summary>
Public Interface Indicator
    ReadOnly Property Value1() As Double()
End Interface
