''' <summary>
''' Dialog that loads the stored intraday settings into its controls when it is constructed. On OK
''' it checks the time offset, then writes every value back and saves the settings file. Cancel and
''' the close box only hide the form, so nothing is saved.
''' </summary>
Public Class frmIntradaySettings
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Val gives 0 for text with no leading number, so a blank box passes as 0 and "7h" passes
        ' as 7. When a check fails the dialog stays open with DialogResult still None.
        If Val(txtHourOffset.Text) < -24 Or Val(txtHourOffset.Text) > 24 Then
            MsgBox("You can only enter -24 to 24 in the Time Offset 'Hours' box")
        ElseIf Val(txtMinOffset.Text) < 0 Or Val(txtMinOffset.Text) > 59 Then
            MsgBox("You can only enter 00 to 59 in the Time Offset 'Minutes' box")
        Else
            Call SaveSettings()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Hide()
        End If
    End Sub

    Private Sub frmIntradaySettings_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The close box becomes Cancel plus Hide; a modal showing ends (OK and Cancel have set
        ' DialogResult already), a modeless one is kept.
        If Me.DialogResult <> Windows.Forms.DialogResult.None Then Exit Sub
        e.Cancel = Not Me.Modal
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub SaveSettings()
        ' The offsets are stored as Val's numbers, not as box text. All six keys are set before
        ' the single save writes the file.
        SJVars.clsShared.cSettings.sSet("IntradayHourOffset", Val(txtHourOffset.Text))
        SJVars.clsShared.cSettings.sSet("IntradayMinuteOffset", Val(txtMinOffset.Text))
        SJVars.clsShared.cSettings.sSet("IntradayPadding", chkPad1MinCharts.Checked)
        SJVars.clsShared.cSettings.sSet("IntradaySubtractVolume", chkVolume.Checked)
        SJVars.clsShared.cSettings.sSet("IntradayAutoFeed", chkAuto.Checked)
        SJVars.clsShared.cSettings.sSet("IntradayDebug", chkDebug.Checked)
        SJVars.clsShared.cSettings.SaveSettings(FCGlobals.FCVar.DB_SETTINGS_FILEWITHPATH)
    End Sub
    Private Sub ReadSettings()
        chkPad1MinCharts.Checked = SJVars.clsShared.cSettings.sGet("IntradayPadding", True)
        chkVolume.Checked = SJVars.clsShared.cSettings.sGet("IntradaySubtractVolume", True)
        ' The "00" format pads to two digits, so 5 shows as "05" and -3 as "-03". A missing key
        ' falls back to 0.
        txtHourOffset.Text = Format(SJVars.clsShared.cSettings.sGet("IntradayHourOffset", 0), "00")
        txtMinOffset.Text = Format(SJVars.clsShared.cSettings.sGet("IntradayMinuteOffset", 0), "00")
        chkAuto.Checked = SJVars.clsShared.cSettings.sGet("IntradayAutoFeed", False)
        chkDebug.Checked = SJVars.clsShared.cSettings.sGet("IntradayDebug", False)
    End Sub

    ''' <summary>
    ''' ReadSettings must follow InitializeComponent because it fills the controls. Each new
    ''' instance reloads the stored values, so edits dropped by Cancel do not reappear.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ReadSettings()
    End Sub
End Class
