''' <summary>
''' Program-wide helpers.
''' </summary>
Public Class clsSubs
    Public Function AppVersion() As String
        ' Falls back to this library's own assembly when there is no entry assembly, so a version
        ' is still read.
        Dim asm As Reflection.Assembly = If(Reflection.Assembly.GetEntryAssembly(), Reflection.Assembly.GetExecutingAssembly())
        Return asm.GetName.Version.ToString
    End Function

    Public Shared Sub BusyMouse()
        Cursor.Current = Cursors.WaitCursor
    End Sub

    Public Shared Sub NormalMouse()
        Cursor.Current = Cursors.Default
    End Sub
End Class
