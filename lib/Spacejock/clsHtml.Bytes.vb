Partial Public Class clsHtml
    ''' <summary>
    ''' The text of a fixed-length byte field: up to the first zero byte, trailing spaces dropped.
    ''' </summary>
    Public Function ByteArrayToString(ByVal Bytes() As Byte) As String
        Dim Text As String = System.Text.Encoding.Default.GetString(Bytes)
        If Text.Contains(Chr(0)) Then Text = Text.Substring(0, Text.IndexOf(Chr(0)))
        Return Text.TrimEnd(" "c)
    End Function
End Class
