' Shows one tip at a time from a hints.txt file in the program folder, cycling through the tips
' and remembering the position between runs. On load, the form sets its checkbox, fills the hint
' array, restores its window layout and shows the next hint. The Next button advances again,
' closing saves the layout and checkbox, and the menu items open help pages or show the whole
' file.
Imports FCGlobals
Imports SJVars.clsShared

Friend Class frmHints
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Number of entries in Hints; zero means the file was absent, and ShowHint then shows a notice
	''' instead.
	''' </summary>
	Private NumberHints As Integer
	Private Hints() As String
	''' <summary>
	''' One-based position of the hint last shown, kept in settings as LastHint; zero means no hint
	''' has been shown yet.
	''' </summary>
	Private LastHint As Integer
	
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		' Hides rather than closes, so the FormClosing save of the layout and checkbox does not
		' run here.
		Me.Hide()
	End Sub
	
	Private Sub cmdNextHint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNextHint.Click
		Call ShowHint()
	End Sub
	
	Private Sub frmHints_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		FCVar.cProgramSettings.StoreWindowSettings("Hints", Me)
		FCVar.cProgramSettings.sSet("ShowHints", chkShowHints.Checked)
	End Sub
	
	Private Sub frmHints_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Try
			' Defaults to checked when no setting has been saved.
			chkShowHints.Checked = FCVar.cProgramSettings.sGet("ShowHints", True)
			Call LoadHints()
			FCVar.cProgramSettings.ReadWindowSettings("Hints", Me, True)
			' Must follow LoadHints, because ShowHint reads NumberHints and Hints.
			Call ShowHint()
		Catch excep As Exception
			cLog.AddAction(excep, System.Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Sub
	
	Private Sub LoadHints()
		Try
			Dim filename As String
			Dim i As Integer
			filename = IO.Path.Combine(My.Application.Info.DirectoryPath, "hints.txt")
			' Without the file, the stored position is reset so that a later run starts at the
			' first hint.
			If Not (cFile.FileExists(filename)) Then
				NumberHints = 0
				Erase Hints
				cSettings.sSet("LastHint", 0)
				LastHint = 0
				Return
			End If
			Hints = cFile.TextFileIntoArray(filename, False)
			NumberHints = Hints.Length
			For i = 0 To NumberHints - 1
				' [lb] marks a line break inside a single hint line.
				Hints(i) = Replace(Hints(i), "[lb]", vbCrLf)
			Next i
			LastHint = CInt(cSettings.sGet("LastHint", 0))
		Catch excep As Exception
			cLog.AddAction(excep, System.Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Sub
	
	Private Sub ShowHint()
		Try
			If NumberHints = 0 Then
				txtHint.Text = "Hints.txt not found"
				Return
			End If
			' Advances and wraps. With 3 hints and LastHint 3, it becomes 4, which exceeds 3, so
			' it resets to 1 and Hints(0) is shown. A stored value above the count also wraps to
			' 1.
			LastHint = LastHint + 1
			If LastHint > NumberHints Then LastHint = 1
			txtHint.Text = Hints(LastHint - 1)
			' Saved after each display so the next load continues from the following hint.
			cSettings.sSet("LastHint", LastHint)
		Catch excep As Exception
			cLog.AddAction(excep, System.Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Sub
	
	Private Sub DataImportingGuideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataImportingGuideToolStripMenuItem.Click
		Try
			cWWW.WebSiteVisit("http://www.chartsite.example/files/begin.php")
		Catch Excep As Exception
			cLog.AddAction(Excep, System.Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Sub
	
	Private Sub FChartsLinksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FChartsLinksToolStripMenuItem.Click
		Try
			cWWW.WebSiteVisit("http://www.chartsite.example/files/links.php")
		Catch Excep As Exception
			cLog.AddAction(Excep, System.Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Sub
	
	Private Sub FChartsForumToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FChartsForumToolStripMenuItem.Click
		Try
			cWWW.WebSiteVisit("http://www.chartsite.example/forum/")
		Catch Excep As Exception
			cLog.AddAction(Excep, System.Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Sub
	
	Private Sub ViewEntireHintsFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewEntireHintsFileToolStripMenuItem.Click
		Try
			Dim fileText As String
			Dim filename As String
			fileText = ""
			filename = IO.Path.Combine(My.Application.Info.DirectoryPath, "hints.txt")
			If cFile.FileExists(filename) Then
				cFile.LoadTextFile(filename, fileText, False)
				' Replaces the current hint with the whole file and leaves LastHint unchanged.
				txtHint.Text = Replace(fileText, "[lb]", vbCrLf)
			End If
		Catch Excep As Exception
			cLog.AddAction(Excep, System.Reflection.MethodBase.GetCurrentMethod)
		End Try
	End Sub
End Class
