Imports SJVars.clsShared

''' <summary>
''' The price import window: a folder of price files, or one file, into the price database. It
''' stays open for reuse; closing it raises CloseForm and the owner hides it.
''' </summary>
Public Class frmImportPrices
    Inherits frmImportFolder

    Public Event CloseForm()
    Public Event ForceRefresh(ByVal MadeChanges As Boolean)

    Private WithEvents cmdImportFile As New Button

    Public Sub New()
        MyBase.New("ImportFolder", "Import prices")
        cmdImportFile.SetBounds(170, 96, 100, 26) : cmdImportFile.Text = "Import file..."
        Controls.Add(cmdImportFile)
    End Sub

    Private Sub cmdImportFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdImportFile.Click
        Try
            Dim Filename As String = cFileSel.AskForFilename("Choose a file to import", txtFolder.Text, "*.TXT;*.ALL;*.CSV;*.FC;*.CSF")
            If Filename = "" Then Exit Sub
            cSubs.BusyMouse()
            Imp.SingleImport(Filename)
            OnImported()
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
        cSubs.NormalMouse()
    End Sub

    Protected Overrides Sub OnImported()
        RaiseEvent ForceRefresh(True)
    End Sub

    Protected Overrides Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent CloseForm()
    End Sub

    Private Sub frmImportPrices_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            RaiseEvent CloseForm()
        End If
    End Sub
End Class
