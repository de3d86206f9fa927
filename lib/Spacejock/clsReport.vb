Imports System.IO
Imports System.Text

''' <summary>
''' Builds a report as a simple HTML page (headings, tables, rows and cells) and shows it in the
''' browser. The page is written to the folder named by the ReportFolder setting (the temporary
''' folder when none is set), under the report's title.
''' </summary>
Public Class clsReport
    Private cLog As clsLog
    Private cSettings As clsSettings
    Private mvarTitle As String
    Private mvarBorder As Integer = 1
    Private ReadOnly mvarBody As New StringBuilder

    Public Sub New(ByVal LoggingClass As clsLog, ByVal SettingsClass As clsSettings, ByVal Title As String)
        cLog = LoggingClass
        cSettings = SettingsClass
        mvarTitle = Title
    End Sub

    Public Function H2(ByVal Text As String) As String
        Return "<h2>" & Text & "</h2>"
    End Function

    Public Function Bold(ByVal Text As Object) As String
        Return "<b>" & CStr(Text) & "</b>"
    End Function

    Public Function FontColour(ByVal Text As String, ByVal Colour As Color) As String
        Return "<font color=#" & (Colour.ToArgb And &HFFFFFF).ToString("X6") & ">" & Text & "</font>"
    End Function

    Public Sub AddCentered(ByVal Text As String)
        mvarBody.AppendLine("<center>" & Text & "</center>")
    End Sub

    Public Sub AddBR(Optional ByVal Count As Integer = 1)
        For i As Integer = 1 To Count
            mvarBody.AppendLine("<br>")
        Next
    End Sub

    ''' <summary>
    ''' The border of the tables opened after this.
    ''' </summary>
    Public Sub SetTableBorder(ByVal Border As Integer)
        mvarBorder = Border
    End Sub

    Public Sub OpenTable(Optional ByVal Attributes As String = "")
        mvarBody.AppendLine(("<table border=" & mvarBorder & " " & Attributes).Trim & ">")
    End Sub

    Public Sub CloseTable()
        mvarBody.AppendLine("</table>")
    End Sub

    Public Sub OpenRow(Optional ByVal Attributes As String = "")
        mvarBody.Append(("<tr " & Attributes).Trim & ">")
    End Sub

    Public Sub CloseRow()
        mvarBody.AppendLine("</tr>")
    End Sub

    ''' <summary>
    ''' One cell; Value is written as it is, so it may hold HTML.
    ''' </summary>
    Public Sub AddCell(ByVal Value As Object, Optional ByVal Attributes As String = "")
        mvarBody.Append(("<td " & Attributes).Trim & ">" & CStr(Value) & "</td>")
    End Sub

    ''' <summary>
    ''' Writes the page and opens it.
    ''' </summary>
    Public Sub Show()
        Dim Name As String = mvarTitle
        For Each c As Char In Path.GetInvalidFileNameChars()
            Name = Name.Replace(c, "-"c)
        Next
        Dim Filename As String = Path.Combine(CStr(cSettings.sGet("ReportFolder", Path.GetTempPath())), Name & ".html")
        Try
            File.WriteAllText(Filename, "<html><head><title>" & System.Net.WebUtility.HtmlEncode(mvarTitle) & "</title></head><body>" & vbCrLf & mvarBody.ToString & "</body></html>")
            Process.Start(Filename)
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
End Class
