' Runs a preview dialog and records whether the user accepted or cancelled it. The OK and Cancel
' handlers set the private flag and DialogResult, then hide the form. Callers read Accepted
' afterwards. Window position and appearance are restored on load and saved on closing, both under
' the "TickerPreview" key.
Option Strict Off
Option Explicit On

Imports Spacejock
Imports FCGlobals

Friend Class frmTickerPreview
	
	''' <summary>
	''' Stays False unless OK is clicked. Both buttons only hide the form, so callers can still read
	''' Accepted after the dialog disappears.
	''' </summary>
	Private mvarAccepted As Boolean
	
	
	Public ReadOnly Property Accepted() As Boolean
		Get
			Accepted = mvarAccepted
		End Get
	End Property
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		mvarAccepted = False
		Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.Hide()
		cDelay.DoEvents()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		mvarAccepted = True
		Me.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.Hide()
		cDelay.DoEvents()
	End Sub

    Private Sub frmTickerPreview_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'save the window coords and appearance
        FCVar.cProgramSettings.StoreWindowSettings("TickerPreview", Me)
    End Sub

    Private Sub frmTickerPreview_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Position the window
        FCVar.cProgramSettings.ReadWindowSettings("TickerPreview", Me, True)
    End Sub

End Class
