Imports SJVars.clsShared

''' <summary>
''' Imports company data (names, sectors, PE, dividends, earnings) from a CSV file with a header
''' line. It stays open for reuse; closing it raises CloseForm and the owner hides it.
''' </summary>
Public Class frmImportCoData
    Inherits Form

    Public Event CloseForm()
    Public Event ForceRefresh(ByVal MadeChanges As Boolean)

    ''' <summary>
    ''' The importer's Progress and Finished events drive lblStatus through the handlers below.
    ''' </summary>
    Private WithEvents Imp As New clsImportFundamentals
    Private txtFile As New TextBox
    Private WithEvents cmdBrowse As New Button
    Private chkDivide As New CheckBox
    Private lblStatus As New Label
    Private WithEvents cmdImport As New Button
    Private WithEvents cmdClose As New Button

    Public Sub New()
        Text = "Import company data"
        ClientSize = New Size(460, 130)
        txtFile.SetBounds(10, 10, 350, 22)
        cmdBrowse.SetBounds(370, 9, 80, 24) : cmdBrowse.Text = "Browse..."
        chkDivide.SetBounds(10, 40, 300, 22) : chkDivide.Text = "Dividends are in cents"
        lblStatus.SetBounds(10, 68, 440, 22)
        cmdImport.SetBounds(280, 96, 80, 26) : cmdImport.Text = "Import"
        cmdClose.SetBounds(370, 96, 80, 26) : cmdClose.Text = "Close"
        Controls.AddRange(New Control() {txtFile, cmdBrowse, chkDivide, lblStatus, cmdImport, cmdClose})
        ' The last file and the cents setting are restored from settings; Import writes them back
        ' before it runs.
        txtFile.Text = cSettings.sGet("CoDataFile", "")
        chkDivide.Checked = cSettings.sGet("DivideDividends", False)
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowse.Click
        Dim Filename As String = cFileSel.AskForFilename("Choose a company data file", txtFile.Text, "*.csv;*.txt")
        If Filename <> "" Then txtFile.Text = Filename
    End Sub

    Private Sub cmdImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdImport.Click
        Try
            ' A missing file stops the import here, before the busy cursor is set.
            If Not cFile.FileExists(txtFile.Text) Then
                MsgBox("Please choose a company data file")
                Exit Sub
            End If
            cSettings.sSet("CoDataFile", txtFile.Text)
            cSettings.sSet("DivideDividends", chkDivide.Checked)
            cSubs.BusyMouse()
            ' The owner receives NewImportFD's result: True when the file was read through, False
            ' when it could not be loaded or an error stopped the import.
            RaiseEvent ForceRefresh(Imp.NewImportFD(txtFile.Text, chkDivide.Checked))
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
        ' This sits outside the Try so the cursor is restored after a failed import too.
        cSubs.NormalMouse()
    End Sub

    Private Sub Imp_Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer) Handles Imp.Progress
        lblStatus.Text = StatusString
        ' The import runs on the UI thread, so DoEvents lets the label repaint between rows.
        Spacejock.cDelay.DoEvents()
    End Sub

    Private Sub Imp_Finished(ByVal Cancelled As Boolean) Handles Imp.Finished
        lblStatus.Text = If(Cancelled, "Import stopped", "Import finished")
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        ' The form does not close itself; the owner hides it.
        RaiseEvent CloseForm()
    End Sub

    Private Sub frmImportCoData_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' A close by the user is cancelled and turned into CloseForm, so the form survives for
        ' reuse. Closes for other reasons, such as the application exiting, go ahead.
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            RaiseEvent CloseForm()
        End If
    End Sub
End Class
