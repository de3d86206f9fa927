Imports SJVars.clsShared

''' <summary>
''' A window that imports every price file in a folder that the user picks; the folder is kept
''' under the setting named by SettingName.
''' </summary>
Public Class frmImportFolder
    Inherits Form

    Private mvarMadeChanges As Boolean
    Private mvarSettingName As String
    Protected WithEvents Imp As New clsImportPrices
    Protected WithEvents txtFolder As New TextBox
    Protected WithEvents cmdBrowse As New Button
    Protected WithEvents cmdImport As New Button
    Protected WithEvents cmdClose As New Button
    Protected WithEvents chkDelete As New CheckBox
    Protected lblStatus As New Label

    ''' <summary>
    ''' Protected, so only subclasses build this window, each passing its own settings key so that
    ''' each kind of import remembers its own folder. The text box starts with the folder last saved
    ''' under that key.
    ''' </summary>
    Protected Sub New(ByVal SettingName As String, ByVal Title As String)
        mvarSettingName = SettingName
        Text = Title
        ClientSize = New Size(460, 130)
        txtFolder.SetBounds(10, 10, 350, 22)
        cmdBrowse.SetBounds(370, 9, 80, 24) : cmdBrowse.Text = "Browse..."
        chkDelete.SetBounds(10, 40, 300, 22) : chkDelete.Text = "Delete files after import"
        lblStatus.SetBounds(10, 68, 440, 22)
        cmdImport.SetBounds(280, 96, 80, 26) : cmdImport.Text = "Import"
        cmdClose.SetBounds(370, 96, 80, 26) : cmdClose.Text = "Close"
        Controls.AddRange(New Control() {txtFolder, cmdBrowse, chkDelete, lblStatus, cmdImport, cmdClose})
        txtFolder.Text = cSettings.sGet(mvarSettingName, "")
    End Sub

    ''' <summary>
    ''' Whether an import has run since the window opened.
    ''' </summary>
    Public ReadOnly Property MadeChanges() As Boolean
        Get
            Return mvarMadeChanges
        End Get
    End Property

    Private Sub cmdBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowse.Click
        Using dlg As New FolderBrowserDialog
            dlg.SelectedPath = txtFolder.Text
            If dlg.ShowDialog = DialogResult.OK Then txtFolder.Text = dlg.SelectedPath
        End Using
    End Sub

    Protected Overridable Sub cmdImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdImport.Click
        Try
            ' The folder is checked before it is saved, so a path that does not exist never
            ' replaces the stored one.
            If Not cFile.FolderExists(txtFolder.Text) Then
                MsgBox("Please choose a folder holding the price files")
                Exit Sub
            End If
            ' The folder is saved before the import starts, so it is remembered even if the import
            ' throws.
            cSettings.sSet(mvarSettingName, txtFolder.Text)
            cSubs.BusyMouse()
            Imp.BulkImportFromPath(txtFolder.Text, chkDelete.Checked)
            ' Set only when BulkImportFromPath returns without throwing, and never cleared, so
            ' MadeChanges stays True for the rest of the window's life.
            mvarMadeChanges = True
            ' OnImported does nothing here and runs only after a successful import; subclasses
            ' override it to react.
            OnImported()
        Catch ex As Exception
            ' Failures are logged, not shown, and MadeChanges keeps its value.
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
        ' The cursor is restored after success or failure. The early Exit Sub skips this line, but
        ' that path never set the busy cursor.
        cSubs.NormalMouse()
    End Sub

    Protected Overridable Sub OnImported()
    End Sub

    Protected Overridable Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    Private Sub Imp_Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer) Handles Imp.Progress
        ' With StatusString "Reading", 3 and 10, the label reads "Reading (3/10)".
        lblStatus.Text = StatusString & " (" & CurrentCount & "/" & TotalCount & ")"
        Spacejock.cDelay.DoEvents()
    End Sub

    Private Sub Imp_Finished(ByVal Cancelled As Boolean) Handles Imp.Finished
        ' LinesSkipped is read from Imp once it reports the end; a cancelled run shows no count.
        lblStatus.Text = If(Cancelled, "Import stopped", "Import finished, " & Imp.LinesSkipped & " lines skipped")
    End Sub
End Class
