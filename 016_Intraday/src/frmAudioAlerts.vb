Option Strict Off
Option Explicit On

Imports SJVars

Public Class frmAudioAlerts
	
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Hide()
		Spacejock.cDelay.DoEvents()
	End Sub
	
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        SaveLocalSettings()
        ' Hidden rather than closed, so the caller can keep using this instance.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Hide()
        Spacejock.cDelay.DoEvents()
    End Sub
	
	
	Private Sub cmdSelectWav_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectWav.Click
		Dim Index As Integer = cmdSelectWav.GetIndex(eventSender)
		Dim sFName As String
		
		'UPGRADE_WARNING: On Error GoTo statement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		On Error GoTo ErrHandler
		' The picker opens in the folder of the path already in the box.
		sFName = clsShared.cFileSel.AskForFilename("Choose a WAV file", clsShared.cFile.PathOnly(txtWavFile(Index).Text), "*.wav")
		' An empty name from the file picker keeps the current path.
		If sFName <> "" Then
			txtWavFile(Index).Text = sFName
		End If
		
		Exit Sub
ErrHandler: 
		clsShared.cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod)
		'UPGRADE_WARNING: Resume Next has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="24EEA2B6-AFEE-4AE2-B922-924F4F2C62DC"'
		Resume Next
	End Sub
	
	Private Sub frmAudioAlerts_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		'UPGRADE_WARNING: On Error GoTo statement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		On Error GoTo ErrHandler
		
		LoadLocalSettings()
		
		Exit Sub
ErrHandler: 
		clsShared.cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod)
		'UPGRADE_WARNING: Resume Next has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="24EEA2B6-AFEE-4AE2-B922-924F4F2C62DC"'
		Resume Next
	End Sub
	
    Private Sub optCustomSound_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optCustomSound.CheckedChanged
        ' CheckedChanged also fires on the button being unchecked; reacting only to the newly
        ' checked one runs SetupFrame once per switch.
        If eventSender.Checked Then
            Dim Index As Integer = optCustomSound.GetIndex(eventSender)
            SetupFrame(Index)
        End If
    End Sub
	
	Private Sub SetupFrame(ByVal Index As Integer)
		'UPGRADE_WARNING: On Error GoTo statement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		On Error GoTo ErrHandler
		
		Dim bStat As Boolean
		
		If optCustomSound(Index).Checked Then
			bStat = True
		Else
			bStat = False
		End If
		
		lblWav(Index).Visible = bStat
		txtWavFile(Index).Visible = bStat
		cmdSelectWav(Index).Visible = bStat
		Spacejock.cDelay.DoEvents()
		
		Exit Sub
ErrHandler: 
		clsShared.cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod)
		'UPGRADE_WARNING: Resume Next has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="24EEA2B6-AFEE-4AE2-B922-924F4F2C62DC"'
		Resume Next
	End Sub
	
	Private Sub LoadLocalSettings()
		'UPGRADE_WARNING: On Error GoTo statement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		On Error GoTo ErrHandler
		
		Dim i As Integer
		
		' Setting keys are numbered 1 to 4 but the control arrays are indexed 0 to 3, hence i - 1
		' throughout.
		For i = 1 To 4
			' A missing setting reads as 0 (no alarm). Any value other than 0, 1 or 2 changes no
			' option, leaving whatever was already checked.
			Select Case clsShared.cSettings.sGet("Sound" & i & "Opt", 0)
				Case 0
					optNoAlarm(i - 1).Checked = True
				Case 1
					optSystemBell(i - 1).Checked = True
				Case 2
					optCustomSound(i - 1).Checked = True
			End Select
            ' With no saved path, this is default.wav in the application folder.
            txtWavFile(i - 1).Text = clsShared.cSettings.sGet("Sound" & i & "Wav", IO.Path.Combine(My.Application.Info.DirectoryPath, "default.wav"))
			' Still needed after setting the option above: No Alarm is already checked from the
			' designer, so loading option 0 raises no CheckedChanged and the WAV controls would
			' otherwise keep their designer visibility.
			SetupFrame(i - 1)
		Next 
		
		Exit Sub
ErrHandler: 
		clsShared.cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod)
		'UPGRADE_WARNING: Resume Next has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="24EEA2B6-AFEE-4AE2-B922-924F4F2C62DC"'
		Resume Next
	End Sub
	
	Private Sub SaveLocalSettings()
		'UPGRADE_WARNING: On Error GoTo statement has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
		On Error GoTo ErrHandler
		
		Dim i As Integer
		Dim sWavFile As String
		Dim lSoundOpt As Integer
		
		For i = 1 To 4
			sWavFile = txtWavFile(i - 1).Text
			If optNoAlarm(i - 1).Checked Then
				lSoundOpt = 0
			ElseIf optSystemBell(i - 1).Checked Then 
				lSoundOpt = 1
			Else
				' Anything neither No Alarm nor System Bell is stored as 2.
				lSoundOpt = 2
			End If
			clsShared.cSettings.sSet("Sound" & i & "Opt", lSoundOpt)
			' The path is saved whatever option is chosen, so a custom file survives switching to
			' another option and back.
			clsShared.cSettings.sSet("Sound" & i & "Wav", sWavFile)
		Next 
		
		Exit Sub
ErrHandler: 
		clsShared.cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod)
		'UPGRADE_WARNING: Resume Next has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="24EEA2B6-AFEE-4AE2-B922-924F4F2C62DC"'
		Resume Next
	End Sub
	
    Private Sub optNoAlarm_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optNoAlarm.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Integer = optNoAlarm.GetIndex(eventSender)
            SetupFrame(Index)
        End If
    End Sub
	
    Private Sub optSystemBell_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSystemBell.CheckedChanged
        If eventSender.Checked Then
            Dim Index As Integer = optSystemBell.GetIndex(eventSender)
            SetupFrame(Index)
        End If
    End Sub
End Class
