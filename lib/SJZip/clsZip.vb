Imports System.IO
Imports System.IO.Compression

''' <summary>
''' Builds a zip file from files gathered one by one or by folder and pattern.
''' </summary>
Public Class clsZip
    Private mvarZipFilename As String = ""
    ' Entry name -> file on disk.
    Private mvarFiles As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Property ZipFilename() As String
        Get
            Return mvarZipFilename
        End Get
        Set(ByVal value As String)
            mvarZipFilename = value
        End Set
    End Property

    ''' <summary>
    ''' Starts a new list of files.
    ''' </summary>
    Public Sub Setup()
        mvarFiles.Clear()
    End Sub

    ''' <summary>
    ''' Adds a file under its own name; a missing file is passed over.
    ''' </summary>
    Public Sub AddSingleFile(ByVal Filename As String)
        If File.Exists(Filename) Then mvarFiles(Path.GetFileName(Filename)) = Filename
    End Sub

    ''' <summary>
    ''' Adds the files in Folder matching Pattern (and in the folders below it when Recurse),
    ''' stored under the folder's name, e.g. "Prices\B\BHP.fcp".
    ''' </summary>
    Public Sub AddMatchingFiles(ByVal Folder As String, ByVal Pattern As String, ByVal Recurse As Boolean)
        If Not Directory.Exists(Folder) Then Exit Sub
        Dim Root As String = Path.GetFullPath(Folder).TrimEnd(Path.DirectorySeparatorChar)
        Dim Option_ As SearchOption = If(Recurse, SearchOption.AllDirectories, SearchOption.TopDirectoryOnly)
        For Each Filename As String In Directory.GetFiles(Root, Pattern, Option_)
            mvarFiles(Path.Combine(Path.GetFileName(Root), Filename.Substring(Root.Length + 1)).Replace("\", "/")) = Filename
        Next
    End Sub

    ''' <summary>
    ''' Writes the zip, replacing any file of that name: 0 when written, 1 when not.
    ''' </summary>
    Public Function MakeZipFile() As Integer
        Try
            If File.Exists(mvarZipFilename) Then File.Delete(mvarZipFilename)
            Using Archive As ZipArchive = ZipFile.Open(mvarZipFilename, ZipArchiveMode.Create)
                For Each Entry As KeyValuePair(Of String, String) In mvarFiles
                    Archive.CreateEntryFromFile(Entry.Value, Entry.Key)
                Next
            End Using
            Return 0
        Catch ex As Exception
            Return 1
        End Try
    End Function
End Class
