' News entry dialog. The caller primes it with SetTicker and SetDate, then shows it. After OK, the
' caller reads the three public Entered fields. Each handler that traps errors logs them through
' clsShared.cLog and then resumes at the statement after the one that failed.
Option Strict Off
Option Explicit On
Imports SJVars
Imports Microsoft.VisualBasic.Compatibility
Friend Class frmNewsEntry
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' These fields are only set by cmdOK_Click, so they keep earlier values when the user cancels.
	''' </summary>
	Public EnteredTicker As String
	Public EnteredNews As String
	Public EnteredDate As String
	
	Sub SetTicker(ByVal NewTicker As String)
		On Error GoTo TickerError
		' An empty ticker means all companies, so the ticker box is disabled and any earlier text
		' stays in it.
		If NewTicker = "" Then
			chkAllCompanies.Checked = True
			txtTicker.Enabled = False
			Exit Sub
		End If
		txtTicker.Text = NewTicker
		chkAllCompanies.Checked = False
		txtTicker.Enabled = True
		Exit Sub
TickerError: 
		Call clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub
	
	Sub SetDate(ByVal NewDate As Date)
		On Error GoTo DateError
		lblDate.Text = clsShared.cDateSubs.ShortFormatDate(NewDate)
		Exit Sub
DateError: 
		Call clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub
	
	Private Sub chkAllCompanies_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkAllCompanies.CheckStateChanged
		On Error GoTo SetTickerError
		' This handler also fires when SetTicker changes the checkbox, so both paths keep the
		' ticker box enabled only for a single company.
		If chkAllCompanies.Checked Then
			txtTicker.Enabled = False
		Else
			txtTicker.Enabled = True
		End If
		Exit Sub
SetTickerError: 
		Call clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub
	
	Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
		' The form is hidden rather than closed, so it can be shown again.
		Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Hide()
		Spacejock.cDelay.DoEvents()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		On Error GoTo TickerError
		If chkAllCompanies.Checked Then
			' "@" marks an item that applies to all companies, whatever txtTicker holds.
			EnteredTicker = "@"
		Else
			EnteredTicker = txtTicker.Text
		End If
		' The date is returned as the label's formatted text, not as a Date.
		EnteredDate = lblDate.Text
		EnteredNews = txtNews.Text
		Me.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.Hide()
		Spacejock.cDelay.DoEvents()
		Exit Sub
TickerError: 
		Call clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub
	
	Private Sub frmNewsEntry_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo LoadError
		' Load runs on the first Show, after EnterNewsItem's SetDate: that date stays.
		Exit Sub
LoadError: 
		Call clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub
	
	Private Sub lblDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblDate.Click
		On Error GoTo DateError
		Dim NewDate As Date
		NewDate = clsShared.cGetDate.GetDate("Enter event date", Now)
		' A result whose OADate rounds to zero, such as 30 Dec 1899, leaves the current date
		' unchanged.
		If CLng(NewDate.ToOADate) <> 0 Then
			lblDate.Text = clsShared.cDateSubs.ShortFormatDate(NewDate)
		End If
		Exit Sub
DateError: 
		Call clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Sub
End Class
