Imports System.IO

''' <summary>
''' File and folder work for the program.
''' </summary>
Public Class clsFile
    Private cLog As clsLog

    Public Sub New(ByVal LoggingClass As clsLog)
        cLog = LoggingClass
    End Sub

    ''' <summary>
    ''' Adds the names (without path) of the files in Folder that match Pattern to Files.
    ''' </summary>
    Public Sub FillFiles(ByVal Folder As String, ByVal Pattern As String, ByRef Files As Collection)
        If Not Directory.Exists(Folder) Then Return
        For Each name As String In Directory.GetFiles(Folder, Pattern).OrderBy(Function(f) f)
            Files.Add(Path.GetFileName(name))
        Next
    End Sub
End Class
