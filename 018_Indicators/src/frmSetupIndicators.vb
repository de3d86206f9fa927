' Lets the user edit indicator periods, RSI thresholds and line styles, then checks them and
' writes them to the shared settings store. Each text box's Tag holds its last loaded or applied
' value. The Load handler and every successful Apply or OK copy Text into Tag, a timer highlights
' boxes whose Text differs from their Tag, and Exit copies Tags back to undo edits. ChangesApplied
' fills blank or non-positive fields with defaults, rejects inconsistent MACD and RSI values, then
' stores the values and colour overrides. Applying and closing are signalled to the host by
' raising ApplyChanges and CloseForm.
Imports SJVars
Imports Lines
Imports FCGlobals
Imports Spacejock

Partial Public Class frmSetupIndicators
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' clsColour entries, each with an indicator name, its current and default colour, a line style
	''' and a thickness; ChangesApplied persists them.
	''' </summary>
	Dim Colours As Collection

	''' <summary>
	''' Every numeric box is read with Val, so text that doesn't start with a number counts as 0 and
	''' is then treated as missing or invalid.
	''' </summary>
	Public WithEvents txtMom1 As System.Windows.Forms.TextBox
	Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
	Public WithEvents txtSMA2 As System.Windows.Forms.TextBox
	Public WithEvents txtSMA3 As System.Windows.Forms.TextBox
	Public WithEvents txtSMA1 As System.Windows.Forms.TextBox
	Public WithEvents txtma3 As System.Windows.Forms.TextBox
	Public WithEvents txtma2 As System.Windows.Forms.TextBox
	Public WithEvents txtma1 As System.Windows.Forms.TextBox
	Public WithEvents txtRSITrigger As System.Windows.Forms.TextBox
	Public WithEvents txtRSILow As System.Windows.Forms.TextBox
	Public WithEvents optCalcedRSI As System.Windows.Forms.RadioButton
	Public WithEvents txtRSIPeriod As System.Windows.Forms.TextBox
	Public WithEvents txtMARSI As System.Windows.Forms.TextBox
	Public WithEvents txtRSIHigh As System.Windows.Forms.TextBox
	Public WithEvents txtMacdExagg As System.Windows.Forms.TextBox
	Public WithEvents txtMACD1 As System.Windows.Forms.TextBox
	Public WithEvents txtMACD2 As System.Windows.Forms.TextBox
	Public WithEvents txtMACDSignal As System.Windows.Forms.TextBox
	Public WithEvents txtRSIVOLPeriod As System.Windows.Forms.TextBox
	Public WithEvents txtMARSIVOL As System.Windows.Forms.TextBox
	Public WithEvents txtVolMa As System.Windows.Forms.TextBox

	Public Delegate Sub ApplyChangesEventHandler()
	Public Delegate Sub CloseFormEventHandler()
	Public Delegate Sub ShowRegoFormEventHandler()

	''' <summary>
	''' Raised for the host to act on: ApplyChanges after a save or a tab restore, CloseForm when
	''' the dialog should go, and ShowRegoForm from the registration button.
	''' </summary>
	Public Event ApplyChanges As ApplyChangesEventHandler
	Public Event CloseForm As CloseFormEventHandler
	Public Event ShowRegoForm As ShowRegoFormEventHandler

	Private Function ChangesApplied() As Boolean
		' A runtime error is logged and execution resumes at the next statement, so one failed
		' step doesn't abort the rest of the save.
		On Error GoTo PROC_ERR

		ChangesApplied = False

		' Non-positive periods are replaced by defaults rather than rejected; for example, a blank
		' EMA 1 box becomes 8 and the save goes on.
		If Val(txtMa1.Text) <= 0 Then
			txtMa1.Text = 8
		End If
		If Val(txtMa2.Text) <= 0 Then
			txtMa2.Text = 13
		End If
		If Val(txtMa3.Text) <= 0 Then
			txtMa3.Text = 21
		End If
		If Val(txtSMA1.Text) <= 0 Then
			txtSMA1.Text = 9
		End If
		If Val(txtSMA2.Text) <= 0 Then
			txtSMA2.Text = 14
		End If
		If Val(txtSMA3.Text) <= 0 Then
			txtSMA3.Text = 26
		End If
		If Val(txtMACD1.Text) <= 0 Then
			txtMACD1.Text = 13
		End If
		If Val(txtMACD2.Text) <= 0 Then
			txtMACD2.Text = 21
		End If
		If Val(txtMACDSignal.Text) <= 0 Then
			txtMACDSignal.Text = 8
		End If
		' Clamps the exaggeration into 1..3, so 0 becomes 1 and 5 becomes 3.
		If Val(txtMacdExagg.Text) <= 0 Then
			txtMacdExagg.Text = 1
		ElseIf Val(txtMacdExagg.Text) > 3 Then
			txtMacdExagg.Text = 3
		End If
		If Val(txtVolMA.Text) <= 0 Then
			txtVolMA.Text = 21
		End If
		If Val(txtMom1.Text) <= 0 Then
			txtMom1.Text = "10"
		End If

		' From here on, fields are checked rather than defaulted. The first failure shows a
		' message and returns False with nothing written; MACD 1 = 21 with MACD 2 = 13 fails, and
		' so do equal values.
		If Val(txtMACD1.Text) >= Val(txtMACD2.Text) Then
			MsgBox("MACD 1 period must be less than MACD 2 Period.")
			Exit Function
		End If

		' Together with the next check this enforces 0 < Low < High. High 70 with Low 30 passes;
		' High 70 with Low -5 passes here but fails the separate Low test.
		If (Val(txtRSIHigh.Text) <= 0) Or (Val(txtRSIHigh.Text) <= Val(txtRSILow.Text)) Then
			MsgBox("RSI High figure must be greater than 0 and greater than RSI Low")
			Exit Function
		End If

		If (Val(txtRSILow.Text) <= 0) Then
			MsgBox("RSI Low figure must be greater than 0")
			Exit Function
		End If

		' The range is inclusive, so 100 passes and 0.5 fails.
		If (Val(txtRSITrigger.Text) < 1) Or (Val(txtRSITrigger.Text) > 100) Then
			MsgBox("RSI Trigger must be between 1 and 100")
			Exit Function
		End If

		If (Val(txtRSIPeriod.Text) <= 0) Then
			MsgBox("RSI Period figure must be greater than 0")
			Exit Function
		End If

		If (Val(txtMARSI.Text) <= 0) Then
			MsgBox("MARSI Period figure must be greater than 0")
			Exit Function
		End If

		If (Val(txtRSIVOLPeriod.Text) <= 0) Then
			MsgBox("RSIVOL Period figure must be greater than 0")
			Exit Function
		End If

		If (Val(txtMARSIVOL.Text) <= 0) Then
			MsgBox("MARSIVOL Period figure must be greater than 0")
			Exit Function
		End If

		' The result is set before anything is stored, so an error logged during the writes below
		' still reports success.
		ChangesApplied = True

		'persist settings to database

		If optCalcedRSI.Checked = True Then
			clsShared.cSettings.sSet("UseCalculatedRSI", True)
		Else
			clsShared.cSettings.sSet("UseCalculatedRSI", False)
		End If
		' These fields have already passed the checks above, so SetValue returns the typed number
		' rather than its default.
		clsShared.cSettings.sSet("MARSIPeriod", SetValue(txtMARSI.Text, 14))
		clsShared.cSettings.sSet("RSIPeriod", SetValue(txtRSIPeriod.Text, 9))
		clsShared.cSettings.sSet("RSIHigh", SetValue(txtRSIHigh.Text, 70))
		clsShared.cSettings.sSet("RSILow", SetValue(txtRSILow.Text, 30))
		clsShared.cSettings.sSet("RSITrigger", SetValue(txtRSITrigger.Text, 35))
		' These values are passed to sSet as the Double that Val returns.
		clsShared.cSettings.sSet("EMA1Period", Val(txtMa1.Text))
		clsShared.cSettings.sSet("EMA2Period", Val(txtMa2.Text))
		clsShared.cSettings.sSet("EMA3Period", Val(txtMa3.Text))
		clsShared.cSettings.sSet("SMA1Period", Val(txtSMA1.Text))
		clsShared.cSettings.sSet("SMA2Period", Val(txtSMA2.Text))
		clsShared.cSettings.sSet("SMA3Period", Val(txtSMA3.Text))
		clsShared.cSettings.sSet("MACD1Period", Val(txtMACD1.Text))
		clsShared.cSettings.sSet("MACD2Period", Val(txtMACD2.Text))
		clsShared.cSettings.sSet("MACDSignalPeriod", Val(txtMACDSignal.Text))
		clsShared.cSettings.sSet("MACDHistExagg", Val(txtMacdExagg.Text))
		clsShared.cSettings.sSet("MAVolPeriod", Val(txtVolMA.Text))
		clsShared.cSettings.sSet("Mom1Period", Val(txtMom1.Text))

		SetLongestPeriod(0)

		Dim c As clsColour
		' Only overrides are stored. A colour equal to its default, a solid line or a thickness of
		' 1 deletes the setting instead of writing it.
		For Each c In colours
			If c.Colour = c.DefaultColour Then
				clsShared.cSettings.DeleteSettingByName(c.Indicator & "Colour")
			Else
				clsShared.cSettings.sSet(c.Indicator & "Colour", c.Colour)
			End If
			If c.LineStyle = Drawing2D.DashStyle.Solid Then
				clsShared.cSettings.DeleteSettingByName(c.Indicator & "Style")
			Else
				clsShared.cSettings.sSet(c.Indicator & "Style", c.LineStyle)
			End If
			If c.Thickness = 1 Then
				clsShared.cSettings.DeleteSettingByName(c.Indicator & "Thickness")
			Else
				clsShared.cSettings.sSet(c.Indicator & "Thickness", c.Thickness)
			End If
		Next c
		LoadColours()


		' Written to the file only after every value above has been set.
		clsShared.cSettings.SaveSettings(FCVar.DB_SETTINGS_FILEWITHPATH)

		InitArrays()

		Exit Function

