''' <summary>
''' Lets the window messages run during long work.
''' </summary>
Public Class cDelay
    Public Shared Sub DoEvents()
        Application.DoEvents()
    End Sub
End Class
