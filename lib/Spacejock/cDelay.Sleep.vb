Partial Public Class cDelay
    ''' <summary>
    ''' Waits Seconds without letting the messages run (for background work).
    ''' </summary>
    Public Shared Sub Sleep(ByVal Seconds As Double)
        Threading.Thread.Sleep(CInt(Seconds * 1000))
    End Sub
End Class