PROC_ERR:
		clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next

	End Function

    ''' <summary>
    ''' Fills the boxes from settings, using the same defaults that ChangesApplied falls back on;
    ''' the momentum and RSI periods come through the modPeriods properties. If a read fails, an
    ''' error is shown and the remaining boxes are still filled. Whatever the boxes hold when the
    ''' form loads becomes the baseline for highlighting.
    ''' </summary>
    Public Sub UpdateWithCurrent()

        On Error GoTo PROC_ERR

        txtMa1.Text = clsShared.cSettings.sGet("EMA1Period", 8)
        txtMa2.Text = clsShared.cSettings.sGet("EMA2Period", 13)
        txtMa3.Text = clsShared.cSettings.sGet("EMA3Period", 21)
        txtSMA1.Text = clsShared.cSettings.sGet("SMA1Period", 9)
        txtSMA2.Text = clsShared.cSettings.sGet("SMA2Period", 14)
        txtSMA3.Text = clsShared.cSettings.sGet("SMA3Period", 26)
        txtMACD1.Text = clsShared.cSettings.sGet("MACD1Period", 13)
        txtMACD2.Text = clsShared.cSettings.sGet("MACD2Period", 21)
        txtMACDSignal.Text = clsShared.cSettings.sGet("MACDSignalPeriod", 8)
        txtMacdExagg.Text = clsShared.cSettings.sGet("MACDHistExagg", 1)
        txtVolMA.Text = clsShared.cSettings.sGet("MAVolPeriod", 21)
        txtMom1.Text = MOM1Period
        txtRSIHigh.Text = clsShared.cSettings.sGet("RSIHigh", 70)
        txtRSILow.Text = clsShared.cSettings.sGet("RSILow", 30)
        txtRSITrigger.Text = clsShared.cSettings.sGet("RSITrigger", 35)
        txtRSIPeriod.Text = RSIPeriod
        txtMARSI.Text = clsShared.cSettings.sGet("MARSIPeriod", 14)

        Exit Sub

