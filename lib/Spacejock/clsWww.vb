''' <summary>
''' Opens web pages in the user's browser.
''' </summary>
Public Class clsWww
    Private cLog As clsLog

    Public Sub New(ByVal LoggingClass As clsLog)
        cLog = LoggingClass
    End Sub

    Public Sub WebSiteVisit(ByVal Url As String)
        Try
            Process.Start(Url)
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Public Sub WebSiteVisit(ByVal WindowHandle As Long, ByVal Url As String)
        WebSiteVisit(Url)
    End Sub
End Class
