Imports System.Net

''' <summary>
''' Fetches pages, through the proxy that the settings name (ProxyAddress and ProxyPort, as
''' frmProxy keeps them) when there is one.
''' </summary>
Public Class clsInternet
    Private cLog As clsLog

    Public Sub New(ByVal LoggingClass As clsLog)
        cLog = LoggingClass
    End Sub

    ''' <summary>
    ''' The page at Url as text, or "" when it could not be fetched.
    ''' </summary>
    Public Function DownloadToString(ByVal Settings As clsSettings, ByVal Url As String) As String
        Try
            Using client As New WebClient
                Dim proxy As String = CStr(Settings.sGet("ProxyAddress", ""))
                If proxy <> "" Then client.Proxy = New WebProxy(proxy, CInt(Settings.sGet("ProxyPort", 80)))
                Return client.DownloadString(Url)
            End Using
        Catch ex As Exception
            cLog.AddAction("Could not fetch " & Url & ": " & ex.Message, "", "")
            Return ""
        End Try
    End Function
End Class
