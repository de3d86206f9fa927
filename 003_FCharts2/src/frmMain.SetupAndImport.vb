' Handles the main form's menu, toolbar, drag-and-drop and keyboard commands for importing prices,
' opening the downloaders, editing company details and the setup dialogs. Child tool windows live
' in WithEvents fields; each one is created on first use and afterwards restored and brought
' forward, so a single instance stays wired to its handlers here. When the importer, backfill or
' either downloader raises ForceRefresh, PostCleanup runs and then every chart window is redrawn,
' the same order the modal price-adjustment dialog uses. Progress events from the backfill form
' and from NewImp drive the status strip's text and progress bar.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports FC1Importer
Imports Importer
Imports CompanyDB2
Imports CompanyDB2.clsShared
Imports SJVars.clsShared
Imports FCGlobals.FCVar
Imports FCGlobals.FCSubs
Imports Charting
Imports ChartDB = Charting.clsChartDataDB
Imports Indicators
Imports Spacejock
Imports System.Collections.Generic
Imports Intraday

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Private colWindows As New Collection 'list of child windows
    Private colIDUsed As New Collection
    Private colIDAvail As New Collection

    Private WithEvents fFormulae As Formulae.frmFormulaList
    Private WithEvents Scanner As Scanner.frmScanner
    Private WithEvents fCompany As frmCompanyDetails
    Private WithEvents fTrans As Portfolio.frmCompanyTrans
    Private WithEvents fDirectDownloader As Downloader.frmDirectDownloader
    Private WithEvents cInternet As clsInternet


    ''' <summary>
    ''' Declared WithEvents so its Progress event reaches ImportProgress; DragImport calls
    ''' CreateImporter before using it.
    ''' </summary>
    Private WithEvents NewImp As clsImportPrices

    Private PrevEODFreqIdx As Int32 = 5
    Private PrevIntradayFreqIdx As Int32 = 7

    Private UseMDI As Boolean = True


    Public Sub New()
        InitializeComponent()
    End Sub


    Private Sub mnuMyNotes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Try
            ' On first use the notes file is created with a short hint, so RunFile always has an
            ' existing file to open.
            Dim NotesFN As String = IO.Path.Combine(FCGlobals.FCVar.DATAPATH, "mynotes.txt")
            If Not cFile.FileExists(NotesFN) Then
                cFile.WriteTextFile(NotesFN, "Put any info you like in this file (but remember to save it before closing!", False)
            End If
            cFile.RunFile(NotesFN)

        Catch ex As Exception
            cLog.AddError(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub


    ''' <summary>
    ''' Data is late-bound (Option Strict Off), and Data.Files is indexed from 1, so Item(1) is the
    ''' only file when Count is 1.
    ''' </summary>
    Private Sub DragImport(ByRef Data As Object, ByRef Effect As Integer, ByRef Button As Integer, ByRef Shift As Integer, ByRef x As Single, ByRef y As Single)

        Dim File As String
        Try
            ' The importer must exist before either import call below, and controls are disabled
            ' before the import starts.
            Call CreateImporter()
            Call DisableControls()
            If (Data.Files.Count = 1) Then
                NewImp.SingleImport(Data.Files.Item(1))
            Else
                ' Two or more dropped files are copied into a Collection and imported in one bulk
                ' pass.
                Dim FileList As New Collection
                For Each File In Data.Files
                    FileList.Add(File)
                Next
                NewImp.BulkImportFiles(FileList, False)
            End If
        Catch ex As Exception
            cLog.AddError(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub


    Private Sub frmMain_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData holds the modifier flags above the key code (Shift &H10000, Control &H20000, Alt
        ' &H40000), so integer division by &H10000 moves them down; Ctrl+Shift gives 3.
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        ' **************************************************************
        ' * Should be messaged by main program form..
        ' * Support for keyboard short-cut
        ' **************************************************************
        On Error GoTo Eh
        If ShiftKeyHeld() Then
            ' With Shift, F11 and F12 shrink or grow the chart count of the current window.
            If KeyCode = Keys.F11 Then
                eventArgs.Handled = True
                Call CurrentWindow.DecreaseChartCount()
            ElseIf KeyCode = Keys.F12 Then
                eventArgs.Handled = True
                Call CurrentWindow.IncreaseChartCount()
            End If
        End If

        If Not ShiftKeyHeld() Then
            ' F1 shows the key list only when Shift is not held.
            If KeyCode = Keys.F1 Then
                eventArgs.Handled = True
                Call Displaykeys()
            End If
        End If

        Exit Sub
EH:
        cLog.AddAction(Err.Description, Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub


    Private Sub frmMain_LostFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.LostFocus


    End Sub


    Private Sub mnuCheckForUpdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuCheckForUpdate.Click, CheckForUpdateToolStripMenuItem.Click
        CheckForUpdate(False, False)
    End Sub


    Private Sub mnuDeleteBourse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        MsgBox("Not implemented")
    End Sub


    Private Sub mnuAddBourse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub


    Private Sub lblBourse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub


    Private Sub mnuSelectedBourse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    Private Sub fCompany_ApplyChanges() Handles fCompany.ApplyChanges

        Try
            Dim fWin As frmWindow

            ' The chart window showing this ticker, if any, is redrawn with the new details and
            ' restored; the company form is then brought back in front of it.
            fWin = FindWindowMatching(fCompany.CurrentCode)
            If Not fWin Is Nothing Then
                fWin.RedrawCharts(fCompany.CurrentCode)
                fWin.WindowState = FormWindowState.Normal
            End If
            fCompany.BringToFront()

        Catch ex As Exception
            cLog.AddError(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub


    Private Sub cmdEditHoldings_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tssEditCompany.Click
        If CurrentWindow Is Nothing Then Exit Sub
        Call ShowEditCompany(Me.CurrentWindow.CurrentCode)
    End Sub


    Private Sub ShowEditCompany(ByVal Ticker As String)


        ' Tickers are trimmed and upper-cased before the lookup, so " abc" and "ABC" name the same
        ' company.
        Ticker = Trim(UCase(Ticker))
        If Ticker = "" Then
            MsgBox("No ticker specified")
            Exit Sub
        End If
        Try

            If Not cCo.TickerExists(Ticker) Then
                ' Declining leaves without opening the form. Accepting adds the ticker, and the
                ' company database is written only when the add marked it Dirty.
                If MsgBox("Unknown ticker. Do you want to add it to your database?", Microsoft.VisualBasic.MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    cCo.AddTicker(Ticker)
                    If cCo.Dirty Then Call CoDB.WriteDatabase(cCo, XML_COMPANY_FILENAME)

                Else
                    Exit Sub
                End If
            End If

            ' If the form already shows this ticker it is just restored and raised; a different
            ' ticker is loaded into the same instance.
            If Not fCompany Is Nothing Then
                If Not fCompany.CurrentCode = Ticker Then
                    fCompany.ShowCompany(Ticker)
                Else
                    fCompany.WindowState = FormWindowState.Normal
                    fCompany.Show()
                    fCompany.BringToFront()
                End If
            Else
                fCompany = New frmCompanyDetails
                Call fCompany.ShowCompany(Ticker)
            End If

        Catch ex As Exception
            cLog.AddError(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub




    Private Sub tsmImportExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmImportExport.Click, ImportToolStripButton.Click
        Call ClickedImport()
    End Sub

    Private Sub ClickedImport()

        Try
            ' Holding Ctrl while clicking Import imports from the clipboard instead of opening the
            ' import form.
            If CtrlKeyHeld() Then
                Call ImportFromClipboard()
            Else
                If fImporter Is Nothing Then
                    fImporter = New frmImportPrices
                Else
                    fImporter.WindowState = FormWindowState.Normal
                End If
                fImporter.Show()
            End If

        Catch ex As Exception
            cLog.AddError(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Close hides the importer rather than disposing it, so ClickedImport reuses the same instance
    ''' and its event wiring.
    ''' </summary>
    Private Sub fimporter_Closeform() Handles fImporter.CloseForm

        If fImporter Is Nothing Then Exit Sub
        fImporter.Hide()

    End Sub
    Private Sub fBackfill_CloseForm() Handles fBackfill.CloseForm

        If fBackfill Is Nothing Then Exit Sub
        fBackfill.Hide()

    End Sub

    ''' <summary>
    ''' The importer, backfill and both downloaders raise this event; each one triggers the same cleanup
    ''' and full redraw.
    ''' </summary>
    Private Sub fImporter_ForceRefresh(ByVal MadeChanges As Boolean) Handles fImporter.ForceRefresh, fBackfill.ForceRefresh, fDownloader.ForceRefresh, fDirectDownloader.ForceRefresh
        Call PostCleanup()
        Call RedrawALLWindows()
    End Sub

    Private Sub ImportProgress(ByVal StatusString As String, ByVal CurrentCount As Int32, ByVal TotalCount As Int32) Handles fBackfill.Progress, NewImp.Progress


        Try
            tssStatus.Text = StatusString
            tssProgress.Minimum = 0
            ' Maximum is one above the total: with TotalCount 10 it becomes 11 and counts 0 to 11
            ' are shown. A count above Maximum leaves the bar unchanged rather than raising, and a
            ' zero total keeps the previous Maximum.
            If TotalCount > 0 Then tssProgress.Maximum = TotalCount + 1
            If CurrentCount <= tssProgress.Maximum Then tssProgress.Value = CurrentCount
            ' Yields to the message loop so the status text and bar repaint during a long import.
            cDelay.RegularDoEvents()
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub

    Private Sub ZipProgress(ByVal TotalCount As Int32, ByVal CurrentCount As Int32)


        Try
            tssProgress.Minimum = 0
            If TotalCount > 0 Then tssProgress.Maximum = TotalCount + 1
            ' The count is assigned without the range check used in ImportProgress; any exception
            ' here is logged, and the DoEvents after the Try still runs.
            tssProgress.Value = CurrentCount
            tssStatus.Text = "Zipping file " & CurrentCount & " of " & TotalCount
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
        cDelay.RegularDoEvents()

    End Sub

    Private Sub ZipMessage(ByVal strMessage As String)
        tssStatus.Text = strMessage
        cDelay.DoEvents()
    End Sub

    Private Sub mnuSetupPriceAdj_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetupPriceAdj.Click, PriceAdjustmentsToolStripMenuItem.Click, PriceAdjustmentsToolStripMenuItem1.Click

        Try


            Dim j As New Cleanup.frmSplits
            ' Cleanup and the full redraw run only after the modal dialog returns, so they see
            ' whatever it saved.
            j.ShowDialog()


            Call PostCleanup()
            Call RedrawALLWindows()

        Catch ex As Exception
            cLog.AddError(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuDirectDownloader_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DirectDownloaderToolStripMenuItem.Click, DownloaderToolStripMenuItem.Click

        Call ShowDirectDownloader()
    End Sub


    Private Sub ShowDirectDownloader()

        Try
            If fDirectDownloader Is Nothing Then
                fDirectDownloader = New Downloader.frmDirectDownloader
                fDirectDownloader.Show()
            Else
                fDirectDownloader.WindowState = FormWindowState.Normal
                fDirectDownloader.Show()
                fDirectDownloader.BringToFront()
            End If
        Catch ex As Exception
            cLog.AddError(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub

    Private Sub ShowDownloader()

        Try
            If fDownloader Is Nothing Then
                fDownloader = New Downloader.frmDownload
                fDownloader.Show()
            Else
                fDownloader.WindowState = FormWindowState.Normal
                fDownloader.Show()
                fDownloader.BringToFront()
            End If
        Catch ex As Exception
            cLog.AddError(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuOtherURLS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOtherURLS.Click, OtherURLsToolStripMenuItem.Click

        Try
            Dim j As New Importer.frmSetupOtherURLS
            j.ShowDialog()
            j = Nothing
        Catch ex As Exception
            cLog.AddError(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuPriceCleanup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPriceCleanup.Click, PriceCleanupToolStripMenuItem.Click, PriceCleanupToolStripMenuItem1.Click

        Try
            Dim j As New Cleanup.frmPriceCleanup
            j.ShowDialog()
            j = Nothing
            ' After price cleanup only PostCleanup runs; open chart windows are not redrawn here.
            Call PostCleanup()
        Catch ex As Exception
            cLog.AddError(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuSetupWatchIndex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetupWatchIndex.Click, WatchlistnToolStripMenuItem.Click

        Try

            Dim j As New WatchIndex.frmSetupWatchIndex
            j.ShowDialog()
            ' Dropdowns are rebuilt after the modal dialog closes so they show the watchlists as
            ' they were left.
            UpdateDropdowns()



        Catch ex As Exception
            cLog.AddError(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub

    Private Sub mnuSetupNews_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetupNews.Click, NewsToolStripMenuItem.Click, NewsToolStripMenuItem1.Click

        News.clsGlobals.cNews.Settings()

    End Sub

    Private Sub mnuSetupProgram_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetupProgram.Click

        Call ShowProgramSettings()

    End Sub

    Private Sub mnuSetupIndicators_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetupIndicators.Click, IndicatorSettingsToolStripMenuItem.Click

        Call ShowIndicatorSettings()

    End Sub

    Private Sub IndicatorSettings_ApplyChanges() Handles IndicatorSettings.ApplyChanges

        Call RedrawALLWindows()

    End Sub

    Private Sub IndicatorSettings_CloseForm() Handles IndicatorSettings.CloseForm

        ' Indicator settings are hidden rather than closed, and focus goes back to the main form.
        IndicatorSettings.Hide()
        Me.BringToFront()

    End Sub


    Public Sub Form_ShowRego() Handles IndicatorSettings.ShowRegoForm

        Call ShowRegoForm()

    End Sub


    Private Sub ShowBasicHoldings()

        Dim fHold As New Portfolio.frmHoldings
        fHold.Show()

    End Sub



    Private Sub frmMain_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' An exception in any shortcut, for example when CurrentWindow is Nothing, is logged, and
        ' the checks after it are skipped for that key.
        Try
            ' Check for certain keys being held down or released

            If KeyCode = Keys.Escape Then
                eventArgs.Handled = True
                CurrentWindow.CancelZoom()
            End If
            ' Ctrl+Alt+B and Ctrl+Alt+F step through charts with AutoPrevious and AutoNext.
            If CtrlKeyHeld() And AltKeyHeld() Then
                If KeyCode = Keys.B Then
                    eventArgs.Handled = True
                    AutoPrevious()
                ElseIf KeyCode = Keys.F Then
                    eventArgs.Handled = True
                    AutoNext()
                End If
            End If


            If CtrlKeyHeld() And eventArgs.KeyCode = Keys.I Then
                eventArgs.Handled = True
                CurrentWindow.DownloadIntradayPrice()

            End If

            ' Ctrl+P is marked handled with no action, which stops the form from processing that
            ' key further.
            If KeyCode = Keys.P And CtrlKeyHeld() Then
                eventArgs.Handled = True
            End If

            ' Alt+Z zooms the chart but leaves Handled false, so the key can still be processed
            ' further.
            If AltKeyHeld() = True And KeyCode = Keys.Z Then
                ZoomChart()
            End If


        Catch ex As Exception
            cLog.AddError(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Sub

End Class
