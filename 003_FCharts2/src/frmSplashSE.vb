Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Reflection
Imports Microsoft.VisualBasic.MsgBoxStyle
Imports Spacejock

Friend Class frmSplashSE
	Inherits System.Windows.Forms.Form
	
	Private Sub frmSplashSE_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo HandleErr

        Me.Width = Me.BackgroundImage.Width
        Me.Height = Me.BackgroundImage.Height

        Me.lblLicenseTo.Text = "Freeware version with FCSE2 engine"
        Me.lblLicenseTo.Left = 16
        ' A 3.6 factor lifts the label just enough for the three address lines to fit below it,
        ' e.g. form height 300 and label height 15 gives top 246.
        Me.lblLicenseTo.Top = Me.Height - (lblLicenseTo.Height * 3.6)
        Me.lblAddr1.Top = lblLicenseTo.Top + lblLicenseTo.Height
        Me.lblAddr2.Top = lblAddr1.Top + lblAddr1.Height
        Me.lblAddr3.Top = lblAddr2.Top + lblAddr2.Height

        Me.lblAddr1.Left = 12
        Me.lblAddr2.Left = 12
        Me.lblAddr3.Left = 12

        Me.lblAddr1.Visible = True
        Me.lblAddr2.Visible = True
        Me.lblAddr3.Visible = True

        ' Puts the progress label on the same row as the last address line, right-aligned with a
        ' 12-pixel margin.
        Me.lblProgress.Top = lblAddr3.Top
        Me.lblProgress.Left = Me.Width - (lblProgress.Width + 12)
        Me.lblVersion.Top = 16
        Me.lblVersion.Left = Me.Width - lblVersion.Width - 16
        Me.lblVersion.Text = "Ver: " & SJVars.clsShared.cSubs.AppVersion
        Me.lblCopyright.Top = Me.lblVersion.Top
        Me.lblCopyright.Left = 16
        Me.lblCopyright.Text = "(c) 2001-" & VB.Format(Now.Date, "yyyy") & " Lorbeto Software"

        ' Runs after layout, so its texts replace the license text set above while the positions
        ' stay as laid out.
        ShowSEDetails()
		
		Exit Sub
HandleErr: 
		SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub
	
    Public Sub ShowSEDetails()

        On Error GoTo HandleErr

        ' mod for FCSE as standalone download (not internal SA/ME
        Me.lblLicenseTo.Text = ""
        Me.lblAddr1.Text = ""
        Me.lblAddr2.Text = "FCharts SE is free to download and use"
        Me.lblAddr3.Text = "FCharts Pro is the commercial version"

        ' Building from the existing font keeps its family and size and changes only the style to
        ' bold.
        Me.lblAddr2.Font = New Font(Me.lblAddr2.Font, FontStyle.Bold)
        Me.lblAddr3.Font = New Font(Me.lblAddr3.Font, FontStyle.Bold)

        cDelay.DoEvents()

        Exit Sub
HandleErr:
        SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next

    End Sub

End Class
