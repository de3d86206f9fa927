Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdPortfolio = New System.Windows.Forms.Button
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmNewDatabase = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DatabaseTitleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.RecentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.BackupThisDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UtilsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ScannerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CalculateAdvanceDeclineRatioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.PortfolioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TradeTesterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TradePositionSizerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FormulaLibraryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.DebugToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CheckForBetaUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewLogFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.BackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmImportExport = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportFromClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportBodhiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportCompanyDataToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.IntradayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FCharts1xImporterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportCompanyDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportPriceDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportScanFormulaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportUDIsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.BackfillToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDownloader = New System.Windows.Forms.ToolStripMenuItem
        Me.DownloadTodaysPricesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DirectDownloaderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DownloadAndImportCompanyDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOtherURLS = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CompaniesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSetupNews = New System.Windows.Forms.ToolStripMenuItem
        Me.tssepNews = New System.Windows.Forms.ToolStripSeparator
        Me.ListTrendlinesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CleanupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteAllCompaniesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteAllTransactionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PricesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPriceCleanup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSetupPriceAdj = New System.Windows.Forms.ToolStripMenuItem
        Me.RenameTickerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSettingsChoices = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSetupProgram = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLangMain = New System.Windows.Forms.ToolStripMenuItem
        Me._mnuLanguage_0 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSetupIndicators = New System.Windows.Forms.ToolStripMenuItem
        Me.EditWatchlistsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateEditIndexesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSetupWatchIndex = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.NewsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PriceAdjustmentsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PriceCleanupToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.pbarsetup1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuDiagnose = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCheckForUpdate = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.ShowToolbarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmNewWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArrangeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.LinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UpdatePageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FChartsHomePageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EmailTheProgrammerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DataSuppliersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SampleDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuOnlineForum = New System.Windows.Forms.ToolStripMenuItem
        Me.FCharts2MailingListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutFCSEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutFChartsProToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowHintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNewsAndEvents = New System.Windows.Forms.ToolStripMenuItem
        Me.TimerUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.RefreshTimer = New System.Windows.Forms.Timer(Me.components)
        Me.AutoShowTimer = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tssProgress = New System.Windows.Forms.ToolStripProgressBar
        Me.tssStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssVersion = New System.Windows.Forms.ToolStripStatusLabel
        Me.TSIcons = New System.Windows.Forms.ToolStrip
        Me.ctxIcons = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SmallIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LargeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tssEditCompany = New System.Windows.Forms.ToolStripButton
        Me.tsbHoldings = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.ImportToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.AutoShowSettings = New System.Windows.Forms.ToolStripDropDownButton
        Me.RepeatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveImagesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsbAutoPrev = New System.Windows.Forms.ToolStripButton
        Me.txtDelay = New System.Windows.Forms.ToolStripTextBox
        Me.lblCountdown = New System.Windows.Forms.ToolStripLabel
        Me.tsbAutoNext = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.ScannerToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.IntradayToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ListViewToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.TradeTesterToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.SettingsToolStripDropDownButton = New System.Windows.Forms.ToolStripDropDownButton
        Me.ProgramSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LanguageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IndicatorSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WatchlistnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SetupIndexesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.NewsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PriceAdjustmentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PriceCleanupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.CheckForUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DownloaderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OtherURLsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OnlineForumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DiagnosticToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DrawingToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.PanelMainControls = New System.Windows.Forms.Panel
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cmdTradeTester = New System.Windows.Forms.Button
        Me.cmdListView = New System.Windows.Forms.Button
        Me.cmdIntraday = New System.Windows.Forms.Button
        Me.cmdScanner = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmdExport = New System.Windows.Forms.Button
        Me.cmdImportExport = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmdEditCompany = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtDelayNew = New System.Windows.Forms.TextBox
        Me.chkExportCharts = New System.Windows.Forms.CheckBox
        Me.chkPrintCharts = New System.Windows.Forms.CheckBox
        Me.cmdAutoNext = New System.Windows.Forms.Button
        Me.cmdAutoPrev = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.cmdPrev = New System.Windows.Forms.Button
        Me.cmdShow = New System.Windows.Forms.Button
        Me.cmbCode = New System.Windows.Forms.ComboBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.cmdExit = New System.Windows.Forms.Button
        Me.chkDrawing = New System.Windows.Forms.CheckBox
        Me.lblVersion = New System.Windows.Forms.Label
        Me.MainMenu1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TSIcons.SuspendLayout()
        Me.ctxIcons.SuspendLayout()
        Me.PanelMainControls.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdPortfolio
        '
        Me.cmdPortfolio.Location = New System.Drawing.Point(6, 45)
        Me.cmdPortfolio.Name = "cmdPortfolio"
        Me.cmdPortfolio.Size = New System.Drawing.Size(84, 28)
        Me.cmdPortfolio.TabIndex = 0
        Me.cmdPortfolio.Text = "Portfolio"
        Me.ToolTip1.SetToolTip(Me.cmdPortfolio, "(Ctrl+Click for all holdings)")
        Me.cmdPortfolio.UseVisualStyleBackColor = True
        '
        'MainMenu1
        '
        Me.MainMenu1.AllowMerge = False
        Me.MainMenu1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.UtilsToolStripMenuItem, Me.DataToolStripMenuItem, Me.CompaniesToolStripMenuItem, Me.PricesToolStripMenuItem, Me.mnuSettingsChoices, Me.WindowToolStripMenuItem, Me.LinksToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.MdiWindowListItem = Me.WindowToolStripMenuItem
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(950, 28)
        Me.MainMenu1.TabIndex = 52
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNewDatabase, Me.OpenDatabaseToolStripMenuItem, Me.DatabaseTitleToolStripMenuItem, Me.ToolStripSeparator14, Me.RecentToolStripMenuItem, Me.ToolStripSeparator13, Me.BackupThisDatabaseToolStripMenuItem, Me.ToolStripSeparator1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(44, 24)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'tsmNewDatabase
        '
        Me.tsmNewDatabase.Name = "tsmNewDatabase"
        Me.tsmNewDatabase.Size = New System.Drawing.Size(241, 24)
        Me.tsmNewDatabase.Text = "New Database"
        '
        'OpenDatabaseToolStripMenuItem
        '
        Me.OpenDatabaseToolStripMenuItem.Name = "OpenDatabaseToolStripMenuItem"
        Me.OpenDatabaseToolStripMenuItem.Size = New System.Drawing.Size(241, 24)
        Me.OpenDatabaseToolStripMenuItem.Text = "Open Database"
        '
        'DatabaseTitleToolStripMenuItem
        '
        Me.DatabaseTitleToolStripMenuItem.Name = "DatabaseTitleToolStripMenuItem"
        Me.DatabaseTitleToolStripMenuItem.Size = New System.Drawing.Size(241, 24)
        Me.DatabaseTitleToolStripMenuItem.Text = "Database Title"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(238, 6)
        '
        'RecentToolStripMenuItem
        '
        Me.RecentToolStripMenuItem.Name = "RecentToolStripMenuItem"
        Me.RecentToolStripMenuItem.Size = New System.Drawing.Size(241, 24)
        Me.RecentToolStripMenuItem.Text = "Recent"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(238, 6)
        '
        'BackupThisDatabaseToolStripMenuItem
        '
        Me.BackupThisDatabaseToolStripMenuItem.Enabled = False
        Me.BackupThisDatabaseToolStripMenuItem.Name = "BackupThisDatabaseToolStripMenuItem"
        Me.BackupThisDatabaseToolStripMenuItem.Size = New System.Drawing.Size(241, 24)
        Me.BackupThisDatabaseToolStripMenuItem.Text = "Backup current database"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(238, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(241, 24)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'UtilsToolStripMenuItem
        '
        Me.UtilsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ScannerToolStripMenuItem, Me.ListViewToolStripMenuItem, Me.CalculateAdvanceDeclineRatioToolStripMenuItem, Me.ToolStripSeparator12, Me.PortfolioToolStripMenuItem, Me.TradeTesterToolStripMenuItem, Me.TradePositionSizerToolStripMenuItem, Me.FormulaLibraryToolStripMenuItem, Me.ToolStripSeparator3, Me.DebugToolStripMenuItem, Me.ToolStripSeparator6, Me.BackupToolStripMenuItem})
        Me.UtilsToolStripMenuItem.Name = "UtilsToolStripMenuItem"
        Me.UtilsToolStripMenuItem.Size = New System.Drawing.Size(57, 24)
        Me.UtilsToolStripMenuItem.Text = "Tools"
        '
        'ScannerToolStripMenuItem
        '
        Me.ScannerToolStripMenuItem.Name = "ScannerToolStripMenuItem"
        Me.ScannerToolStripMenuItem.Size = New System.Drawing.Size(291, 24)
        Me.ScannerToolStripMenuItem.Text = "Scanner"
        '
        'ListViewToolStripMenuItem
        '
        Me.ListViewToolStripMenuItem.Name = "ListViewToolStripMenuItem"
        Me.ListViewToolStripMenuItem.Size = New System.Drawing.Size(291, 24)
        Me.ListViewToolStripMenuItem.Text = "List View"
        '
        'CalculateAdvanceDeclineRatioToolStripMenuItem
        '
        Me.CalculateAdvanceDeclineRatioToolStripMenuItem.Name = "CalculateAdvanceDeclineRatioToolStripMenuItem"
        Me.CalculateAdvanceDeclineRatioToolStripMenuItem.Size = New System.Drawing.Size(291, 24)
        Me.CalculateAdvanceDeclineRatioToolStripMenuItem.Text = "Calculate Advance/Decline ratio"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(288, 6)
        '
        'PortfolioToolStripMenuItem
        '
        Me.PortfolioToolStripMenuItem.Name = "PortfolioToolStripMenuItem"
        Me.PortfolioToolStripMenuItem.Size = New System.Drawing.Size(291, 24)
        Me.PortfolioToolStripMenuItem.Text = "Portfolio"
        '
        'TradeTesterToolStripMenuItem
        '
        Me.TradeTesterToolStripMenuItem.Name = "TradeTesterToolStripMenuItem"
        Me.TradeTesterToolStripMenuItem.Size = New System.Drawing.Size(291, 24)
        Me.TradeTesterToolStripMenuItem.Text = "Trade Tester"
        '
        'TradePositionSizerToolStripMenuItem
        '
        Me.TradePositionSizerToolStripMenuItem.Name = "TradePositionSizerToolStripMenuItem"
        Me.TradePositionSizerToolStripMenuItem.Size = New System.Drawing.Size(291, 24)
        Me.TradePositionSizerToolStripMenuItem.Text = "Position Sizer"
        '
        'FormulaLibraryToolStripMenuItem
        '
        Me.FormulaLibraryToolStripMenuItem.Name = "FormulaLibraryToolStripMenuItem"
        Me.FormulaLibraryToolStripMenuItem.Size = New System.Drawing.Size(291, 24)
        Me.FormulaLibraryToolStripMenuItem.Text = "Formula Library"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(288, 6)
        '
        'DebugToolStripMenuItem
        '
        Me.DebugToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckForBetaUpdateToolStripMenuItem, Me.ViewLogFileToolStripMenuItem})
        Me.DebugToolStripMenuItem.Name = "DebugToolStripMenuItem"
        Me.DebugToolStripMenuItem.Size = New System.Drawing.Size(291, 24)
        Me.DebugToolStripMenuItem.Text = "Debug"
        '
        'CheckForBetaUpdateToolStripMenuItem
        '
        Me.CheckForBetaUpdateToolStripMenuItem.Name = "CheckForBetaUpdateToolStripMenuItem"
        Me.CheckForBetaUpdateToolStripMenuItem.Size = New System.Drawing.Size(227, 24)
        Me.CheckForBetaUpdateToolStripMenuItem.Text = "Check for Beta Update"
        '
        'ViewLogFileToolStripMenuItem
        '
        Me.ViewLogFileToolStripMenuItem.Name = "ViewLogFileToolStripMenuItem"
        Me.ViewLogFileToolStripMenuItem.Size = New System.Drawing.Size(227, 24)
        Me.ViewLogFileToolStripMenuItem.Text = "View log file"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(288, 6)
        '
        'BackupToolStripMenuItem
        '
        Me.BackupToolStripMenuItem.Name = "BackupToolStripMenuItem"
        Me.BackupToolStripMenuItem.Size = New System.Drawing.Size(291, 24)
        Me.BackupToolStripMenuItem.Text = "Backup"
        '
        'DataToolStripMenuItem
        '
        Me.DataToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmImportExport, Me.ImportFromClipboardToolStripMenuItem, Me.ImportBodhiToolStripMenuItem, Me.ImportMSToolStripMenuItem, Me.ToolStripSeparator9, Me.ImportCompanyDataToolStripMenuItem1, Me.IntradayToolStripMenuItem, Me.FCharts1xImporterToolStripMenuItem, Me.ToolStripSeparator5, Me.BackfillToolStripMenuItem, Me.mnuDownloader, Me.DownloadTodaysPricesToolStripMenuItem, Me.DirectDownloaderToolStripMenuItem, Me.DownloadAndImportCompanyDataToolStripMenuItem, Me.mnuOtherURLS, Me.ToolStripSeparator7, Me.ExportToolStripMenuItem})
        Me.DataToolStripMenuItem.Name = "DataToolStripMenuItem"
        Me.DataToolStripMenuItem.Size = New System.Drawing.Size(53, 24)
        Me.DataToolStripMenuItem.Text = "Data"
        '
        'tsmImportExport
        '
        Me.tsmImportExport.Name = "tsmImportExport"
        Me.tsmImportExport.Size = New System.Drawing.Size(353, 24)
        Me.tsmImportExport.Text = "Import Price Data"
        '
        'ImportFromClipboardToolStripMenuItem
        '
        Me.ImportFromClipboardToolStripMenuItem.Name = "ImportFromClipboardToolStripMenuItem"
        Me.ImportFromClipboardToolStripMenuItem.Size = New System.Drawing.Size(353, 24)
        Me.ImportFromClipboardToolStripMenuItem.Text = "Import from Clipboard"
        '
        'ImportBodhiToolStripMenuItem
        '
        Me.ImportBodhiToolStripMenuItem.Enabled = False
        Me.ImportBodhiToolStripMenuItem.Name = "ImportBodhiToolStripMenuItem"
        Me.ImportBodhiToolStripMenuItem.Size = New System.Drawing.Size(353, 24)
        Me.ImportBodhiToolStripMenuItem.Text = "Import BodhiOne"
        '
        'ImportMSToolStripMenuItem
        '
        Me.ImportMSToolStripMenuItem.Enabled = False
        Me.ImportMSToolStripMenuItem.Name = "ImportMSToolStripMenuItem"
        Me.ImportMSToolStripMenuItem.Size = New System.Drawing.Size(353, 24)
        Me.ImportMSToolStripMenuItem.Text = "Import MS binary"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(350, 6)
        '
        'ImportCompanyDataToolStripMenuItem1
        '
        Me.ImportCompanyDataToolStripMenuItem1.Name = "ImportCompanyDataToolStripMenuItem1"
        Me.ImportCompanyDataToolStripMenuItem1.Size = New System.Drawing.Size(353, 24)
        Me.ImportCompanyDataToolStripMenuItem1.Text = "Import Company Data"
        '
        'IntradayToolStripMenuItem
        '
        Me.IntradayToolStripMenuItem.Name = "IntradayToolStripMenuItem"
        Me.IntradayToolStripMenuItem.Size = New System.Drawing.Size(353, 24)
        Me.IntradayToolStripMenuItem.Text = "Intraday data collector"
        '
        'FCharts1xImporterToolStripMenuItem
        '
        Me.FCharts1xImporterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportCompanyDataToolStripMenuItem, Me.ImportPriceDataToolStripMenuItem, Me.ImportScanFormulaToolStripMenuItem, Me.ImportUDIsToolStripMenuItem, Me.ToolStripSeparator4, Me.ImportAllToolStripMenuItem})
        Me.FCharts1xImporterToolStripMenuItem.Name = "FCharts1xImporterToolStripMenuItem"
        Me.FCharts1xImporterToolStripMenuItem.Size = New System.Drawing.Size(353, 24)
        Me.FCharts1xImporterToolStripMenuItem.Text = "FCharts 1.x Importer"
        '
        'ImportCompanyDataToolStripMenuItem
        '
        Me.ImportCompanyDataToolStripMenuItem.Name = "ImportCompanyDataToolStripMenuItem"
        Me.ImportCompanyDataToolStripMenuItem.Size = New System.Drawing.Size(226, 24)
        Me.ImportCompanyDataToolStripMenuItem.Text = "Import Company Data"
        '
        'ImportPriceDataToolStripMenuItem
        '
        Me.ImportPriceDataToolStripMenuItem.Name = "ImportPriceDataToolStripMenuItem"
        Me.ImportPriceDataToolStripMenuItem.Size = New System.Drawing.Size(226, 24)
        Me.ImportPriceDataToolStripMenuItem.Text = "Import Price Data"
        '
        'ImportScanFormulaToolStripMenuItem
        '
        Me.ImportScanFormulaToolStripMenuItem.Name = "ImportScanFormulaToolStripMenuItem"
        Me.ImportScanFormulaToolStripMenuItem.Size = New System.Drawing.Size(226, 24)
        Me.ImportScanFormulaToolStripMenuItem.Text = "Import Scan Formula"
        '
        'ImportUDIsToolStripMenuItem
        '
        Me.ImportUDIsToolStripMenuItem.Name = "ImportUDIsToolStripMenuItem"
        Me.ImportUDIsToolStripMenuItem.Size = New System.Drawing.Size(226, 24)
        Me.ImportUDIsToolStripMenuItem.Text = "Import UDIs"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(223, 6)
        '
        'ImportAllToolStripMenuItem
        '
        Me.ImportAllToolStripMenuItem.Name = "ImportAllToolStripMenuItem"
        Me.ImportAllToolStripMenuItem.Size = New System.Drawing.Size(226, 24)
        Me.ImportAllToolStripMenuItem.Text = "Import All"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(350, 6)
        '
        'BackfillToolStripMenuItem
        '
        Me.BackfillToolStripMenuItem.Name = "BackfillToolStripMenuItem"
        Me.BackfillToolStripMenuItem.Size = New System.Drawing.Size(353, 24)
        Me.BackfillToolStripMenuItem.Text = "Backfill"
        '
        'mnuDownloader
        '
        Me.mnuDownloader.Name = "mnuDownloader"
        Me.mnuDownloader.Size = New System.Drawing.Size(353, 24)
        Me.mnuDownloader.Text = "Downloader"
        '
        'DownloadTodaysPricesToolStripMenuItem
        '
        Me.DownloadTodaysPricesToolStripMenuItem.Name = "DownloadTodaysPricesToolStripMenuItem"
        Me.DownloadTodaysPricesToolStripMenuItem.Size = New System.Drawing.Size(353, 24)
        Me.DownloadTodaysPricesToolStripMenuItem.Text = "Download intraday prices"
        '
        'DirectDownloaderToolStripMenuItem
        '
        Me.DirectDownloaderToolStripMenuItem.Name = "DirectDownloaderToolStripMenuItem"
        Me.DirectDownloaderToolStripMenuItem.Size = New System.Drawing.Size(353, 24)
        Me.DirectDownloaderToolStripMenuItem.Text = "Direct Downloader with countdown timer"
        '
        'DownloadAndImportCompanyDataToolStripMenuItem
        '
        Me.DownloadAndImportCompanyDataToolStripMenuItem.Name = "DownloadAndImportCompanyDataToolStripMenuItem"
        Me.DownloadAndImportCompanyDataToolStripMenuItem.Size = New System.Drawing.Size(353, 24)
        Me.DownloadAndImportCompanyDataToolStripMenuItem.Text = "Download and Import Company Data"
        '
        'mnuOtherURLS
        '
        Me.mnuOtherURLS.Name = "mnuOtherURLS"
        Me.mnuOtherURLS.Size = New System.Drawing.Size(353, 24)
        Me.mnuOtherURLS.Text = "Setup other URLS"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(350, 6)
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(353, 24)
        Me.ExportToolStripMenuItem.Text = "Export"
        '
        'CompaniesToolStripMenuItem
        '
        Me.CompaniesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSetupNews, Me.tssepNews, Me.ListTrendlinesToolStripMenuItem, Me.CleanupToolStripMenuItem})
        Me.CompaniesToolStripMenuItem.Name = "CompaniesToolStripMenuItem"
        Me.CompaniesToolStripMenuItem.Size = New System.Drawing.Size(95, 24)
        Me.CompaniesToolStripMenuItem.Text = "Companies"
        '
        'mnuSetupNews
        '
        Me.mnuSetupNews.Name = "mnuSetupNews"
        Me.mnuSetupNews.Size = New System.Drawing.Size(189, 24)
        Me.mnuSetupNews.Text = "News"
        '
        'tssepNews
        '
        Me.tssepNews.Name = "tssepNews"
        Me.tssepNews.Size = New System.Drawing.Size(186, 6)
        '
        'ListTrendlinesToolStripMenuItem
        '
        Me.ListTrendlinesToolStripMenuItem.Name = "ListTrendlinesToolStripMenuItem"
        Me.ListTrendlinesToolStripMenuItem.Size = New System.Drawing.Size(189, 24)
        Me.ListTrendlinesToolStripMenuItem.Text = "List all trendlines"
        '
        'CleanupToolStripMenuItem
        '
        Me.CleanupToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteAllCompaniesToolStripMenuItem, Me.DeleteAllTransactionsToolStripMenuItem})
        Me.CleanupToolStripMenuItem.Name = "CleanupToolStripMenuItem"
        Me.CleanupToolStripMenuItem.Size = New System.Drawing.Size(189, 24)
        Me.CleanupToolStripMenuItem.Text = "Cleanup"
        '
        'DeleteAllCompaniesToolStripMenuItem
        '
        Me.DeleteAllCompaniesToolStripMenuItem.Name = "DeleteAllCompaniesToolStripMenuItem"
        Me.DeleteAllCompaniesToolStripMenuItem.Size = New System.Drawing.Size(225, 24)
        Me.DeleteAllCompaniesToolStripMenuItem.Text = "Delete all companies"
        '
        'DeleteAllTransactionsToolStripMenuItem
        '
        Me.DeleteAllTransactionsToolStripMenuItem.Name = "DeleteAllTransactionsToolStripMenuItem"
        Me.DeleteAllTransactionsToolStripMenuItem.Size = New System.Drawing.Size(225, 24)
        Me.DeleteAllTransactionsToolStripMenuItem.Text = "Delete all transactions"
        '
        'PricesToolStripMenuItem
        '
        Me.PricesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPriceCleanup, Me.mnuSetupPriceAdj, Me.RenameTickerToolStripMenuItem})
        Me.PricesToolStripMenuItem.Name = "PricesToolStripMenuItem"
        Me.PricesToolStripMenuItem.Size = New System.Drawing.Size(59, 24)
        Me.PricesToolStripMenuItem.Text = "Prices"
        '
        'mnuPriceCleanup
        '
        Me.mnuPriceCleanup.Name = "mnuPriceCleanup"
        Me.mnuPriceCleanup.Size = New System.Drawing.Size(232, 24)
        Me.mnuPriceCleanup.Text = "Price Cleanup"
        '
        'mnuSetupPriceAdj
        '
        Me.mnuSetupPriceAdj.Name = "mnuSetupPriceAdj"
        Me.mnuSetupPriceAdj.Size = New System.Drawing.Size(232, 24)
        Me.mnuSetupPriceAdj.Text = "Splits && Consolidations"
        '
        'RenameTickerToolStripMenuItem
        '
        Me.RenameTickerToolStripMenuItem.Name = "RenameTickerToolStripMenuItem"
        Me.RenameTickerToolStripMenuItem.Size = New System.Drawing.Size(232, 24)
        Me.RenameTickerToolStripMenuItem.Text = "Rename Ticker"
        '
        'mnuSettingsChoices
        '
        Me.mnuSettingsChoices.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSetupProgram, Me.mnuLangMain, Me.mnuSetupIndicators, Me.EditWatchlistsToolStripMenuItem, Me.CreateEditIndexesToolStripMenuItem, Me.mnuSetupWatchIndex, Me.ToolStripSeparator19, Me.NewsToolStripMenuItem1, Me.PriceAdjustmentsToolStripMenuItem1, Me.PriceCleanupToolStripMenuItem1, Me.pbarsetup1, Me.mnuDiagnose, Me.mnuCheckForUpdate, Me.ToolStripSeparator20, Me.ShowToolbarToolStripMenuItem})
        Me.mnuSettingsChoices.Name = "mnuSettingsChoices"
        Me.mnuSettingsChoices.Size = New System.Drawing.Size(74, 24)
        Me.mnuSettingsChoices.Text = "Settings"
        '
        'mnuSetupProgram
        '
        Me.mnuSetupProgram.Name = "mnuSetupProgram"
        Me.mnuSetupProgram.Size = New System.Drawing.Size(271, 24)
        Me.mnuSetupProgram.Text = "Program Settings"
        '
        'mnuLangMain
        '
        Me.mnuLangMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuLanguage_0})
        Me.mnuLangMain.Name = "mnuLangMain"
        Me.mnuLangMain.Size = New System.Drawing.Size(271, 24)
        Me.mnuLangMain.Text = "Language"
        '
        '_mnuLanguage_0
        '
        Me._mnuLanguage_0.Name = "_mnuLanguage_0"
        Me._mnuLanguage_0.Size = New System.Drawing.Size(125, 24)
        Me._mnuLanguage_0.Text = "English"
        '
        'mnuSetupIndicators
        '
        Me.mnuSetupIndicators.Name = "mnuSetupIndicators"
        Me.mnuSetupIndicators.Size = New System.Drawing.Size(271, 24)
        Me.mnuSetupIndicators.Text = "Indicator Settings"
        '
        'EditWatchlistsToolStripMenuItem
        '
        Me.EditWatchlistsToolStripMenuItem.Name = "EditWatchlistsToolStripMenuItem"
        Me.EditWatchlistsToolStripMenuItem.Size = New System.Drawing.Size(271, 24)
        Me.EditWatchlistsToolStripMenuItem.Text = "Create/Edit Watchlists"
        '
        'CreateEditIndexesToolStripMenuItem
        '
        Me.CreateEditIndexesToolStripMenuItem.Name = "CreateEditIndexesToolStripMenuItem"
        Me.CreateEditIndexesToolStripMenuItem.Size = New System.Drawing.Size(271, 24)
        Me.CreateEditIndexesToolStripMenuItem.Text = "Create/Edit Indexes"
        '
        'mnuSetupWatchIndex
        '
        Me.mnuSetupWatchIndex.Name = "mnuSetupWatchIndex"
        Me.mnuSetupWatchIndex.Size = New System.Drawing.Size(271, 24)
        Me.mnuSetupWatchIndex.Text = "Edit Watchlist/Index contents"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(268, 6)
        '
        'NewsToolStripMenuItem1
        '
        Me.NewsToolStripMenuItem1.Name = "NewsToolStripMenuItem1"
        Me.NewsToolStripMenuItem1.Size = New System.Drawing.Size(271, 24)
        Me.NewsToolStripMenuItem1.Text = "News"
        '
        'PriceAdjustmentsToolStripMenuItem1
        '
        Me.PriceAdjustmentsToolStripMenuItem1.Name = "PriceAdjustmentsToolStripMenuItem1"
        Me.PriceAdjustmentsToolStripMenuItem1.Size = New System.Drawing.Size(271, 24)
        Me.PriceAdjustmentsToolStripMenuItem1.Text = "Price Adjustments"
        '
        'PriceCleanupToolStripMenuItem1
        '
        Me.PriceCleanupToolStripMenuItem1.Name = "PriceCleanupToolStripMenuItem1"
        Me.PriceCleanupToolStripMenuItem1.Size = New System.Drawing.Size(271, 24)
        Me.PriceCleanupToolStripMenuItem1.Text = "Price Cleanup"
        '
        'pbarsetup1
        '
        Me.pbarsetup1.Name = "pbarsetup1"
        Me.pbarsetup1.Size = New System.Drawing.Size(268, 6)
        '
        'mnuDiagnose
        '
        Me.mnuDiagnose.Name = "mnuDiagnose"
        Me.mnuDiagnose.Size = New System.Drawing.Size(271, 24)
        Me.mnuDiagnose.Text = "Diagnostic"
        '
        'mnuCheckForUpdate
        '
        Me.mnuCheckForUpdate.Name = "mnuCheckForUpdate"
        Me.mnuCheckForUpdate.Size = New System.Drawing.Size(271, 24)
        Me.mnuCheckForUpdate.Text = "Check for Update"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(268, 6)
        '
        'ShowToolbarToolStripMenuItem
        '
        Me.ShowToolbarToolStripMenuItem.Checked = True
        Me.ShowToolbarToolStripMenuItem.CheckOnClick = True
        Me.ShowToolbarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowToolbarToolStripMenuItem.Name = "ShowToolbarToolStripMenuItem"
        Me.ShowToolbarToolStripMenuItem.Size = New System.Drawing.Size(271, 24)
        Me.ShowToolbarToolStripMenuItem.Text = "Show toolbar"
        '
        'WindowToolStripMenuItem
        '
        Me.WindowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmNewWindow, Me.ToolStripSeparator10, Me.CascadeToolStripMenuItem, Me.TileToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.ArrangeToolStripMenuItem, Me.ToolStripSeparator2})
        Me.WindowToolStripMenuItem.Name = "WindowToolStripMenuItem"
        Me.WindowToolStripMenuItem.Size = New System.Drawing.Size(76, 24)
        Me.WindowToolStripMenuItem.Text = "&Window"
        '
        'tsmNewWindow
        '
        Me.tsmNewWindow.Name = "tsmNewWindow"
        Me.tsmNewWindow.Size = New System.Drawing.Size(176, 24)
        Me.tsmNewWindow.Text = "New"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(173, 6)
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(176, 24)
        Me.CascadeToolStripMenuItem.Text = "Cascade"
        '
        'TileToolStripMenuItem
        '
        Me.TileToolStripMenuItem.Name = "TileToolStripMenuItem"
        Me.TileToolStripMenuItem.Size = New System.Drawing.Size(176, 24)
        Me.TileToolStripMenuItem.Text = "Tile Horizontal"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(176, 24)
        Me.TileVerticalToolStripMenuItem.Text = "Tile Vertical"
        '
        'ArrangeToolStripMenuItem
        '
        Me.ArrangeToolStripMenuItem.Name = "ArrangeToolStripMenuItem"
        Me.ArrangeToolStripMenuItem.Size = New System.Drawing.Size(176, 24)
        Me.ArrangeToolStripMenuItem.Text = "Arrange"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(173, 6)
        '
        'LinksToolStripMenuItem
        '
        Me.LinksToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UpdatePageToolStripMenuItem, Me.FChartsHomePageToolStripMenuItem, Me.EmailTheProgrammerToolStripMenuItem, Me.DataSuppliersToolStripMenuItem, Me.SampleDatabaseToolStripMenuItem, Me.ToolStripSeparator11, Me.mnuOnlineForum, Me.FCharts2MailingListToolStripMenuItem})
        Me.LinksToolStripMenuItem.Name = "LinksToolStripMenuItem"
        Me.LinksToolStripMenuItem.Size = New System.Drawing.Size(53, 24)
        Me.LinksToolStripMenuItem.Text = "Links"
        '
        'UpdatePageToolStripMenuItem
        '
        Me.UpdatePageToolStripMenuItem.Name = "UpdatePageToolStripMenuItem"
        Me.UpdatePageToolStripMenuItem.Size = New System.Drawing.Size(224, 24)
        Me.UpdatePageToolStripMenuItem.Text = "FCharts Updates"
        '
        'FChartsHomePageToolStripMenuItem
        '
        Me.FChartsHomePageToolStripMenuItem.Name = "FChartsHomePageToolStripMenuItem"
        Me.FChartsHomePageToolStripMenuItem.Size = New System.Drawing.Size(224, 24)
        Me.FChartsHomePageToolStripMenuItem.Text = "FCharts Home Page"
        '
        'EmailTheProgrammerToolStripMenuItem
        '
        Me.EmailTheProgrammerToolStripMenuItem.Name = "EmailTheProgrammerToolStripMenuItem"
        Me.EmailTheProgrammerToolStripMenuItem.Size = New System.Drawing.Size(224, 24)
        Me.EmailTheProgrammerToolStripMenuItem.Text = "Email FCharts Support"
        '
        'DataSuppliersToolStripMenuItem
        '
        Me.DataSuppliersToolStripMenuItem.Enabled = False
        Me.DataSuppliersToolStripMenuItem.Name = "DataSuppliersToolStripMenuItem"
        Me.DataSuppliersToolStripMenuItem.Size = New System.Drawing.Size(224, 24)
        Me.DataSuppliersToolStripMenuItem.Text = "Data Suppliers"
        '
        'SampleDatabaseToolStripMenuItem
        '
        Me.SampleDatabaseToolStripMenuItem.Enabled = False
        Me.SampleDatabaseToolStripMenuItem.Name = "SampleDatabaseToolStripMenuItem"
        Me.SampleDatabaseToolStripMenuItem.Size = New System.Drawing.Size(224, 24)
        Me.SampleDatabaseToolStripMenuItem.Text = "Sample Database"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(221, 6)
        '
        'mnuOnlineForum
        '
        Me.mnuOnlineForum.Name = "mnuOnlineForum"
        Me.mnuOnlineForum.Size = New System.Drawing.Size(224, 24)
        Me.mnuOnlineForum.Text = "Online Forum"
        '
        'FCharts2MailingListToolStripMenuItem
        '
        Me.FCharts2MailingListToolStripMenuItem.Name = "FCharts2MailingListToolStripMenuItem"
        Me.FCharts2MailingListToolStripMenuItem.Size = New System.Drawing.Size(224, 24)
        Me.FCharts2MailingListToolStripMenuItem.Text = "FCharts Mailing List"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutFCSEToolStripMenuItem, Me.AboutFChartsProToolStripMenuItem, Me.ShowHintToolStripMenuItem, Me.ViewManualToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(53, 24)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutFCSEToolStripMenuItem
        '
        Me.AboutFCSEToolStripMenuItem.Name = "AboutFCSEToolStripMenuItem"
        Me.AboutFCSEToolStripMenuItem.Size = New System.Drawing.Size(209, 24)
        Me.AboutFCSEToolStripMenuItem.Text = "About FCharts 2 SE"
        '
        'AboutFChartsProToolStripMenuItem
        '
        Me.AboutFChartsProToolStripMenuItem.Image = CType(resources.GetObject("AboutFChartsProToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AboutFChartsProToolStripMenuItem.Name = "AboutFChartsProToolStripMenuItem"
        Me.AboutFChartsProToolStripMenuItem.Size = New System.Drawing.Size(209, 24)
        Me.AboutFChartsProToolStripMenuItem.Text = "About FCharts 2 Pro"
        '
        'ShowHintToolStripMenuItem
        '
        Me.ShowHintToolStripMenuItem.Name = "ShowHintToolStripMenuItem"
        Me.ShowHintToolStripMenuItem.Size = New System.Drawing.Size(209, 24)
        Me.ShowHintToolStripMenuItem.Text = "Show Hint"
        '
        'ViewManualToolStripMenuItem
        '
        Me.ViewManualToolStripMenuItem.Name = "ViewManualToolStripMenuItem"
        Me.ViewManualToolStripMenuItem.Size = New System.Drawing.Size(209, 24)
        Me.ViewManualToolStripMenuItem.Text = "View Manual"
        '
        'mnuNewsAndEvents
        '
        Me.mnuNewsAndEvents.Name = "mnuNewsAndEvents"
        Me.mnuNewsAndEvents.Size = New System.Drawing.Size(350, 22)
        Me.mnuNewsAndEvents.Text = "News and Event markers"
        '
        'TimerUpdate
        '
        Me.TimerUpdate.Interval = 5000
        '
        'RefreshTimer
        '
        Me.RefreshTimer.Interval = 20000
        '
        'AutoShowTimer
        '
        Me.AutoShowTimer.Interval = 1
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssProgress, Me.tssStatus, Me.tssVersion})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 700)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 13, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(950, 25)
        Me.StatusStrip1.TabIndex = 55
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssProgress
        '
        Me.tssProgress.Name = "tssProgress"
        Me.tssProgress.Size = New System.Drawing.Size(200, 20)
        Me.tssProgress.Visible = False
        '
        'tssStatus
        '
        Me.tssStatus.Name = "tssStatus"
        Me.tssStatus.Size = New System.Drawing.Size(21, 20)
        Me.tssStatus.Text = "   "
        '
        'tssVersion
        '
        Me.tssVersion.Name = "tssVersion"
        Me.tssVersion.Size = New System.Drawing.Size(915, 20)
        Me.tssVersion.Spring = True
        Me.tssVersion.Text = "Version"
        Me.tssVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TSIcons
        '
        Me.TSIcons.ContextMenuStrip = Me.ctxIcons
        Me.TSIcons.Dock = System.Windows.Forms.DockStyle.Left
        Me.TSIcons.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.TSIcons.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssEditCompany, Me.tsbHoldings, Me.ToolStripSeparator16, Me.ImportToolStripButton, Me.ToolStripSeparator8, Me.AutoShowSettings, Me.tsbAutoPrev, Me.txtDelay, Me.lblCountdown, Me.tsbAutoNext, Me.ToolStripSeparator15, Me.ScannerToolStripButton, Me.IntradayToolStripButton, Me.ListViewToolStripButton, Me.TradeTesterToolStripButton, Me.SettingsToolStripDropDownButton, Me.DrawingToolStripButton, Me.HelpToolStripButton})
        Me.TSIcons.Location = New System.Drawing.Point(0, 28)
        Me.TSIcons.Name = "TSIcons"
        Me.TSIcons.Size = New System.Drawing.Size(38, 630)
        Me.TSIcons.TabIndex = 56
        Me.TSIcons.Text = "ToolStrip1"
        Me.TSIcons.Visible = False
        '
        'ctxIcons
        '
        Me.ctxIcons.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SmallIconsToolStripMenuItem, Me.LargeIconsToolStripMenuItem})
        Me.ctxIcons.Name = "ctxIcons"
        Me.ctxIcons.Size = New System.Drawing.Size(154, 52)
        '
        'SmallIconsToolStripMenuItem
        '
        Me.SmallIconsToolStripMenuItem.Name = "SmallIconsToolStripMenuItem"
        Me.SmallIconsToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.SmallIconsToolStripMenuItem.Text = "Small Icons"
        '
        'LargeIconsToolStripMenuItem
        '
        Me.LargeIconsToolStripMenuItem.Name = "LargeIconsToolStripMenuItem"
        Me.LargeIconsToolStripMenuItem.Size = New System.Drawing.Size(153, 24)
        Me.LargeIconsToolStripMenuItem.Text = "Large Icons"
        '
        'tssEditCompany
        '
        Me.tssEditCompany.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tssEditCompany.Image = My.Resources.Resources.CompanyDetails24
        Me.tssEditCompany.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tssEditCompany.Name = "tssEditCompany"
        Me.tssEditCompany.Size = New System.Drawing.Size(35, 28)
        Me.tssEditCompany.Text = "Edit Company"
        '
        'tsbHoldings
        '
        Me.tsbHoldings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbHoldings.Image = My.Resources.Resources.Holding24
        Me.tsbHoldings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbHoldings.Name = "tsbHoldings"
        Me.tsbHoldings.Size = New System.Drawing.Size(35, 28)
        Me.tsbHoldings.Text = "Holdings"
        Me.tsbHoldings.ToolTipText = "Holdings and Transactions (Hold Ctrl for all holdings)"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.AutoSize = False
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(18, 6)
        '
        'ImportToolStripButton
        '
        Me.ImportToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ImportToolStripButton.Image = My.Resources.Resources.Import24
        Me.ImportToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ImportToolStripButton.Name = "ImportToolStripButton"
        Me.ImportToolStripButton.Size = New System.Drawing.Size(35, 28)
        Me.ImportToolStripButton.Text = "Import Price Data"
        Me.ImportToolStripButton.ToolTipText = "Import Price Data (Hold Ctrl to import from clipboard)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.AutoSize = False
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(18, 6)
        '
        'AutoShowSettings
        '
        Me.AutoShowSettings.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.AutoShowSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RepeatToolStripMenuItem, Me.SaveImagesToolStripMenuItem})
        Me.AutoShowSettings.Image = CType(resources.GetObject("AutoShowSettings.Image"), System.Drawing.Image)
        Me.AutoShowSettings.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AutoShowSettings.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AutoShowSettings.Name = "AutoShowSettings"
        Me.AutoShowSettings.Size = New System.Drawing.Size(35, 20)
        Me.AutoShowSettings.Text = "Autoshow Options"
        '
        'RepeatToolStripMenuItem
        '
        Me.RepeatToolStripMenuItem.CheckOnClick = True
        Me.RepeatToolStripMenuItem.Name = "RepeatToolStripMenuItem"
        Me.RepeatToolStripMenuItem.Size = New System.Drawing.Size(161, 24)
        Me.RepeatToolStripMenuItem.Text = "Repeat"
        '
        'SaveImagesToolStripMenuItem
        '
        Me.SaveImagesToolStripMenuItem.CheckOnClick = True
        Me.SaveImagesToolStripMenuItem.Name = "SaveImagesToolStripMenuItem"
        Me.SaveImagesToolStripMenuItem.Size = New System.Drawing.Size(161, 24)
        Me.SaveImagesToolStripMenuItem.Text = "Save Images"
        '
        'tsbAutoPrev
        '
        Me.tsbAutoPrev.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAutoPrev.Image = CType(resources.GetObject("tsbAutoPrev.Image"), System.Drawing.Image)
        Me.tsbAutoPrev.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAutoPrev.Name = "tsbAutoPrev"
        Me.tsbAutoPrev.Size = New System.Drawing.Size(35, 28)
        Me.tsbAutoPrev.Text = "Autoshow Prev"
        Me.tsbAutoPrev.ToolTipText = "Auto-show charts with the specified delay"
        '
        'txtDelay
        '
        Me.txtDelay.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDelay.MaxLength = 2
        Me.txtDelay.Name = "txtDelay"
        Me.txtDelay.Size = New System.Drawing.Size(33, 20)
        Me.txtDelay.Text = "3"
        Me.txtDelay.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblCountdown
        '
        Me.lblCountdown.Name = "lblCountdown"
        Me.lblCountdown.Size = New System.Drawing.Size(35, 20)
        Me.lblCountdown.Text = "3"
        Me.lblCountdown.Visible = False
        '
        'tsbAutoNext
        '
        Me.tsbAutoNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbAutoNext.Image = CType(resources.GetObject("tsbAutoNext.Image"), System.Drawing.Image)
        Me.tsbAutoNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbAutoNext.Name = "tsbAutoNext"
        Me.tsbAutoNext.Size = New System.Drawing.Size(35, 28)
        Me.tsbAutoNext.Text = "Autoshow Next"
        Me.tsbAutoNext.ToolTipText = "Auto-show charts with the specified delay"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.AutoSize = False
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(18, 6)
        '
        'ScannerToolStripButton
        '
        Me.ScannerToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ScannerToolStripButton.Image = My.Resources.Resources.Scanner24
        Me.ScannerToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ScannerToolStripButton.Name = "ScannerToolStripButton"
        Me.ScannerToolStripButton.Size = New System.Drawing.Size(35, 28)
        Me.ScannerToolStripButton.Text = "Market Scanner"
        '
        'IntradayToolStripButton
        '
        Me.IntradayToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.IntradayToolStripButton.Image = My.Resources.Resources.Intraday24
        Me.IntradayToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.IntradayToolStripButton.Name = "IntradayToolStripButton"
        Me.IntradayToolStripButton.Size = New System.Drawing.Size(35, 28)
        Me.IntradayToolStripButton.ToolTipText = "Intraday Data Collector"
        '
        'ListViewToolStripButton
        '
        Me.ListViewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ListViewToolStripButton.Image = My.Resources.Resources.ListView24
        Me.ListViewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ListViewToolStripButton.Name = "ListViewToolStripButton"
        Me.ListViewToolStripButton.Size = New System.Drawing.Size(35, 28)
        Me.ListViewToolStripButton.Text = "Listview"
        '
        'TradeTesterToolStripButton
        '
        Me.TradeTesterToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TradeTesterToolStripButton.Image = My.Resources.Resources.TradeTester24
        Me.TradeTesterToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TradeTesterToolStripButton.Name = "TradeTesterToolStripButton"
        Me.TradeTesterToolStripButton.Size = New System.Drawing.Size(35, 28)
        Me.TradeTesterToolStripButton.Text = "Trade Tester"
        '
        'SettingsToolStripDropDownButton
        '
        Me.SettingsToolStripDropDownButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SettingsToolStripDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgramSettingsToolStripMenuItem, Me.LanguageToolStripMenuItem, Me.IndicatorSettingsToolStripMenuItem, Me.WatchlistnToolStripMenuItem, Me.SetupIndexesToolStripMenuItem, Me.ToolStripSeparator17, Me.NewsToolStripMenuItem, Me.PriceAdjustmentsToolStripMenuItem, Me.PriceCleanupToolStripMenuItem, Me.ToolStripSeparator18, Me.CheckForUpdateToolStripMenuItem, Me.DownloaderToolStripMenuItem, Me.OtherURLsToolStripMenuItem, Me.OnlineForumToolStripMenuItem, Me.DiagnosticToolStripMenuItem})
        Me.SettingsToolStripDropDownButton.Image = My.Resources.Resources.Settings24
        Me.SettingsToolStripDropDownButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SettingsToolStripDropDownButton.Name = "SettingsToolStripDropDownButton"
        Me.SettingsToolStripDropDownButton.Size = New System.Drawing.Size(35, 28)
        Me.SettingsToolStripDropDownButton.Text = "Settings and options"
        '
        'ProgramSettingsToolStripMenuItem
        '
        Me.ProgramSettingsToolStripMenuItem.Name = "ProgramSettingsToolStripMenuItem"
        Me.ProgramSettingsToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.ProgramSettingsToolStripMenuItem.Text = "Program Settings"
        '
        'LanguageToolStripMenuItem
        '
        Me.LanguageToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnglishToolStripMenuItem})
        Me.LanguageToolStripMenuItem.Name = "LanguageToolStripMenuItem"
        Me.LanguageToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.LanguageToolStripMenuItem.Text = "Language"
        '
        'EnglishToolStripMenuItem
        '
        Me.EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
        Me.EnglishToolStripMenuItem.Size = New System.Drawing.Size(125, 24)
        Me.EnglishToolStripMenuItem.Text = "English"
        '
        'IndicatorSettingsToolStripMenuItem
        '
        Me.IndicatorSettingsToolStripMenuItem.Name = "IndicatorSettingsToolStripMenuItem"
        Me.IndicatorSettingsToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.IndicatorSettingsToolStripMenuItem.Text = "Indicator Settings"
        '
        'WatchlistnToolStripMenuItem
        '
        Me.WatchlistnToolStripMenuItem.Name = "WatchlistnToolStripMenuItem"
        Me.WatchlistnToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.WatchlistnToolStripMenuItem.Text = "Watchlists"
        '
        'SetupIndexesToolStripMenuItem
        '
        Me.SetupIndexesToolStripMenuItem.Name = "SetupIndexesToolStripMenuItem"
        Me.SetupIndexesToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.SetupIndexesToolStripMenuItem.Text = "Index setup"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(193, 6)
        '
        'NewsToolStripMenuItem
        '
        Me.NewsToolStripMenuItem.Name = "NewsToolStripMenuItem"
        Me.NewsToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.NewsToolStripMenuItem.Text = "News"
        '
        'PriceAdjustmentsToolStripMenuItem
        '
        Me.PriceAdjustmentsToolStripMenuItem.Name = "PriceAdjustmentsToolStripMenuItem"
        Me.PriceAdjustmentsToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.PriceAdjustmentsToolStripMenuItem.Text = "Price Adjustments"
        '
        'PriceCleanupToolStripMenuItem
        '
        Me.PriceCleanupToolStripMenuItem.Name = "PriceCleanupToolStripMenuItem"
        Me.PriceCleanupToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.PriceCleanupToolStripMenuItem.Text = "Price Cleanup"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(193, 6)
        '
        'CheckForUpdateToolStripMenuItem
        '
        Me.CheckForUpdateToolStripMenuItem.Name = "CheckForUpdateToolStripMenuItem"
        Me.CheckForUpdateToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.CheckForUpdateToolStripMenuItem.Text = "Check for Update"
        '
        'DownloaderToolStripMenuItem
        '
        Me.DownloaderToolStripMenuItem.Name = "DownloaderToolStripMenuItem"
        Me.DownloaderToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.DownloaderToolStripMenuItem.Text = "Downloader"
        '
        'OtherURLsToolStripMenuItem
        '
        Me.OtherURLsToolStripMenuItem.Name = "OtherURLsToolStripMenuItem"
        Me.OtherURLsToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.OtherURLsToolStripMenuItem.Text = "Other URLs"
        '
        'OnlineForumToolStripMenuItem
        '
        Me.OnlineForumToolStripMenuItem.Name = "OnlineForumToolStripMenuItem"
        Me.OnlineForumToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.OnlineForumToolStripMenuItem.Text = "Online Forum"
        '
        'DiagnosticToolStripMenuItem
        '
        Me.DiagnosticToolStripMenuItem.Name = "DiagnosticToolStripMenuItem"
        Me.DiagnosticToolStripMenuItem.Size = New System.Drawing.Size(196, 24)
        Me.DiagnosticToolStripMenuItem.Text = "Diagnostic"
        '
        'DrawingToolStripButton
        '
        Me.DrawingToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.DrawingToolStripButton.Image = My.Resources.Resources.Drawing24
        Me.DrawingToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DrawingToolStripButton.Name = "DrawingToolStripButton"
        Me.DrawingToolStripButton.Size = New System.Drawing.Size(35, 28)
        Me.DrawingToolStripButton.Text = "Toggle Drawing mode"
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = My.Resources.Resources.Help24
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(35, 28)
        Me.HelpToolStripButton.ToolTipText = "Help"
        '
        'PanelMainControls
        '
        Me.PanelMainControls.Controls.Add(Me.GroupBox4)
        Me.PanelMainControls.Controls.Add(Me.GroupBox2)
        Me.PanelMainControls.Controls.Add(Me.GroupBox1)
        Me.PanelMainControls.Controls.Add(Me.GroupBox3)
        Me.PanelMainControls.Controls.Add(Me.GroupBox5)
        Me.PanelMainControls.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelMainControls.Location = New System.Drawing.Point(0, 28)
        Me.PanelMainControls.Name = "PanelMainControls"
        Me.PanelMainControls.Size = New System.Drawing.Size(108, 672)
        Me.PanelMainControls.TabIndex = 58
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmdTradeTester)
        Me.GroupBox4.Controls.Add(Me.cmdListView)
        Me.GroupBox4.Controls.Add(Me.cmdIntraday)
        Me.GroupBox4.Controls.Add(Me.cmdScanner)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 346)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(96, 169)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        '
        'cmdTradeTester
        '
        Me.cmdTradeTester.Location = New System.Drawing.Point(6, 108)
        Me.cmdTradeTester.Name = "cmdTradeTester"
        Me.cmdTradeTester.Size = New System.Drawing.Size(84, 50)
        Me.cmdTradeTester.TabIndex = 0
        Me.cmdTradeTester.Text = "Trade Tester"
        Me.cmdTradeTester.UseVisualStyleBackColor = True
        '
        'cmdListView
        '
        Me.cmdListView.Location = New System.Drawing.Point(6, 76)
        Me.cmdListView.Name = "cmdListView"
        Me.cmdListView.Size = New System.Drawing.Size(84, 28)
        Me.cmdListView.TabIndex = 0
        Me.cmdListView.Text = "List View"
        Me.cmdListView.UseVisualStyleBackColor = True
        '
        'cmdIntraday
        '
        Me.cmdIntraday.Location = New System.Drawing.Point(6, 44)
        Me.cmdIntraday.Name = "cmdIntraday"
        Me.cmdIntraday.Size = New System.Drawing.Size(84, 28)
        Me.cmdIntraday.TabIndex = 0
        Me.cmdIntraday.Text = "Intraday"
        Me.cmdIntraday.UseVisualStyleBackColor = True
        '
        'cmdScanner
        '
        Me.cmdScanner.Location = New System.Drawing.Point(6, 12)
        Me.cmdScanner.Name = "cmdScanner"
        Me.cmdScanner.Size = New System.Drawing.Size(84, 28)
        Me.cmdScanner.TabIndex = 0
        Me.cmdScanner.Text = "Scanner"
        Me.cmdScanner.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdExport)
        Me.GroupBox2.Controls.Add(Me.cmdImportExport)
        Me.GroupBox2.Controls.Add(Me.lblStatus)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 79)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(96, 106)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'cmdExport
        '
        Me.cmdExport.Location = New System.Drawing.Point(6, 46)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(84, 28)
        Me.cmdExport.TabIndex = 0
        Me.cmdExport.Text = "Export"
        Me.cmdExport.UseVisualStyleBackColor = True
        '
        'cmdImportExport
        '
        Me.cmdImportExport.Location = New System.Drawing.Point(6, 12)
        Me.cmdImportExport.Name = "cmdImportExport"
        Me.cmdImportExport.Size = New System.Drawing.Size(84, 28)
        Me.cmdImportExport.TabIndex = 0
        Me.cmdImportExport.Text = "Import"
        Me.cmdImportExport.UseVisualStyleBackColor = True
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(6, 77)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(84, 23)
        Me.lblStatus.TabIndex = 1
        Me.lblStatus.Text = "-"
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdEditCompany)
        Me.GroupBox1.Controls.Add(Me.cmdPortfolio)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 0)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(96, 79)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'cmdEditCompany
        '
        Me.cmdEditCompany.Location = New System.Drawing.Point(6, 13)
        Me.cmdEditCompany.Name = "cmdEditCompany"
        Me.cmdEditCompany.Size = New System.Drawing.Size(84, 28)
        Me.cmdEditCompany.TabIndex = 0
        Me.cmdEditCompany.Text = "Edit Co."
        Me.cmdEditCompany.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtDelayNew)
        Me.GroupBox3.Controls.Add(Me.chkExportCharts)
        Me.GroupBox3.Controls.Add(Me.chkPrintCharts)
        Me.GroupBox3.Controls.Add(Me.cmdAutoNext)
        Me.GroupBox3.Controls.Add(Me.cmdAutoPrev)
        Me.GroupBox3.Controls.Add(Me.cmdNext)
        Me.GroupBox3.Controls.Add(Me.cmdPrev)
        Me.GroupBox3.Controls.Add(Me.cmdShow)
        Me.GroupBox3.Controls.Add(Me.cmbCode)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 185)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(96, 161)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        '
        'txtDelayNew
        '
        Me.txtDelayNew.Location = New System.Drawing.Point(54, 105)
        Me.txtDelayNew.MaxLength = 1
        Me.txtDelayNew.Name = "txtDelayNew"
        Me.txtDelayNew.Size = New System.Drawing.Size(36, 22)
        Me.txtDelayNew.TabIndex = 5
        Me.txtDelayNew.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkExportCharts
        '
        Me.chkExportCharts.AutoSize = True
        Me.chkExportCharts.Location = New System.Drawing.Point(6, 109)
        Me.chkExportCharts.Name = "chkExportCharts"
        Me.chkExportCharts.Size = New System.Drawing.Size(18, 17)
        Me.chkExportCharts.TabIndex = 4
        Me.chkExportCharts.UseVisualStyleBackColor = True
        '
        'chkPrintCharts
        '
        Me.chkPrintCharts.AutoSize = True
        Me.chkPrintCharts.Location = New System.Drawing.Point(26, 109)
        Me.chkPrintCharts.Name = "chkPrintCharts"
        Me.chkPrintCharts.Size = New System.Drawing.Size(18, 17)
        Me.chkPrintCharts.TabIndex = 3
        Me.chkPrintCharts.UseVisualStyleBackColor = True
        '
        'cmdAutoNext
        '
        Me.cmdAutoNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAutoNext.Location = New System.Drawing.Point(52, 131)
        Me.cmdAutoNext.Name = "cmdAutoNext"
        Me.cmdAutoNext.Size = New System.Drawing.Size(38, 24)
        Me.cmdAutoNext.TabIndex = 0
        Me.cmdAutoNext.Text = ">>"
        Me.cmdAutoNext.UseVisualStyleBackColor = True
        '
        'cmdAutoPrev
        '
        Me.cmdAutoPrev.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdAutoPrev.Location = New System.Drawing.Point(6, 131)
        Me.cmdAutoPrev.Name = "cmdAutoPrev"
        Me.cmdAutoPrev.Size = New System.Drawing.Size(38, 24)
        Me.cmdAutoPrev.TabIndex = 0
        Me.cmdAutoPrev.Text = "<<"
        Me.cmdAutoPrev.UseVisualStyleBackColor = True
        '
        'cmdNext
        '
        Me.cmdNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNext.Location = New System.Drawing.Point(52, 77)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(38, 24)
        Me.cmdNext.TabIndex = 0
        Me.cmdNext.Text = ">"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdPrev
        '
        Me.cmdPrev.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdPrev.Location = New System.Drawing.Point(6, 77)
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(38, 24)
        Me.cmdPrev.TabIndex = 0
        Me.cmdPrev.Text = "<"
        Me.cmdPrev.UseVisualStyleBackColor = True
        '
        'cmdShow
        '
        Me.cmdShow.Location = New System.Drawing.Point(6, 45)
        Me.cmdShow.Name = "cmdShow"
        Me.cmdShow.Size = New System.Drawing.Size(84, 28)
        Me.cmdShow.TabIndex = 0
        Me.cmdShow.Text = "Show!"
        Me.cmdShow.UseVisualStyleBackColor = True
        '
        'cmbCode
        '
        Me.cmbCode.FormattingEnabled = True
        Me.cmbCode.Location = New System.Drawing.Point(6, 15)
        Me.cmbCode.Name = "cmbCode"
        Me.cmbCode.Size = New System.Drawing.Size(84, 24)
        Me.cmbCode.TabIndex = 2
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmdExit)
        Me.GroupBox5.Controls.Add(Me.chkDrawing)
        Me.GroupBox5.Controls.Add(Me.lblVersion)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 512)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(96, 115)
        Me.GroupBox5.TabIndex = 4
        Me.GroupBox5.TabStop = False
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(6, 71)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(84, 38)
        Me.cmdExit.TabIndex = 0
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'chkDrawing
        '
        Me.chkDrawing.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkDrawing.Location = New System.Drawing.Point(6, 14)
        Me.chkDrawing.Name = "chkDrawing"
        Me.chkDrawing.Size = New System.Drawing.Size(84, 28)
        Me.chkDrawing.TabIndex = 1
        Me.chkDrawing.Text = "Drawing"
        Me.chkDrawing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkDrawing.UseVisualStyleBackColor = True
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(6, 45)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(84, 23)
        Me.lblVersion.TabIndex = 1
        Me.lblVersion.Text = "-"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(950, 725)
        Me.Controls.Add(Me.PanelMainControls)
        Me.Controls.Add(Me.TSIcons)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(14, 38)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MinimumSize = New System.Drawing.Size(786, 578)
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "FCharts"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TSIcons.ResumeLayout(False)
        Me.TSIcons.PerformLayout()
        Me.ctxIcons.ResumeLayout(False)
        Me.PanelMainControls.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
