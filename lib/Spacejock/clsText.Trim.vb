Partial Public Class clsText
    ''' <summary>
    ''' Drops spaces, tabs, line breaks and zero characters from the end of Text.
    ''' </summary>
    Public Sub EatCrapFromEnd(ByRef Text As String)
        Text = Text.TrimEnd(" "c, vbTab(0), vbCr(0), vbLf(0), Chr(0))
    End Sub

    ''' <summary>
    ''' Text without the spaces, tabs, line breaks and zero characters at either end.
    ''' </summary>
    Public Function cTrim(ByVal Text As String) As String
        Return Text.Trim(" "c, vbTab(0), vbCr(0), vbLf(0), Chr(0))
    End Function
End Class
