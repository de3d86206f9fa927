''' <summary>
''' Gives forms the user interface font of the system.
''' </summary>
Public Class clsFormFont
    ''' <summary>
    ''' The font the system uses for dialogs and messages.
    ''' </summary>
    Public ReadOnly Property DefaultUIFont() As Font
        Get
            Return SystemFonts.MessageBoxFont
        End Get
    End Property

    ''' <summary>
    ''' Sets the form's font, which its controls take unless they set their own.
    ''' </summary>
    Public Sub SetFormFont(ByVal Frm As Form, ByVal FontName As String, ByVal FontSize As Single)
        Frm.Font = New Font(FontName, FontSize)
    End Sub
End Class
