Imports System.IO

Partial Public Class clsFile
    ''' <summary>
    ''' Folder with a path separator at its end (a "\" or "/" already there is kept).
    ''' </summary>
    Public Function AddSlashIfMissing(ByVal Folder As String) As String
        If Folder.EndsWith("\") OrElse Folder.EndsWith("/") Then Return Folder
        Return Folder & Path.DirectorySeparatorChar
    End Function

    ''' <summary>
    ''' As FillFiles, but only the files written after AfterDate.
    ''' </summary>
    Public Sub FillFilesAfterDate(ByVal Folder As String, ByVal Pattern As String, ByRef Files As Collection, ByVal AfterDate As Date)
        Dim All As New Collection
        FillFiles(Folder, Pattern, All)
        For Each Name As String In All
            If File.GetLastWriteTime(Path.Combine(Folder, Name)) > AfterDate Then Files.Add(Name)
        Next
    End Sub
End Class
