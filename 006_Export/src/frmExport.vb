' Offers export jobs over the price database, watchlists, tickers, sectors, titles and
' fundamentals, most of them started by a button handler that passes the work to a fresh
' clsExportOther or clsExportPrices. An export follows one order: set Exporting, call
' DisableControls, run the job, then EnableControls and clear Exporting. The Resume Next error
' handling lets these last steps run after a failure. The optAllPrices, optAfter and optOnDate
' radio buttons choose the date range, and lblDateAfter.Text holds the chosen date as text that
' the price routines parse back. SetupForm fills the controls on load, and OK saves the watchlist
' checkbox before raising CloseForm.
#Region "Imports"
Imports System
Imports SJVars
Imports WatchIndex
Imports Spacejock
Imports FCGlobals
#End Region

Public Class frmExport
#Region "Private data"
    ''' <summary>
    ''' True while a job started here runs; DisableControls reads it to decide whether cmdStop is
    ''' shown, so it must be set before DisableControls is called.
    ''' </summary>
    Private Exporting As Boolean
    ''' <summary>
    ''' Each handler that uses this creates a new instance, calls one export method and sets it back
    ''' to Nothing, so no exporter is kept between clicks.
    ''' </summary>
    Private WithEvents ExpOther As clsExportOther
    ''' <summary>
    ''' Set to True by SetupForm while it fills the controls and cleared when it finishes.
    ''' </summary>
    Private SuppressChange As Boolean
#End Region

    ''' <summary>
    ''' Raised by cmdOK_Click after the form is hidden and its settings are saved; the form does not
    ''' close itself, so whatever handles this event decides what happens next.
    ''' </summary>
    Public Event CloseForm()

    Private Sub cmdExportCodes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExportCodes.Click
        ' If ExportTickers fails, the handler logs the error and resumes, so EnableControls and
        ' the reset of Exporting still run and the form is not left disabled.
        On Error GoTo ErrHandler
        Exporting = True
        DisableControls()
        ExpOther = New clsExportOther
        ExpOther.ExportTickers()
        ExpOther = Nothing
        EnableControls()
        Exporting = False
        Exit Sub

ErrHandler:
        cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Has no error handler of its own; ExportDailyPrices catches and logs its own errors, so
    ''' control always comes back here to re-enable the form.
    ''' </summary>
    Private Sub cmdExportEOD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExportEOD.Click
        Exporting = True
        DisableControls()
        ExportDailyPrices()
        EnableControls()
        Exporting = False
    End Sub

    ''' <summary>
    ''' Remembers the last folder used under the IMPORTFUND setting and uses DATAPATH when there is
    ''' none or it no longer exists. Nothing is written when the picker returns an empty name.
    ''' </summary>
    Private Sub cmdExportFD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExportFD.Click
        On Error GoTo ErrHandler
        Dim sOutput As String
        Dim sPath As String
        sOutput = "" 'Init so we catch if getoutputfilename fails and puts Err on stack
        sPath = ""

        'Get initial value from registry, etc
        sPath = cSettings.sGet("IMPORTFUND", DATAPATH)

        'Make sure that sPath exists
        If Not cFile.FolderExists(sPath) Then
            sPath = DATAPATH
        End If

        sOutput = cFileSel.GetOutputFilename("Specify your export file", sPath, "Fundamentals.csv", "*.FND;*.CSV")

        If sOutput <> "" Then
            ExpOther = New clsExportOther
            ExpOther.NewExportFundamentals(sOutput)
            ExpOther = Nothing

            ' Only the folder part is stored, so the next export opens the picker in the same
            ' place while keeping the default file name.
            sPath = cFile.PathOnly(sOutput)

            cSettings.sSet("IMPORTFUND", sPath)
        End If
        Exit Sub

ErrHandler:
        ' Codes 70, 3421, 52 and 76 and cancel each get their own handling. Any other error falls
        ' through to ShowErrObj, and the sub then ends without resuming, so the export is dropped.
        If Err.Number = 32755 Then
            'They cancelled
            Exit Sub
        End If
        If Err.Number = 3421 Then Resume Next
        ' Resetting sPath to DATAPATH and resuming lets the remaining steps carry on with the
        ' default folder instead of the failing saved one.
        If Err.Number = 76 Or Err.Number = 52 Then
            sPath = DATAPATH
            Resume Next
        End If


        If Err.Number = 70 Then
            MsgBox("Your selected output file is in use.  Please select another, or close the specified file before exporting to it.")
        Else
            cShowError.ShowErrObj(Err, System.Reflection.MethodInfo.GetCurrentMethod, "This is probably caused by an incorrectly formatted inport file.")
        End If
    End Sub

    Private Sub cmdExportIntraday_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExportIntraday.Click
        Exporting = True
        DisableControls()
        ExportIntradayPrices()
        EnableControls()
        Exporting = False
    End Sub

    Private Sub cmdExportLastDayEOD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExportLastDayEOD.Click
        On Error GoTo ErrHandler
        Dim iAns As Integer
        Dim expPrices As clsExportPrices
        Dim bIncludeTicker As Boolean

        ' Exports the last day for every ticker: watchlist id 0 and OADate 0 are passed, and no
        ' Progress handler is attached, so picImportStatus is not updated during this job.
        iAns = MsgBox("This will create EOD files containing price info from the last day only, as multiple files in '" & OUTPUT_PATH & "'.  Are you sure?", MsgBoxStyle.YesNo)

        If iAns = MsgBoxResult.Yes Then
            Exporting = True
            DisableControls()
            'Set the IncludeTickerCol flag, which is the opposite of the checkbox on this form
            bIncludeTicker = IIf(chkSuppressTickerCol.CheckState <> System.Windows.Forms.CheckState.Unchecked, System.Windows.Forms.CheckState.Unchecked, System.Windows.Forms.CheckState.Checked)
            expPrices = New clsExportPrices
            expPrices.ExportToEod(True, System.DateTime.FromOADate(0), bIncludeTicker, 0, "")
            EnableControls()
            Exporting = False
        End If

        Exit Sub

ErrHandler:
        cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdExportLastIntradayToEOD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExportLastIntradayToEOD.Click
        On Error GoTo ErrHandler
        Dim iAns As Integer
        Dim expPrices As clsExportPrices

        ' Writes into OUTPUT_PATH. If the user answers No, nothing is disabled, so there is
        ' nothing to restore.
        iAns = MsgBox("This will create an EOD file containing price info from the latest INTRADAY prices, in '" & OUTPUT_PATH & "'.  Are you sure?", MsgBoxStyle.YesNo)

        If iAns = MsgBoxResult.Yes Then
            Exporting = True
            DisableControls()
            expPrices = New clsExportPrices
            expPrices.ExportIntradayToEod(OUTPUT_PATH)
            EnableControls()
            Exporting = False
        End If

        Exit Sub

ErrHandler:
        cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdExportSectors_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExportSectors.Click
        On Error GoTo ErrHandler
        ' Exporting is left False on this path. DisableControls therefore shows and enables
        ' cmdStop, which EnableControls hides again afterwards.
        DisableControls()
        ExpOther = New clsExportOther
        ExpOther.ExportSectors()
        ExpOther = Nothing
        EnableControls()
        Exit Sub

ErrHandler:
        cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdExportTitles_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExportTitles.Click
        On Error GoTo ErrHandler
        Dim sExchgTags As String

        ' The exchange tag comes from the Bourse0 setting, with ASX when it is not set. It is
        ' trimmed so stray spaces in the stored value are not passed to ExportTitles.
        sExchgTags = cSettings.sGet("Bourse0", "ASX").Trim

        Exporting = True
        DisableControls()
        ExpOther = New clsExportOther
        ExpOther.ExportTitles(sExchgTags)
        ExpOther = Nothing
        EnableControls()
        Exporting = False
        Exit Sub

ErrHandler:
        cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        cHelp.ShowHelp("Importing")
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' The form is hidden and DoEvents lets it repaint before the settings are saved, so the
        ' window disappears at once even if saving takes time.
        Me.Hide()
        cDelay.DoEvents()
        StoreSettings()
        RaiseEvent CloseForm()
    End Sub

    ''' <summary>
    ''' Any SetupForm error not handled inside it is logged here and loading carries on.
    ''' </summary>
    Private Sub frmImporter_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler

        SetupForm()

        Exit Sub

