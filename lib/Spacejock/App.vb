''' <summary>
''' Facts about the running program.
''' </summary>
Public Class App
    ''' <summary>
    ''' The program's version as major.minor.build.
    ''' </summary>
    Public Shared ReadOnly Property Version() As String
        Get
            Dim asm As Reflection.Assembly = If(Reflection.Assembly.GetEntryAssembly(), Reflection.Assembly.GetExecutingAssembly())
            Return asm.GetName.Version.ToString(3)
        End Get
    End Property
End Class
