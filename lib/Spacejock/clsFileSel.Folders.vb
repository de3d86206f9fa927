Partial Public Class clsFileSel
    ''' <summary>
    ''' The file picked in an open dialog starting in Folder at DefaultFile, offering Filter
    ''' ("description|pattern"); "" when cancelled.
    ''' </summary>
    Public Function GetFileWithFilter(ByVal Folder As String, ByVal DefaultFile As String, ByVal Title As String, ByVal Pattern As String, ByVal Filter As String) As String
        Using dlg As New OpenFileDialog
            dlg.Title = Title
            dlg.InitialDirectory = Folder
            dlg.FileName = DefaultFile
            dlg.Filter = Filter & "|All files|" & Pattern
            If dlg.ShowDialog = DialogResult.OK Then Return dlg.FileName
        End Using
        Return ""
    End Function

    ''' <summary>
    ''' The folder picked in a folder dialog starting at Folder; "" when cancelled.
    ''' </summary>
    Public Function GetPath(ByVal Folder As String, ByVal Title As String, ByVal ShowNewFolderButton As Boolean) As String
        Using dlg As New FolderBrowserDialog
            dlg.Description = Title
            dlg.SelectedPath = Folder
            dlg.ShowNewFolderButton = ShowNewFolderButton
            If dlg.ShowDialog = DialogResult.OK Then Return dlg.SelectedPath
        End Using
        Return ""
    End Function

    Public Function GetPath(ByVal Folder As String, ByVal ShowNewFolderButton As Boolean) As String
        Return GetPath(Folder, "Choose a folder", ShowNewFolderButton)
    End Function
End Class