ErrHandler:
        cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub lblDateAfter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblDateAfter.Click
        On Error GoTo ErrHandler
        Dim d As Date

        ' A result whose OADate rounds to 0 is taken as no date chosen, and the label keeps its
        ' previous value.
        d = cGetDate.GetDate("Enter start date", Now)
        If CLng(d.ToOADate) <> 0 Then _
            lblDateAfter.Text = cDateSubs.ShortFormatDate(d)

        Exit Sub

ErrHandler:
        cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub optAfter_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAfter.CheckedChanged
        On Error GoTo ErrHandler
        ' lblDateAfter is enabled so the user can click it for a new date. It starts 30 days back:
        ' Now as an OADate minus 30 is the same time of day 30 days earlier.
        If eventSender.Checked Then
            lblDateAfter.Enabled = True
            lblDateAfter.Text = cDateSubs.ShortFormatDate(System.DateTime.FromOADate(Now.ToOADate - 30))
        End If

        Exit Sub
ErrHandler:
        cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub optAllPrices_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAllPrices.CheckedChanged
        ' The date is ignored when every price is exported, so the label is greyed out; its text
        ' is left as it was.
        If eventSender.Checked Then
            lblDateAfter.Enabled = False
        End If
    End Sub

    Private Sub optOnDate_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optOnDate.CheckedChanged
        If eventSender.Checked Then
            ' Sets the label to today; with this option the label text becomes the single day that
            ' CreateEodFile writes.
            On Error GoTo ErrHandler
            lblDateAfter.Enabled = True
            lblDateAfter.Text = cDateSubs.ShortFormatDate(Now)
        End If

        Exit Sub

