Partial Public Class clsSubs
    ''' <summary>
    ''' Shows that work runs in the background while the program can still be used.
    ''' </summary>
    Public Sub BackgroundMouse()
        Cursor.Current = Cursors.AppStarting
    End Sub

    Public Sub BusyBGmouse()
        BackgroundMouse()
    End Sub

    ''' <summary>
    ''' True when running under a debugger.
    ''' </summary>
    Public Function InIDE() As Boolean
        Return Debugger.IsAttached
    End Function
End Class
