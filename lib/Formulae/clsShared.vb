''' <summary>
''' The formula and UDI stores shared by every part, beside the common SJVars instances.
''' </summary>
Public Class clsShared
    Inherits SJVars.clsShared

    Public Shared FormulaDB As New clsFormulaDB
    Public Shared UDIDB As New clsUDIDB
End Class
