Imports System.IO
Imports System.IO.Compression

''' <summary>
''' Unpacks a zip file.
''' </summary>
Public Class clsUnZip
    Private mvarZipFilename As String

    Public Sub New(ByVal ZipFilename As String)
        mvarZipFilename = ZipFilename
    End Sub

    ''' <summary>
    ''' Writes every file in the zip into Folder, keeping the zip's folders and replacing files of
    ''' the same name. False when the zip could not be read.
    ''' </summary>
    Public Function UnPackAll(ByVal Folder As String) As Boolean
        Try
            Using Archive As ZipArchive = ZipFile.OpenRead(mvarZipFilename)
                For Each Entry As ZipArchiveEntry In Archive.Entries
                    If Entry.Name = "" Then Continue For
                    Dim Target As String = Path.Combine(Folder, Entry.FullName.Replace("/", Path.DirectorySeparatorChar))
                    Directory.CreateDirectory(Path.GetDirectoryName(Target))
                    Entry.ExtractToFile(Target, True)
                Next
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
