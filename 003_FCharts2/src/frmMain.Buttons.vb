' Handles the main form's menu and toolbar commands by handing each one to a chart window, a tool
' window or a database routine. Chart commands go through CurrentWindow when one exists; otherwise
' they build a new chart window from the main code box through NewChartForm. The indicator
' settings, scanner and export windows are each kept as one instance that is reused and brought
' forward. Commands that delete companies or transactions first ask for confirmation and then call
' PostCleanup. PostCleanup keeps colWindows, the code dropdowns and the drawn charts in line with
' what is left in cCo.
Option Strict Off
Option Explicit On

Imports CompanyDB2.clsShared
Imports PriceDB2.clsShared
Imports Layouts.clsShared
Imports Portfolio
Imports Indicators.clsShared
Imports TradeTester.clsShared
Imports Lines.clsShared
Imports Export
Imports Intraday.clsGlobal
Imports Spacejock ' Add references to both Spacejock and SJVars
Imports SJVars.clsShared
Imports Cleanup.modSubs ' Just needs a reference to Cleanup
Imports FCGlobals
Imports FCGlobals.FCVar ' Just needs a reference to FCGlobals
Imports FCGlobals.modVar
Imports FCGlobals.modGetinput
Imports Scanner.frmScanner
Imports Formulae.clsShared
Imports FC1Importer.clsShared
Imports Ratings.clsShared
Imports SJZip.clsShared

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any error is shown, and execution resumes at the statement after the one that failed, so the
    ''' remaining steps still run.
    ''' </summary>
    Private Sub ShowProgramSettings()
        On Error GoTo ErrHandler

        Dim CurrFreq As Integer
        Dim fSettings As frmSettings
        Dim CurrWindow As frmWindow

        ' The current window's frequency is saved before the modal settings dialog and written
        ' back after it, so whatever the dialog leaves there is replaced.
        CurrFreq = CurrentWindow.PriceData.Frequency
        fSettings = New frmSettings
        fSettings.ShowDialog()
        CurrentWindow.PriceData.Frequency = CurrFreq

        ' Windows are reparented only when the stored UseMDI value differs from the cached one.
        ' Windows marked CannotClose stay MDI children in both modes.
        If UseMDI <> FCVar.cProgramSettings.sGet("UseMDI", True) Then
            UseMDI = FCVar.cProgramSettings.sGet("UseMDI", True)
            For Each CurrWindow In colWindows
                If CurrWindow.CannotClose Then
                    CurrWindow.MdiParent = Me 'Don't reparent the watchlists
                ElseIf UseMDI = False Then
                    CurrWindow.MdiParent = Nothing
                Else
                    CurrWindow.MdiParent = Me
                End If
            Next CurrWindow
        End If

        ' With MDI off, only the windows still parented to this form are tiled, which are the
        ' CannotClose ones.
        If UseMDI = False Then LayoutMdi(MdiLayout.TileHorizontal)

        ' A full redraw happens only when the dialog reports that it changed something.
        If fSettings.MadeChanges Then
            RedrawALLWindows()
        End If

        Exit Sub
