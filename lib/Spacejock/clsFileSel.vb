''' <summary>
''' Asks the user for files.
''' </summary>
Public Class clsFileSel
    ''' <summary>
    ''' The file picked in an open dialog titled Title, starting at DefaultFile; "" when cancelled.
    ''' </summary>
    Public Function AskForFilename(ByVal Title As String, ByVal DefaultFile As String, ByVal Filter As String) As String
        Using dlg As New OpenFileDialog
            dlg.Title = Title
            dlg.FileName = IO.Path.GetFileName(DefaultFile)
            dlg.InitialDirectory = IO.Path.GetDirectoryName(DefaultFile)
            dlg.Filter = Filter & "|" & Filter
            If dlg.ShowDialog = DialogResult.OK Then Return dlg.FileName
        End Using
        Return ""
    End Function
End Class
