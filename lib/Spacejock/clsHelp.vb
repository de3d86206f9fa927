Imports System.IO

''' <summary>
''' Opens the program's help pages, kept as html files in the Help folder beside the program.
''' </summary>
Public Class clsHelp
    Private cLog As clsLog

    Public Sub New(ByVal LoggingClass As clsLog)
        cLog = LoggingClass
    End Sub

    ''' <summary>
    ''' Opens the page for Topic ("Settings" or "Settings.html"), or the index when none is given.
    ''' </summary>
    Public Sub ShowHelp(Optional ByVal Topic As String = "Index.html")
        If Path.GetExtension(Topic) = "" Then Topic &= ".html"
        Dim page As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Help", Topic)
        Try
            Process.Start(page)
        Catch ex As Exception
            cLog.AddAction("No help page " & page, "", "")
        End Try
    End Sub
End Class
