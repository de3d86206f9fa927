Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Reflection
Imports Microsoft.VisualBasic.MsgBoxStyle
Imports Microsoft.Win32
Imports Spacejock

Friend Class frmSplashPro
	Inherits System.Windows.Forms.Form

	Private Sub frmSplashPro_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo HandleErr
		
		ReadRegDetails()

        Me.Width = Me.BackgroundImage.Width
        Me.Height = Me.BackgroundImage.Height

        ' Six label heights above the bottom edge leaves room for the four lines stacked
        ' underneath, e.g. form height 400 and label height 13 gives top 322.
        Me.lblLicenseTo.Top = Me.Height - (lblLicenseTo.Height * 6)
        Me.lblUsername.Top = lblLicenseTo.Top + lblLicenseTo.Height + 2
        Me.lblAddr1.Top = lblUsername.Top + lblUsername.Height + 1
        Me.lblAddr2.Top = lblAddr1.Top + lblAddr1.Height + 1
        Me.lblPhone.Top = lblAddr2.Top + lblAddr2.Height + 1

        Me.lblUsername.Left = 20
        Me.lblAddr1.Left = 20
        Me.lblAddr2.Left = 20
        Me.lblPhone.Left = 20

        Me.lblProgress.Top = Me.lblPhone.Top
        ' Right-aligned with a 12-pixel margin from the form's right edge.
        Me.lblProgress.Left = Me.Width - (lblProgress.Width + 12)
        Me.lblVersion.Top = 15
        Me.lblVersion.Left = Me.Width - (lblVersion.Width + 12)
        Me.lblVersion.Text = "Ver: " & SJVars.clsShared.cSubs.AppVersion
        Me.lblCopyright.Top = Me.lblVersion.Top
        Me.lblCopyright.Left = 10
        ' The closing year comes from the current clock, so the range grows each year.
        Me.lblCopyright.Text = "(c) 2001-" & VB.Format(Now(), "yyyy") & " Lorbeto Software"
		
		Exit Sub
HandleErr: 
		SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub
	
    Private Sub ReadRegDetails()
        Try
            'reg system deprecated by ClickOnce
            Throw New Exception("Error reading registraton details")

        Catch exp As Exception
            ' Rethrown so the caller's On Error handler logs it and resumes.
            Throw exp
        End Try
    End Sub

End Class
