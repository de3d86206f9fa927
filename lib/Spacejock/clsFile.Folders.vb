Imports System.IO

Partial Public Class clsFile
    ''' <summary>
    ''' The folder above Folder, e.g. "C:\FCharts\Prices" gives "C:\FCharts".
    ''' </summary>
    Public Function RemoveLastFolder(ByVal Folder As String) As String
        Return Path.GetDirectoryName(Folder.TrimEnd(Path.DirectorySeparatorChar, "\"c, "/"c))
    End Function

    ''' <summary>
    ''' Adds the names of the files matching Pattern in Folder and all folders below it, relative
    ''' to Folder.
    ''' </summary>
    Public Sub FillFilesRecursed(ByVal Folder As String, ByVal Pattern As String, ByRef Files As Collection)
        If Not Directory.Exists(Folder) Then Return
        Dim Root As String = Path.GetFullPath(Folder).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        For Each name As String In Directory.GetFiles(Folder, Pattern, SearchOption.AllDirectories).OrderBy(Function(f) f)
            Files.Add(Path.GetFullPath(name).Substring(Root.Length))
        Next
    End Sub
End Class
