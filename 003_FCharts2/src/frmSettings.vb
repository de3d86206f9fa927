' Shows and edits the chart and program options, storing them in two settings stores. Load hides
' the intraday controls, fills the padding, font size and font name lists, then UpdateWithCurrent
' copies stored settings and in-memory flags into the controls. OK runs SaveChanges, which clamps
' the typed values, writes them to clsShared.cSettings and FCVar.cProgramSettings, updates the
' module flags and saves both files. OK, Exit and a user close all hide the form instead of ending
' it, so the caller can still read ClickedExit and MadeChanges afterwards. AllowExit is shared by
' the handlers and refuses Exit and the close box until Load finishes and while a backup runs.
Option Strict Off
Option Explicit On

Imports Spacejock
Imports SJVars
Imports FCGlobals
Imports PriceDB2
Friend Class frmSettings
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True by the Exit button and by a user close, which both hide the form with nothing
    ''' saved.
    ''' </summary>
    Public ClickedExit As Boolean

	Private WithEvents PriceDB As clsPriceDB 'Not currently used in this form!

    ''' <summary>
    ''' Set to True after OK has run SaveChanges, whether or not any value was changed.
    ''' </summary>
    Public MadeChanges As Boolean
    ''' <summary>
    ''' Stays False until Load reaches its end, and is False again between DisableControls and
    ''' EnableControls; while False, Exit does nothing and a user close is cancelled.
    ''' </summary>
    Private AllowExit As Boolean
    Public UpdateProgram As Boolean

    Private Sub cmdAudioAlerts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAudioAlerts.Click
        ' Any error is logged and Resume Next continues with the following statement, so the
        ' dialog is still closed and released.
        On Error GoTo cmdAudioAlerts_Click_Error
100:
        Dim frmAudioAlerts As New Intraday.frmAudioAlerts
101:
        frmAudioAlerts.ShowDialog()
102:
        frmAudioAlerts.Close()
103:
        frmAudioAlerts = Nothing

        On Error GoTo 0
        Exit Sub

cmdAudioAlerts_Click_Error:

        clsShared.cLog.AddAction(Err(), System.Reflection.MethodBase.GetCurrentMethod) : Resume Next
    End Sub

    Private Sub cmdBackupNow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdBackupNow.Click
        ' The main form's backup: the database saved first, then prices included, into the auto-backup folder.
        DisableControls()
        ' PerformClick runs the menu item's handler within this call, so EnableControls only runs
        ' once the backup returns. Meanwhile the disabled buttons and AllowExit = False refuse
        ' Exit and the close box.
        frmMain.BackupToolStripMenuItem.PerformClick()
        EnableControls()
    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        If AllowExit = False Then Exit Sub
828:
        ClickedExit = True
829:
        ' DialogResult Cancel tells the caller nothing was saved. Hide keeps the instance alive so
        ' the caller can still read its flags.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Hide()
830:
        cDelay.DoEvents()
    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
840:
        clsShared.cHelp.ShowHelp("Settings")
    End Sub

    Private Sub cmdIntradayTimeFilters_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdIntradayTimeFilters.Click
        On Error GoTo cmdIntradayTimeFilters_Click_Error
300:
        Dim frmIntradayTimeFilters As New Intraday.frmIntradayTimeFilters
301:
        frmIntradayTimeFilters.ShowDialog()
302:
        frmIntradayTimeFilters.Close()
303:
        frmIntradayTimeFilters = Nothing

        On Error GoTo 0
        Exit Sub

cmdIntradayTimeFilters_Click_Error:

        clsShared.cLog.AddAction(Err(), System.Reflection.MethodBase.GetCurrentMethod) : Resume Next
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
871:
        ' Values are saved before MadeChanges and the OK result are set, so the caller sees them
        ' already stored.
        SaveChanges()
872:
        MadeChanges = True
873:
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Hide()
874:
        cDelay.DoEvents()
    End Sub

    Private Sub cmdProxySetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdProxySetup.Click
        On Error GoTo cmdProxySetup_Click_Error
180:
        ' The proxy dialog works on the same shared settings and log objects as the rest of the
        ' program.
        Dim frmProxy As Spacejock.frmProxy = New Spacejock.frmProxy(clsShared.cSettings, clsShared.cLog)
181:
        frmProxy.ShowDialog()
183:
        frmProxy = Nothing

        On Error GoTo 0
        Exit Sub

cmdProxySetup_Click_Error:

        clsShared.cLog.AddAction(Err(), System.Reflection.MethodBase.GetCurrentMethod) : Resume Next
    End Sub

    Private Sub cmdResetSettings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdResetSettings.Click
211:
        ' Only the controls change here; nothing is stored until OK runs SaveChanges.
        ResetProgramOptions()
    End Sub

    Private Sub frmSettings_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo frmSettings_Load_Error

100:
        Dim i As Short
103:
        Dim FontName As String
105:
        ' Runs first, so the intraday frame, its buttons and the candle-name box stay hidden for
        ' the whole session.
        SetupScreenForSE()
110:
        ' The item text is parsed by Val in SaveChanges ("15%" gives 15, stored as 0.15), so these
        ' five values must match the cases in UpdateWithCurrent.
        Me.cmbChartPaddingPercent.Items.Add("5%")
111:
        Me.cmbChartPaddingPercent.Items.Add("10%")
112:
        Me.cmbChartPaddingPercent.Items.Add("15%")
113:
        Me.cmbChartPaddingPercent.Items.Add("20%")
114:
        Me.cmbChartPaddingPercent.Items.Add("25%")
115:
        Me.cmbChartPaddingPercent.SelectedIndex = 0
120:
        ' Must follow the padding items, because it selects indexes 0 to 4 in that list.
        UpdateWithCurrent()
200:
        ' Batch size falls back to 85 when none is stored.
        txtBulkBatch.Text = Trim(clsShared.cSettings.sGet("BatchSize", 85))
201:
        ' The list holds eleven sizes, 6 to 16, so a size's index is size minus 6; the default 8
        ' gives index 2. A stored size outside 6 to 16 gives an invalid index, and the error jumps
        ' to the handler below.
        For i = 6 To 16
202:
            cmbFontSize.Items.Add(i)
        Next i
203:
        cmbFontSize.SelectedIndex = clsShared.cSettings.sGet("AxisFontSize", 8) - 6
204:
        cmbFontName.Items.Add("Arial")
205:
        cmbFontName.Items.Add("Arial Narrow")
206:
        cmbFontName.Items.Add("Times New Roman")
207:
        cmbFontName.Items.Add("MS Sans Serif")
208:
        cmbFontName.Items.Add("MS Serif")
209:
        cmbFontName.Items.Add("Tahoma")
210:
        cmbFontName.SelectedIndex = 0
211:
        FontName = clsShared.cSettings.sGet("AxisFontName", "Arial")
212:
        ' FindStringExact returns -1 for a stored name that is not in the list, which clears the
        ' index 0 picked above.
        cmbFontName.SelectedIndex = cmbFontName.FindStringExact(FontName)

220:
        Me.Text = "Settings"
230:
        cmdBackupNow.Visible = True

        ' Reached only when nothing above raised an error, because the handler below ends the
        ' method without resuming.
        AllowExit = True

798:
        On Error GoTo 0
799:
        Exit Sub

frmSettings_Load_Error:
802:
        clsShared.cShowError.ShowErrObj(Err(), System.Reflection.MethodBase.GetCurrentMethod, "index.htm")

    End Sub

    Private Sub frmSettings_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        On Error GoTo frmSettings_QueryUnload_Error
300:
        ' Only a close by the user is turned into a hide; any other close reason keeps
        ' eventArgs.Cancel as it was.
        Select Case UnloadMode
            Case System.Windows.Forms.CloseReason.UserClosing
303:
                If AllowExit = False Then
304:
                    Cancel = True : eventArgs.Cancel = Cancel : Exit Sub
311:
                End If
312:
                ClickedExit = True
313:
                Me.Hide()
314:
                cDelay.DoEvents()
                ' Cancelling the close keeps the form alive, hidden, the same as pressing Exit.
                Cancel = True

        End Select

333:
        On Error GoTo 0
        eventArgs.Cancel = Cancel
334:
        Exit Sub

frmSettings_QueryUnload_Error:

        clsShared.cLog.AddAction(Err(), System.Reflection.MethodBase.GetCurrentMethod) : Resume Next
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub ResetProgramOptions()
        On Error GoTo ResetProgramOptions_Error
130:
        chkCrosshairs.Checked = False
        chkShowToolTips.Checked = True
131:
        chkShowPriceAtMouse.Checked = True
        chkCandlePatterns.Checked = True
135:
        chkUseMDI.Checked = True
136:
        txtTrendLineThickness.Text = CStr(1)
140:
        txtPrecision.Text = CStr(0)
150:
        ' Index 2 is size 8, the same default Load uses. The font name, batch size and other
        ' options are not reset.
        cmbFontSize.SelectedIndex = 2
        cmbChartPaddingPercent.SelectedIndex = 0

        On Error GoTo 0
        Exit Sub

ResetProgramOptions_Error:

        clsShared.cLog.AddAction(Err(), System.Reflection.MethodBase.GetCurrentMethod) : Resume Next
    End Sub

    Private Sub UpdateWithCurrent()
        On Error GoTo UpdateWithCurrent_Error

106:
        If clsShared.cSettings.sGet("BoldPriceDetails", False) = True Then
            chkBoldFont.Checked = True
        Else
            chkBoldFont.Checked = False
        End If

108:
        chkCrosshairs.Checked = clsShared.cSettings.sGet("ShowCrosshairs", False)

        chkCandlePatterns.Checked = clsShared.cSettings.sGet("ShowCandleNames", True)

120:
        ' The stored fraction is compared exactly with the five list values; any other value shows
        ' 5%.
        Select Case clsShared.cSettings.sGet("ChartSpacingPercent", 0.05)
            Case 0.05 : cmbChartPaddingPercent.SelectedIndex = 0
            Case 0.1 : cmbChartPaddingPercent.SelectedIndex = 1
            Case 0.15 : cmbChartPaddingPercent.SelectedIndex = 2
            Case 0.2 : cmbChartPaddingPercent.SelectedIndex = 3
            Case 0.25 : cmbChartPaddingPercent.SelectedIndex = 4
            Case Else : cmbChartPaddingPercent.SelectedIndex = 0
        End Select

125:
        ' UseMDI and ShowHints are read from the program settings store, not from
        ' clsShared.cSettings.
        chkUseMDI.Checked = FCVar.cProgramSettings.sGet("UseMDI", True)

130:
        ' These three come from the in-memory variables rather than the stored settings.
        chkShowToolTips.Checked = modVar.ShowToolTips
131:
        chkShowPriceAtMouse.Checked = FCVar.ShowPriceAtMouse
133:
        txtTrendLineThickness.Text = CStr(modVar.TrendlineThickness)

137:
        txtPrecision.Text = clsShared.cSettings.sGet("Precision", 0)

139:
        chkMultipleOverlays.Checked = clsShared.cSettings.sGet("AllowMultiOverlays", False)

140:
        chkShowHints.Checked = FCVar.cProgramSettings.sGet("ShowHints", True)

149:
        If DebugLogging = True Then chkDebug.Checked = True Else chkDebug.Checked = False

        On Error GoTo 0
        Exit Sub

UpdateWithCurrent_Error:

        clsShared.cShowError.ShowErrObj(Err(), System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
    End Sub

    Private Sub SaveChanges()
        Dim i As Short
        On Error GoTo SaveChanges_Error

174:
        ' Val gives 0 for text that is not a number, so blank or text input becomes 1. Thickness
        ' is kept between 1 and 2, so "5" becomes 2.
        If Val(txtTrendLineThickness.Text) < 1 Then
175:
            txtTrendLineThickness.Text = CStr(1)
176:
        ElseIf Val(txtTrendLineThickness.Text) > 2 Then
177:
            txtTrendLineThickness.Text = CStr(2)
178:
        End If

190:
        ' Precision is kept between -1 and 6, so "9" becomes 6.
        If Val(txtPrecision.Text) < -1 Then
191:
            txtPrecision.Text = CStr(-1)
192:
        ElseIf Val(txtPrecision.Text) > 6 Then
193:
            txtPrecision.Text = CStr(6)
194:
        End If
198:
        ' Text such as "abc" passes the clamp with a Val of 0 but makes CShort fail. The error is
        ' logged, Resume Next continues, and i stays 0.
        i = CShort(txtPrecision.Text)
199:
        clsShared.cSettings.sSet("Precision", i)
200:
        SetPrecision(i)

204:
        clsShared.cSettings.sSet("ShowCandleNames", chkCandlePatterns.Checked)

205:
        If chkBoldFont.CheckState = CheckState.Checked Then
206:
            clsShared.cSettings.sSet("BoldPriceDetails", True)
207:
        Else
208:
            clsShared.cSettings.sSet("BoldPriceDetails", False)
        End If

214:
        ' Reverses the Load mapping: index 2 is stored as size 8.
        clsShared.cSettings.sSet("AxisFontSize", cmbFontSize.SelectedIndex + 6)
215:
        clsShared.cSettings.sSet("AxisFontName", cmbFontName.Text)

221:
        ' After the clamp, CInt of Val gives 1 or 2; for example "1.4" gives 1.
        modVar.TrendlineThickness = CInt(Val(txtTrendLineThickness.Text))
        clsShared.cSettings.sSet("TrendLineThickness", modVar.TrendlineThickness)

223:
        clsShared.cSettings.sSet("ShowCrosshairs", chkCrosshairs.Checked)
227:
        FCVar.cProgramSettings.sSet("UseMDI", chkUseMDI.Checked)

231:
        ' Sets the in-memory flags, and stores them for CopyLoadedSettingsToVariables at the next
        ' start.
        If chkShowToolTips.Checked Then ShowToolTips = True Else ShowToolTips = False
        clsShared.cSettings.sSet("ShowToolTips", ShowToolTips)

232:
        If chkShowPriceAtMouse.Checked = True Then
233:
            ShowPriceAtMouse = True
234:
        Else
235:
            ShowPriceAtMouse = False
        End If
        clsShared.cSettings.sSet("ShowPriceAtMouse", ShowPriceAtMouse)

        If chkMultipleOverlays.Checked = True Then
            clsShared.cSettings.sSet("AllowMultiOverlays", True)
        Else
            clsShared.cSettings.sSet("AllowMultiOverlays", False)
        End If

241:
        If chkDebug.Checked = True Then modVar.DebugLogging = True Else modVar.DebugLogging = False
        clsShared.cSettings.sSet("DebugLogging", modVar.DebugLogging)

243:
        FCVar.cProgramSettings.sSet("ShowHints", chkShowHints.Checked)

250:
        ' Batch size is kept between 5 and 299 and is stored as the text, not a number; "abc"
        ' becomes 5.
        If Val(txtBulkBatch.Text) < 5 Then txtBulkBatch.Text = CStr(5)
251:
        If Val(txtBulkBatch.Text) > 299 Then txtBulkBatch.Text = CStr(299)
252:
        clsShared.cSettings.sSet("BatchSize", txtBulkBatch.Text)

254:
        ' "20%" gives Val 20, stored as 0.2, which UpdateWithCurrent maps back to index 3.
        clsShared.cSettings.sSet("ChartSpacingPercent", Val(cmbChartPaddingPercent.Text) / 100)

256:
        ' Both stores are written: clsShared.cSettings to the database settings file and
        ' FCVar.cProgramSettings, which holds UseMDI and ShowHints, to the program settings file.
        clsShared.cSettings.SaveSettings(DB_SETTINGS_FILEWITHPATH)
257:
        FCVar.cProgramSettings.SaveSettings(SETTINGS_FILE_WITH_PATH)

        On Error GoTo 0
        Exit Sub

SaveChanges_Error:

        clsShared.cLog.AddAction(Err(), System.Reflection.MethodBase.GetCurrentMethod) : Resume Next
    End Sub

    Private Sub EnableControls()
        Dim ctrl As Object
        Try
71:
            ' Only buttons and combo boxes placed directly on the form are re-enabled; controls
            ' inside frames are not in Me.Controls.
            For Each ctrl In Me.Controls
72:
                If TypeOf ctrl Is System.Windows.Forms.Button Then ctrl.Enabled = True
73:
                If TypeOf ctrl Is System.Windows.Forms.ComboBox Then ctrl.Enabled = True
74:
            Next ctrl
81:
            ' Lets Exit and the close box work again and hides the progress display.
            AllowExit = True
            picStatus.Visible = False
83:
            cDelay.DoEvents()

        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub DisableControls()
        Dim ctrl As Object
        Try
40:
            ' Exit is blocked before the controls are disabled. It stays blocked until
            ' EnableControls runs.
            AllowExit = False
51:
            For Each ctrl In Me.Controls
52:
                If TypeOf ctrl Is System.Windows.Forms.Button Then ctrl.Enabled = False
53:
                If TypeOf ctrl Is System.Windows.Forms.ComboBox Then ctrl.Enabled = False
54:
            Next ctrl
60:
            cDelay.DoEvents()

        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub PriceDB_Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer) Handles PriceDB.Progress
        Try
30:
            picStatus.Visible = True
31:
            clsShared.cProgress.ShowProgressString(picStatus, CurrentCount, TotalCount, StatusString)

        Catch ex As Exception
44:
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the intraday frame, both intraday buttons and the candle-name box. The candle-name
    ''' value is still loaded and saved.
    ''' </summary>
    Private Sub SetupScreenForSE()
        fraIntraday.Visible = False
        cmdAudioAlerts.Visible = False
        cmdIntradayTimeFilters.Visible = False
        chkCandlePatterns.Visible = False
    End Sub

    Private Sub chkCrosshairs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCrosshairs.CheckedChanged
    End Sub

    Private Sub chkCandlePatterns_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCandlePatterns.CheckedChanged
    End Sub
End Class
