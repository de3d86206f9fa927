''' <summary>
''' Lets the window messages run during long work.
''' </summary>
Public Class cDelay
    Public Shared Sub DoEvents()
        Application.DoEvents()
    End Sub

    Private Shared mvarLastEvents As Date = Date.MinValue

    ''' <summary>
    ''' Lets the messages run at most ten times a second, for tight loops.
    ''' </summary>
    Public Shared Sub RegularDoEvents()
        If (Now - mvarLastEvents).TotalMilliseconds >= 100 Then
            mvarLastEvents = Now
            Application.DoEvents()
        End If
    End Sub

    Public Shared Sub DoEventsForced()
        mvarLastEvents = Now
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Waits Seconds while the messages run.
    ''' </summary>
    Public Shared Sub Delay(ByVal Seconds As Double)
        Dim Until As Date = Now.AddSeconds(Seconds)
        While Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub
End Class
