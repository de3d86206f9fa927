' Lets the user browse, edit, delete and import entries in the shared news store modVar.cNewsDB.
' NewsToForm rebuilds the list from the store as text rows of the form "date - ticker : text", or
' "date - text" for the "@" ticker. DisplayCurrent then parses the selected row back into date,
' ticker and text through the Extract functions. Each field's Tag keeps the value as it was first
' shown, so an edit can remove the old entry by its original values before adding the new one. The
' list is rebuilt after every change to the store.
Imports Microsoft.VisualBasic.Compatibility

Friend Class frmSetupNews

	''' <summary>
	''' Set while NewsToForm refills the list, so selection events fired during the rebuild do not
	''' parse rows.
	''' </summary>
	Private SuppressChange As Boolean
	''' <summary>
	''' Every row starts with the date in this format, and ExtractDate reads exactly this many
	''' characters from the start of the row.
	''' </summary>
	Private Const NewsDateFormat As String = "yyyy-MM-dd"

	Private Sub lstNews_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstNews.SelectedIndexChanged

		If SuppressChange Then Exit Sub

		DisplayCurrent()

	End Sub

	Private Sub DisplayCurrent()

		If lstNews.SelectedIndex >= 0 Then

			lblDate.Text = SJVars.clsShared.cDateSubs.ShortFormatDate(ExtractDate(lstNews.Text))
			' Tags hold the values as displayed, and cmdChange uses them to find the entry to
			' replace.
			lblDate.Tag = lblDate.Text

			lblTicker.Text = ExtractTicker(lstNews.Text)
			lblTicker.Tag = lblTicker.Text

			txtNews.Text = ExtractNewsDetails(lstNews.Text)
			txtNews.Tag = txtNews.Text

			cmdDeleteNews.Enabled = True

		Else

			txtNews.Text = ""
			txtNews.Tag = ""

			lblDate.Text = ""
			lblDate.Tag = ""

			lblTicker.Text = ""
			lblTicker.Tag = ""

			cmdDeleteNews.Enabled = False

		End If

		Spacejock.cDelay.DoEvents()

	End Sub

	Private Sub cmdChange_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdChange.Click

		' An empty date tag means no row was selected, so there is no old entry to replace.
		If CStr(lblDate.Tag) = "" Then Exit Sub
		modVar.cNewsDB.DeleteNewsItem(CStr(lblTicker.Tag), DateValue(CStr(lblDate.Tag)), CStr(txtNews.Tag), True)
		modVar.cNewsDB.AddNewsItem(lblTicker.Text, DateValue(lblDate.Text), txtNews.Text, True)
		NewsToForm()

	End Sub

	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

		Me.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.Hide()
		Spacejock.cDelay.DoEvents()

	End Sub

	Private Sub frmSetupNews_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		NewsToForm()
	End Sub

	Private Sub cmdDeleteNews_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteNews.Click

		Dim Count As Integer

		If lstNews.SelectedItems.Count = 0 Then
			MsgBox("Please select one or more news items to delete. Hold CNTRL and click to multi select.")
			Exit Sub
		End If

		If MsgBox("About to delete all selected news items. Are you sure?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

			' Each selected row is parsed back into its ticker, date and text to remove it. The
			' store is then saved and reloaded once, after the loop.
			For Count = lstNews.Items.Count - 1 To 0 Step -1
				If lstNews.GetSelected(Count) Then
					modVar.cNewsDB.DeleteNewsItem(ExtractTicker(VB6.GetItemString(lstNews, Count)), ExtractDate(VB6.GetItemString(lstNews, Count)), ExtractNewsDetails(VB6.GetItemString(lstNews, Count)), False)
				End If
			Next

			modVar.cNewsDB.SaveAllNews()
			modVar.cNewsDB.LoadAllNews(True)

			NewsToForm()
		End If

	End Sub

	Private Sub NewsToForm()

		On Error GoTo PROC_ERR

		Dim item As clsNewsItem
		Dim LoopCount As Integer, TodayPos As Integer

		SuppressChange = True

		lstNews.Items.Clear()

		For Each item In modVar.cNewsDB
			LoopCount += 1

			' The ticker "@" marks an item with no ticker, and such a row has no " : " part.
			If item.NewsTicker = "@" Then
				lstNews.Items.Add(Format(item.NewsDate, NewsDateFormat) & " - " & item.NewsDetails)
			Else
				lstNews.Items.Add(Format(item.NewsDate, NewsDateFormat) & " - " & item.NewsTicker & " : " & item.NewsDetails)
			End If

			' Records the 1-based position of the first item dated now or later. For example, if
			' that is the third item, TodayPos is 3 and SelectedIndex becomes 2. If no item
			' qualifies, the first row is selected.
			If TodayPos = 0 And item.NewsDate >= Now() Then
				TodayPos = LoopCount
			End If

		Next item

		SuppressChange = False

		If LoopCount > 0 Then
			If TodayPos <> 0 Then
				lstNews.SelectedIndex = (TodayPos - 1)
			Else
				lstNews.SelectedIndex = 0
			End If
			lstNews.SetSelected(lstNews.SelectedIndex, True)
		End If

		Call DisplayCurrent()

		Exit Sub

PROC_ERR:

		' The error is logged and execution resumes at the next statement, so one failing step
		' does not abort the rebuild.
		SJVars.clsShared.cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
		Resume Next

	End Sub

	Private Sub cmdImportNews_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdImportNews.Click

		On Error GoTo PROC_ERR

		Dim NewsPath As String
		Dim sFName As String
		Dim FileSpec As String = "File must consist of TICKER, DATE, NEWS TEXT on sequential rows."

		' The last import folder is remembered under NEWSPATH and updated only after a file has
		' been chosen.
		NewsPath = SJVars.clsShared.cSettings.sGet("NEWSPATH", FCGlobals.FCVar.DATAPATH)

		sFName = SJVars.clsShared.cFileSel.AskForFilename(FileSpec, System.IO.Path.Combine(NewsPath, "NewsImport.txt"), "*.CSV;*.TXT")
		If sFName = "" Then
			Exit Sub
		End If

		modVar.cNewsDB.LoadAllNews(sFName, False)

		SJVars.clsShared.cSettings.sSet("NEWSPATH", SJVars.clsShared.cFile.PathOnly(sFName))

		Call NewsToForm()

		Exit Sub

PROC_ERR:

		SJVars.clsShared.cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
		Resume Next

	End Sub

	Private Function ExtractDate(ByVal sRow As String) As Date

		' With no selection, the function returns the default Date.
		If lstNews.SelectedIndex < 0 Then Exit Function

		ExtractDate = DateValue(Strings.Left(sRow, Len(NewsDateFormat)))

	End Function

	Private Function ExtractTicker(ByVal sRow As String) As String

		Dim sepPos, i As Integer

		ExtractTicker = ""

		If lstNews.SelectedIndex < 0 Then Exit Function

		sepPos = InStr(sRow, " : ")

		If sepPos > 0 Then

			i = InStr(sRow, "- ")
			If i > 0 Then
				' For the row "yyyy-MM-dd - ABC : Results", "- " is at 12 and sepPos is 17, so the
				' ticker is read from 14 with length 17-1-13=3, giving "ABC".
				ExtractTicker = Mid(sRow, i + 2, sepPos - 1 - (i + 1))
			End If
			' A row without a ticker can hold " : " in its text; no news is held that day under
			' the text before it.
			If Not modVar.cNewsDB.NewsOnDate(ExtractTicker, ExtractDate(sRow)) Then ExtractTicker = "@"

		Else
			ExtractTicker = "@"
		End If

	End Function

	Private Function ExtractNewsDetails(ByVal sRow As String) As String

		Dim sepPos As Integer, NewStart As Integer, i As Integer

		ExtractNewsDetails = ""

		If lstNews.SelectedIndex < 0 Then Exit Function

		sepPos = InStr(sRow, " : ")

		' In the same example, NewStart is 19, and Trim removes the leading space to leave
		' "Results". A row without a ticker starts its text two characters after "- ".
		If sepPos > 0 And ExtractTicker(sRow) <> "@" Then
			NewStart = sepPos + 2
		Else
			i = InStr(sRow, "- ")
			NewStart = i + 2
		End If

		ExtractNewsDetails = Trim(Mid(sRow, NewStart))

	End Function

End Class
