''' <summary>
''' The user's standard folders.
''' </summary>
Public Class clsSpecialFolders
    Public Sub New()
    End Sub

    Public Sub New(ByVal LoggingClass As clsLog)
    End Sub

    Public ReadOnly Property MyDocsFolder() As String
        Get
            ' The Documents folder of the user the program runs as, looked up on each read.
            Return Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        End Get
    End Property
End Class
