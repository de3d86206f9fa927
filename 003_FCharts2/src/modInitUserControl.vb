''' <summary>
''' Declares InitUserControl, a routine with an empty body.
''' </summary>
Public Module modInitUserControl

    Public Sub InitUserControl()

    End Sub

End Module
