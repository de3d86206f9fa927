''' <summary>
''' Program-wide helpers.
''' </summary>
Public Class clsSubs
    Public Function AppVersion() As String
        Dim asm As Reflection.Assembly = If(Reflection.Assembly.GetEntryAssembly(), Reflection.Assembly.GetExecutingAssembly())
        Return asm.GetName.Version.ToString
    End Function
End Class
