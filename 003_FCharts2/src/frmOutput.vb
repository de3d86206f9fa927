' Collects text into a pending line and adds it to the list box as one row each time CR is called.
' The list can be cleared, retitled and exported to a CSV file. When the user closes the form, it
' is hidden instead and its window settings are saved, so the same instance and its contents
' survive for reuse.
Imports Spacejock
Imports SJVars.clsShared
Imports FCGlobals
Imports FCGlobals.FCVar

Friend Class frmOutput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pending text is built up by Display and moved into the list, then emptied, by CR.
    ''' </summary>
    Dim NextLine As String

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        FCVar.cProgramSettings.StoreWindowSettings("OutputForm", Me)
        Hide()
        cDelay.DoEvents()
    End Sub

    ''' <summary>
    ''' Items are joined with no separator and appended to any text already pending.
    ''' </summary>
    Public Sub Display(ByVal colErrors As Collection)
        Dim sbError As New System.Text.StringBuilder
        Dim StringError As String

        For Each StringError In colErrors
            sbError.Append(StringError)
        Next StringError

        NextLine &= sbError.ToString
    End Sub

    Public Sub Display(ByVal TextString As String)
        NextLine &= TextString
    End Sub

    ''' <summary>
    ''' A row is added even when nothing is pending, giving a blank line.
    ''' </summary>
    Public Sub CR()
        On Error GoTo ErrHandler
        List1.Items.Add(NextLine)
        NextLine = ""
        Exit Sub
ErrHandler:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Public Sub ClearAll()
        On Error GoTo ErrHandler
        List1.Items.Clear()
        Exit Sub
ErrHandler:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    Public Sub SetTitle(ByVal NewTitle As String)
        Text = NewTitle
    End Sub

    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        cLog.AddAction("Stub", System.Reflection.MethodBase.GetCurrentMethod)
    End Sub

    Private Sub cmdExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExport.Click
        Dim FileName As String
        Dim hOut As System.IO.StreamWriter
        Dim i As Int32
        Dim S As String

        On Error GoTo ErrHandler

        ' An empty filename from the dialog cancels the export.
        FileName = cFileSel.AskForFilename("SAVING contents of output form", "Output.csv", DATAPATH, "*.csv")
        If FileName = "" Then Exit Sub
        hOut = cFile.CreateOutputFile(FileName)
        If hOut Is Nothing = False Then
            cSubs.BusyMouse()
            For i = 0 To List1.Items.Count - 1
                S = List1.Items(i).ToString
                ' Spaces become commas, then one pass collapses pairs. For example, "A  B" becomes
                ' "A,,B" and then "A,B", while three spaces still leave ",,".
                S = Replace(S, " ", ",")
                S = Replace(S, ",,", ",")
                hOut.WriteLine(S)
            Next i
            hOut.Close()
            MsgBox("Saved to " & FileName)
        Else
            MsgBox("Unable to write to " & FileName)
        End If
        cSubs.NormalMouse()
        Exit Sub
' The writer is closed and the mouse restored before the error is shown. The export is not
' resumed.
ErrHandler:
        If hOut Is Nothing = False Then hOut.Close()
        cSubs.NormalMouse()
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
    End Sub

    Private Sub frmOutput_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Icon = My.Resources.FCharts2
        FCVar.cProgramSettings.ReadWindowSettings("OutputForm", Me, True)
    End Sub

    Private Sub frmOutput_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a user close is cancelled and turned into a hide. Other close reasons, such as
        ' application shutdown, let the form close.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            Cancel = True
            FCVar.cProgramSettings.StoreWindowSettings("OutputForm", Me)
            Hide()
            cDelay.DoEvents()
        End If
        eventArgs.Cancel = Cancel
    End Sub
End Class
