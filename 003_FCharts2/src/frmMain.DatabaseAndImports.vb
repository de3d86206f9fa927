' Handles the main form's persistence, import, backup and menu commands. Saving writes the
' company, formula, UDI and settings stores. Backups zip the settings, data files and layouts, and
' optionally the price files. The FC1 import routines attach the form's Started, Finished and
' Progress handlers to a short-lived importer object. Most commands that change shared data end by
' walking colWindows, the collection of open chart windows, to redraw or refill them. The formula
' list, transaction and company-importer forms are kept in fields and reused rather than rebuilt
' on each call.
Option Strict Off
Option Explicit On

Imports System.IO
Imports SJVars.clsShared
Imports FCGlobals
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Globals "

#End Region


    ''' <summary>
    ''' Makes one pass over colWindows, bumping the counter each time a window's ID equals it. With
    ''' IDs 1,2,3 the result is "4"; with IDs 1,3 the counter reaches 2 at the second window, 3 does
    ''' not match, and "2" is returned. Any exception is logged and "1" is returned.
    ''' </summary>
    Private Function NewWindowID() As String

        Dim i As Integer
        Dim Cwin As frmWindow

        ' this function for intro via Cascade so ID's start at 1

        Try
            ' loop thru increasing i by 1 for every ID already in use
            i = 1
            For Each Cwin In colWindows
                If Cwin.ID = i Then i = i + 1   ' ID already used
            Next

            NewWindowID = CStr(i)

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
            NewWindowID = "1"
        End Try

    End Function
    ''' <summary>
    ''' If reading the count throws, the error is logged and the function returns the Integer
    ''' default of 0.
    ''' </summary>
    Private Function WindowCount() As Integer
        '----------------------------------
        ' gets the number of windows open
        '-------------------------------
        Try
            WindowCount = colWindows.Count
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function


    ''' <summary>
    ''' The two Try blocks are independent, so a failure while writing the data files does not stop
    ''' the windows from recording their tickers. The company store is written only when it is
    ''' marked Dirty. The formula and UDI stores are saved every time. Settings are written only
    ''' when at least one setting exists, which avoids overwriting the file with an empty set.
    ''' </summary>
    Private Sub SaveDatabase()
        ' save company and formula dbs
        Dim C As CompanyDB2.clsCompany

        ' Save the database
        Try
            If CompanyDB2.clsShared.cCo.Dirty = True Then
                CompanyDB2.clsShared.CoDB.WriteDatabase(CompanyDB2.clsShared.cCo, FCVar.XML_COMPANY_FILENAME)
            End If

            Formulae.clsShared.FormulaDB.Save(FCVar.FORMULA_DB_FILE)
            Formulae.clsShared.UDIDB.Save(FCVar.UDI_DB_FILE)

            If SJVars.clsShared.cSettings.SettingsCount > 0 Then SJVars.clsShared.cSettings.SaveSettings(FCVar.DB_SETTINGS_FILEWITHPATH)

        Catch ex As Exception
            SJVars.clsShared.cLog.AddError(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        ' The second settings save runs after every window's RememberCurrentTicker call, so
        ' anything those calls put into cSettings also reaches the settings file.
        Dim CWin As frmWindow
        Try
            For Each CWin In colWindows
                CWin.RememberCurrentTicker()
            Next

            If SJVars.clsShared.cSettings.SettingsCount > 0 Then
                SJVars.clsShared.cSettings.SaveSettings(FCVar.DB_SETTINGS_FILEWITHPATH)
            End If

        Catch ex As Exception
            SJVars.clsShared.cLog.AddError(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub


#Region "Formulae Stuff"
    ''' <summary>
    ''' The formula list is created only on first use and held in fFormulae, so later clicks reopen
    ''' the same instance and its FormulaSaved event stays wired to the handler below. ShowDialog
    ''' blocks until the list is closed.
    ''' </summary>
    Private Sub FormulaLibraryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormulaLibraryToolStripMenuItem.Click
        Try
            If fFormulae Is Nothing Then fFormulae = New Formulae.frmFormulaList
            fFormulae.ShowDialog()
        Catch ex As Exception
            cLog.AddError(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub


    ''' <summary>
    ''' Every open chart window refills its formula dropdowns, so a formula added or edited in the
    ''' library can be picked straight away. Errors are logged as actions, not errors.
    ''' </summary>
    Private Sub fFormulae_FormulaSaved() Handles fFormulae.FormulaSaved
        Dim cF As frmWindow

        ' Update the dropdown boxes in all charts if a formula has been changed
        Try
            For Each cF In colWindows
                cF.FillFormulaBoxes()
            Next
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Opens the discussion group page through cWWW.WebSiteVisit. Any failure is only logged.
    ''' </summary>
    Private Sub FCharts2MailingListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FCharts2MailingListToolStripMenuItem.Click
        Try
            cWWW.WebSiteVisit("http://groups.google.com/group/fcharts2")
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Runs only after the user confirms. Passing False to ImportFC1Companies skips the
    ''' ask-only-if-blank behaviour. UpdateDropdowns runs whatever the import returns, because the
    ''' Boolean result is ignored.
    ''' </summary>
    Private Sub ImportCompanyDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportCompanyDataToolStripMenuItem.Click
        '----------------------------------------------
        ' copy company data across from the SE 1.0 database
        '-------------------------------------------
        If MsgBox("This will replace all your company data and transactions with the ones from your FCharts1 database. Are you sure?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ImportFC1Companies(False)
            UpdateDropdowns()
        End If

    End Sub


    ''' <summary>
    ''' Same flow as the company import, but for prices. The import result is not checked before the
    ''' dropdowns are refreshed.
    ''' </summary>
    Private Sub ImportPriceDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportPriceDataToolStripMenuItem.Click
        '----------------------------------------------
        ' copy price data across from the SE 1.0 database
        '-------------------------------------
        If MsgBox("This will replace all your FCharts2 price data with the contents of the FCharts1 database. Are you sure?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ImportFC1Prices(False)
            UpdateDropdowns()
        End If

    End Sub

    ''' <summary>
    ''' A new modal trendline dialog is created on each click. All windows are redrawn once it
    ''' closes, whether or not any line was changed.
    ''' </summary>
    Private Sub ListTrendlinesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListTrendlinesToolStripMenuItem.Click
        '----------------------------------------------------------------------
        ' Show the list of trendlines, permitting the user to make modifications
        '----------------------------------------------------------------------

        Try
            Dim TF As New frmLines
            TF.ShowDialog()
            RedrawALLWindows()
        Catch ex As Exception
            cLog.AddError(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' The Holdings toolbar button has no logic of its own; it passes its sender and event args on
    ''' to cmdPortfolio_Click.
    ''' </summary>
    Private Sub tsbTrans_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbHoldings.Click
        cmdPortfolio_Click(sender, e)
    End Sub

    ''' <summary>
    ''' One transactions window is kept; it hides when closed and is shown again on the ticker.
    ''' </summary>
    Private Sub ShowEditTrans(ByVal Ticker As String)
        ' Show comes first so the form exists on screen. Setting Normal then restores it if the
        ' user had minimised it, and BringToFront raises it above the chart windows. ShowHoldings
        ' runs last so the form that is now visible loads the requested ticker.
        Try
            If fTrans Is Nothing Then fTrans = New Portfolio.frmCompanyTrans
            fTrans.Show()
            fTrans.WindowState = FormWindowState.Normal
            fTrans.BringToFront()
            fTrans.ShowHoldings(Ticker)
        Catch ex As Exception
            cLog.AddError(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' A fresh advance/decline dialog is built and shown modally on every click; no state is kept
    ''' between uses.
    ''' </summary>
    Private Sub CalculateAdvanceDeclineRatioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculateAdvanceDeclineRatioToolStripMenuItem.Click
        Try
            Dim f As New frmAdvanceDecline
            f.ShowDialog()
        Catch ex As Exception
            cLog.AddError(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' The company data importer is modeless and kept in fCoImporter. The first click creates it;
    ''' later clicks restore it from minimised before showing it again. Its CloseForm handler hides
    ''' it instead of closing it, which is what makes this reuse possible.
    ''' </summary>
    Private Sub ImportCompanyDataToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportCompanyDataToolStripMenuItem1.Click
        Try
            If fCoImporter Is Nothing Then
                fCoImporter = New Importer.frmImportCoData
            Else
                fCoImporter.WindowState = FormWindowState.Normal
            End If

            fCoImporter.Show()
            fCoImporter.BringToFront()

        Catch ex As Exception
            cLog.AddError(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub


    ''' <summary>
    ''' Hiding keeps the importer instance and its event wiring alive for the next menu click. The
    ''' Nothing check covers the event arriving before the field is set.
    ''' </summary>
    Private Sub fCoImporter_Closeform() Handles fCoImporter.CloseForm
        If fCoImporter Is Nothing Then Exit Sub
        fCoImporter.Hide()
    End Sub

    ''' <summary>
    ''' PostCleanup runs only when the importer reports that data changed. The redraw happens in
    ''' every case.
    ''' </summary>
    Private Sub fCoImporter_ForceRefresh(ByVal MadeChanges As Boolean) Handles fCoImporter.ForceRefresh
        Try
            If MadeChanges Then PostCleanup()
            RedrawALLWindows()
        Catch ex As Exception
            cLog.AddError(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub


    ''' <summary>
    ''' Clicking any top-level menu item stops the main window's automatic hide, resize or move, so
    ''' the menu is not moved away while it is in use.
    ''' </summary>
    Private Sub MainMenu1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MainMenu1.ItemClicked
        '---------------------------------------------------------------------
        ' cancel autohide (i.e. don't hide/resize/move window) if they click on a menu item
        '------------------------------------------------------------------------
        CancelAutoMove()
    End Sub


#Region " Setup for SE"

    ''' <summary>
    ''' Disables the Pro-only menu entries one by one. FCSubs.MarkProMenuItems then walks the whole
    ''' main menu item collection to label them. Any error is logged as an action, and the items
    ''' handled before the failure stay disabled.
    ''' </summary>
    Private Sub SetupForSE()
        '--------------------------------------
        ' disable all the menu items not used by SE, and mark the 'pro only' menu entries with 'Pro only"
        '------------------------------------------
        Try
            DirectDownloaderToolStripMenuItem.Enabled = False
            TradeTesterToolStripMenuItem.Enabled = False
            TradePositionSizerToolStripMenuItem.Enabled = False
            ListViewToolStripMenuItem.Enabled = False
            PortfolioToolStripMenuItem.Enabled = False
            FormulaLibraryToolStripMenuItem.Enabled = False
            AutoShowSettings.Enabled = False
            SetupIndexesToolStripMenuItem.Enabled = False

            FCSubs.MarkProMenuItems(MainMenu1.Items)

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try


    End Sub

#End Region

    Private Sub AboutFChartsProToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutFChartsProToolStripMenuItem.Click
        MsgBox("Unlike in Fcharts SE 1.x, with FCharts 2.0 all the Pro menu options are visible ... but greyed out. This is because of the large volumes of email asking me whether FCharts Pro includes certain features. Now you can see for yourself.")
    End Sub

    ''' <summary>
    ''' The Using block disposes the Bodhi import dialog when it closes. Only the exception message
    ''' is logged.
    ''' </summary>
    Private Sub ImportBodhiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportBodhiToolStripMenuItem.Click
        Try
            Using f As New Importer.frmImportBodhi
                f.ShowDialog()
            End Using
        Catch ex As Exception
            cLog.AddAction(ex.Message, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' As with the Bodhi import, the dialog is disposed when the Using block ends.
    ''' </summary>
    Private Sub ImportMSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportMSToolStripMenuItem.Click
        Try
            Using f As New Importer.frmImportMS
                f.ShowDialog()

                If f.MadeChanges Then
                End If
            End Using

        Catch ex As Exception
            cLog.AddAction(ex.Message, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub


    ''' <summary>
    ''' The new window opens on the ticker the active window is showing, or on the first company in
    ''' the company store when no window is active. NewChartForm may return Nothing, in which case
    ''' nothing is drawn. Charts are drawn before Show so the window appears already filled.
    ''' </summary>
    Private Sub NewToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNewWindow.Click
        '------------------------------------
        Dim ThisWin As frmWindow

        ' run new chart window
        Dim TickerCode As String

        If CurrentWindow Is Nothing Then
            TickerCode = CompanyDB2.clsShared.cCo.FirstCompany.Ticker
        Else
            TickerCode = CurrentWindow.WL.CurrentTicker
        End If

        ThisWin = NewChartForm(TickerCode)
        If ThisWin Is Nothing Then Exit Sub
        ThisWin.DrawAllCharts(TickerCode)
        ThisWin.Show()

    End Sub

    Private Sub EditDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Renders a welcome and disclaimer screen into a PictureBox sized to the form's client area,
    ''' then uses the resulting image as the form background. clsPicBox prints each line centred,
    ''' moving down from CurrentY. Calls to P.Print() with no text separate the blocks.
    ''' </summary>
    Public Sub DisplayAdvert()
        '------------------------------------------------------------
        ' shows an advert and info
        '-----------------------------------------------------------
        On Error GoTo Err_Handler

        Dim pic As New System.Windows.Forms.PictureBox
        pic.SuspendLayout()
        pic.Width = Me.ClientSize.Width
        pic.Height = Me.ClientSize.Height

        Dim Orders As String = ""
        Dim LastReg As String = ""

        Dim P As New Spacejock.clsPicBox(pic)
        P.CurrentY = 20

        P.FontName = "Times New Roman"
        P.FontSize = 16
        P.ForeColor = Lines.modColours.ForegroundColour

        Dim Msg As String
        Msg = "Welcome To FCharts SE"
        P.PrintCentered(Msg)

        P.FontSize = 9
        ' The end year comes from the current date, so the notice stays current without edits.
        Msg = "(c) 2001-" & CStr(Year(Now())) & " Lorbeto Software."
        P.PrintCentered(Msg)
        P.Print()
        Msg = "This is the freeware (unregistered) version of FCharts, also known as FCharts SE."
        P.PrintCentered(Msg)
        Msg = "It's fully useable, there are no limits to the number of stocks or prices you can import, and will not time-out or expire."
        P.PrintCentered(Msg)
        Msg = "For a list of the many additional features available in FCharts Pro, please visit www.lorbeto.com"
        P.PrintCentered(Msg)
        ' Red is used only for the heading that follows; the foreground colour is restored before
        ' the help lines are printed.
        P.ForeColor = Spacejock.cColours.RedInk

        P.Print()
        P.Print()
        Msg = "NEW TO FCHARTS?"
        P.PrintCentered(Msg)
        P.Print()
        P.ForeColor = Lines.modColours.ForegroundColour
        Msg = "To display a chart, type a stock code into the CODE box and click 'Show!'"
        P.PrintCentered(Msg)
        Msg = "To alter chart or overlay settings, right-click any chart"
        P.PrintCentered(Msg)
        Msg = "To access the drawing tools, double-click a chart"
        P.PrintCentered(Msg)

        P.Print()

        If Orders <> "" Then
            P.ForeColor = Spacejock.cColours.BlueInk
            Msg = Orders
            P.PrintCentered(Msg)
        End If

        If LastReg <> "" Then
            Msg = LastReg
            P.PrintCentered(Msg)
            P.Print()
        End If

        P.ForeColor = Lines.modColours.ForegroundColour
        Msg = "This software does not have a warranty, and all usage is at your own risk."
        P.PrintCentered(Msg)
        P.Print()
        Msg = "All charts and indicators are calculated using the data you import into the program, "
        P.PrintCentered(Msg)
        Msg = "and while every care is taken to produce accurate results, no liability will be accepted for any errors."
        P.PrintCentered(Msg)

        P.Print()
        ' The disclaimer switches to a smaller Arial face; the colour is reset again in case an
        ' earlier block left it set to blue.
        P.FontName = "Arial"
        P.ForeColor = Lines.modColours.ForegroundColour
        P.FontSize = 8
        Msg = "Disclaimer: a) Any information presented by this program is not suitable as investment advice."
        P.PrintCentered(Msg)
        Msg = "b) You should seek professional investment advice before making any investment decisions"
        P.PrintCentered(Msg)
        Msg = "relying on the information provided."
        P.PrintCentered(Msg)

        pic.ResumeLayout()

        ' ImageLayout.Center keeps the image centred without stretching it when the form is
        ' resized.
        Me.BackgroundImage = pic.Image
        Me.BackgroundImageLayout = ImageLayout.Center
        Exit Sub

Err_Handler:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        ' Resume Next returns to the statement after the one that raised the error, so the
        ' background is still set whenever later steps succeed.
        Resume Next

    End Sub


    Private Sub frmMain_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged

    End Sub

    Private Sub frmMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

    End Sub

    ''' <summary>
    ''' Fetches the intraday price only for the active chart window. With no active window the click
    ''' does nothing.
    ''' </summary>
    Private Sub DownloadTodaysPricesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadTodaysPricesToolStripMenuItem.Click
        If CurrentWindow IsNot Nothing Then CurrentWindow.DownloadIntradayPrice()
    End Sub

    ''' <summary>
    ''' After a single confirmation it imports companies, prices, UDIs and formulae in that order.
    ''' The dropdowns are refreshed once at the end. None of the four results is checked, so a
    ''' failed step does not stop the ones after it.
    ''' </summary>
    Private Sub ImportAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportAllToolStripMenuItem.Click


        If MsgBox("This will replace all your price data, companies, transactions and formulae with the ones from your FCharts1 database. Are you sure?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ImportFC1Companies(False)
            ImportFC1Prices(False)
            ImportFC1UDIs(False)
            ImportFC1Formulae(False)
            UpdateDropdowns()
        End If

    End Sub

    ''' <summary>
    ''' Pending log actions are flushed to disk first, so the file that opens includes the latest
    ''' entries.
    ''' </summary>
    Private Sub ViewLogFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewLogFileToolStripMenuItem.Click
        SJVars.clsShared.cLog.WriteActionsToLog()
        SJVars.clsShared.cFile.RunFile(SJVars.clsShared.cLog.CurrentLogFilename)
    End Sub

    ''' <summary>
    ''' Returns DefaultDB unless the first argument contains ".fcharts2" in any letter case. Only
    ''' that first argument is examined. Quote characters are stripped, so the argument
    ''' "\"Shares.FCharts2\"" yields Shares.FCharts2.
    ''' </summary>
    Private Function ReadFromCommandLine(ByVal DefaultDB As String) As String
        ReadFromCommandLine = DefaultDB

        If My.Application.CommandLineArgs.Count = 0 Then Exit Function

        If My.Application.CommandLineArgs(0).ToLower.Contains(".fcharts2") Then
            ReadFromCommandLine = My.Application.CommandLineArgs(0)
            ReadFromCommandLine = Replace(ReadFromCommandLine, """", "")
        End If

    End Function

    ''' <summary>
    ''' The file picker starts in My Documents and filters on *.fcharts2. An empty result means the
    ''' user cancelled, and nothing is loaded.
    ''' </summary>
    Private Sub OpenDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenDatabaseToolStripMenuItem.Click
        Dim Filename As String

        Filename = SJVars.clsShared.cFileSel.AskForFilename("Select an FCharts2 file", My.Computer.FileSystem.SpecialDirectories.MyDocuments, "*.fcharts2")
        If Filename = "" Then Exit Sub
        LoadDatabase(Filename, False)
    End Sub

    ''' <summary>
    ''' The importer's events are routed to the form's progress handlers only while this call runs.
    ''' On success the news store is reloaded and every window switches to watchlist 1.
    ''' SuppressComboEvents is raised during that loop so handlers that test the flag ignore the
    ''' combo changes it causes. The function returns True only when ConvertFC1Companies succeeds.
    ''' </summary>
    Private Function ImportFC1Companies(ByVal OnlyAskIfPrevBlank As Boolean) As Boolean
        '------------------------------------------
        ' Convert from FChartsSE 1.x
        '------------------------------------------
        Dim Importer As FC1Importer.clsImportFC1Companies
        Dim CWin As frmWindow

        Try
            Importer = New FC1Importer.clsImportFC1Companies

            AddHandler Importer.Started, AddressOf StartedImport
            AddHandler Importer.Finished, AddressOf FinishedImport
            AddHandler Importer.Progress, AddressOf ImportProgress

            If Importer.ConvertFC1Companies(OnlyAskIfPrevBlank) Then
                News.clsGlobals.cNews.LoadAllNews(FCVar.NEWS_PATH_AND_FILE, True)

                ' This flag must be cleared again after the loop, or later user changes to the
                ' combos would also be ignored by code that checks it.
                SuppressComboEvents = True

                For Each CWin In colWindows
                    CWin.ChangeWatchlist(1)
                Next

                SuppressComboEvents = False

                ImportFC1Companies = True
            End If

            RemoveHandler Importer.Started, AddressOf StartedImport
            RemoveHandler Importer.Finished, AddressOf FinishedImport
            RemoveHandler Importer.Progress, AddressOf ImportProgress

        Catch ex As Exception
            ImportFC1Companies = False
            cLog.AddError(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function


    ''' <summary>
    ''' Uses the same attach, convert and detach pattern as the company import, but does nothing
    ''' after a successful conversion. The result is False unless ConvertFC1Prices returns True.
    ''' </summary>
    Private Function ImportFC1Prices(ByVal OnlyAskIfPrevBlank As Boolean) As Boolean
        '------------------------------------------
        ' Convert from FChartsSE 1.x
        '------------------------------------------
        Try
            Dim Importer As New FC1Importer.clsImportFC1Prices

            AddHandler Importer.Started, AddressOf StartedImport
            AddHandler Importer.Finished, AddressOf FinishedImport
            AddHandler Importer.Progress, AddressOf ImportProgress

            If Importer.ConvertFC1Prices(OnlyAskIfPrevBlank) Then
                ImportFC1Prices = True
            End If

            RemoveHandler Importer.Started, AddressOf StartedImport
            RemoveHandler Importer.Finished, AddressOf FinishedImport
            RemoveHandler Importer.Progress, AddressOf ImportProgress
        Catch ex As Exception
            ImportFC1Prices = False
            cLog.AddError(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function


    Private Sub DummyLibraries()
        '-------------------------------------------------------
        ' just create dummy instances to force VB to load the libraries, otherwise VB may fail to notice
        ' a sub is being called when (under eg Win 7) the sub calls off to ANOTHER library
        Dim Z As New SJZip.clsZip
    End Sub

    ''' <summary>
    ''' Stores a new price importer in NewImp and wires it to the same Progress, Started and
    ''' Finished handlers the FC1 imports use, so every import reports through one status path.
    ''' </summary>
    Private Sub CreateImporter()
        NewImp = New Importer.clsImportPrices
        AddHandler NewImp.Progress, AddressOf ImportProgress
        AddHandler NewImp.Started, AddressOf StartedImport
        AddHandler NewImp.Finished, AddressOf FinishedImport
    End Sub


    ''' <summary>
    ''' The dropdown is cleared first so repeated calls rebuild the list rather than add to it. Each
    ''' entry shows only the file name and keeps the full path in Tag, where MRUFile_Click reads it.
    ''' </summary>
    Private Sub LoadRecentFileList()
        '----------------------------------------------------------------------
        ' load list of recently used files
        '----------------------------------------------------------------------
        Dim FileCol As Collection = FCVar.cProgramSettings.LoadRecentFileList("Main")
        Dim menuItem As System.Windows.Forms.ToolStripMenuItem

        RecentToolStripMenuItem.DropDownItems.Clear()

        For Each File As String In FileCol
            menuItem = New ToolStripMenuItem
            menuItem.Text = SJVars.clsShared.cFile.FileOnly(File)
            menuItem.Tag = File
            AddHandler menuItem.Click, AddressOf MRUFile_Click
            RecentToolStripMenuItem.DropDownItems.Add(menuItem)
        Next

    End Sub


    ''' <summary>
    ''' The menu item's Tag holds the full path saved by LoadRecentFileList. That path is opened
    ''' through the same LoadDatabase call used by Open Database.
    ''' </summary>
    Private Sub MRUFile_Click(ByVal sender As Object, ByVal e As EventArgs)
        '--------------------------------------------------------------------
        ' try and open the selected MRU file
        '--------------------------------------------------------------------
        Dim Filename As String

        Filename = CStr(CType(sender, ToolStripMenuItem).Tag)
        LoadDatabase(Filename, False)

    End Sub


    ''' <summary>
    ''' After the settings store records the file, the menu is rebuilt so the new entry appears at
    ''' once.
    ''' </summary>
    Private Sub AddToMRU(ByVal Filename As String)
        '------------------------------------------------------------------------------
        ' add file to the list of recent files
        '------------------------------------------------------------------------------
        FCVar.cProgramSettings.AddToRecentFileList("Main", Filename)
        LoadRecentFileList()
    End Sub

    Private Sub fDownloader_ShowDownloader() Handles fDownloader.ShowDownloader
        ShowDirectDownloader()
    End Sub


    ''' <summary>
    ''' A wrapper that always backs up to the fixed AUTOBACKUPFOLDER and returns Backup's result.
    ''' </summary>
    Private Function AutoBackup(ByVal WithPrices As Boolean) As Boolean

        AutoBackup = Backup(FCVar.AUTOBACKUPFOLDER, WithPrices)

    End Function

    ''' <summary>
    ''' Creates the target folder if needed, then builds a zip named after today's date and backup
    ''' type. Settings, log, data files and layout XML files are always included; .fcp price files
    ''' are added only when WithPrices is True. The result is True only when MakeZipFile returns 0.
    ''' On an exception it is logged and the function returns its default of False.
    ''' </summary>
    Public Function Backup(ByVal BackupFolder As String, ByVal WithPrices As Boolean) As Boolean
        '-------------------------------------------------------
        ' backup database to the named folder
        '------------------------------------------------------
        Dim Z As SJZip.clsZip
        Dim ZipFilename As String

        Try
            SJVars.clsShared.cFile.MkMissingDir(BackupFolder)

            ' create backup
            If WithPrices Then
                ' The name depends only on the day and the backup type. Two full backups made on
                ' the same day therefore share one zip filename.
                ZipFilename = Path.Combine(BackupFolder, Format(Now, "yyyy-MM-dd") & " Full Backup.zip")
            Else
                ZipFilename = Path.Combine(BackupFolder, Format(Now, "yyyy-MM-dd") & " Partial Backup.zip")
            End If

            Z = New SJZip.clsZip
            Z.Setup()
            Z.ZipFilename = ZipFilename

            Z.AddSingleFile(SJVars.clsShared.cSettings.CurrentSettingsFile)    ' db settings
            Z.AddSingleFile(FCVar.cProgramSettings.CurrentSettingsFile) ' program settings
            Z.AddSingleFile(SJVars.clsShared.cLog.CurrentLogFilename)   ' log actions

            ' main data files
            Z.AddSingleFile(FCVar.XML_COMPANY_FILENAME)
            Z.AddSingleFile(FCVar.XML_SECTORS_FILENAME)
            Z.AddSingleFile(FCVar.FORMULA_DB_FILE)
            Z.AddSingleFile(FCVar.WATCHLIST_FILE)
            Z.AddSingleFile(FCVar.UDI_DB_FILE)
            Z.AddSingleFile(FCVar.NEWS_PATH_AND_FILE)

            ' the layouts
            Z.AddMatchingFiles(FCVar.LAYOUT_PATH, "*.xml", False)

            If WithPrices = True Then
                Z.AddMatchingFiles(FCVar.INTRADAY_PRICE_PATH, "*.fcp", True)
                Z.AddMatchingFiles(FCVar.EOD_PRICE_PATH, "*.fcp", True)
            End If

            tssStatus.Text = "Backing up to " & ZipFilename
            ' DoEvents lets the status label repaint before the zip is built on this same thread.
            Spacejock.cDelay.DoEvents()
            If (Z.MakeZipFile = 0) Then
                SJVars.clsShared.cLog.AddAction("Backup to " & ZipFilename & " complete", "", "")
                tssStatus.Text = "Backup Complete"
                Backup = True
            Else
                SJVars.clsShared.cLog.AddAction("Backup to " & ZipFilename & " failed", "", "")
                tssStatus.Text = "Backup Failed"
                Backup = False
            End If

        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds the chart windows saved at the last exit. The count is read from settings (default
    ''' 2) and clamped to 1 or 2, so a stored 5 gives 2 and a stored 0 gives 1. Every window is
    ''' created first; the MDI layout is applied next; drawing happens only after that, so charts
    ''' are drawn at their final sizes.
    ''' </summary>
    Private Sub ShowInitialWindows()
        '------------------------------------
        'reopen the windows we had when we quit fcharts se
        '------------------------------------
        Dim CWin As frmWindow
        Dim K As Integer
        Dim NumberofWindows As Integer
        Dim WindowID As String
        Dim SetupTicker As String

        ' get number of windows from DB
        NumberofWindows = SJVars.clsShared.cSettings.sGet("NumberOfWindows", 2)
        If NumberofWindows < 1 Then NumberofWindows = 1 ' must have at least 1 open!
        If NumberofWindows > 2 Then NumberofWindows = 2 ' but don't want too many

        For K = 1 To NumberofWindows
            ' get ID from DB, or get a new ID
            WindowID = SJVars.clsShared.cSettings.sGet("WindowID" + CStr(K), NewWindowID)

            ' colIDUsed is keyed by the ID itself. A duplicate saved ID is replaced by random
            ' six-character codes until one is found that is not yet taken.
            If colIDUsed.Contains(WindowID) Then
                Do
                    WindowID = RandomIDCode(6)
                Loop Until Not colIDUsed.Contains(WindowID)
            End If

            colIDUsed.Add(WindowID, WindowID)

            SetupTicker = SJVars.clsShared.cSettings.sGet("WindowTicker" + CStr(K), "")

            CurrentWindow = NewChartForm(WindowID, SetupTicker)

        Next

        ' After the clamp the count is 1 or 2, so these two branches cover every case: two windows
        ' cascade, and a single window is tiled to fill the area.
        If NumberofWindows > 1 Then
            LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
        ElseIf NumberofWindows = 1 Then
            LayoutMdi(System.Windows.Forms.MdiLayout.TileHorizontal)
        End If

        'after tiling all windows, draw all charts
        K = 0
        ' CurrentWindow is set to each window before it draws, and ends as the last one. Each
        ' window's failure is logged on its own, so one bad window does not stop the others from
        ' showing.
        For Each CWin In colWindows
            CurrentWindow = CWin
            K = K + 1
            Try
                CWin.DrawAllCharts()
                CWin.Show()
            Catch ex As Exception
                cLog.AddAction(ex.Message, System.Reflection.MethodBase.GetCurrentMethod)
            End Try
        Next


    End Sub


    ''' <summary>
    ''' A new rename dialog is used each time. Its ChangedTicker event is wired before ShowDialog so
    ''' a rename made in the dialog triggers the cleanup and redraw.
    ''' </summary>
    Private Sub RenameTickerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameTickerToolStripMenuItem.Click
        Dim fRename As New Cleanup.frmRename
        AddHandler fRename.ChangedTicker, AddressOf fRename_ChangedTicker
        fRename.ShowDialog()

    End Sub

    ''' <summary>
    ''' Both tickers are ignored; any rename leads to a full PostCleanup and a redraw of every
    ''' window.
    ''' </summary>
    Private Sub fRename_ChangedTicker(ByVal OldTicker As String, ByVal NewTicker As String)

        PostCleanup()
        RedrawALLWindows()

    End Sub
    ''' <summary>
    ''' The choice is stored first and then reapplied through ReadToolbarSettings, so the live
    ''' toolbar and the saved setting cannot disagree.
    ''' </summary>
    Private Sub SmallIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SmallIconsToolStripMenuItem.Click
        FCVar.cProgramSettings.sSet("SmallToolbarIcons", True)
        ReadToolbarSettings()
    End Sub
    Private Sub LargeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LargeIconsToolStripMenuItem.Click
        FCVar.cProgramSettings.sSet("SmallToolbarIcons", False)
        ReadToolbarSettings()
    End Sub

    ''' <summary>
    ''' Reads both settings on every call. It therefore serves both for startup and after any
    ''' toggle, and keeps the menu check mark tied to the same value as the toolbar's visibility.
    ''' </summary>
    Private Sub ReadToolbarSettings()
        ' The toolbar shows unless switched off; small icons are 16 pixels, large ones 24.
        Dim bShow As Boolean = FCVar.cProgramSettings.sGet("MainShowToolbar", True)
        TSIcons.Visible = bShow
        ShowToolbarToolStripMenuItem.Checked = bShow
        If FCVar.cProgramSettings.sGet("SmallToolbarIcons", False) Then
            TSIcons.ImageScalingSize = New System.Drawing.Size(16, 16)
        Else
            TSIcons.ImageScalingSize = New System.Drawing.Size(24, 24)
        End If
    End Sub


    ''' <summary>
    ''' Both the toolbar button and the chkDrawing checkbox route here. Any exception, including the
    ''' one raised when CurrentWindow is Nothing, is discarded without logging.
    ''' </summary>
    Private Sub DrawingToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DrawingToolStripButton.Click, chkDrawing.CheckedChanged
        Try

            CurrentWindow.ToggleDrawingToolbar()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Stores the menu item's Checked state as it stands when this handler runs, then reapplies the
    ''' toolbar settings from the store.
    ''' </summary>
    Private Sub ShowToolbarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowToolbarToolStripMenuItem.Click
        FCVar.cProgramSettings.sSet("MainShowToolbar", ShowToolbarToolStripMenuItem.Checked)
        ReadToolbarSettings()
    End Sub
    ''' <summary>
    ''' Only a right-button press on the Import button starts a clipboard import; other buttons are
    ''' ignored by this handler.
    ''' </summary>
    Private Sub ImportToolStripButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ImportToolStripButton.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ImportFromClipboard()
        End If
    End Sub


    ''' <summary>
    ''' The dropdowns and charts are refreshed only when the watchlist editor closes with OK.
    ''' </summary>
    Private Sub EditWatchlistsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditWatchlistsToolStripMenuItem.Click
        Dim f As New WatchIndex.frmEditWatchlists
        If f.ShowDialog() = Windows.Forms.DialogResult.OK Then
            UpdateDropdowns()
            RedrawALLWindows()
        End If
    End Sub
    ''' <summary>
    ''' Both the setup and the create/edit menu entries open the same index editor. All windows are
    ''' redrawn after it closes, whatever the dialog result.
    ''' </summary>
    Private Sub CreateEditIndexesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupIndexesToolStripMenuItem.Click, CreateEditIndexesToolStripMenuItem.Click
        Dim cIndexEditor As New WatchIndex.frmSetupIndexTitles
        cIndexEditor.ShowDialog()
        RedrawALLWindows()
    End Sub

    ''' <summary>
    ''' Raised by the shared transactions window; every chart window is redrawn so holdings changes
    ''' show at once.
    ''' </summary>
    Private Sub fTrans_ForceRefresh() Handles fTrans.ForceRefresh
        RedrawALLWindows()
    End Sub

    Private Sub ProgramSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgramSettingsToolStripMenuItem.Click
        ShowProgramSettings()
    End Sub
End Class
