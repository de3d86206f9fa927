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
    ''' <summary>
    ''' The update server's page (under the setting UpdateURL) that holds the newest version number.
    ''' </summary>
    Public Function GenVersionLink(ByVal ProgName As String, ByVal Beta As Boolean) As String
        Return ProgName & If(Beta, "Beta", "") & "_Version.txt"
    End Function

    Public Function GenDetailsLink(ByVal ProgName As String, ByVal Beta As Boolean) As String
        Return ProgName & If(Beta, "Beta", "") & "_Version.html"
    End Function

    Public Sub VisitLorbetoCom(ByVal Page As String)
        WebSiteVisit("http://www.vendor.example/" & Page)
    End Sub
End Class
