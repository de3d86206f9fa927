Imports System.IO
Imports System.IO.Compression

''' <summary>
''' Reads one file out of a zip file as text.
''' </summary>
Public Class clsUnzipToString
    ''' <summary>
    ''' The text of the entry named EntryName (case ignored), or "" when the zip or the entry is
    ''' not there.
    ''' </summary>
    Public Function UnzipToString(ByVal ZipFilename As String, ByVal EntryName As String) As String
        Try
            Using archive As ZipArchive = ZipFile.OpenRead(ZipFilename)
                Dim entry As ZipArchiveEntry = archive.Entries.FirstOrDefault(Function(en) String.Equals(en.Name, EntryName, StringComparison.OrdinalIgnoreCase))
                If entry Is Nothing Then Return ""
                Using reader As New StreamReader(entry.Open(), System.Text.Encoding.Default)
                    Return reader.ReadToEnd
                End Using
            End Using
        Catch
            Return ""
        End Try
    End Function
End Class