PROC_ERR:
        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
        Resume Next

    End Sub

    ''' <summary>
    ''' Only puts default values into the boxes and checks optCalcedRSI. Nothing is saved until
    ''' Apply or OK, and the altered boxes show as edited on the next timer tick.
    ''' </summary>
    Private Sub ResetToDefaults()
		txtMa1.Text = 8
		txtMa2.Text = 13
		txtMa3.Text = 21
		txtMacdExagg.Text = 1
		txtSMA1.Text = 9
		txtSMA2.Text = 14
		txtSMA3.Text = 26
		txtMACD1.Text = 13
		txtMACD2.Text = 21
		txtMACDSignal.Text = 8
		txtVolMa.Text = 21
		txtMom1.Text = 10
		txtRSIHigh.Text = 70
		txtRSILow.Text = 30
		txtRSITrigger.Text = 35
		txtRSIPeriod.Text = 9
		txtMARSI.Text = 14
		optCalcedRSI.Checked = True
		Exit Sub

PROC_ERR:
		clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next

	End Sub

	''' <summary>
	''' Restores every text box from its Tag, then repaints the highlighting at once instead of
	''' waiting for the timer.
	''' </summary>
	Private Sub ResetPeriods()
		CopyTagsToText(TabControl1)
		HighlightChanged(TabControl1)
	End Sub

	''' <summary>
	''' Returns True only when the user answers Yes to the discard prompt.
	''' </summary>
	Private Function ExitOK() As Boolean
		ExitOK = False

        If MsgBox("You will lose any changes. Are you sure?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
			ExitOK = True
		End If
	End Function


	''' <summary>
	''' Marks the dialog as cancelled and leaves the actual closing to the CloseForm handler.
	''' </summary>
	Private Sub ExitNoSave()
		Me.DialogResult = Windows.Forms.DialogResult.Cancel
		RaiseEvent CloseForm()
	End Sub

	Private Sub SetupMMABoxes()
	End Sub

	''' <summary>
	''' Walks the control tree depth-first because the text boxes sit inside tab pages and other
	''' containers. A box whose Text differs from its Tag turns bold dark red; the others revert to
	''' regular font and the window text colour.
	''' </summary>
	Private Sub HighlightChanged(ByRef ParentControl As Control)
		Dim c As Control
		Dim tb As TextBox

		For Each c In ParentControl.Controls
			If TypeOf c Is TextBox Then
				tb = CType(c, TextBox)
				If tb.Text <> c.Tag Then
					tb.Font = New Font(tb.Font, FontStyle.Bold)
					tb.ForeColor = cColours.DarkRedInk
				Else
					tb.Font = New Font(tb.Font, FontStyle.Regular)
					c.ForeColor = SystemColors.WindowText
				End If
			ElseIf c.Controls.Count > 0 Then
				'recurse for contained controls
				HighlightChanged(c)
			End If
		Next c
	End Sub

	''' <summary>
	''' Refreshes the changed-value highlighting on each tick, so it follows typing within one timer
	''' interval.
	''' </summary>
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		HighlightChanged(TabControl1)
	End Sub


	''' <summary>
	''' Records each nested text box's Text as its baseline; only TextBox controls take part, so
	''' radio buttons are not recorded.
	''' </summary>
	Private Sub CopyToTags(ByRef ParentControl As Control)
		Dim c As Control

		For Each c In ParentControl.Controls
			If TypeOf c Is TextBox Then
				c.Tag = c.Text
			ElseIf c.Controls.Count > 0 Then
				'recurse for contained controls
				CopyToTags(c)
			End If
		Next c
	End Sub

	Private Sub CopyTagsToText(ByRef ParentControl As Control)
		Dim c As Control

		For Each c In ParentControl.Controls
			If TypeOf c Is TextBox Then
				c.Text = CStr(c.Tag)
			ElseIf c.Controls.Count > 0 Then
				'recurse for contained controls
				CopyTagsToText(c)
			End If
		Next c
	End Sub


	''' <summary>
	''' Restores only the selected tab's boxes from their Tags and raises ApplyChanges without
	''' running ChangesApplied, so nothing is validated or written.
	''' </summary>
	Private Sub cmdDefaultsVisible_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultsVisible.Click
		With TabControl1
			CopyTagsToText(.SelectedTab)
			RaiseEvent ApplyChanges()
		End With
	End Sub

    Private Sub txtRSITrigger_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRSITrigger.TextChanged

    End Sub

	''' <summary>
	''' The number in Text when it is above 0, else Default.
	''' </summary>
	Private Function SetValue(ByVal Text As String, ByVal DefaultValue As Integer) As Integer
		If Val(Text) > 0 Then Return Val(Text)
		Return DefaultValue
	End Function

	''' <summary>
	''' Captures the initial box values, which HighlightChanged compares against and Exit restores.
	''' </summary>
	Private Sub frmSetupIndicators_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		CopyToTags(TabControl1)
	End Sub

	''' <summary>
	''' Tags are refreshed only after a successful save, so a rejected entry stays highlighted as
	''' unsaved.
	''' </summary>
	Private Sub cmdApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdApply.Click
		If ChangesApplied() Then
			CopyToTags(TabControl1)
			RaiseEvent ApplyChanges()
		End If
	End Sub

	''' <summary>
	''' Like Apply, but also sets DialogResult to OK and asks the host to close; if validation
	''' fails, the form stays open.
	''' </summary>
	Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
		If ChangesApplied() Then
			CopyToTags(TabControl1)
			RaiseEvent ApplyChanges()
			Me.DialogResult = Windows.Forms.DialogResult.OK
			RaiseEvent CloseForm()
		End If
	End Sub

	''' <summary>
	''' On confirmation, undoes the text box edits from their Tags before cancelling.
	''' </summary>
	Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
		If ExitOK() Then
			ResetPeriods()
			ExitNoSave()
		End If
	End Sub

	Private Sub cmdDefaults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDefaults.Click
		ResetToDefaults()
	End Sub

	Private Sub cmdRego_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRego.Click
		RaiseEvent ShowRegoForm()
	End Sub

End Class
