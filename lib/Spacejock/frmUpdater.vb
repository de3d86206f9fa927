Imports System.IO
Imports System.Net

''' <summary>
''' Checks the update server for a newer version. The server's address is the setting UpdateURL;
''' the page names come from the caller (clsWww.GenVersionLink). The version page holds the newest
''' version number; when it can't be read that is reported as no answer, never as up to date.
''' </summary>
Public Class frmUpdater
    Inherits Form

    Public Event NewVersionAvailable(ByVal VersionString As String)
    Public Event Status(ByVal Message As String)
    Public Event InstallFile(ByVal SaveToFolder As String, ByVal UpdateFilename As String)
    Public Event Finished()

    Private cSettings As clsSettings
    Private cLog As clsLog
    Private lblMessage As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
    Private WithEvents cmdDownload As New Button With {.Text = "Download", .Dock = DockStyle.Bottom, .Visible = False}

    Private mvarUpdateURL As String
    Private mvarUpdateFN As String
    Private mvarSaveToFolder As String

    Public Sub New(ByVal Settings As clsSettings, ByVal LoggingClass As clsLog)
        cSettings = Settings
        cLog = LoggingClass
        Text = "Check for Update"
        ClientSize = New Size(360, 120)
        StartPosition = FormStartPosition.CenterScreen
        Controls.Add(lblMessage)
        Controls.Add(cmdDownload)
    End Sub

    ''' <summary>
    ''' True when the user has turned automatic checks off (setting NoAutoUpdateCheck).
    ''' </summary>
    Public Function NoAutoCheck() As Boolean
        Return CBool(cSettings.sGet("NoAutoUpdateCheck", False))
    End Function

    ''' <summary>
    ''' True once a week: the day of the last automatic check is kept in LastUpdateCheck.
    ''' </summary>
    Public Function DoCheckNow() As Boolean
        Dim LastCheck As Date = CDate(cSettings.sGet("LastUpdateCheck", Date.MinValue))
        If DateDiff(DateInterval.Day, LastCheck, Today) < 7 Then Return False
        cSettings.sSet("LastUpdateCheck", Today)
        Return True
    End Function

    Public Sub CheckForUpdate(ByVal SuppressForm As Boolean, ByVal UpdateLink As String, ByVal VersionInfoLink As String, ByVal UpdateFN As String, ByVal SaveToFolder As String, ByVal CurrentVersion As String, ByVal ProductName As String)
        Try
            Dim BaseURL As String = CStr(cSettings.sGet("UpdateURL", "http://localhost/"))
            If Not BaseURL.EndsWith("/") Then BaseURL &= "/"
            mvarUpdateURL = BaseURL & UpdateFN
            mvarUpdateFN = UpdateFN
            mvarSaveToFolder = SaveToFolder
            Dim cInternet As New clsInternet(cLog)
            Dim Answer As String = cInternet.DownloadToString(cSettings, BaseURL & UpdateLink).Trim
            Dim Newest As Version = Nothing
            Dim Msg As String
            If Answer = "" OrElse Not Version.TryParse(Answer, Newest) Then
                Msg = "No answer from the update server (" & BaseURL & ")."
            ElseIf Newest > New Version(CurrentVersion) Then
                Msg = ProductName & " " & Answer & " is available."
                RaiseEvent NewVersionAvailable(ProductName & " " & Answer)
            Else
                Msg = ProductName & " " & CurrentVersion & " is the latest version."
            End If
            RaiseEvent Status(Msg)
            lblMessage.Text = Msg
            cmdDownload.Visible = Newest IsNot Nothing AndAlso Newest > New Version(CurrentVersion)
            If Not SuppressForm Then ShowDialog()
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
        RaiseEvent Finished()
    End Sub

    Private Sub cmdDownload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdDownload.Click
        Try
            Using client As New WebClient
                client.DownloadFile(mvarUpdateURL, Path.Combine(mvarSaveToFolder, mvarUpdateFN))
            End Using
            RaiseEvent InstallFile(mvarSaveToFolder, mvarUpdateFN)
            Close()
        Catch ex As Exception
            lblMessage.Text = "Could not download " & mvarUpdateURL
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
End Class
