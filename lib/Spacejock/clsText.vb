''' <summary>
''' Text helpers.
''' </summary>
Public Class clsText
    ''' <summary>
    ''' True when Find is in Text, case ignored.
    ''' </summary>
    Public Function StringContains(ByVal Text As String, ByVal Find As String) As Boolean
        Return InStr(1, Text, Find, CompareMethod.Text) > 0
    End Function
End Class
