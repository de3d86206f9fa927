''' <summary>
''' Asks the user for files.
''' </summary>
Public Class clsFileSel
    ''' <summary>
    ''' The file picked in an open dialog titled Title, starting at DefaultFile (none when ""); ""
    ''' when cancelled.
    ''' </summary>
    Public Shared Function AskForFilename(ByVal Title As String, ByVal DefaultFile As String, ByVal Filter As String) As String
        Using dlg As New OpenFileDialog
            dlg.Title = Title
            dlg.FileName = IO.Path.GetFileName(DefaultFile)
            If DefaultFile <> "" Then dlg.InitialDirectory = IO.Path.GetDirectoryName(DefaultFile)
            dlg.Filter = Filter & "|" & Filter
            If dlg.ShowDialog = DialogResult.OK Then Return dlg.FileName
        End Using
        Return ""
    End Function

    ''' <summary>
    ''' The file named in a save dialog titled Title, starting at DefaultFile in Folder; "" when
    ''' cancelled.
    ''' </summary>
    Public Function AskForFilename(ByVal Title As String, ByVal DefaultFile As String, ByVal Folder As String, ByVal Filter As String) As String
        Return GetOutputFilename(Title, Folder, DefaultFile, Filter)
    End Function

    ''' <summary>
    ''' The file picked in an open dialog starting in Folder; "" when cancelled.
    ''' </summary>
    Public Function GetFile(ByVal Folder As String, ByVal Filter As String) As String
        Return AskForFilename("Choose a file", IO.Path.Combine(Folder, ""), Filter)
    End Function

    ''' <summary>
    ''' The file named in a save dialog titled Title, starting at DefaultFile in Folder; "" when
    ''' cancelled. OverwritePrompt asks before an existing file is replaced.
    ''' </summary>
    Public Function GetOutputFilename(ByVal Title As String, ByVal Folder As String, ByVal DefaultFile As String, ByVal Filter As String, Optional ByVal OverwritePrompt As Boolean = True) As String
        Using dlg As New SaveFileDialog
            dlg.Title = Title
            dlg.InitialDirectory = Folder
            dlg.FileName = DefaultFile
            dlg.Filter = Filter & "|" & Filter
            dlg.OverwritePrompt = OverwritePrompt
            If dlg.ShowDialog = DialogResult.OK Then Return dlg.FileName
        End Using
        Return ""
    End Function
End Class
