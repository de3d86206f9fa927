Imports System.IO

Partial Public Class clsFile
    ''' <summary>
    ''' Adds Text to the end of the file, making it (and its folder) when missing.
    ''' </summary>
    Public Function AppendToTextFile(ByVal Filename As String, ByVal Text As String, ByVal ShowErrors As Boolean) As Boolean
        Try
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(Filename)))
            File.AppendAllText(Filename, Text)
            Return True
        Catch ex As Exception
            cLog.ShowMinorError(ex, Reflection.MethodBase.GetCurrentMethod, ShowErrors)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the whole file into Data; False when it can't be read.
    ''' </summary>
    Public Function ReadTextFile(ByVal Filename As String, ByRef Data As String) As Boolean
        Return LoadTextFile(Filename, Data, False)
    End Function

    ''' <summary>
    ''' A new file to write lines to, or Nothing when it can't be made.
    ''' </summary>
    Public Function OpenOutputStream(ByVal Filename As String) As StreamWriter
        Return CreateOutputFile(Filename)
    End Function

    Public Function AddForwardSlashIfMissing(ByVal Url As String) As String
        If Not Url.EndsWith("/") Then Url &= "/"
        Return Url
    End Function

    Public Sub MkMissingDir(ByVal Folder As String)
        Directory.CreateDirectory(Folder)
    End Sub

    ''' <summary>
    ''' Removes the folder and everything in it.
    ''' </summary>
    Public Function EraseFolder(ByVal Folder As String, ByVal ShowErrors As Boolean) As Boolean
        Try
            If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
            Return True
        Catch ex As Exception
            cLog.ShowMinorError(ex, Reflection.MethodBase.GetCurrentMethod, ShowErrors)
            Return False
        End Try
    End Function
End Class
