<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBackfill
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents chkDelTempAfter As System.Windows.Forms.CheckBox
	Public WithEvents txtIgnoreTickers As System.Windows.Forms.TextBox
	Public WithEvents cmdEditBackfillURL As System.Windows.Forms.Button
	Public WithEvents txtBackfillSuffix As System.Windows.Forms.TextBox
	Public WithEvents txtFirstLetter As System.Windows.Forms.TextBox
	Public WithEvents cmdBackfill As System.Windows.Forms.Button
	Public WithEvents txtBackfillURL As System.Windows.Forms.TextBox
	Public WithEvents txtLastLetter As System.Windows.Forms.TextBox
	Public WithEvents txtDelay As System.Windows.Forms.TextBox
	Public WithEvents lblTickerLenWarning As System.Windows.Forms.Label
	Public WithEvents _Label5_1 As System.Windows.Forms.Label
	Public WithEvents _Label4_2 As System.Windows.Forms.Label
	Public WithEvents _Label13_4 As System.Windows.Forms.Label
	Public WithEvents lblYahooEnd As System.Windows.Forms.Label
	Public WithEvents lblYahooStart As System.Windows.Forms.Label
	Public WithEvents _Label13_3 As System.Windows.Forms.Label
	Public WithEvents _Label13_2 As System.Windows.Forms.Label
	Public WithEvents _Label13_0 As System.Windows.Forms.Label
	Public WithEvents _Label13_6 As System.Windows.Forms.Label
	Public WithEvents _Label13_7 As System.Windows.Forms.Label
	Public WithEvents _Label5_0 As System.Windows.Forms.Label
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.txtIgnoreTickers = New System.Windows.Forms.TextBox
		Me.txtBackfillSuffix = New System.Windows.Forms.TextBox
		Me.txtFirstLetter = New System.Windows.Forms.TextBox
		Me.cmdBackfill = New System.Windows.Forms.Button
		Me.txtBackfillURL = New System.Windows.Forms.TextBox
		Me.txtDelay = New System.Windows.Forms.TextBox
		Me.lblYahooEnd = New System.Windows.Forms.Label
		Me.lblYahooStart = New System.Windows.Forms.Label
		Me.txtLastLetter = New System.Windows.Forms.TextBox
		Me.cmbBackfillWL = New System.Windows.Forms.ComboBox
		Me.chkDelTempAfter = New System.Windows.Forms.CheckBox
		Me.cmdEditBackfillURL = New System.Windows.Forms.Button
		Me.lblTickerLenWarning = New System.Windows.Forms.Label
		Me._Label5_1 = New System.Windows.Forms.Label
		Me._Label4_2 = New System.Windows.Forms.Label
		Me._Label13_4 = New System.Windows.Forms.Label
		Me._Label13_3 = New System.Windows.Forms.Label
		Me._Label13_2 = New System.Windows.Forms.Label
		Me._Label13_0 = New System.Windows.Forms.Label
		Me._Label13_6 = New System.Windows.Forms.Label
		Me._Label13_7 = New System.Windows.Forms.Label
		Me._Label5_0 = New System.Windows.Forms.Label
		Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
		Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
		Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
		Me.tssProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
		Me.lblProgress = New System.Windows.Forms.ToolStripStatusLabel
		Me.tssBackfill = New System.Windows.Forms.ToolStripStatusLabel
		Me.TabControl1 = New System.Windows.Forms.TabControl
		Me.TabPage1 = New System.Windows.Forms.TabPage
		Me.TabPage2 = New System.Windows.Forms.TabPage
		Me.chkDeleteTempBefore = New System.Windows.Forms.CheckBox
		Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
		Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.GeneralImportSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.BackfillHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
		Me.StatusStrip1.SuspendLayout()
		Me.TabControl1.SuspendLayout()
		Me.TabPage1.SuspendLayout()
		Me.TabPage2.SuspendLayout()
		Me.MenuStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'txtIgnoreTickers
		'
		Me.txtIgnoreTickers.AcceptsReturn = True
		Me.txtIgnoreTickers.BackColor = System.Drawing.SystemColors.Window
		Me.txtIgnoreTickers.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtIgnoreTickers.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtIgnoreTickers.Location = New System.Drawing.Point(130, 226)
		Me.txtIgnoreTickers.MaxLength = 0
		Me.txtIgnoreTickers.Name = "txtIgnoreTickers"
		Me.txtIgnoreTickers.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtIgnoreTickers.Size = New System.Drawing.Size(492, 22)
		Me.txtIgnoreTickers.TabIndex = 87
		Me.ToolTip1.SetToolTip(Me.txtIgnoreTickers, "Enter tickers separated with spaces")
		'
		'txtBackfillSuffix
		'
		Me.txtBackfillSuffix.AcceptsReturn = True
		Me.txtBackfillSuffix.BackColor = System.Drawing.SystemColors.Window
		Me.txtBackfillSuffix.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBackfillSuffix.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBackfillSuffix.Location = New System.Drawing.Point(384, 79)
		Me.txtBackfillSuffix.MaxLength = 4
		Me.txtBackfillSuffix.Name = "txtBackfillSuffix"
		Me.txtBackfillSuffix.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBackfillSuffix.Size = New System.Drawing.Size(54, 22)
		Me.txtBackfillSuffix.TabIndex = 82
		Me.ToolTip1.SetToolTip(Me.txtBackfillSuffix, "eg .ax for Australia.  See a list here: http://finance.yahoo.com/exchanges")
		'
		'txtFirstLetter
		'
		Me.txtFirstLetter.AcceptsReturn = True
		Me.txtFirstLetter.BackColor = System.Drawing.SystemColors.Window
		Me.txtFirstLetter.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtFirstLetter.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtFirstLetter.Location = New System.Drawing.Point(196, 178)
		Me.txtFirstLetter.MaxLength = 14
		Me.txtFirstLetter.Name = "txtFirstLetter"
		Me.txtFirstLetter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtFirstLetter.Size = New System.Drawing.Size(110, 22)
		Me.txtFirstLetter.TabIndex = 72
		Me.txtFirstLetter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.txtFirstLetter, "You can force the program to download a range of tickers.  Just put the starting " & _
				"letter (or number, or ticker) in this box")
		'
		'cmdBackfill
		'
		Me.cmdBackfill.BackColor = System.Drawing.SystemColors.Control
		Me.cmdBackfill.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdBackfill.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdBackfill.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBackfill.Location = New System.Drawing.Point(542, 263)
		Me.cmdBackfill.Name = "cmdBackfill"
		Me.cmdBackfill.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdBackfill.Size = New System.Drawing.Size(99, 44)
		Me.cmdBackfill.TabIndex = 71
		Me.cmdBackfill.Text = "Start"
		Me.ToolTip1.SetToolTip(Me.cmdBackfill, "Click to start the download. Ensure your firewall is configured to allow FCharts " & _
				"access to the internet.")
		Me.cmdBackfill.UseVisualStyleBackColor = True
		'
		'txtBackfillURL
		'
		Me.txtBackfillURL.AcceptsReturn = True
		Me.txtBackfillURL.BackColor = System.Drawing.SystemColors.Window
		Me.txtBackfillURL.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtBackfillURL.Enabled = False
		Me.txtBackfillURL.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtBackfillURL.Location = New System.Drawing.Point(15, 26)
		Me.txtBackfillURL.MaxLength = 0
		Me.txtBackfillURL.Name = "txtBackfillURL"
		Me.txtBackfillURL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtBackfillURL.Size = New System.Drawing.Size(530, 22)
		Me.txtBackfillURL.TabIndex = 70
		Me.txtBackfillURL.Text = "http://table.finance.yahoo.com/table.csv?%%%&s=@@@&y=0&g=d"
		Me.ToolTip1.SetToolTip(Me.txtBackfillURL, "Note: This url must yield a comma delimited file with NO open price.  Insert a @@" & _
				"@ symbol in the URL as a placeholder for the stock code.")
		'
		'txtDelay
		'
		Me.txtDelay.AcceptsReturn = True
		Me.txtDelay.BackColor = System.Drawing.SystemColors.Window
		Me.txtDelay.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtDelay.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtDelay.Location = New System.Drawing.Point(384, 118)
		Me.txtDelay.MaxLength = 0
		Me.txtDelay.Name = "txtDelay"
		Me.txtDelay.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtDelay.Size = New System.Drawing.Size(54, 22)
		Me.txtDelay.TabIndex = 67
		Me.txtDelay.Text = "10"
		Me.txtDelay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.txtDelay, "Try 5 or 10, more if you have problems.")
		'
		'lblYahooEnd
		'
		Me.lblYahooEnd.BackColor = System.Drawing.SystemColors.Window
		Me.lblYahooEnd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblYahooEnd.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYahooEnd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYahooEnd.Location = New System.Drawing.Point(405, 132)
		Me.lblYahooEnd.Name = "lblYahooEnd"
		Me.lblYahooEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYahooEnd.Size = New System.Drawing.Size(110, 26)
		Me.lblYahooEnd.TabIndex = 80
		Me.lblYahooEnd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.ToolTip1.SetToolTip(Me.lblYahooEnd, "The latest date to download data for.")
		'
		'lblYahooStart
		'
		Me.lblYahooStart.BackColor = System.Drawing.SystemColors.Window
		Me.lblYahooStart.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblYahooStart.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblYahooStart.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblYahooStart.Location = New System.Drawing.Point(196, 132)
		Me.lblYahooStart.Name = "lblYahooStart"
		Me.lblYahooStart.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblYahooStart.Size = New System.Drawing.Size(110, 26)
		Me.lblYahooStart.TabIndex = 79
		Me.lblYahooStart.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.ToolTip1.SetToolTip(Me.lblYahooStart, "Earliest date to download data for.  (If you don't get anything, make it a couple" & _
				" of weeks earlier than the end date)")
		'
		'txtLastLetter
		'
		Me.txtLastLetter.AcceptsReturn = True
		Me.txtLastLetter.BackColor = System.Drawing.SystemColors.Window
		Me.txtLastLetter.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtLastLetter.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtLastLetter.Location = New System.Drawing.Point(405, 178)
		Me.txtLastLetter.MaxLength = 14
		Me.txtLastLetter.Name = "txtLastLetter"
		Me.txtLastLetter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtLastLetter.Size = New System.Drawing.Size(110, 22)
		Me.txtLastLetter.TabIndex = 69
		Me.txtLastLetter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		Me.ToolTip1.SetToolTip(Me.txtLastLetter, "Enter the ticker or first letter to end on")
		'
		'cmbBackfillWL
		'
		Me.cmbBackfillWL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbBackfillWL.FormattingEnabled = True
		Me.cmbBackfillWL.Location = New System.Drawing.Point(270, 81)
		Me.cmbBackfillWL.Name = "cmbBackfillWL"
		Me.cmbBackfillWL.Size = New System.Drawing.Size(181, 24)
		Me.cmbBackfillWL.TabIndex = 102
		Me.ToolTip1.SetToolTip(Me.cmbBackfillWL, "Download for the tickers in this watchlist only")
		'
		'chkDelTempAfter
		'
		Me.chkDelTempAfter.BackColor = System.Drawing.Color.Transparent
		Me.chkDelTempAfter.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkDelTempAfter.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDelTempAfter.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDelTempAfter.Location = New System.Drawing.Point(130, 184)
		Me.chkDelTempAfter.Name = "chkDelTempAfter"
		Me.chkDelTempAfter.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDelTempAfter.Size = New System.Drawing.Size(271, 24)
		Me.chkDelTempAfter.TabIndex = 91
		Me.chkDelTempAfter.Text = "Delete temporary files after import"
		Me.chkDelTempAfter.UseVisualStyleBackColor = False
		'
		'cmdEditBackfillURL
		'
		Me.cmdEditBackfillURL.BackColor = System.Drawing.SystemColors.Control
		Me.cmdEditBackfillURL.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdEditBackfillURL.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.cmdEditBackfillURL.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdEditBackfillURL.Location = New System.Drawing.Point(551, 26)
		Me.cmdEditBackfillURL.Name = "cmdEditBackfillURL"
		Me.cmdEditBackfillURL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdEditBackfillURL.Size = New System.Drawing.Size(88, 22)
		Me.cmdEditBackfillURL.TabIndex = 85
		Me.cmdEditBackfillURL.Text = "Edit URL"
		Me.cmdEditBackfillURL.UseVisualStyleBackColor = True
		'
		'lblTickerLenWarning
		'
		Me.lblTickerLenWarning.BackColor = System.Drawing.Color.Transparent
		Me.lblTickerLenWarning.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTickerLenWarning.ForeColor = System.Drawing.SystemColors.Highlight
		Me.lblTickerLenWarning.Location = New System.Drawing.Point(197, 213)
		Me.lblTickerLenWarning.Name = "lblTickerLenWarning"
		Me.lblTickerLenWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTickerLenWarning.Size = New System.Drawing.Size(410, 24)
		Me.lblTickerLenWarning.TabIndex = 95
		Me.lblTickerLenWarning.Text = "Ticker length warning"
		'
		'_Label5_1
		'
		Me._Label5_1.BackColor = System.Drawing.Color.Transparent
		Me._Label5_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label5_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label5_1.Location = New System.Drawing.Point(12, 229)
		Me._Label5_1.Name = "_Label5_1"
		Me._Label5_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label5_1.Size = New System.Drawing.Size(112, 20)
		Me._Label5_1.TabIndex = 88
		Me._Label5_1.Text = "Ignore Tickers:"
		Me._Label5_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label4_2
		'
		Me._Label4_2.BackColor = System.Drawing.Color.Transparent
		Me._Label4_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label4_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label4_2.Location = New System.Drawing.Point(263, 82)
		Me._Label4_2.Name = "_Label4_2"
		Me._Label4_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label4_2.Size = New System.Drawing.Size(106, 20)
		Me._Label4_2.TabIndex = 83
		Me._Label4_2.Text = "Market Suffix:"
		Me._Label4_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label13_4
		'
		Me._Label13_4.BackColor = System.Drawing.Color.Transparent
		Me._Label13_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label13_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label13_4.Location = New System.Drawing.Point(92, 181)
		Me._Label13_4.Name = "_Label13_4"
		Me._Label13_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label13_4.Size = New System.Drawing.Size(96, 18)
		Me._Label13_4.TabIndex = 81
		Me._Label13_4.Text = "Start Letter:"
		Me._Label13_4.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label13_3
		'
		Me._Label13_3.BackColor = System.Drawing.Color.Transparent
		Me._Label13_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label13_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label13_3.Location = New System.Drawing.Point(323, 137)
		Me._Label13_3.Name = "_Label13_3"
		Me._Label13_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label13_3.Size = New System.Drawing.Size(76, 25)
		Me._Label13_3.TabIndex = 78
		Me._Label13_3.Text = "End Date:"
		Me._Label13_3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label13_2
		'
		Me._Label13_2.BackColor = System.Drawing.Color.Transparent
		Me._Label13_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label13_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label13_2.Location = New System.Drawing.Point(103, 137)
		Me._Label13_2.Name = "_Label13_2"
		Me._Label13_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label13_2.Size = New System.Drawing.Size(87, 24)
		Me._Label13_2.TabIndex = 77
		Me._Label13_2.Text = "Start Date:"
		Me._Label13_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label13_0
		'
		Me._Label13_0.BackColor = System.Drawing.Color.Transparent
		Me._Label13_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label13_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label13_0.Location = New System.Drawing.Point(29, 25)
		Me._Label13_0.Name = "_Label13_0"
		Me._Label13_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label13_0.Size = New System.Drawing.Size(596, 53)
		Me._Label13_0.TabIndex = 76
		Me._Label13_0.Text = "This backfill routine is provided as a convenience and I cannot guarantee it will" & _
			" always work. It is recommended that all users seek a reliable source of data, w" & _
			"hether free or paid."
		'
		'_Label13_6
		'
		Me._Label13_6.BackColor = System.Drawing.Color.Transparent
		Me._Label13_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label13_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label13_6.Location = New System.Drawing.Point(316, 182)
		Me._Label13_6.Name = "_Label13_6"
		Me._Label13_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label13_6.Size = New System.Drawing.Size(83, 21)
		Me._Label13_6.TabIndex = 75
		Me._Label13_6.Text = "End Letter:"
		Me._Label13_6.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label13_7
		'
		Me._Label13_7.BackColor = System.Drawing.Color.Transparent
		Me._Label13_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label13_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label13_7.Location = New System.Drawing.Point(106, 84)
		Me._Label13_7.Name = "_Label13_7"
		Me._Label13_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label13_7.Size = New System.Drawing.Size(144, 20)
		Me._Label13_7.TabIndex = 74
		Me._Label13_7.Text = "Watchlist Filter:"
		Me._Label13_7.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label5_0
		'
		Me._Label5_0.BackColor = System.Drawing.Color.Transparent
		Me._Label5_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label5_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label5_0.Location = New System.Drawing.Point(222, 121)
		Me._Label5_0.Name = "_Label5_0"
		Me._Label5_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label5_0.Size = New System.Drawing.Size(147, 20)
		Me._Label5_0.TabIndex = 73
		Me._Label5_0.Text = "Delay between tickers (ms):"
		Me._Label5_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Timer1
		'
		Me.Timer1.Enabled = True
		Me.Timer1.Interval = 1000
		'
		'BackgroundWorker1
		'
		Me.BackgroundWorker1.WorkerReportsProgress = True
		Me.BackgroundWorker1.WorkerSupportsCancellation = True
		'
		'StatusStrip1
		'
		Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssProgressBar1, Me.lblProgress, Me.tssBackfill})
		Me.StatusStrip1.Location = New System.Drawing.Point(0, 398)
		Me.StatusStrip1.Name = "StatusStrip1"
		Me.StatusStrip1.Size = New System.Drawing.Size(678, 25)
		Me.StatusStrip1.TabIndex = 103
		Me.StatusStrip1.Text = "StatusStrip1"
		'
		'tssProgressBar1
		'
		Me.tssProgressBar1.Name = "tssProgressBar1"
		Me.tssProgressBar1.Size = New System.Drawing.Size(100, 19)
		'
		'lblProgress
		'
		Me.lblProgress.Name = "lblProgress"
		Me.lblProgress.Size = New System.Drawing.Size(21, 20)
		Me.lblProgress.Text = "   "
		'
		'tssBackfill
		'
		Me.tssBackfill.Name = "tssBackfill"
		Me.tssBackfill.Size = New System.Drawing.Size(21, 20)
		Me.tssBackfill.Text = "   "
		'
		'TabControl1
		'
		Me.TabControl1.Controls.Add(Me.TabPage1)
		Me.TabControl1.Controls.Add(Me.TabPage2)
		Me.TabControl1.Location = New System.Drawing.Point(12, 41)
		Me.TabControl1.Name = "TabControl1"
		Me.TabControl1.SelectedIndex = 0
		Me.TabControl1.Size = New System.Drawing.Size(655, 342)
		Me.TabControl1.TabIndex = 104
		'
		'TabPage1
		'
		Me.TabPage1.Controls.Add(Me._Label13_0)
		Me.TabPage1.Controls.Add(Me.txtLastLetter)
		Me.TabPage1.Controls.Add(Me.cmbBackfillWL)
		Me.TabPage1.Controls.Add(Me.lblYahooStart)
		Me.TabPage1.Controls.Add(Me.cmdBackfill)
		Me.TabPage1.Controls.Add(Me._Label13_3)
		Me.TabPage1.Controls.Add(Me.lblYahooEnd)
		Me.TabPage1.Controls.Add(Me._Label13_2)
		Me.TabPage1.Controls.Add(Me._Label13_7)
		Me.TabPage1.Controls.Add(Me._Label13_4)
		Me.TabPage1.Controls.Add(Me.txtFirstLetter)
		Me.TabPage1.Controls.Add(Me.lblTickerLenWarning)
		Me.TabPage1.Controls.Add(Me._Label13_6)
		Me.TabPage1.Location = New System.Drawing.Point(4, 25)
		Me.TabPage1.Name = "TabPage1"
		Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage1.Size = New System.Drawing.Size(647, 313)
		Me.TabPage1.TabIndex = 0
		Me.TabPage1.Text = "Backfill"
		Me.TabPage1.UseVisualStyleBackColor = True
		'
		'TabPage2
		'
		Me.TabPage2.Controls.Add(Me.chkDeleteTempBefore)
		Me.TabPage2.Controls.Add(Me.chkDelTempAfter)
		Me.TabPage2.Controls.Add(Me.txtBackfillURL)
		Me.TabPage2.Controls.Add(Me.txtDelay)
		Me.TabPage2.Controls.Add(Me._Label4_2)
		Me.TabPage2.Controls.Add(Me.txtIgnoreTickers)
		Me.TabPage2.Controls.Add(Me._Label5_1)
		Me.TabPage2.Controls.Add(Me.txtBackfillSuffix)
		Me.TabPage2.Controls.Add(Me._Label5_0)
		Me.TabPage2.Controls.Add(Me.cmdEditBackfillURL)
		Me.TabPage2.Location = New System.Drawing.Point(4, 25)
		Me.TabPage2.Name = "TabPage2"
		Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
		Me.TabPage2.Size = New System.Drawing.Size(647, 313)
		Me.TabPage2.TabIndex = 1
		Me.TabPage2.Text = "Backfill Settings"
		Me.TabPage2.UseVisualStyleBackColor = True
		'
		'chkDeleteTempBefore
		'
		Me.chkDeleteTempBefore.BackColor = System.Drawing.Color.Transparent
		Me.chkDeleteTempBefore.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkDeleteTempBefore.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkDeleteTempBefore.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkDeleteTempBefore.Location = New System.Drawing.Point(130, 154)
		Me.chkDeleteTempBefore.Name = "chkDeleteTempBefore"
		Me.chkDeleteTempBefore.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkDeleteTempBefore.Size = New System.Drawing.Size(271, 24)
		Me.chkDeleteTempBefore.TabIndex = 91
		Me.chkDeleteTempBefore.Text = "Delete temporary files before import"
		Me.chkDeleteTempBefore.UseVisualStyleBackColor = False
		'
		'MenuStrip1
		'
		Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem})
		Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
		Me.MenuStrip1.Name = "MenuStrip1"
		Me.MenuStrip1.Size = New System.Drawing.Size(678, 28)
		Me.MenuStrip1.TabIndex = 105
		Me.MenuStrip1.Text = "MenuStrip1"
		'
		'FileToolStripMenuItem
		'
		Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GeneralImportSettingsToolStripMenuItem})
		Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
		Me.FileToolStripMenuItem.Size = New System.Drawing.Size(44, 24)
		Me.FileToolStripMenuItem.Text = "File"
		'
		'GeneralImportSettingsToolStripMenuItem
		'
		Me.GeneralImportSettingsToolStripMenuItem.Name = "GeneralImportSettingsToolStripMenuItem"
		Me.GeneralImportSettingsToolStripMenuItem.Size = New System.Drawing.Size(235, 24)
		Me.GeneralImportSettingsToolStripMenuItem.Text = "General Import Settings"
		'
		'HelpToolStripMenuItem
		'
		Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BackfillHelpToolStripMenuItem})
		Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
		Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(53, 24)
		Me.HelpToolStripMenuItem.Text = "Help"
		'
		'BackfillHelpToolStripMenuItem
		'
		Me.BackfillHelpToolStripMenuItem.Name = "BackfillHelpToolStripMenuItem"
		Me.BackfillHelpToolStripMenuItem.Size = New System.Drawing.Size(162, 24)
		Me.BackfillHelpToolStripMenuItem.Text = "Backfill Help"
		'
		'frmBackfill
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(678, 423)
		Me.Controls.Add(Me.TabControl1)
		Me.Controls.Add(Me.StatusStrip1)
		Me.Controls.Add(Me.MenuStrip1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(4, 28)
		Me.MainMenuStrip = Me.MenuStrip1
		Me.MaximizeBox = False
		Me.Name = "frmBackfill"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Backfill"
		Me.StatusStrip1.ResumeLayout(False)
		Me.StatusStrip1.PerformLayout()
		Me.TabControl1.ResumeLayout(False)
		Me.TabPage1.ResumeLayout(False)
		Me.TabPage1.PerformLayout()
		Me.TabPage2.ResumeLayout(False)
		Me.TabPage2.PerformLayout()
		Me.MenuStrip1.ResumeLayout(False)
		Me.MenuStrip1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents cmbBackfillWL As System.Windows.Forms.ComboBox
	Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
	Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
	Friend WithEvents lblProgress As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents tssProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackfillHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GeneralImportSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents chkDeleteTempBefore As System.Windows.Forms.CheckBox
	Friend WithEvents tssBackfill As System.Windows.Forms.ToolStripStatusLabel
#End Region
End Class