ErrHandler:
        cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

#Region "Others"
    ''' <summary>
    ''' Receives clsExportPrices.Progress events, attached with AddHandler in the two price routines
    ''' below, and draws the count and status text into picImportStatus.
    ''' </summary>
    Private Sub ProgressHandler(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
        cProgress.ShowProgressString(Me.picImportStatus, CurrentCount, TotalCount, StatusString)
    End Sub

    Private Sub ExportDailyPrices()
        ' Notes:
        ' If 'All price data' is not checked then the selected date becomes the min allowable date
        On Error GoTo ErrHandler
        Dim expPrices As clsExportPrices
        Dim bIncludeTicker As Boolean
        Dim iAns As Integer
        Dim iWL As Integer
        Dim sWL As String

        'Get watchlist id if appropriate
        If chkInWatch.Checked = False _
         Or cmbExportWL.SelectedIndex = 0 Then
            iWL = 0
        Else
            iWL = CType(cmbExportWL.SelectedItem, clsWatchListItem).ID
        End If
        sWL = cmbExportWL.Text

        expPrices = New clsExportPrices
        AddHandler expPrices.Progress, AddressOf ProgressHandler

        'Set the IncludeTickerCol flag, which is the opposite of the checkbox on this form
        bIncludeTicker = IIf(chkSuppressTickerCol.CheckState <> System.Windows.Forms.CheckState.Unchecked, System.Windows.Forms.CheckState.Unchecked, System.Windows.Forms.CheckState.Checked)

        If optAllPrices.Checked Then
            If iWL = 0 Then
                iAns = MsgBox("This will export your entire price database as EOD files to folder '" & OUTPUT_PATH & "'.  Are you sure?", MsgBoxStyle.YesNo)
            Else
                iAns = MsgBox("This will export the contents of '" & sWL & "' as EOD files to folder '" & OUTPUT_PATH & "'.  Are you sure?", MsgBoxStyle.YesNo)
            End If
            If iAns = MsgBoxResult.Yes Then
                ' OADate 0 serves as the no-lower-limit date here; the optAfter branch passes the
                ' label date instead, so only prices after it are exported.
                expPrices.ExportToEod(False, System.DateTime.FromOADate(0), bIncludeTicker, iWL, "")
            End If
        ElseIf optAfter.Checked Then
            If iWL = 0 Then
                iAns = MsgBox("This will export all prices after " & lblDateAfter.Text & " as EOD files to folder '" & OUTPUT_PATH & "'.  Are you sure?", MsgBoxStyle.YesNo)
            Else
                iAns = MsgBox("This will export the contents of '" & sWL & "' and after " & lblDateAfter.Text & " as EOD files to folder '" & OUTPUT_PATH & "'.  Are you sure?", MsgBoxStyle.YesNo)
            End If
            If iAns = MsgBoxResult.Yes Then
                ' DateValue parses the label text back into a date, so the text written by
                ' ShortFormatDate must be readable in the current culture or the error handler
                ' logs it and resumes.
                expPrices.ExportToEod(False, DateValue(lblDateAfter.Text), bIncludeTicker, iWL, "")
            End If
        ElseIf optOnDate.Checked Then
            ' The wording here depends on the checkbox, not on iWL, so a ticked box with the first
            ' list item selected still names that item while iWL is 0.
            If chkInWatch.Checked = False Then
                iAns = MsgBox("This will create an EOD file for " & lblDateAfter.Text & ".  Are you sure?", MsgBoxStyle.YesNo)
            Else
                iAns = MsgBox("This will create an EOD file for '" & sWL & "' dated " & lblDateAfter.Text & ". Are you sure?", MsgBoxStyle.YesNo)
            End If
            If iAns = MsgBoxResult.Yes Then
                expPrices.CreateEodFile(OUTPUT_PATH, CDate(lblDateAfter.Text), False, iWL)
            End If
        End If

        ' The handler is removed before the exporter is released, so no Progress event reaches
        ' this form from a finished exporter. An error earlier resumes here, so this step still
        ' runs.
        RemoveHandler expPrices.Progress, AddressOf ProgressHandler
        expPrices = Nothing

        Exit Sub

ErrHandler:
        cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub ExportIntradayPrices()
        ' Notes:
        ' If 'All price data' is not checked then the selected date becomes the min allowable date
        On Error GoTo ErrHandler
        Dim iAns As Integer
        Dim expPrices As clsExportPrices
        Dim iWL As Integer
        Dim sWL As String

        'Get watchlist id if appropriate
        If chkInWatch.Checked = False _
         Or cmbExportWL.SelectedIndex = 0 Then
            iWL = 0
        Else
            iWL = CType(cmbExportWL.SelectedItem, clsWatchListItem).ID
        End If
        sWL = cmbExportWL.Text

        ' The confirmation is asked before the option is checked, so its wording depends only on
        ' the watchlist choice, not on the date range.
        If iWL = 0 Then
            iAns = MsgBox("This will export your entire price database as Intraday files to folder '" & OUTPUT_PATH & "'.  Are you sure?", MsgBoxStyle.YesNo)
        Else
            iAns = MsgBox("This will export the contents of '" & sWL & "' as INTRADAY files to folder '" & OUTPUT_PATH & "'.  Are you sure?", MsgBoxStyle.YesNo)
        End If

        expPrices = New clsExportPrices
        AddHandler expPrices.Progress, AddressOf ProgressHandler

        If iAns = MsgBoxResult.Yes Then
            If optAfter.Checked Then
                expPrices.ExportToIntraday(False, DateValue(lblDateAfter.Text), iWL)
            ElseIf optAllPrices.Checked Then
                expPrices.ExportToIntraday(False, System.DateTime.FromOADate(0), iWL)
            Else
                ' Any state other than optAfter or optAllPrices, including optOnDate, ends here.
                ' It passes True where ExportDailyPrices passes False for the same call.
                expPrices.CreateEodFile(OUTPUT_PATH, CDate(lblDateAfter.Text), True, iWL)
            End If
        End If

        expPrices = Nothing

        Exit Sub

ErrHandler:
        cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub StoreSettings()
        On Error GoTo ErrHandler
        ' The saved value is read back by SetupForm under the same key, so both names must match.
        cSettings.sSet("ExportInWatchSet", chkInWatch.Checked)

        Exit Sub

ErrHandler:
        cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    Private Sub EnableControls()
        On Error GoTo ErrHandler
        Dim objT As Object

        ' Walks only the form's top-level Controls collection and matches six types; a control
        ' inside a container, or one such as a RadioButton that is none of these types, keeps its
        ' state.
        For Each objT In Controls
            If TypeOf objT Is Button Then objT.Enabled = True
            If TypeOf objT Is ComboBox Then objT.Enabled = True
            If TypeOf objT Is Label Then objT.Enabled = True
            If TypeOf objT Is PictureBox Then objT.Enabled = True
            If TypeOf objT Is CheckBox Then objT.Enabled = True
            If TypeOf objT Is TextBox Then objT.Enabled = True
        Next objT

        ' These buttons are hidden every time controls are re-enabled, and SetupForm calls this at
        ' load, so the user never sees them while this code runs unchanged.
        cmdExportInd.Visible = False
        cmdExportFD.Visible = False
        cmdExportSectors.Visible = False
        cmdStop.Visible = False
        cDelay.DoEvents()
        Me.BringToFront()

        Exit Sub

ErrHandler:
        ' Errors here are dropped without logging, so one control that fails does not stop the
        ' rest from being re-enabled.
        Resume Next
    End Sub

    Private Sub DisableControls()
        On Error GoTo ErrHandler
        Dim objT As Object

        For Each objT In Controls
            If TypeOf objT Is Button Then objT.Enabled = False
            If TypeOf objT Is ComboBox Then objT.Enabled = False
            If TypeOf objT Is Label Then objT.Enabled = False
            If TypeOf objT Is PictureBox Then objT.Enabled = False
            If TypeOf objT Is CheckBox Then objT.Enabled = False
            If TypeOf objT Is TextBox Then objT.Enabled = False
        Next objT

        ' cmdStop is shown only when no export is marked as running at this point; the handlers
        ' above set Exporting first, so they keep it hidden.
        If Exporting Then
            'Do nothing
        Else
            cmdStop.Visible = True
            cmdStop.Enabled = True
        End If
        ' DoEvents lets the disabled state paint before the long export blocks the UI thread.
        cDelay.DoEvents()

        Exit Sub

ErrHandler:
        cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub
#End Region

#Region "Form subs"
    Private Sub SetupForm()
        On Error GoTo ErrHandler
        Dim oWL As clsWatchListItem

        SuppressChange = True

        ' The date label starts 30 days back, and setting optAfter.Checked next fires
        ' optAfter_CheckedChanged, which writes the same value and enables the label.
        lblDateAfter.Text = cDateSubs.ShortFormatDate(System.DateTime.FromOADate(Now.ToOADate - 30))
        optAfter.Checked = True
        'Set watchlist check and combobox from settings
        chkInWatch.Checked = cSettings.sGet("ExportInWatchSet", False)

        'Do watchlist combo
        cmbExportWL.Items.Clear()
        cmbExportWL.DisplayMember = "TitleWithCount"
        ' Every item in cWLs is added as an object, and DisplayMember shows its TitleWithCount
        ' property. SelectedItem is later cast back to clsWatchListItem to read its ID.
        For Each oWL In cWLs
            cmbExportWL.Items.Add(oWL)
        Next
        ' If cWLs is empty this assignment throws; the handler shows the error and resumes, so
        ' SuppressChange is still cleared and EnableControls still runs.
        cmbExportWL.SelectedIndex = 0

        SuppressChange = False

        EnableControls()

        Exit Sub

ErrHandler:
        cShowError.ShowErrObj(Err, System.Reflection.MethodInfo.GetCurrentMethod, "index.htm")
        Resume Next
    End Sub

    Private Sub cmdExportInd_Click(sender As System.Object, e As System.EventArgs) Handles cmdExportInd.Click
        ' Opens the indicator export as a modal dialog, so this form waits until that dialog
        ' closes.
        Dim frm As New frmExportIndicators
        frm.ShowDialog()
    End Sub
#End Region

    Private BackfillOneTicker As Boolean
    Public SuppressWarnings As Boolean

End Class
