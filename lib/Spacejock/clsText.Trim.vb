Partial Public Class clsText
    ''' <summary>
    ''' Drops spaces, tabs, line breaks and zero characters from the end of Text.
    ''' </summary>
    Public Sub EatCrapFromEnd(ByRef Text As String)
        Text = Text.TrimEnd(" "c, vbTab(0), vbCr(0), vbLf(0), Chr(0))
    End Sub
End Class
