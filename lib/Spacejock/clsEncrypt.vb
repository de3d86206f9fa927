''' <summary>
''' Stand-in for the registration encryption, which is not part of this source: it gives nothing
''' back.
''' </summary>
Public Class clsEncrypt
    Public Sub New(ByVal LoggingClass As clsLog)
    End Sub

    Public Function CryptStringWithXOR(ByVal Ascii As Boolean, ByVal Data As String, ByVal Key As String) As String
        Return ""
    End Function
End Class
