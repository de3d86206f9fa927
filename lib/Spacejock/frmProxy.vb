''' <summary>
''' Edits the proxy that clsInternet goes through: the settings ProxyAddress (blank for none) and
''' ProxyPort.
''' </summary>
Public Class frmProxy
    Inherits Form

    ''' <summary>
    ''' Changes go only into this in-memory store; writing them to the file is left to SaveSettings.
    ''' </summary>
    Private cSettings As clsSettings
    Private cLog As clsLog
    Private txtAddress As New TextBox With {.Location = New Point(90, 12), .Width = 200}
    Private txtPort As New TextBox With {.Location = New Point(90, 40), .Width = 60}
    ''' <summary>
    ''' Its DialogResult closes the dialog as OK after the Click handler runs, even when storing
    ''' failed.
    ''' </summary>
    Private WithEvents cmdOK As New Button With {.Text = "OK", .Location = New Point(134, 72), .DialogResult = DialogResult.OK}
    Private cmdCancel As New Button With {.Text = "Cancel", .Location = New Point(215, 72), .DialogResult = DialogResult.Cancel}

    Public Sub New(ByVal Settings As clsSettings, ByVal LoggingClass As clsLog)
        cSettings = Settings
        cLog = LoggingClass
        Text = "Proxy Server"
        ClientSize = New Size(300, 106)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Controls.AddRange(New Control() {New Label With {.Text = "Address", .Location = New Point(10, 15), .AutoSize = True},
                                         New Label With {.Text = "Port", .Location = New Point(10, 43), .AutoSize = True},
                                         txtAddress, txtPort, cmdOK, cmdCancel})
        AcceptButton = cmdOK
        CancelButton = cmdCancel
        txtAddress.Text = CStr(cSettings.sGet("ProxyAddress", ""))
        ' Shows 80 when no port is stored.
        txtPort.Text = CStr(cSettings.sGet("ProxyPort", 80))
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        Try
            ' Stored before the port, so a failing port conversion still leaves the new address in
            ' place.
            cSettings.sSet("ProxyAddress", txtAddress.Text.Trim)
            ' Val reads the leading number, so "8080x" gives 8080 and blank or text gives 0; a
            ' value too big for CInt throws and is logged.
            cSettings.sSet("ProxyPort", CInt(Val(txtPort.Text)))
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
End Class
