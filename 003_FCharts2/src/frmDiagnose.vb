Imports System.IO
Imports SJVars.clsShared
Imports FCGlobals.FCVar

''' <summary>
''' Shows what the program is using, for a support request: its version, the settings and log
''' files, the database and its folders (with how many files each holds).
''' </summary>
Friend Class frmDiagnose
    Inherits Form

    ''' <summary>
    ''' Read-only and without wrapping, so each report line stays on one row and long paths scroll
    ''' sideways instead of breaking.
    ''' </summary>
    Private txtReport As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9)}

    Public Sub New()
        Text = "Diagnostic"
        ClientSize = New Size(640, 360)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(txtReport)
        ' The text box is filled only at the end, so any failure leaves it empty and the error is
        ' logged instead.
        Try
            Dim Lines As New List(Of String)
            Lines.Add("Version: " & My.Application.Info.Version.ToString)
            Lines.Add("Program folder: " & My.Application.Info.DirectoryPath)
            ' An existing file adds nothing after its path; only an absent one gets the "
            ' (missing)" suffix.
            Lines.Add("Settings file: " & SETTINGS_FILE_WITH_PATH & If(File.Exists(SETTINGS_FILE_WITH_PATH), "", " (missing)"))
            Lines.Add("Log file: " & cLog.CurrentLogFilename)
            Lines.Add("Database: " & DB_SETTINGS_FILEWITHPATH & If(File.Exists(DB_SETTINGS_FILEWITHPATH), "", " (missing)"))
            Lines.Add("Companies file: " & XML_COMPANY_FILENAME & If(File.Exists(XML_COMPANY_FILENAME), "", " (missing)"))
            For Each Folder As String In New String() {DATAPATH, EOD_PRICE_PATH, INTRADAY_PRICE_PATH, LAYOUT_PATH, TEMP_DATA_PATH}
                If Directory.Exists(Folder) Then
                    ' Subfolders are counted too: a folder with 3 files and a subfolder holding 2
                    ' reports (5 files).
                    Lines.Add("Folder: " & Folder & " (" & Directory.GetFiles(Folder, "*", SearchOption.AllDirectories).Length & " files)")
                Else
                    Lines.Add("Folder: " & Folder & " (missing)")
                End If
            Next
            ' A multiline TextBox breaks lines on CRLF, so the lines are joined with vbCrLf.
            txtReport.Text = Join(Lines.ToArray, vbCrLf)
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
End Class
