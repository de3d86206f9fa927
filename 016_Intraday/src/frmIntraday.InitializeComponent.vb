Partial Public Class frmIntraday
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.cmdQTBackfillSingle = New System.Windows.Forms.Button
        Me.chkLogIncoming = New System.Windows.Forms.CheckBox
        Me.cmdQTDefaults = New System.Windows.Forms.Button
        Me.txtQTPort = New System.Windows.Forms.TextBox
        Me.chkUpdateEOD = New System.Windows.Forms.CheckBox
        Me.txtDelay = New System.Windows.Forms.TextBox
        Me.cmdQTBackfillAll = New System.Windows.Forms.Button
        Me.txtNQPoll = New System.Windows.Forms.TextBox
        Me.txtFileFeedFreq = New System.Windows.Forms.TextBox
        Me.optChangedOnly = New System.Windows.Forms.RadioButton
        Me.optAllFiles = New System.Windows.Forms.RadioButton
        Me.txtSourcePath = New System.Windows.Forms.TextBox
        Me.txtDDEWriteFreq = New System.Windows.Forms.TextBox
        Me.txtDDESource = New System.Windows.Forms.TextBox
        Me.txtDDESuffix = New System.Windows.Forms.TextBox
        Me.txtCloseField = New System.Windows.Forms.TextBox
        Me.txtTimeField = New System.Windows.Forms.TextBox
        Me.txtDateField = New System.Windows.Forms.TextBox
        Me.txtVolumeField = New System.Windows.Forms.TextBox
        Me.txtXLOpenCol = New System.Windows.Forms.TextBox
        Me.txtXLLowCol = New System.Windows.Forms.TextBox
        Me.txtXLHighCol = New System.Windows.Forms.TextBox
        Me.cmdXLFilename = New System.Windows.Forms.Button
        Me.txtXLDelay = New System.Windows.Forms.TextBox
        Me.cmdCreateQTPFFrom = New System.Windows.Forms.Button
        Me.cmdRescanQTPF = New System.Windows.Forms.Button
        Me.TimerDDE = New System.Windows.Forms.Timer(Me.components)
        Me.TimerImport = New System.Windows.Forms.Timer(Me.components)
        Me.cmdStop = New System.Windows.Forms.Button
        Me.cmdStart = New System.Windows.Forms.Button
        Me.cmbFeed = New System.Windows.Forms.ComboBox
        Me.TimerCollect = New System.Windows.Forms.Timer(Me.components)
        Me.QT = New System.Windows.Forms.GroupBox
        Me.txtQTTicker = New System.Windows.Forms.TextBox
        Me.cmbWL = New System.Windows.Forms.ComboBox
        Me.cmbQTPortfolio = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblDelay = New System.Windows.Forms.Label
        Me.lblDelay2 = New System.Windows.Forms.Label
        Me.Netquote = New System.Windows.Forms.GroupBox
        Me.txtNQFile = New System.Windows.Forms.TextBox
        Me.txtNQURL = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.MKT = New System.Windows.Forms.GroupBox
        Me.chkMKTUpdateEOD = New System.Windows.Forms.CheckBox
        Me.chkMKTOffMarket = New System.Windows.Forms.CheckBox
        Me.txtMKTUpdateInterval = New System.Windows.Forms.TextBox
        Me.txtMKTProcessQty = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.QCollect = New System.Windows.Forms.GroupBox
        Me.txtQCData = New System.Windows.Forms.TextBox
        Me.txtQC = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.IB = New System.Windows.Forms.GroupBox
        Me.FileFeedFrame = New System.Windows.Forms.GroupBox
        Me.lblFileFeedCutoff = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.DDE = New System.Windows.Forms.GroupBox
        Me.optDDE_STC = New System.Windows.Forms.RadioButton
        Me.optDDE_SCT = New System.Windows.Forms.RadioButton
        Me.fraDDE_SCT = New System.Windows.Forms.GroupBox
        Me.txtDDEPrefix = New System.Windows.Forms.TextBox
        Me.txtDDE_SCT_Command = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.fraDDE_STC = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.DDEFrame = New System.Windows.Forms.GroupBox
        Me._txtDDETimeLink_0 = New System.Windows.Forms.TextBox
        Me._txtDDEDateLink_0 = New System.Windows.Forms.TextBox
        Me._txtDDEVolLink_0 = New System.Windows.Forms.TextBox
        Me._txtDDECloseLink_0 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Excel = New System.Windows.Forms.GroupBox
        Me.cmbXLFiles = New System.Windows.Forms.ComboBox
        Me.cmbXLSheets = New System.Windows.Forms.ComboBox
        Me.txtXLTickerCol = New System.Windows.Forms.TextBox
        Me.txtXLVolumeCol = New System.Windows.Forms.TextBox
        Me.txtXLCloseCol = New System.Windows.Forms.TextBox
        Me.txtXLTimeCol = New System.Windows.Forms.TextBox
        Me.txtXLDateCol = New System.Windows.Forms.TextBox
        Me.txtXLFirstDataRow = New System.Windows.Forms.TextBox
        Me._Label14_2 = New System.Windows.Forms.Label
        Me._Label14_1 = New System.Windows.Forms.Label
        Me._Label14_0 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me._Label14_4 = New System.Windows.Forms.Label
        Me._Label14_3 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me._Label10_0 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label10 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Label14 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.txtDDECloseLink = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtDDEDateLink = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtDDETimeLink = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.txtDDEVolLink = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabQC = New System.Windows.Forms.TabPage
        Me.TabIB = New System.Windows.Forms.TabPage
        Me.TabMCast = New System.Windows.Forms.TabPage
        Me.TabNetQuote = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label8 = New System.Windows.Forms.Label
        Me.cmbYahooWL = New System.Windows.Forms.ComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.txtSuffix = New System.Windows.Forms.TextBox
        Me.txtYahooURL = New System.Windows.Forms.TextBox
        Me.FileSystemWatcher1 = New System.IO.FileSystemWatcher
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tssStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LiveScannerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IntradaySettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TimeAndDayFiltersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AudioAlertsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IntradayHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.QT.SuspendLayout()
        Me.Netquote.SuspendLayout()
        Me.MKT.SuspendLayout()
        Me.QCollect.SuspendLayout()
        Me.FileFeedFrame.SuspendLayout()
        Me.DDE.SuspendLayout()
        Me.fraDDE_SCT.SuspendLayout()
        Me.fraDDE_STC.SuspendLayout()
        Me.DDEFrame.SuspendLayout()
        Me.Excel.SuspendLayout()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDDECloseLink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDDEDateLink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDDETimeLink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDDEVolLink, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabQC.SuspendLayout()
        Me.TabIB.SuspendLayout()
        Me.TabMCast.SuspendLayout()
        Me.TabNetQuote.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdQTBackfillSingle
        '
        Me.cmdQTBackfillSingle.BackColor = System.Drawing.SystemColors.Control
        Me.cmdQTBackfillSingle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdQTBackfillSingle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdQTBackfillSingle.Location = New System.Drawing.Point(416, 63)
        Me.cmdQTBackfillSingle.Name = "cmdQTBackfillSingle"
        Me.cmdQTBackfillSingle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdQTBackfillSingle.Size = New System.Drawing.Size(73, 26)
        Me.cmdQTBackfillSingle.TabIndex = 114
        Me.cmdQTBackfillSingle.Text = "Backfill:"
        Me.ToolTip1.SetToolTip(Me.cmdQTBackfillSingle, "Imports data currently stored in Quotetracker.  Does not update EOD prices, even " & _
                "if EOD option is ticked.")
        Me.cmdQTBackfillSingle.UseVisualStyleBackColor = True
        '
        'chkLogIncoming
        '
        Me.chkLogIncoming.BackColor = System.Drawing.Color.Transparent
        Me.chkLogIncoming.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkLogIncoming.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkLogIncoming.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLogIncoming.Location = New System.Drawing.Point(146, 113)
        Me.chkLogIncoming.Name = "chkLogIncoming"
        Me.chkLogIncoming.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLogIncoming.Size = New System.Drawing.Size(103, 22)
        Me.chkLogIncoming.TabIndex = 97
        Me.chkLogIncoming.Text = "Log data"
        Me.ToolTip1.SetToolTip(Me.chkLogIncoming, "Stores all incoming data to a file called 'Backup.csv'")
        Me.chkLogIncoming.UseVisualStyleBackColor = False
        '
        'cmdQTDefaults
        '
        Me.cmdQTDefaults.BackColor = System.Drawing.SystemColors.Control
        Me.cmdQTDefaults.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdQTDefaults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdQTDefaults.Location = New System.Drawing.Point(506, 149)
        Me.cmdQTDefaults.Name = "cmdQTDefaults"
        Me.cmdQTDefaults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdQTDefaults.Size = New System.Drawing.Size(108, 29)
        Me.cmdQTDefaults.TabIndex = 32
        Me.cmdQTDefaults.Text = "Use Defaults"
        Me.ToolTip1.SetToolTip(Me.cmdQTDefaults, "Reset the Quotetracker settings to the defaults")
        Me.cmdQTDefaults.UseVisualStyleBackColor = True
        '
        'txtQTPort
        '
        Me.txtQTPort.AcceptsReturn = True
        Me.txtQTPort.BackColor = System.Drawing.SystemColors.Window
        Me.txtQTPort.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtQTPort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtQTPort.Location = New System.Drawing.Point(506, 28)
        Me.txtQTPort.MaxLength = 0
        Me.txtQTPort.Name = "txtQTPort"
        Me.txtQTPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQTPort.Size = New System.Drawing.Size(68, 22)
        Me.txtQTPort.TabIndex = 31
        Me.txtQTPort.Text = "16239"
        Me.txtQTPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtQTPort, "Please don't change this unless you really need to")
        '
        'chkUpdateEOD
        '
        Me.chkUpdateEOD.BackColor = System.Drawing.Color.Transparent
        Me.chkUpdateEOD.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkUpdateEOD.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkUpdateEOD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUpdateEOD.Location = New System.Drawing.Point(322, 113)
        Me.chkUpdateEOD.Name = "chkUpdateEOD"
        Me.chkUpdateEOD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUpdateEOD.Size = New System.Drawing.Size(139, 22)
        Me.chkUpdateEOD.TabIndex = 23
        Me.chkUpdateEOD.Text = "Update EOD too"
        Me.ToolTip1.SetToolTip(Me.chkUpdateEOD, "Necessary for Quotetracker use.")
        Me.chkUpdateEOD.UseVisualStyleBackColor = False
        '
        'txtDelay
        '
        Me.txtDelay.AcceptsReturn = True
        Me.txtDelay.BackColor = System.Drawing.SystemColors.Window
        Me.txtDelay.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDelay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDelay.Location = New System.Drawing.Point(239, 152)
        Me.txtDelay.MaxLength = 3
        Me.txtDelay.Name = "txtDelay"
        Me.txtDelay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDelay.Size = New System.Drawing.Size(40, 22)
        Me.txtDelay.TabIndex = 15
        Me.txtDelay.Text = "60"
        Me.txtDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtDelay, "This is the frequency with which FCharts will poll the data source.")
        '
        'cmdQTBackfillAll
        '
        Me.cmdQTBackfillAll.BackColor = System.Drawing.SystemColors.Control
        Me.cmdQTBackfillAll.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdQTBackfillAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdQTBackfillAll.Location = New System.Drawing.Point(321, 63)
        Me.cmdQTBackfillAll.Name = "cmdQTBackfillAll"
        Me.cmdQTBackfillAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdQTBackfillAll.Size = New System.Drawing.Size(82, 26)
        Me.cmdQTBackfillAll.TabIndex = 14
        Me.cmdQTBackfillAll.Text = "Backfill All"
        Me.ToolTip1.SetToolTip(Me.cmdQTBackfillAll, "Imports data currently stored in Quotetracker.  Does not update EOD prices, even " & _
                "if EOD option is ticked.")
        Me.cmdQTBackfillAll.UseVisualStyleBackColor = True
        '
        'txtNQPoll
        '
        Me.txtNQPoll.AcceptsReturn = True
        Me.txtNQPoll.BackColor = System.Drawing.SystemColors.Window
        Me.txtNQPoll.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNQPoll.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNQPoll.Location = New System.Drawing.Point(95, 103)
        Me.txtNQPoll.MaxLength = 3
        Me.txtNQPoll.Name = "txtNQPoll"
        Me.txtNQPoll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNQPoll.Size = New System.Drawing.Size(37, 22)
        Me.txtNQPoll.TabIndex = 27
        Me.txtNQPoll.Text = "5"
        Me.txtNQPoll.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtNQPoll, "This is the frequency with which FCharts will poll the data source.")
        '
        'txtFileFeedFreq
        '
        Me.txtFileFeedFreq.AcceptsReturn = True
        Me.txtFileFeedFreq.BackColor = System.Drawing.SystemColors.Window
        Me.txtFileFeedFreq.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFileFeedFreq.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFileFeedFreq.Location = New System.Drawing.Point(100, 157)
        Me.txtFileFeedFreq.MaxLength = 3
        Me.txtFileFeedFreq.Name = "txtFileFeedFreq"
        Me.txtFileFeedFreq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFileFeedFreq.Size = New System.Drawing.Size(40, 22)
        Me.txtFileFeedFreq.TabIndex = 109
        Me.txtFileFeedFreq.Text = "5"
        Me.txtFileFeedFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtFileFeedFreq, "This is the frequency with which FCharts will poll the data source.")
        '
        'optChangedOnly
        '
        Me.optChangedOnly.BackColor = System.Drawing.Color.Transparent
        Me.optChangedOnly.Checked = True
        Me.optChangedOnly.Cursor = System.Windows.Forms.Cursors.Default
        Me.optChangedOnly.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optChangedOnly.Location = New System.Drawing.Point(272, 76)
        Me.optChangedOnly.Name = "optChangedOnly"
        Me.optChangedOnly.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optChangedOnly.Size = New System.Drawing.Size(243, 29)
        Me.optChangedOnly.TabIndex = 107
        Me.optChangedOnly.TabStop = True
        Me.optChangedOnly.Text = "Import changed files only"
        Me.ToolTip1.SetToolTip(Me.optChangedOnly, "After importing all files when the timer starts, subsequent imports will only use " & _
                "changed or new files.")
        Me.optChangedOnly.UseVisualStyleBackColor = False
        '
        'optAllFiles
        '
        Me.optAllFiles.BackColor = System.Drawing.Color.Transparent
        Me.optAllFiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.optAllFiles.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAllFiles.Location = New System.Drawing.Point(24, 76)
        Me.optAllFiles.Name = "optAllFiles"
        Me.optAllFiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optAllFiles.Size = New System.Drawing.Size(205, 29)
        Me.optAllFiles.TabIndex = 106
        Me.optAllFiles.TabStop = True
        Me.optAllFiles.Text = "Import all files, every time"
        Me.ToolTip1.SetToolTip(Me.optAllFiles, "Imports all TXT and/or CSV files in the source folder")
        Me.optAllFiles.UseVisualStyleBackColor = False
        '
        'txtSourcePath
        '
        Me.txtSourcePath.AcceptsReturn = True
        Me.txtSourcePath.BackColor = System.Drawing.SystemColors.Window
        Me.txtSourcePath.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSourcePath.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSourcePath.Location = New System.Drawing.Point(12, 24)
        Me.txtSourcePath.MaxLength = 0
        Me.txtSourcePath.Name = "txtSourcePath"
        Me.txtSourcePath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSourcePath.Size = New System.Drawing.Size(561, 22)
        Me.txtSourcePath.TabIndex = 105
        Me.ToolTip1.SetToolTip(Me.txtSourcePath, "Please make sure this folder ONLY contains data files.")
        '
        'txtDDEWriteFreq
        '
        Me.txtDDEWriteFreq.AcceptsReturn = True
        Me.txtDDEWriteFreq.BackColor = System.Drawing.SystemColors.Window
        Me.txtDDEWriteFreq.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDDEWriteFreq.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDDEWriteFreq.Location = New System.Drawing.Point(81, 210)
        Me.txtDDEWriteFreq.MaxLength = 3
        Me.txtDDEWriteFreq.Name = "txtDDEWriteFreq"
        Me.txtDDEWriteFreq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDDEWriteFreq.Size = New System.Drawing.Size(40, 22)
        Me.txtDDEWriteFreq.TabIndex = 71
        Me.txtDDEWriteFreq.Text = "60"
        Me.txtDDEWriteFreq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtDDEWriteFreq, "This is the frequency with which prices are written to disk")
        '
        'txtDDESource
        '
        Me.txtDDESource.AcceptsReturn = True
        Me.txtDDESource.BackColor = System.Drawing.SystemColors.Window
        Me.txtDDESource.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDDESource.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDDESource.Location = New System.Drawing.Point(100, 20)
        Me.txtDDESource.MaxLength = 0
        Me.txtDDESource.Name = "txtDDESource"
        Me.txtDDESource.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDDESource.Size = New System.Drawing.Size(252, 22)
        Me.txtDDESource.TabIndex = 55
        Me.txtDDESource.Text = "SOURCE"
        Me.txtDDESource.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtDDESource, "Name of the DDE source.  E.g. IQLink   All tickers in Watchlist 20 will be update" & _
                "d")
        '
        'txtDDESuffix
        '
        Me.txtDDESuffix.AcceptsReturn = True
        Me.txtDDESuffix.BackColor = System.Drawing.SystemColors.Window
        Me.txtDDESuffix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDDESuffix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDDESuffix.Location = New System.Drawing.Point(180, 15)
        Me.txtDDESuffix.MaxLength = 0
        Me.txtDDESuffix.Name = "txtDDESuffix"
        Me.txtDDESuffix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDDESuffix.Size = New System.Drawing.Size(65, 22)
        Me.txtDDESuffix.TabIndex = 85
        Me.ToolTip1.SetToolTip(Me.txtDDESuffix, "This is appended to the dde string.  E.g. ?req?last")
        '
        'txtCloseField
        '
        Me.txtCloseField.AcceptsReturn = True
        Me.txtCloseField.BackColor = System.Drawing.SystemColors.Window
        Me.txtCloseField.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCloseField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCloseField.Location = New System.Drawing.Point(46, 23)
        Me.txtCloseField.MaxLength = 0
        Me.txtCloseField.Name = "txtCloseField"
        Me.txtCloseField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCloseField.Size = New System.Drawing.Size(73, 22)
        Me.txtCloseField.TabIndex = 65
        Me.txtCloseField.Text = "CLOSE"
        Me.txtCloseField.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtCloseField, "Name of the 'last price' or 'close price' field")
        '
        'txtTimeField
        '
        Me.txtTimeField.AcceptsReturn = True
        Me.txtTimeField.BackColor = System.Drawing.SystemColors.Window
        Me.txtTimeField.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTimeField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTimeField.Location = New System.Drawing.Point(173, 49)
        Me.txtTimeField.MaxLength = 0
        Me.txtTimeField.Name = "txtTimeField"
        Me.txtTimeField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTimeField.Size = New System.Drawing.Size(73, 22)
        Me.txtTimeField.TabIndex = 63
        Me.txtTimeField.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtTimeField, "Name of the time field, or blank to use system time")
        '
        'txtDateField
        '
        Me.txtDateField.AcceptsReturn = True
        Me.txtDateField.BackColor = System.Drawing.SystemColors.Window
        Me.txtDateField.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDateField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDateField.Location = New System.Drawing.Point(173, 23)
        Me.txtDateField.MaxLength = 0
        Me.txtDateField.Name = "txtDateField"
        Me.txtDateField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDateField.Size = New System.Drawing.Size(73, 22)
        Me.txtDateField.TabIndex = 61
        Me.txtDateField.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtDateField, "Name of the date field, or blank to use system date")
        '
        'txtVolumeField
        '
        Me.txtVolumeField.AcceptsReturn = True
        Me.txtVolumeField.BackColor = System.Drawing.SystemColors.Window
        Me.txtVolumeField.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVolumeField.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtVolumeField.Location = New System.Drawing.Point(46, 49)
        Me.txtVolumeField.MaxLength = 0
        Me.txtVolumeField.Name = "txtVolumeField"
        Me.txtVolumeField.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVolumeField.Size = New System.Drawing.Size(73, 22)
        Me.txtVolumeField.TabIndex = 59
        Me.txtVolumeField.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtVolumeField, "Name of the Volume field, or blank if not required")
        '
        'txtXLOpenCol
        '
        Me.txtXLOpenCol.AcceptsReturn = True
        Me.txtXLOpenCol.BackColor = System.Drawing.SystemColors.Window
        Me.txtXLOpenCol.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtXLOpenCol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtXLOpenCol.Location = New System.Drawing.Point(222, 79)
        Me.txtXLOpenCol.MaxLength = 0
        Me.txtXLOpenCol.Name = "txtXLOpenCol"
        Me.txtXLOpenCol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtXLOpenCol.Size = New System.Drawing.Size(39, 22)
        Me.txtXLOpenCol.TabIndex = 93
        Me.txtXLOpenCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtXLOpenCol, "Leave field blank if no Open available")
        '
        'txtXLLowCol
        '
        Me.txtXLLowCol.AcceptsReturn = True
        Me.txtXLLowCol.BackColor = System.Drawing.SystemColors.Window
        Me.txtXLLowCol.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtXLLowCol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtXLLowCol.Location = New System.Drawing.Point(222, 124)
        Me.txtXLLowCol.MaxLength = 0
        Me.txtXLLowCol.Name = "txtXLLowCol"
        Me.txtXLLowCol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtXLLowCol.Size = New System.Drawing.Size(39, 22)
        Me.txtXLLowCol.TabIndex = 91
        Me.txtXLLowCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtXLLowCol, "Leave field blank if no Low available")
        '
        'txtXLHighCol
        '
        Me.txtXLHighCol.AcceptsReturn = True
        Me.txtXLHighCol.BackColor = System.Drawing.SystemColors.Window
        Me.txtXLHighCol.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtXLHighCol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtXLHighCol.Location = New System.Drawing.Point(222, 101)
        Me.txtXLHighCol.MaxLength = 0
        Me.txtXLHighCol.Name = "txtXLHighCol"
        Me.txtXLHighCol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtXLHighCol.Size = New System.Drawing.Size(39, 22)
        Me.txtXLHighCol.TabIndex = 89
        Me.txtXLHighCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtXLHighCol, "Leave field blank if no High available")
        '
        'cmdXLFilename
        '
        Me.cmdXLFilename.BackColor = System.Drawing.SystemColors.Control
        Me.cmdXLFilename.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdXLFilename.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdXLFilename.Location = New System.Drawing.Point(17, 49)
        Me.cmdXLFilename.Name = "cmdXLFilename"
        Me.cmdXLFilename.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdXLFilename.Size = New System.Drawing.Size(85, 24)
        Me.cmdXLFilename.TabIndex = 49
        Me.cmdXLFilename.Text = "Refill List"
        Me.ToolTip1.SetToolTip(Me.cmdXLFilename, "Click here to search for Excel and list open files")
        Me.cmdXLFilename.UseVisualStyleBackColor = False
        '
        'txtXLDelay
        '
        Me.txtXLDelay.AcceptsReturn = True
        Me.txtXLDelay.BackColor = System.Drawing.SystemColors.Window
        Me.txtXLDelay.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtXLDelay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtXLDelay.Location = New System.Drawing.Point(98, 158)
        Me.txtXLDelay.MaxLength = 3
        Me.txtXLDelay.Name = "txtXLDelay"
        Me.txtXLDelay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtXLDelay.Size = New System.Drawing.Size(40, 22)
        Me.txtXLDelay.TabIndex = 36
        Me.txtXLDelay.Text = "60"
        Me.txtXLDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtXLDelay, "This is the frequency with which FCharts will poll the data source.  (1 - 60)")
        '
        'cmdCreateQTPFFrom
        '
        Me.cmdCreateQTPFFrom.Location = New System.Drawing.Point(16, 63)
        Me.cmdCreateQTPFFrom.Name = "cmdCreateQTPFFrom"
        Me.cmdCreateQTPFFrom.Size = New System.Drawing.Size(120, 26)
        Me.cmdCreateQTPFFrom.TabIndex = 116
        Me.cmdCreateQTPFFrom.Text = "Create From:"
        Me.ToolTip1.SetToolTip(Me.cmdCreateQTPFFrom, "Create a new QT portfolio from an FC2 watchlist")
        Me.cmdCreateQTPFFrom.UseVisualStyleBackColor = True
        '
        'cmdRescanQTPF
        '
        Me.cmdRescanQTPF.Location = New System.Drawing.Point(321, 25)
        Me.cmdRescanQTPF.Name = "cmdRescanQTPF"
        Me.cmdRescanQTPF.Size = New System.Drawing.Size(75, 28)
        Me.cmdRescanQTPF.TabIndex = 117
        Me.cmdRescanQTPF.Text = "Rescan"
        Me.ToolTip1.SetToolTip(Me.cmdRescanQTPF, "Rescan the Quotetracker portfolios")
        Me.cmdRescanQTPF.UseVisualStyleBackColor = True
        '
        'TimerDDE
        '
        Me.TimerDDE.Interval = 1000
        '
        'TimerImport
        '
        Me.TimerImport.Interval = 1
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStop.Enabled = False
        Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStop.Location = New System.Drawing.Point(563, 56)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStop.Size = New System.Drawing.Size(73, 30)
        Me.cmdStop.TabIndex = 11
        Me.cmdStop.Text = "Stop"
        Me.cmdStop.UseVisualStyleBackColor = True
        '
        'cmdStart
        '
        Me.cmdStart.BackColor = System.Drawing.SystemColors.Control
        Me.cmdStart.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStart.Location = New System.Drawing.Point(484, 55)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStart.Size = New System.Drawing.Size(73, 31)
        Me.cmdStart.TabIndex = 10
        Me.cmdStart.Text = "Start"
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'cmbFeed
        '
        Me.cmbFeed.BackColor = System.Drawing.SystemColors.Window
        Me.cmbFeed.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbFeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFeed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbFeed.Location = New System.Drawing.Point(89, 58)
        Me.cmbFeed.Name = "cmbFeed"
        Me.cmbFeed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbFeed.Size = New System.Drawing.Size(172, 24)
        Me.cmbFeed.TabIndex = 0
        '
        'TimerCollect
        '
        Me.TimerCollect.Interval = 1
        '
        'QT
        '
        Me.QT.BackColor = System.Drawing.Color.Transparent
        Me.QT.Controls.Add(Me.cmdRescanQTPF)
        Me.QT.Controls.Add(Me.cmdCreateQTPFFrom)
        Me.QT.Controls.Add(Me.txtQTTicker)
        Me.QT.Controls.Add(Me.cmdQTBackfillSingle)
        Me.QT.Controls.Add(Me.cmbWL)
        Me.QT.Controls.Add(Me.cmbQTPortfolio)
        Me.QT.Controls.Add(Me.chkLogIncoming)
        Me.QT.Controls.Add(Me.cmdQTDefaults)
        Me.QT.Controls.Add(Me.txtQTPort)
        Me.QT.Controls.Add(Me.chkUpdateEOD)
        Me.QT.Controls.Add(Me.txtDelay)
        Me.QT.Controls.Add(Me.cmdQTBackfillAll)
        Me.QT.Controls.Add(Me.Label15)
        Me.QT.Controls.Add(Me.Label7)
        Me.QT.Controls.Add(Me.lblDelay)
        Me.QT.Controls.Add(Me.lblDelay2)
        Me.QT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.QT.Location = New System.Drawing.Point(8, 19)
        Me.QT.Name = "QT"
        Me.QT.Padding = New System.Windows.Forms.Padding(0)
        Me.QT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.QT.Size = New System.Drawing.Size(628, 190)
        Me.QT.TabIndex = 13
        Me.QT.TabStop = False
        Me.QT.Text = "Quotetracker"
        '
        'txtQTTicker
        '
        Me.txtQTTicker.AcceptsReturn = True
        Me.txtQTTicker.BackColor = System.Drawing.SystemColors.Window
        Me.txtQTTicker.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtQTTicker.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtQTTicker.Location = New System.Drawing.Point(495, 65)
        Me.txtQTTicker.MaxLength = 0
        Me.txtQTTicker.Name = "txtQTTicker"
        Me.txtQTTicker.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQTTicker.Size = New System.Drawing.Size(106, 22)
        Me.txtQTTicker.TabIndex = 115
        '
        'cmbWL
        '
        Me.cmbWL.BackColor = System.Drawing.SystemColors.Window
        Me.cmbWL.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbWL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbWL.Location = New System.Drawing.Point(146, 65)
        Me.cmbWL.Name = "cmbWL"
        Me.cmbWL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbWL.Size = New System.Drawing.Size(158, 24)
        Me.cmbWL.TabIndex = 98
        '
        'cmbQTPortfolio
        '
        Me.cmbQTPortfolio.BackColor = System.Drawing.SystemColors.Window
        Me.cmbQTPortfolio.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbQTPortfolio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbQTPortfolio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbQTPortfolio.Location = New System.Drawing.Point(146, 27)
        Me.cmbQTPortfolio.Name = "cmbQTPortfolio"
        Me.cmbQTPortfolio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbQTPortfolio.Size = New System.Drawing.Size(158, 24)
        Me.cmbQTPortfolio.TabIndex = 98
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(9, 30)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(127, 20)
        Me.Label15.TabIndex = 99
        Me.Label15.Text = "QT portfolio:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(413, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(78, 20)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "QT Port:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDelay
        '
        Me.lblDelay.BackColor = System.Drawing.Color.Transparent
        Me.lblDelay.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDelay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDelay.Location = New System.Drawing.Point(143, 153)
        Me.lblDelay.Name = "lblDelay"
        Me.lblDelay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDelay.Size = New System.Drawing.Size(81, 21)
        Me.lblDelay.TabIndex = 17
        Me.lblDelay.Text = "Poll every"
        Me.lblDelay.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDelay2
        '
        Me.lblDelay2.BackColor = System.Drawing.Color.Transparent
        Me.lblDelay2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDelay2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDelay2.Location = New System.Drawing.Point(286, 153)
        Me.lblDelay2.Name = "lblDelay2"
        Me.lblDelay2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDelay2.Size = New System.Drawing.Size(142, 21)
        Me.lblDelay2.TabIndex = 16
        Me.lblDelay2.Text = "seconds (1 to 999)"
        '
        'Netquote
        '
        Me.Netquote.BackColor = System.Drawing.SystemColors.Control
        Me.Netquote.Controls.Add(Me.txtNQPoll)
        Me.Netquote.Controls.Add(Me.txtNQFile)
        Me.Netquote.Controls.Add(Me.txtNQURL)
        Me.Netquote.Controls.Add(Me.Label6)
        Me.Netquote.Controls.Add(Me.Label5)
        Me.Netquote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Netquote.Location = New System.Drawing.Point(43, 66)
        Me.Netquote.Name = "Netquote"
        Me.Netquote.Padding = New System.Windows.Forms.Padding(0)
        Me.Netquote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Netquote.Size = New System.Drawing.Size(268, 139)
        Me.Netquote.TabIndex = 24
        Me.Netquote.TabStop = False
        Me.Netquote.Text = "Netquote"
        '
        'txtNQFile
        '
        Me.txtNQFile.AcceptsReturn = True
        Me.txtNQFile.BackColor = System.Drawing.SystemColors.Window
        Me.txtNQFile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNQFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNQFile.Location = New System.Drawing.Point(12, 58)
        Me.txtNQFile.MaxLength = 0
        Me.txtNQFile.Name = "txtNQFile"
        Me.txtNQFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNQFile.Size = New System.Drawing.Size(245, 22)
        Me.txtNQFile.TabIndex = 26
        Me.txtNQFile.Text = "fcharts/intrs.asp?c=@@@&st=*&et=*"
        '
        'txtNQURL
        '
        Me.txtNQURL.AcceptsReturn = True
        Me.txtNQURL.BackColor = System.Drawing.SystemColors.Window
        Me.txtNQURL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNQURL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNQURL.Location = New System.Drawing.Point(12, 28)
        Me.txtNQURL.MaxLength = 0
        Me.txtNQURL.Name = "txtNQURL"
        Me.txtNQURL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNQURL.Size = New System.Drawing.Size(245, 22)
        Me.txtNQURL.TabIndex = 25
        Me.txtNQURL.Text = "http://www.netquote.com.au/"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(140, 108)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(112, 22)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Minutes (1 to 60)"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(15, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(67, 22)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Poll every"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MKT
        '
        Me.MKT.BackColor = System.Drawing.SystemColors.Control
        Me.MKT.Controls.Add(Me.chkMKTUpdateEOD)
        Me.MKT.Controls.Add(Me.chkMKTOffMarket)
        Me.MKT.Controls.Add(Me.txtMKTUpdateInterval)
        Me.MKT.Controls.Add(Me.txtMKTProcessQty)
        Me.MKT.Controls.Add(Me.Label4)
        Me.MKT.Controls.Add(Me.Label3)
        Me.MKT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.MKT.Location = New System.Drawing.Point(60, 63)
        Me.MKT.Name = "MKT"
        Me.MKT.Padding = New System.Windows.Forms.Padding(0)
        Me.MKT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.MKT.Size = New System.Drawing.Size(254, 142)
        Me.MKT.TabIndex = 18
        Me.MKT.TabStop = False
        Me.MKT.Text = "Marketcast"
        '
        'chkMKTUpdateEOD
        '
        Me.chkMKTUpdateEOD.BackColor = System.Drawing.SystemColors.Control
        Me.chkMKTUpdateEOD.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMKTUpdateEOD.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMKTUpdateEOD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMKTUpdateEOD.Location = New System.Drawing.Point(12, 113)
        Me.chkMKTUpdateEOD.Name = "chkMKTUpdateEOD"
        Me.chkMKTUpdateEOD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMKTUpdateEOD.Size = New System.Drawing.Size(215, 20)
        Me.chkMKTUpdateEOD.TabIndex = 101
        Me.chkMKTUpdateEOD.Text = "Update EOD prices too"
        Me.chkMKTUpdateEOD.UseVisualStyleBackColor = False
        '
        'chkMKTOffMarket
        '
        Me.chkMKTOffMarket.BackColor = System.Drawing.SystemColors.Control
        Me.chkMKTOffMarket.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkMKTOffMarket.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkMKTOffMarket.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMKTOffMarket.Location = New System.Drawing.Point(12, 87)
        Me.chkMKTOffMarket.Name = "chkMKTOffMarket"
        Me.chkMKTOffMarket.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkMKTOffMarket.Size = New System.Drawing.Size(215, 20)
        Me.chkMKTOffMarket.TabIndex = 100
        Me.chkMKTOffMarket.Text = "Import Off-market trades"
        Me.chkMKTOffMarket.UseVisualStyleBackColor = False
        '
        'txtMKTUpdateInterval
        '
        Me.txtMKTUpdateInterval.AcceptsReturn = True
        Me.txtMKTUpdateInterval.BackColor = System.Drawing.SystemColors.Window
        Me.txtMKTUpdateInterval.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMKTUpdateInterval.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMKTUpdateInterval.Location = New System.Drawing.Point(198, 53)
        Me.txtMKTUpdateInterval.MaxLength = 0
        Me.txtMKTUpdateInterval.Name = "txtMKTUpdateInterval"
        Me.txtMKTUpdateInterval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMKTUpdateInterval.Size = New System.Drawing.Size(49, 22)
        Me.txtMKTUpdateInterval.TabIndex = 22
        Me.txtMKTUpdateInterval.Text = "50"
        Me.txtMKTUpdateInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMKTProcessQty
        '
        Me.txtMKTProcessQty.AcceptsReturn = True
        Me.txtMKTProcessQty.BackColor = System.Drawing.SystemColors.Window
        Me.txtMKTProcessQty.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMKTProcessQty.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMKTProcessQty.Location = New System.Drawing.Point(198, 18)
        Me.txtMKTProcessQty.MaxLength = 0
        Me.txtMKTProcessQty.Name = "txtMKTProcessQty"
        Me.txtMKTProcessQty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMKTProcessQty.Size = New System.Drawing.Size(49, 22)
        Me.txtMKTProcessQty.TabIndex = 19
        Me.txtMKTProcessQty.Text = "75"
        Me.txtMKTProcessQty.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(10, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(142, 22)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Update Interval (ms):"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(179, 22)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Prices to process per update:"
        '
        'QCollect
        '
        Me.QCollect.BackColor = System.Drawing.Color.Transparent
        Me.QCollect.Controls.Add(Me.txtQCData)
        Me.QCollect.Controls.Add(Me.txtQC)
        Me.QCollect.Controls.Add(Me.Label24)
        Me.QCollect.Controls.Add(Me.Label20)
        Me.QCollect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.QCollect.Location = New System.Drawing.Point(58, 53)
        Me.QCollect.Name = "QCollect"
        Me.QCollect.Padding = New System.Windows.Forms.Padding(0)
        Me.QCollect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.QCollect.Size = New System.Drawing.Size(268, 170)
        Me.QCollect.TabIndex = 74
        Me.QCollect.TabStop = False
        Me.QCollect.Text = "QCollector"
        Me.QCollect.Visible = False
        '
        'txtQCData
        '
        Me.txtQCData.AcceptsReturn = True
        Me.txtQCData.BackColor = System.Drawing.SystemColors.Window
        Me.txtQCData.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtQCData.Enabled = False
        Me.txtQCData.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtQCData.Location = New System.Drawing.Point(27, 109)
        Me.txtQCData.MaxLength = 0
        Me.txtQCData.Name = "txtQCData"
        Me.txtQCData.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQCData.Size = New System.Drawing.Size(212, 22)
        Me.txtQCData.TabIndex = 77
        '
        'txtQC
        '
        Me.txtQC.AcceptsReturn = True
        Me.txtQC.BackColor = System.Drawing.SystemColors.Window
        Me.txtQC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtQC.Enabled = False
        Me.txtQC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtQC.Location = New System.Drawing.Point(27, 42)
        Me.txtQC.MaxLength = 0
        Me.txtQC.Name = "txtQC"
        Me.txtQC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtQC.Size = New System.Drawing.Size(212, 22)
        Me.txtQC.TabIndex = 75
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(42, 135)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(182, 20)
        Me.Label24.TabIndex = 78
        Me.Label24.Text = "Current Data"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(42, 68)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(182, 20)
        Me.Label20.TabIndex = 76
        Me.Label20.Text = "Current File"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'IB
        '
        Me.IB.BackColor = System.Drawing.SystemColors.Control
        Me.IB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.IB.Location = New System.Drawing.Point(58, 48)
        Me.IB.Name = "IB"
        Me.IB.Padding = New System.Windows.Forms.Padding(0)
        Me.IB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.IB.Size = New System.Drawing.Size(264, 193)
        Me.IB.TabIndex = 102
        Me.IB.TabStop = False
        Me.IB.Text = "Interactive Brokers"
        '
        'FileFeedFrame
        '
        Me.FileFeedFrame.BackColor = System.Drawing.Color.Transparent
        Me.FileFeedFrame.Controls.Add(Me.txtFileFeedFreq)
        Me.FileFeedFrame.Controls.Add(Me.optChangedOnly)
        Me.FileFeedFrame.Controls.Add(Me.optAllFiles)
        Me.FileFeedFrame.Controls.Add(Me.txtSourcePath)
        Me.FileFeedFrame.Controls.Add(Me.lblFileFeedCutoff)
        Me.FileFeedFrame.Controls.Add(Me.Label31)
        Me.FileFeedFrame.Controls.Add(Me.Label30)
        Me.FileFeedFrame.Controls.Add(Me.Label29)
        Me.FileFeedFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FileFeedFrame.Location = New System.Drawing.Point(28, 31)
        Me.FileFeedFrame.Name = "FileFeedFrame"
        Me.FileFeedFrame.Padding = New System.Windows.Forms.Padding(0)
        Me.FileFeedFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FileFeedFrame.Size = New System.Drawing.Size(594, 189)
        Me.FileFeedFrame.TabIndex = 104
        Me.FileFeedFrame.TabStop = False
        Me.FileFeedFrame.Text = "Import Ascii Files"
        '
        'lblFileFeedCutoff
        '
        Me.lblFileFeedCutoff.BackColor = System.Drawing.Color.Transparent
        Me.lblFileFeedCutoff.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFileFeedCutoff.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lblFileFeedCutoff.Location = New System.Drawing.Point(146, 118)
        Me.lblFileFeedCutoff.Name = "lblFileFeedCutoff"
        Me.lblFileFeedCutoff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFileFeedCutoff.Size = New System.Drawing.Size(253, 21)
        Me.lblFileFeedCutoff.TabIndex = 112
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(20, 52)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(358, 21)
        Me.Label31.TabIndex = 111
        Me.Label31.Text = "Specify folder to import from. E.g. C:\Data\"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(146, 160)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(209, 21)
        Me.Label30.TabIndex = 110
        Me.Label30.Text = "seconds (1 to 60)"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(20, 160)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(82, 21)
        Me.Label29.TabIndex = 108
        Me.Label29.Text = "Poll every"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DDE
        '
        Me.DDE.BackColor = System.Drawing.Color.Transparent
        Me.DDE.Controls.Add(Me.txtDDEWriteFreq)
        Me.DDE.Controls.Add(Me.optDDE_STC)
        Me.DDE.Controls.Add(Me.optDDE_SCT)
        Me.DDE.Controls.Add(Me.txtDDESource)
        Me.DDE.Controls.Add(Me.fraDDE_SCT)
        Me.DDE.Controls.Add(Me.fraDDE_STC)
        Me.DDE.Controls.Add(Me.DDEFrame)
        Me.DDE.Controls.Add(Me.Label25)
        Me.DDE.Controls.Add(Me.Label19)
        Me.DDE.Controls.Add(Me.Label18)
        Me.DDE.Controls.Add(Me.Label16)
        Me.DDE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DDE.Location = New System.Drawing.Point(34, 11)
        Me.DDE.Name = "DDE"
        Me.DDE.Padding = New System.Windows.Forms.Padding(0)
        Me.DDE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DDE.Size = New System.Drawing.Size(542, 266)
        Me.DDE.TabIndex = 54
        Me.DDE.TabStop = False
        Me.DDE.Text = "DDE"
        '
        'optDDE_STC
        '
        Me.optDDE_STC.BackColor = System.Drawing.Color.Transparent
        Me.optDDE_STC.Checked = True
        Me.optDDE_STC.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDDE_STC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDDE_STC.Location = New System.Drawing.Point(17, 67)
        Me.optDDE_STC.Name = "optDDE_STC"
        Me.optDDE_STC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDDE_STC.Size = New System.Drawing.Size(190, 20)
        Me.optDDE_STC.TabIndex = 80
        Me.optDDE_STC.TabStop = True
        Me.optDDE_STC.Text = "Source|Ticker!Command"
        Me.optDDE_STC.UseVisualStyleBackColor = False
        '
        'optDDE_SCT
        '
        Me.optDDE_SCT.BackColor = System.Drawing.Color.Transparent
        Me.optDDE_SCT.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDDE_SCT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDDE_SCT.Location = New System.Drawing.Point(272, 67)
        Me.optDDE_SCT.Name = "optDDE_SCT"
        Me.optDDE_SCT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDDE_SCT.Size = New System.Drawing.Size(217, 20)
        Me.optDDE_SCT.TabIndex = 79
        Me.optDDE_SCT.TabStop = True
        Me.optDDE_SCT.Text = "Source|Command!Ticker"
        Me.optDDE_SCT.UseVisualStyleBackColor = False
        '
        'fraDDE_SCT
        '
        Me.fraDDE_SCT.BackColor = System.Drawing.Color.Transparent
        Me.fraDDE_SCT.Controls.Add(Me.txtDDESuffix)
        Me.fraDDE_SCT.Controls.Add(Me.txtDDEPrefix)
        Me.fraDDE_SCT.Controls.Add(Me.txtDDE_SCT_Command)
        Me.fraDDE_SCT.Controls.Add(Me.Label28)
        Me.fraDDE_SCT.Controls.Add(Me.Label27)
        Me.fraDDE_SCT.Controls.Add(Me.Label26)
        Me.fraDDE_SCT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDDE_SCT.Location = New System.Drawing.Point(8, 91)
        Me.fraDDE_SCT.Name = "fraDDE_SCT"
        Me.fraDDE_SCT.Padding = New System.Windows.Forms.Padding(0)
        Me.fraDDE_SCT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDDE_SCT.Size = New System.Drawing.Size(253, 62)
        Me.fraDDE_SCT.TabIndex = 82
        Me.fraDDE_SCT.TabStop = False
        Me.fraDDE_SCT.Visible = False
        '
        'txtDDEPrefix
        '
        Me.txtDDEPrefix.AcceptsReturn = True
        Me.txtDDEPrefix.BackColor = System.Drawing.SystemColors.Window
        Me.txtDDEPrefix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDDEPrefix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDDEPrefix.Location = New System.Drawing.Point(113, 15)
        Me.txtDDEPrefix.MaxLength = 0
        Me.txtDDEPrefix.Name = "txtDDEPrefix"
        Me.txtDDEPrefix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDDEPrefix.Size = New System.Drawing.Size(58, 22)
        Me.txtDDEPrefix.TabIndex = 84
        Me.txtDDEPrefix.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDDE_SCT_Command
        '
        Me.txtDDE_SCT_Command.AcceptsReturn = True
        Me.txtDDE_SCT_Command.BackColor = System.Drawing.SystemColors.Window
        Me.txtDDE_SCT_Command.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDDE_SCT_Command.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDDE_SCT_Command.Location = New System.Drawing.Point(8, 15)
        Me.txtDDE_SCT_Command.MaxLength = 0
        Me.txtDDE_SCT_Command.Name = "txtDDE_SCT_Command"
        Me.txtDDE_SCT_Command.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDDE_SCT_Command.Size = New System.Drawing.Size(95, 22)
        Me.txtDDE_SCT_Command.TabIndex = 83
        Me.txtDDE_SCT_Command.Text = "DATAFEED"
        Me.txtDDE_SCT_Command.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(15, 38)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(65, 20)
        Me.Label28.TabIndex = 88
        Me.Label28.Text = "Command"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(120, 38)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(39, 20)
        Me.Label27.TabIndex = 87
        Me.Label27.Text = "Prefix"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(188, 38)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(43, 20)
        Me.Label26.TabIndex = 86
        Me.Label26.Text = "Suffix"
        '
        'fraDDE_STC
        '
        Me.fraDDE_STC.BackColor = System.Drawing.Color.Transparent
        Me.fraDDE_STC.Controls.Add(Me.txtCloseField)
        Me.fraDDE_STC.Controls.Add(Me.txtTimeField)
        Me.fraDDE_STC.Controls.Add(Me.txtDateField)
        Me.fraDDE_STC.Controls.Add(Me.txtVolumeField)
        Me.fraDDE_STC.Controls.Add(Me.Label17)
        Me.fraDDE_STC.Controls.Add(Me.Label23)
        Me.fraDDE_STC.Controls.Add(Me.Label22)
        Me.fraDDE_STC.Controls.Add(Me.Label21)
        Me.fraDDE_STC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraDDE_STC.Location = New System.Drawing.Point(275, 91)
        Me.fraDDE_STC.Name = "fraDDE_STC"
        Me.fraDDE_STC.Padding = New System.Windows.Forms.Padding(0)
        Me.fraDDE_STC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraDDE_STC.Size = New System.Drawing.Size(253, 80)
        Me.fraDDE_STC.TabIndex = 57
        Me.fraDDE_STC.TabStop = False
        Me.fraDDE_STC.Text = "Fields"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 27)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(32, 20)
        Me.Label17.TabIndex = 64
        Me.Label17.Text = "C:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(128, 53)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(43, 24)
        Me.Label23.TabIndex = 62
        Me.Label23.Text = "Time:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(128, 27)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(43, 24)
        Me.Label22.TabIndex = 60
        Me.Label22.Text = "Date:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(12, 53)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(28, 20)
        Me.Label21.TabIndex = 58
        Me.Label21.Text = "V:"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DDEFrame
        '
        Me.DDEFrame.BackColor = System.Drawing.Color.Transparent
        Me.DDEFrame.Controls.Add(Me._txtDDETimeLink_0)
        Me.DDEFrame.Controls.Add(Me._txtDDEDateLink_0)
        Me.DDEFrame.Controls.Add(Me._txtDDEVolLink_0)
        Me.DDEFrame.Controls.Add(Me._txtDDECloseLink_0)
        Me.DDEFrame.Enabled = False
        Me.DDEFrame.ForeColor = System.Drawing.SystemColors.ControlText
        Me.DDEFrame.Location = New System.Drawing.Point(272, 186)
        Me.DDEFrame.Name = "DDEFrame"
        Me.DDEFrame.Padding = New System.Windows.Forms.Padding(0)
        Me.DDEFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DDEFrame.Size = New System.Drawing.Size(253, 77)
        Me.DDEFrame.TabIndex = 66
        Me.DDEFrame.TabStop = False
        Me.DDEFrame.Text = "DDE frame"
        Me.DDEFrame.Visible = False
        '
        '_txtDDETimeLink_0
        '
        Me._txtDDETimeLink_0.AcceptsReturn = True
        Me._txtDDETimeLink_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtDDETimeLink_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDDETimeLink_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDDETimeLink.SetIndex(Me._txtDDETimeLink_0, CType(0, Short))
        Me._txtDDETimeLink_0.Location = New System.Drawing.Point(124, 45)
        Me._txtDDETimeLink_0.MaxLength = 0
        Me._txtDDETimeLink_0.Name = "_txtDDETimeLink_0"
        Me._txtDDETimeLink_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDDETimeLink_0.Size = New System.Drawing.Size(107, 22)
        Me._txtDDETimeLink_0.TabIndex = 70
        '
        '_txtDDEDateLink_0
        '
        Me._txtDDEDateLink_0.AcceptsReturn = True
        Me._txtDDEDateLink_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtDDEDateLink_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDDEDateLink_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDDEDateLink.SetIndex(Me._txtDDEDateLink_0, CType(0, Short))
        Me._txtDDEDateLink_0.Location = New System.Drawing.Point(124, 19)
        Me._txtDDEDateLink_0.MaxLength = 0
        Me._txtDDEDateLink_0.Name = "_txtDDEDateLink_0"
        Me._txtDDEDateLink_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDDEDateLink_0.Size = New System.Drawing.Size(107, 22)
        Me._txtDDEDateLink_0.TabIndex = 69
        '
        '_txtDDEVolLink_0
        '
        Me._txtDDEVolLink_0.AcceptsReturn = True
        Me._txtDDEVolLink_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtDDEVolLink_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDDEVolLink_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDDEVolLink.SetIndex(Me._txtDDEVolLink_0, CType(0, Short))
        Me._txtDDEVolLink_0.Location = New System.Drawing.Point(12, 45)
        Me._txtDDEVolLink_0.MaxLength = 0
        Me._txtDDEVolLink_0.Name = "_txtDDEVolLink_0"
        Me._txtDDEVolLink_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDDEVolLink_0.Size = New System.Drawing.Size(99, 22)
        Me._txtDDEVolLink_0.TabIndex = 68
        '
        '_txtDDECloseLink_0
        '
        Me._txtDDECloseLink_0.AcceptsReturn = True
        Me._txtDDECloseLink_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtDDECloseLink_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtDDECloseLink_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDDECloseLink.SetIndex(Me._txtDDECloseLink_0, CType(0, Short))
        Me._txtDDECloseLink_0.Location = New System.Drawing.Point(12, 19)
        Me._txtDDECloseLink_0.MaxLength = 0
        Me._txtDDECloseLink_0.Name = "_txtDDECloseLink_0"
        Me._txtDDECloseLink_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtDDECloseLink_0.Size = New System.Drawing.Size(99, 22)
        Me._txtDDECloseLink_0.TabIndex = 67
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(23, 44)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(58, 20)
        Me.Label25.TabIndex = 81
        Me.Label25.Text = "Format:"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 210)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(61, 22)
        Me.Label19.TabIndex = 73
        Me.Label19.Text = "Write every"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(127, 210)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(134, 22)
        Me.Label18.TabIndex = 72
        Me.Label18.Text = "seconds (1 to 60)"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(26, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(95, 20)
        Me.Label16.TabIndex = 56
        Me.Label16.Text = "Source"
        '
        'Excel
        '
        Me.Excel.BackColor = System.Drawing.Color.Transparent
        Me.Excel.Controls.Add(Me.txtXLOpenCol)
        Me.Excel.Controls.Add(Me.txtXLLowCol)
        Me.Excel.Controls.Add(Me.txtXLHighCol)
        Me.Excel.Controls.Add(Me.cmbXLFiles)
        Me.Excel.Controls.Add(Me.cmbXLSheets)
        Me.Excel.Controls.Add(Me.cmdXLFilename)
        Me.Excel.Controls.Add(Me.txtXLTickerCol)
        Me.Excel.Controls.Add(Me.txtXLVolumeCol)
        Me.Excel.Controls.Add(Me.txtXLCloseCol)
        Me.Excel.Controls.Add(Me.txtXLTimeCol)
        Me.Excel.Controls.Add(Me.txtXLDateCol)
        Me.Excel.Controls.Add(Me.txtXLFirstDataRow)
        Me.Excel.Controls.Add(Me.txtXLDelay)
        Me.Excel.Controls.Add(Me._Label14_2)
        Me.Excel.Controls.Add(Me._Label14_1)
        Me.Excel.Controls.Add(Me._Label14_0)
        Me.Excel.Controls.Add(Me.Label9)
        Me.Excel.Controls.Add(Me._Label14_4)
        Me.Excel.Controls.Add(Me._Label14_3)
        Me.Excel.Controls.Add(Me.Label13)
        Me.Excel.Controls.Add(Me.Label12)
        Me.Excel.Controls.Add(Me._Label10_0)
        Me.Excel.Controls.Add(Me.Label11)
        Me.Excel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Excel.Location = New System.Drawing.Point(64, 33)
        Me.Excel.Name = "Excel"
        Me.Excel.Padding = New System.Windows.Forms.Padding(0)
        Me.Excel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Excel.Size = New System.Drawing.Size(268, 200)
        Me.Excel.TabIndex = 35
        Me.Excel.TabStop = False
        Me.Excel.Text = "Excel"
        '
        'cmbXLFiles
        '
        Me.cmbXLFiles.BackColor = System.Drawing.SystemColors.Window
        Me.cmbXLFiles.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbXLFiles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbXLFiles.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbXLFiles.Location = New System.Drawing.Point(12, 19)
        Me.cmbXLFiles.Name = "cmbXLFiles"
        Me.cmbXLFiles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbXLFiles.Size = New System.Drawing.Size(134, 24)
        Me.cmbXLFiles.TabIndex = 52
        '
        'cmbXLSheets
        '
        Me.cmbXLSheets.BackColor = System.Drawing.SystemColors.Window
        Me.cmbXLSheets.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbXLSheets.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbXLSheets.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbXLSheets.Location = New System.Drawing.Point(155, 19)
        Me.cmbXLSheets.Name = "cmbXLSheets"
        Me.cmbXLSheets.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbXLSheets.Size = New System.Drawing.Size(103, 24)
        Me.cmbXLSheets.TabIndex = 50
        '
        'txtXLTickerCol
        '
        Me.txtXLTickerCol.AcceptsReturn = True
        Me.txtXLTickerCol.BackColor = System.Drawing.SystemColors.Window
        Me.txtXLTickerCol.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtXLTickerCol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtXLTickerCol.Location = New System.Drawing.Point(222, 56)
        Me.txtXLTickerCol.MaxLength = 0
        Me.txtXLTickerCol.Name = "txtXLTickerCol"
        Me.txtXLTickerCol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtXLTickerCol.Size = New System.Drawing.Size(39, 22)
        Me.txtXLTickerCol.TabIndex = 43
        Me.txtXLTickerCol.Text = "A"
        Me.txtXLTickerCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtXLVolumeCol
        '
        Me.txtXLVolumeCol.AcceptsReturn = True
        Me.txtXLVolumeCol.BackColor = System.Drawing.SystemColors.Window
        Me.txtXLVolumeCol.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtXLVolumeCol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtXLVolumeCol.Location = New System.Drawing.Point(222, 169)
        Me.txtXLVolumeCol.MaxLength = 0
        Me.txtXLVolumeCol.Name = "txtXLVolumeCol"
        Me.txtXLVolumeCol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtXLVolumeCol.Size = New System.Drawing.Size(39, 22)
        Me.txtXLVolumeCol.TabIndex = 42
        Me.txtXLVolumeCol.Text = "E"
        Me.txtXLVolumeCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtXLCloseCol
        '
        Me.txtXLCloseCol.AcceptsReturn = True
        Me.txtXLCloseCol.BackColor = System.Drawing.SystemColors.Window
        Me.txtXLCloseCol.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtXLCloseCol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtXLCloseCol.Location = New System.Drawing.Point(222, 148)
        Me.txtXLCloseCol.MaxLength = 0
        Me.txtXLCloseCol.Name = "txtXLCloseCol"
        Me.txtXLCloseCol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtXLCloseCol.Size = New System.Drawing.Size(39, 22)
        Me.txtXLCloseCol.TabIndex = 41
        Me.txtXLCloseCol.Text = "D"
        Me.txtXLCloseCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtXLTimeCol
        '
        Me.txtXLTimeCol.AcceptsReturn = True
        Me.txtXLTimeCol.BackColor = System.Drawing.SystemColors.Window
        Me.txtXLTimeCol.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtXLTimeCol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtXLTimeCol.Location = New System.Drawing.Point(98, 125)
        Me.txtXLTimeCol.MaxLength = 0
        Me.txtXLTimeCol.Name = "txtXLTimeCol"
        Me.txtXLTimeCol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtXLTimeCol.Size = New System.Drawing.Size(39, 22)
        Me.txtXLTimeCol.TabIndex = 40
        Me.txtXLTimeCol.Text = "C"
        Me.txtXLTimeCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtXLDateCol
        '
        Me.txtXLDateCol.AcceptsReturn = True
        Me.txtXLDateCol.BackColor = System.Drawing.SystemColors.Window
        Me.txtXLDateCol.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtXLDateCol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtXLDateCol.Location = New System.Drawing.Point(98, 103)
        Me.txtXLDateCol.MaxLength = 0
        Me.txtXLDateCol.Name = "txtXLDateCol"
        Me.txtXLDateCol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtXLDateCol.Size = New System.Drawing.Size(39, 22)
        Me.txtXLDateCol.TabIndex = 39
        Me.txtXLDateCol.Text = "B"
        Me.txtXLDateCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtXLFirstDataRow
        '
        Me.txtXLFirstDataRow.AcceptsReturn = True
        Me.txtXLFirstDataRow.BackColor = System.Drawing.SystemColors.Window
        Me.txtXLFirstDataRow.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtXLFirstDataRow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtXLFirstDataRow.Location = New System.Drawing.Point(98, 79)
        Me.txtXLFirstDataRow.MaxLength = 0
        Me.txtXLFirstDataRow.Name = "txtXLFirstDataRow"
        Me.txtXLFirstDataRow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtXLFirstDataRow.Size = New System.Drawing.Size(39, 22)
        Me.txtXLFirstDataRow.TabIndex = 38
        Me.txtXLFirstDataRow.Text = "1"
        Me.txtXLFirstDataRow.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        '_Label14_2
        '
        Me._Label14_2.BackColor = System.Drawing.Color.Transparent
        Me._Label14_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label14_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.SetIndex(Me._Label14_2, CType(2, Short))
        Me._Label14_2.Location = New System.Drawing.Point(143, 79)
        Me._Label14_2.Name = "_Label14_2"
        Me._Label14_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label14_2.Size = New System.Drawing.Size(73, 20)
        Me._Label14_2.TabIndex = 94
        Me._Label14_2.Text = "Open Col:"
        Me._Label14_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label14_1
        '
        Me._Label14_1.BackColor = System.Drawing.Color.Transparent
        Me._Label14_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label14_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.SetIndex(Me._Label14_1, CType(1, Short))
        Me._Label14_1.Location = New System.Drawing.Point(143, 124)
        Me._Label14_1.Name = "_Label14_1"
        Me._Label14_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label14_1.Size = New System.Drawing.Size(73, 20)
        Me._Label14_1.TabIndex = 92
        Me._Label14_1.Text = "Low Col:"
        Me._Label14_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label14_0
        '
        Me._Label14_0.BackColor = System.Drawing.Color.Transparent
        Me._Label14_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label14_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.SetIndex(Me._Label14_0, CType(0, Short))
        Me._Label14_0.Location = New System.Drawing.Point(143, 101)
        Me._Label14_0.Name = "_Label14_0"
        Me._Label14_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label14_0.Size = New System.Drawing.Size(73, 20)
        Me._Label14_0.TabIndex = 90
        Me._Label14_0.Text = "High Col:"
        Me._Label14_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(23, 150)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(67, 33)
        Me.Label9.TabIndex = 51
        Me.Label9.Text = "Poll every 'n' seconds"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label14_4
        '
        Me._Label14_4.BackColor = System.Drawing.Color.Transparent
        Me._Label14_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label14_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.SetIndex(Me._Label14_4, CType(4, Short))
        Me._Label14_4.Location = New System.Drawing.Point(143, 169)
        Me._Label14_4.Name = "_Label14_4"
        Me._Label14_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label14_4.Size = New System.Drawing.Size(73, 20)
        Me._Label14_4.TabIndex = 48
        Me._Label14_4.Text = "Volume Col:"
        Me._Label14_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label14_3
        '
        Me._Label14_3.BackColor = System.Drawing.Color.Transparent
        Me._Label14_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label14_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.SetIndex(Me._Label14_3, CType(3, Short))
        Me._Label14_3.Location = New System.Drawing.Point(154, 148)
        Me._Label14_3.Name = "_Label14_3"
        Me._Label14_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label14_3.Size = New System.Drawing.Size(61, 20)
        Me._Label14_3.TabIndex = 47
        Me._Label14_3.Text = "Close Col:"
        Me._Label14_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(4, 125)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(88, 20)
        Me.Label13.TabIndex = 46
        Me.Label13.Text = "Time Col:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(4, 103)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(88, 20)
        Me.Label12.TabIndex = 45
        Me.Label12.Text = "Date Col:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label10_0
        '
        Me._Label10_0.BackColor = System.Drawing.Color.Transparent
        Me._Label10_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label10_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.SetIndex(Me._Label10_0, CType(0, Short))
        Me._Label10_0.Location = New System.Drawing.Point(146, 56)
        Me._Label10_0.Name = "_Label10_0"
        Me._Label10_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label10_0.Size = New System.Drawing.Size(69, 20)
        Me._Label10_0.TabIndex = 44
        Me._Label10_0.Text = "Ticker Col:"
        Me._Label10_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(4, 79)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(92, 20)
        Me.Label11.TabIndex = 37
        Me.Label11.Text = "1st Data Row:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(25, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(58, 21)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Source:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabQC)
        Me.TabControl1.Controls.Add(Me.TabNetQuote)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabMCast)
        Me.TabControl1.Controls.Add(Me.TabIB)
        Me.TabControl1.Location = New System.Drawing.Point(10, 107)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(651, 324)
        Me.TabControl1.TabIndex = 114
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.QT)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(643, 295)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Quotetracker"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.FileFeedFrame)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(643, 295)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Ascii Files"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.DDE)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(643, 295)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "DDE"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Excel)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(643, 295)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Excel"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabQC
        '
        Me.TabQC.Controls.Add(Me.QCollect)
        Me.TabQC.Location = New System.Drawing.Point(4, 25)
        Me.TabQC.Name = "TabQC"
        Me.TabQC.Padding = New System.Windows.Forms.Padding(3)
        Me.TabQC.Size = New System.Drawing.Size(643, 295)
        Me.TabQC.TabIndex = 4
        Me.TabQC.Text = "QCollector"
        Me.TabQC.UseVisualStyleBackColor = True
        '
        'TabIB
        '
        Me.TabIB.Controls.Add(Me.IB)
        Me.TabIB.Location = New System.Drawing.Point(4, 25)
        Me.TabIB.Name = "TabIB"
        Me.TabIB.Padding = New System.Windows.Forms.Padding(3)
        Me.TabIB.Size = New System.Drawing.Size(643, 295)
        Me.TabIB.TabIndex = 5
        Me.TabIB.Text = "IB"
        Me.TabIB.UseVisualStyleBackColor = True
        '
        'TabMCast
        '
        Me.TabMCast.Controls.Add(Me.MKT)
        Me.TabMCast.Location = New System.Drawing.Point(4, 25)
        Me.TabMCast.Name = "TabMCast"
        Me.TabMCast.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMCast.Size = New System.Drawing.Size(643, 295)
        Me.TabMCast.TabIndex = 6
        Me.TabMCast.Text = "Marketcast"
        Me.TabMCast.UseVisualStyleBackColor = True
        '
        'TabNetQuote
        '
        Me.TabNetQuote.Controls.Add(Me.Netquote)
        Me.TabNetQuote.Location = New System.Drawing.Point(4, 25)
        Me.TabNetQuote.Name = "TabNetQuote"
        Me.TabNetQuote.Padding = New System.Windows.Forms.Padding(3)
        Me.TabNetQuote.Size = New System.Drawing.Size(643, 295)
        Me.TabNetQuote.TabIndex = 7
        Me.TabNetQuote.Text = "Netquote"
        Me.TabNetQuote.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label8)
        Me.TabPage5.Controls.Add(Me.cmbYahooWL)
        Me.TabPage5.Controls.Add(Me.Label34)
        Me.TabPage5.Controls.Add(Me.Label33)
        Me.TabPage5.Controls.Add(Me.Label32)
        Me.TabPage5.Controls.Add(Me.txtSuffix)
        Me.TabPage5.Controls.Add(Me.txtYahooURL)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(643, 295)
        Me.TabPage5.TabIndex = 8
        Me.TabPage5.Text = "Yahoo"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(133, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(391, 17)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "This collector only updates EOD prices (using intraday ones)"
        '
        'cmbYahooWL
        '
        Me.cmbYahooWL.FormattingEnabled = True
        Me.cmbYahooWL.Location = New System.Drawing.Point(340, 161)
        Me.cmbYahooWL.Name = "cmbYahooWL"
        Me.cmbYahooWL.Size = New System.Drawing.Size(144, 24)
        Me.cmbYahooWL.TabIndex = 2
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(258, 164)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(69, 17)
        Me.Label34.TabIndex = 1
        Me.Label34.Text = "Watchlist:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(21, 164)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(55, 17)
        Me.Label33.TabIndex = 1
        Me.Label33.Text = "Market:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(36, 107)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(40, 17)
        Me.Label32.TabIndex = 1
        Me.Label32.Text = "URL:"
        '
        'txtSuffix
        '
        Me.txtSuffix.Location = New System.Drawing.Point(89, 161)
        Me.txtSuffix.Name = "txtSuffix"
        Me.txtSuffix.Size = New System.Drawing.Size(144, 22)
        Me.txtSuffix.TabIndex = 0
        Me.txtSuffix.Text = ".ax"
        '
        'txtYahooURL
        '
        Me.txtYahooURL.Location = New System.Drawing.Point(89, 104)
        Me.txtYahooURL.Name = "txtYahooURL"
        Me.txtYahooURL.Size = New System.Drawing.Size(518, 22)
        Me.txtYahooURL.TabIndex = 0
        Me.txtYahooURL.Text = "http://quote.yahoo.com/d/quotes.csv?s=@@@&f=omd1t1l1v&e=.csv"
        '
        'FileSystemWatcher1
        '
        Me.FileSystemWatcher1.EnableRaisingEvents = True
        Me.FileSystemWatcher1.SynchronizingObject = Me
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 443)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(670, 25)
        Me.StatusStrip1.TabIndex = 115
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssStatus
        '
        Me.tssStatus.Name = "tssStatus"
        Me.tssStatus.Size = New System.Drawing.Size(398, 20)
        Me.tssStatus.Text = "It might take several updates before charts become visible."
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.SettingsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(670, 28)
        Me.MenuStrip1.TabIndex = 116
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(44, 24)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(114, 24)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LiveScannerToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(57, 24)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'LiveScannerToolStripMenuItem
        '
        Me.LiveScannerToolStripMenuItem.Name = "LiveScannerToolStripMenuItem"
        Me.LiveScannerToolStripMenuItem.Size = New System.Drawing.Size(160, 24)
        Me.LiveScannerToolStripMenuItem.Text = "Live Scanner"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IntradaySettingsToolStripMenuItem, Me.TimeAndDayFiltersToolStripMenuItem, Me.AudioAlertsToolStripMenuItem})
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(74, 24)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'IntradaySettingsToolStripMenuItem
        '
        Me.IntradaySettingsToolStripMenuItem.Name = "IntradaySettingsToolStripMenuItem"
        Me.IntradaySettingsToolStripMenuItem.Size = New System.Drawing.Size(211, 24)
        Me.IntradaySettingsToolStripMenuItem.Text = "Intraday Settings"
        '
        'TimeAndDayFiltersToolStripMenuItem
        '
        Me.TimeAndDayFiltersToolStripMenuItem.Name = "TimeAndDayFiltersToolStripMenuItem"
        Me.TimeAndDayFiltersToolStripMenuItem.Size = New System.Drawing.Size(211, 24)
        Me.TimeAndDayFiltersToolStripMenuItem.Text = "Time and Day filters"
        '
        'AudioAlertsToolStripMenuItem
        '
        Me.AudioAlertsToolStripMenuItem.Name = "AudioAlertsToolStripMenuItem"
        Me.AudioAlertsToolStripMenuItem.Size = New System.Drawing.Size(211, 24)
        Me.AudioAlertsToolStripMenuItem.Text = "Audio Alerts"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IntradayHelpToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(53, 24)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'IntradayHelpToolStripMenuItem
        '
        Me.IntradayHelpToolStripMenuItem.Name = "IntradayHelpToolStripMenuItem"
        Me.IntradayHelpToolStripMenuItem.Size = New System.Drawing.Size(168, 24)
        Me.IntradayHelpToolStripMenuItem.Text = "Intraday Help"
        '
        'frmIntraday
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(670, 468)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.cmbFeed)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Location = New System.Drawing.Point(4, 28)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmIntraday"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Live Data"
        Me.QT.ResumeLayout(False)
        Me.QT.PerformLayout()
        Me.Netquote.ResumeLayout(False)
        Me.Netquote.PerformLayout()
        Me.MKT.ResumeLayout(False)
        Me.MKT.PerformLayout()
        Me.QCollect.ResumeLayout(False)
        Me.QCollect.PerformLayout()
        Me.FileFeedFrame.ResumeLayout(False)
        Me.FileFeedFrame.PerformLayout()
        Me.DDE.ResumeLayout(False)
        Me.DDE.PerformLayout()
        Me.fraDDE_SCT.ResumeLayout(False)
        Me.fraDDE_SCT.PerformLayout()
        Me.fraDDE_STC.ResumeLayout(False)
        Me.fraDDE_STC.PerformLayout()
        Me.DDEFrame.ResumeLayout(False)
        Me.DDEFrame.PerformLayout()
        Me.Excel.ResumeLayout(False)
        Me.Excel.PerformLayout()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDDECloseLink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDDEDateLink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDDETimeLink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDDEVolLink, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabQC.ResumeLayout(False)
        Me.TabIB.ResumeLayout(False)
        Me.TabMCast.ResumeLayout(False)
        Me.TabNetQuote.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
