Imports System.Net

Partial Public Class clsInternet
    Public Event ErrorMsg(ByVal Message As String)

    Private mvarClient As WebClient

    ''' <summary>
    ''' Saves the page at Url to Filename: True when saved, False when it could not be fetched
    ''' (the reason is raised as ErrorMsg, and shown when ShowErrors is set).
    ''' </summary>
    Public Function DownloadFile(ByVal Settings As clsSettings, ByVal Url As String, ByVal Filename As String, ByVal ShowErrors As Boolean) As Boolean
        Try
            mvarClient = New WebClient
            Dim proxy As String = CStr(Settings.sGet("ProxyAddress", ""))
            If proxy <> "" Then mvarClient.Proxy = New WebProxy(proxy, CInt(Settings.sGet("ProxyPort", 80)))
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.GetFullPath(Filename)))
            ' Started off this thread, so that its end is not posted back to a window thread that
            ' waits for it; a window thread keeps its messages running meanwhile (Stop, Cancel).
            Dim Client As WebClient = mvarClient
            Dim Download As Threading.Tasks.Task = Threading.Tasks.Task.Run(Function() Client.DownloadFileTaskAsync(Url, Filename))
            While Not Download.Wait(20)
                If Application.MessageLoop Then cDelay.DoEvents()
            End While
            Return True
        Catch ex As Exception
            Dim Reason As String = If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ex.Message)
            cLog.AddAction("Could not fetch " & Url & ": " & Reason, "", "")
            RaiseEvent ErrorMsg(Reason)
            If ShowErrors Then MsgBox("Could not fetch " & Url & ": " & Reason)
            Return False
        Finally
            mvarClient = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Stops a DownloadFile under way.
    ''' </summary>
    Public Sub Cancel()
        Dim Client As WebClient = mvarClient
        If Client IsNot Nothing Then Client.CancelAsync()
    End Sub
End Class
