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
    ''' Adds the names (without path) of the files in Folder that match Pattern (patterns split by
    ''' ";", as "*.txt;*.csv") to Files.
    ''' </summary>
    Public Sub FillFiles(ByVal Folder As String, ByVal Pattern As String, ByRef Files As Collection)
        If Not Directory.Exists(Folder) Then Return
        For Each name As String In Pattern.Split(";"c).SelectMany(Function(p) Directory.GetFiles(Folder, p.Trim)).OrderBy(Function(f) f)
            Files.Add(Path.GetFileName(name))
        Next
    End Sub

    ''' <summary>
    ''' When the file was last written.
    ''' </summary>
    Public Function FileDate(ByVal Filename As String) As Date
        Return File.GetLastWriteTime(Filename)
    End Function

    Public Function FileExists(ByVal Filename As String) As Boolean
        Return File.Exists(Filename)
    End Function

    Public Function PathOnly(ByVal Filename As String) As String
        Return Path.GetDirectoryName(Filename)
    End Function

    ''' <summary>
    ''' Reads the whole file into Data; False when it can't be read (the user is told when
    ''' ShowErrors is set).
    ''' </summary>
    Public Function LoadTextFile(ByVal Filename As String, ByRef Data As String, ByVal ShowErrors As Boolean) As Boolean
        Try
            Data = File.ReadAllText(Filename)
            Return True
        Catch ex As Exception
            cLog.ShowMinorError(ex, Reflection.MethodBase.GetCurrentMethod, ShowErrors)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' As LoadTextFile, the encoding taken from the file's byte order mark.
    ''' </summary>
    Public Function ReadTextAuto(ByVal Filename As String, ByRef Data As String, ByVal ShowErrors As Boolean) As Boolean
        Return LoadTextFile(Filename, Data, ShowErrors)
    End Function

    ''' <summary>
    ''' Writes Text as the whole file, making its folder when missing.
    ''' </summary>
    Public Function WriteTextFile(ByVal Filename As String, ByVal Text As String, ByVal ShowErrors As Boolean) As Boolean
        Try
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(Filename)))
            File.WriteAllText(Filename, Text)
            Return True
        Catch ex As Exception
            cLog.ShowMinorError(ex, Reflection.MethodBase.GetCurrentMethod, ShowErrors)
            Return False
        End Try
    End Function

    Public Function OpenAppendFile(ByVal Filename As String) As StreamWriter
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(Filename)))
        Return New StreamWriter(Filename, True)
    End Function

    ''' <summary>
    ''' Removes from Text, in place, the characters that a file name can't hold.
    ''' </summary>
    Public Sub CleanString(ByRef Text As String)
        For Each c As Char In Path.GetInvalidFileNameChars()
            Text = Text.Replace(c, "")
        Next
    End Sub

    ''' <summary>
    ''' Deletes the file when it is there; False when it could not be deleted.
    ''' </summary>
    Public Function EraseFile(ByVal Filename As String) As Boolean
        Try
            If File.Exists(Filename) Then File.Delete(Filename)
            Return True
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            Return False
        End Try
    End Function

    Public Function FolderExists(ByVal Folder As String) As Boolean
        Return Directory.Exists(Folder)
    End Function

    ''' <summary>
    ''' The name without its folder.
    ''' </summary>
    Public Function FileOnly(ByVal Filename As String) As String
        Return Path.GetFileName(Filename)
    End Function

    Public Function FileExPath(ByVal Filename As String) As String
        Return FileOnly(Filename)
    End Function

    ''' <summary>
    ''' The name, with its folder, without its extension.
    ''' </summary>
    Public Function FileWithoutExt(ByVal Filename As String) As String
        Return Path.Combine(Path.GetDirectoryName(Filename), Path.GetFileNameWithoutExtension(Filename))
    End Function

    ''' <summary>
    ''' The extension without its dot.
    ''' </summary>
    Public Function ExtOnly(ByVal Filename As String) As String
        Return Path.GetExtension(Filename).TrimStart("."c)
    End Function

    ''' <summary>
    ''' A new file to write, its folder made when missing; Nothing when it can't be made.
    ''' </summary>
    Public Function CreateOutputFile(ByVal Filename As String) As StreamWriter
        Try
            Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(Filename)))
            Return New StreamWriter(Filename, False)
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            Return Nothing
        End Try
    End Function

    Public Function SaveTextFile(ByVal Filename As String, ByVal Text As String, ByVal ShowErrors As Boolean) As Boolean
        Return WriteTextFile(Filename, Text, ShowErrors)
    End Function

    ''' <summary>
    ''' The file's lines; an empty array when it can't be read.
    ''' </summary>
    Public Function TextFileIntoArray(ByVal Filename As String, Optional ByVal ShowErrors As Boolean = False) As String()
        Dim Data As String = ""
        If Not LoadTextFile(Filename, Data, ShowErrors) Then Return New String() {}
        Return Data.Replace(vbCrLf, vbLf).TrimEnd(vbLf(0)).Split(vbLf(0))
    End Function

    ''' <summary>
    ''' Opens the file or folder with the program the system gives it.
    ''' </summary>
    Public Sub RunFile(ByVal Filename As String)
        Try
            Process.Start(Filename)
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
End Class
