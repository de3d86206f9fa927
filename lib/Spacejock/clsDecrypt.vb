''' <summary>
''' Stand-in for the registration decryption, which is not part of this source: it never gives
''' registration details back, so User.clsDetails always refuses.
''' </summary>
Public Class clsDecrypt
    Public Sub New(ByVal LoggingClass As clsLog)
    End Sub

    Public Function DecryptWithUnwrap(ByVal Ascii As Boolean, ByVal Data As String) As String
        Return ""
    End Function
End Class