ErrHandler:
        cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod(), "index.htm")
        Resume Next
    End Sub

    ''' <summary>
    ''' Nothing happens if NewChartForm returns Nothing. The charts are drawn before Show, and
    ''' DoEvents then lets the new window paint.
    ''' </summary>
    Private Sub MDIChild_NewChart(ByVal Ticker As String)
        Dim CurrWindow As frmWindow
        CurrWindow = NewChartForm(Ticker)
        If CurrWindow Is Nothing Then Exit Sub
        CurrWindow.DrawAllCharts(Ticker)
        CurrWindow.Show()
        cDelay.DoEvents()
    End Sub

    Private Sub MDIChild_StopRefreshTimer()
        StopRefreshTimer()
    End Sub

    Private Sub MDIChild_StartRefreshTimer()
        StartRefreshTimer()
    End Sub

    Private Sub BackupToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackupToolStripMenuItem.Click
        Dim Result As Boolean
        ' The session's companies, formulae, UDIs and settings are written first, so they are in it.
        SaveDatabase()
        ' On success the backup folder is opened. On failure the pending log actions are written
        ' first, so the log file that is opened includes them.
        Result = AutoBackup(True)
        If Result Then
            cFile.RunFile(AUTOBACKUPFOLDER)
            MsgBox("Backup successful")
        Else
            cLog.WriteActionsToLog()
            cFile.RunFile(cLog.CurrentLogFilename)
            MsgBox("Backup failed. See log file for details.")
        End If
    End Sub

    ''' <summary>
    ''' A single settings form is kept. It is built and filled from the current indicators only when
    ''' it does not exist yet, or when showing it throws.
    ''' </summary>
    Private Sub ShowIndicatorSettings()
        If IndicatorSettings Is Nothing Then
            IndicatorSettings = New Indicators.frmSetupIndicators
            IndicatorSettings.UpdateWithCurrent()
        End If

        If IndicatorSettings.Visible = False Then
            Try
                IndicatorSettings.Show()
                IndicatorSettings.BringToFront()
            Catch ex As Exception
                ' Window got closed somehow
                IndicatorSettings = New Indicators.frmSetupIndicators
                IndicatorSettings.UpdateWithCurrent()
                IndicatorSettings.Show()
            End Try
        Else
            ' Ensure window is not minimised
            IndicatorSettings.WindowState = FormWindowState.Normal
            IndicatorSettings.BringToFront()
        End If
    End Sub

    Private Sub fCompany_ShowTrans(ByVal Ticker As String) Handles fCompany.ShowTrans
        ShowEditTrans(Ticker)
    End Sub

    Private Sub DeleteAllCompaniesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteAllCompaniesToolStripMenuItem.Click
        Dim Result As MsgBoxResult
        ' Answering No at the first prompt cancels the action. The second prompt only decides
        ' whether price data goes too, because companies are erased either way.
        Result = MsgBox("This will delete all company records. Are you sure?", MsgBoxStyle.YesNo)
        If Result = MsgBoxResult.No Then Exit Sub

        Result = MsgBox("Do you want to delete all price data as well?", MsgBoxStyle.YesNo)
        If Result = MsgBoxResult.Yes Then
            EraseAllCompanies()
            EraseAllPrices()
        Else
            EraseAllCompanies()
        End If

        PostCleanup()
    End Sub

    Private Sub DeleteAllTransactionsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteAllTransactionsToolStripMenuItem.Click
        Dim Result As MsgBoxResult
        Result = MsgBox("This will delete every transaction in the database. Are you sure?", MsgBoxStyle.YesNo)
        If Result = MsgBoxResult.No Then Exit Sub
        EraseAllTrans()
        PostCleanup()
    End Sub

    Private Sub TSIcons_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles TSIcons.ItemClicked

    End Sub

    ''' <summary>
    ''' Confirmation is asked only when UDIs already exist. Both paths pass OnlyAskIfPrevBlank as
    ''' False.
    ''' </summary>
    Private Sub ImportUDIsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportUDIsToolStripMenuItem.Click
        If UDIDB.Count() = 0 Then
            ImportFC1UDIs(OnlyAskIfPrevBlank:=False)
        Else
            If MsgBox("This will replace existing UDIs with the same names. Are you sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ImportFC1UDIs(OnlyAskIfPrevBlank:=False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A new importer object is created for each import and dropped when the With block ends.
    ''' </summary>
    Private Sub ImportFC1UDIs(ByVal OnlyAskIfPrevBlank As Boolean)
        With New FC1Importer.clsImportFC1UDI
            .ImportUDI(OnlyAskIfPrevBlank)
        End With
    End Sub

    Private Sub ImportScanFormulaToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImportScanFormulaToolStripMenuItem.Click
        If FormulaDB.Count() = 0 Then
            ImportFC1Formulae(OnlyAskIfPrevBlank:=False)
        Else
            If MsgBox("This will replace your existing scan formulae. Are you sure?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ImportFC1Formulae(OnlyAskIfPrevBlank:=False)
            End If
        End If
    End Sub

    Private Sub ImportFC1Formulae(ByVal OnlyAskIfPrevBlank As Boolean)
        With New FC1Importer.clsImportFC1Formulae
            .ImportFormulae(OnlyAskIfPrevBlank)
        End With
    End Sub

    Private Sub DatabaseTitleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DatabaseTitleToolStripMenuItem.Click
        Dim NewTitle As String

        ' The prompt is pre-filled with the stored BourseCode, which defaults to ASX. An empty
        ' reply leaves the title and the setting unchanged.
        NewTitle = GetInput("Enter the new database title", cSettings.sGet("BourseCode", "ASX"), 12, True)
        If NewTitle = "" Then Exit Sub
        BourseName = NewTitle
        cSettings.sSet("BourseCode", BourseName)
        RedrawALLWindows()
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Every window is hidden and closed. The collection is then emptied and CurrentWindow cleared,
    ''' so later commands take their no-window branches.
    ''' </summary>
    Private Sub CloseAllWindows()
        Dim CurrWindow As frmWindow

        For Each CurrWindow In colWindows
            CurrWindow.Hide()
            CurrWindow.Close()
            CurrWindow = Nothing
        Next CurrWindow

        CurrentWindow = Nothing

        colWindows.Clear()
    End Sub

    ''' <summary>
    ''' When no windows are open but companies exist, the initial windows are opened first. Every
    ''' open window's code lists are then refilled from the current data.
    ''' </summary>
    Private Sub UpdateDropdowns()
        Dim Win As frmWindow

        If colWindows.Count = 0 And cCo.Count > 0 Then
            ShowInitialWindows()
        End If

        For Each Win In colWindows
            Win.RefillCombos()
        Next Win
    End Sub

    ''' <summary>
    ''' Windows are closed before the dropdowns are updated. For example, after all companies are
    ''' erased cCo.Count is 0, so windows close and UpdateDropdowns neither reopens any nor has
    ''' combos to refill.
    ''' </summary>
    Private Sub PostCleanup()
        If cCo.Count = 0 Then CloseAllWindows()
        UpdateDropdowns()
        RedrawALLWindows()
    End Sub

    Private Sub CompaniesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompaniesToolStripMenuItem.Click

    End Sub

    Private Sub cmdEditCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditCompany.Click
        If CurrentWindow Is Nothing Then Exit Sub
        ShowEditCompany(CurrentWindow.CurrentCode)
    End Sub

    Private Sub cmdPortfolio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPortfolio.Click
        ' Ctrl+Click shows all holdings; a plain click the transactions of the current chart.
        If CtrlKeyHeld() Then
            ' Ctrl+Click opens the holdings view even when no chart window is open. A plain click
            ' does nothing in that case.
            ShowBasicHoldings()
        ElseIf CurrentWindow IsNot Nothing Then
            ShowEditTrans(CurrentWindow.CurrentCode)
        End If
    End Sub

    Private Sub cmdImportExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportExport.Click
        ClickedImport()
    End Sub

    ''' <summary>
    ''' With a chart window open, its own Next button does the work. Otherwise a new window is drawn
    ''' for the code typed in the main box, and its Next is clicked before showing, so the first
    ''' chart displayed is the next one.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If CurrentWindow IsNot Nothing Then
            CurrentWindow.cmdNext.PerformClick()
        Else
            Dim NewWind As frmWindow
            NewWind = NewChartForm(cmbCode.Text)
            If NewWind Is Nothing = False Then
                NewWind.DrawAllCharts(cmbCode.Text)
                NewWind.cmdNext.PerformClick()
                NewWind.Show()
            End If
        End If
    End Sub

    Private Sub cmdScanner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdScanner.Click
        ClickedScanner()
    End Sub

    ''' <summary>
    ''' The scanner is created on first use and reused afterwards. Failures are logged rather than
    ''' shown to the user.
    ''' </summary>
    Private Sub ClickedScanner()
        Try
            If Scanner Is Nothing Then Scanner = New Scanner.frmScanner
            Scanner.Show()
            Scanner.WindowState = FormWindowState.Normal
            Scanner.BringToFront()
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub ClickedIntraday()
        Try
            ' The intraday form's settings are refreshed before every show. Any failure is only
            ' logged.
            IForm.RefreshSettings()
            IForm.Show()
            IForm.WindowState = FormWindowState.Normal
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
    End Sub

    Private Sub cmdIntraday_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdIntraday.Click
        ClickedIntraday()
    End Sub

    Private Sub cmdListView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdListView.Click
        ListViewToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ClickedTradeTester()

    End Sub

    Private Sub cmdTradeTester_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTradeTester.Click
        ClickedTradeTester()
    End Sub

    Private Sub cmdAutoPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutoPrev.Click
        AutoPrevious()
    End Sub

    Private Sub cmdAutoNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutoNext.Click
        AutoNext()
    End Sub

    ''' <summary>
    ''' A new exporter is created only once. Later calls restore the existing one from minimised
    ''' before showing it.
    ''' </summary>
    Private Sub ClickedExport()
        If fExporter Is Nothing Then
            fExporter = New Export.frmExport
        Else
            fExporter.WindowState = FormWindowState.Normal
        End If

        fExporter.Show()
        cDelay.DoEventsForced()
    End Sub

    Private Sub cmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        ClickedExport()
    End Sub

    Private Sub cmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        If CurrentWindow IsNot Nothing Then
            ' The main box's code is copied into the current window's own code box before its Show
            ' logic runs, so that window displays the typed code.
            CurrentWindow.cmbCode.Text = cmbCode.Text
            CurrentWindow.ClickedShow()
        Else
            Dim NewWind As frmWindow
            NewWind = NewChartForm(cmbCode.Text)
            If NewWind Is Nothing = False Then
                NewWind.DrawAllCharts(cmbCode.Text)
                NewWind.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors cmdNext_Click, stepping backwards instead.
    ''' </summary>
    Private Sub cmdPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        If CurrentWindow IsNot Nothing Then
            CurrentWindow.cmdPrev.PerformClick()
        Else
            Dim NewWind As frmWindow
            NewWind = NewChartForm(cmbCode.Text)
            If NewWind Is Nothing = False Then
                NewWind.DrawAllCharts(cmbCode.Text)
                NewWind.cmdPrev.PerformClick()
                NewWind.Show()
            End If
        End If
    End Sub

    Private Sub RepeatToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepeatToolStripMenuItem.Click

    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        UserExit()
    End Sub

    Private Sub cmbCode_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cmbCode.KeyPress

    End Sub

    Private Sub cmbCode_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles cmbCode.KeyUp
        Dim KeyCode As Integer = eventArgs.KeyValue

        ' Pressing Enter in the code box runs the same path as the Show button.
        If KeyCode = Keys.Enter Then
            cmdShow.PerformClick()
        End If
    End Sub

    Private Sub cmbCode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbCode.SelectedIndexChanged

    End Sub
End Class
