' Routes two about-box buttons to web pages: each click handler passes its own fixed address to
' cWWW.WebSiteVisit, and the form keeps no state between clicks.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports SJVars.clsShared
Public Class frmAboutPro

    Private Sub cmdBuyReg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBuyReg.Click

		' The address is a literal, so moving the order page means editing it here.
		cWWW.WebSiteVisit("http://www.chartvendor.example/FCharts2Order.html")

	End Sub

    Private Sub cmdTrialVer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTrialVer.Click

		cWWW.WebSiteVisit("http://www.chartvendor.example/FCharts2Trial.html")

	End Sub

    Private Sub cmdMailOrder_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

	End Sub
End Class
