''' <summary>
''' When the program was built.
''' </summary>
Public Module modFCPDate
    ''' <summary>
    ''' The build date of the program's files, taken from this library's file.
    ''' </summary>
    Public ReadOnly Property CompileDate() As Date
        Get
            Return IO.File.GetLastWriteTime(GetType(modFCPDate).Assembly.Location)
        End Get
    End Property
End Module
