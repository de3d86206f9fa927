<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownload
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtIgnoreTickers As System.Windows.Forms.TextBox
    Public WithEvents cmdEditURL As System.Windows.Forms.Button
    Public WithEvents cmdDownload As System.Windows.Forms.Button
    Public WithEvents chkYahooPrices As System.Windows.Forms.CheckBox
    Public WithEvents chkYahooFund As System.Windows.Forms.CheckBox
    Public WithEvents txtSuffix As System.Windows.Forms.TextBox
    Public WithEvents txtDownloadURL As System.Windows.Forms.TextBox
    Public WithEvents lblTickerLenWarning As System.Windows.Forms.Label
    Public WithEvents _Label4_1 As System.Windows.Forms.Label
    Public WithEvents _Label4_0 As System.Windows.Forms.Label
    Public WithEvents _Label5_2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtIgnoreTickers = New System.Windows.Forms.TextBox
        Me.cmdDownload = New System.Windows.Forms.Button
        Me.chkYahooPrices = New System.Windows.Forms.CheckBox
        Me.chkYahooFund = New System.Windows.Forms.CheckBox
        Me.txtSuffix = New System.Windows.Forms.TextBox
        Me.txtDownloadURL = New System.Windows.Forms.TextBox
        Me.cmdEditURL = New System.Windows.Forms.Button
        Me.lblTickerLenWarning = New System.Windows.Forms.Label
        Me._Label4_1 = New System.Windows.Forms.Label
        Me._Label4_0 = New System.Windows.Forms.Label
        Me._Label5_2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tssProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.lblProgress = New System.Windows.Forms.ToolStripStatusLabel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SwitchToDirectDownloaderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DownloaderHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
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
        Me.txtIgnoreTickers.Location = New System.Drawing.Point(133, 178)
        Me.txtIgnoreTickers.MaxLength = 0
        Me.txtIgnoreTickers.Name = "txtIgnoreTickers"
        Me.txtIgnoreTickers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIgnoreTickers.Size = New System.Drawing.Size(500, 22)
        Me.txtIgnoreTickers.TabIndex = 89
        Me.ToolTip1.SetToolTip(Me.txtIgnoreTickers, "Enter tickers separated with spaces")
        '
        'cmdDownload
        '
        Me.cmdDownload.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDownload.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDownload.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDownload.Location = New System.Drawing.Point(550, 243)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDownload.Size = New System.Drawing.Size(77, 38)
        Me.cmdDownload.TabIndex = 64
        Me.cmdDownload.Text = "Start"
        Me.ToolTip1.SetToolTip(Me.cmdDownload, "Ensure your firewall is configured to allow FCharts access to the internet.")
        Me.cmdDownload.UseVisualStyleBackColor = True
        '
        'chkYahooPrices
        '
        Me.chkYahooPrices.BackColor = System.Drawing.Color.Transparent
        Me.chkYahooPrices.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkYahooPrices.Checked = True
        Me.chkYahooPrices.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkYahooPrices.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkYahooPrices.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkYahooPrices.Location = New System.Drawing.Point(136, 138)
        Me.chkYahooPrices.Name = "chkYahooPrices"
        Me.chkYahooPrices.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkYahooPrices.Size = New System.Drawing.Size(142, 20)
        Me.chkYahooPrices.TabIndex = 93
        Me.chkYahooPrices.Text = "Fetch Price Data"
        Me.ToolTip1.SetToolTip(Me.chkYahooPrices, "Also downloads PE ratio, dividend, EPS and ex-dividend date")
        Me.chkYahooPrices.UseVisualStyleBackColor = False
        '
        'chkYahooFund
        '
        Me.chkYahooFund.BackColor = System.Drawing.Color.Transparent
        Me.chkYahooFund.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkYahooFund.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkYahooFund.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkYahooFund.Location = New System.Drawing.Point(327, 138)
        Me.chkYahooFund.Name = "chkYahooFund"
        Me.chkYahooFund.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkYahooFund.Size = New System.Drawing.Size(172, 20)
        Me.chkYahooFund.TabIndex = 92
        Me.chkYahooFund.Text = "Fetch Fundamentals"
        Me.ToolTip1.SetToolTip(Me.chkYahooFund, "Also downloads PE ratio, dividend, EPS and ex-dividend date. Only works for some " & _
                "markets.")
        Me.chkYahooFund.UseVisualStyleBackColor = False
        '
        'txtSuffix
        '
        Me.txtSuffix.AcceptsReturn = True
        Me.txtSuffix.BackColor = System.Drawing.SystemColors.Window
        Me.txtSuffix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSuffix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSuffix.Location = New System.Drawing.Point(143, 97)
        Me.txtSuffix.MaxLength = 0
        Me.txtSuffix.Name = "txtSuffix"
        Me.txtSuffix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSuffix.Size = New System.Drawing.Size(54, 22)
        Me.txtSuffix.TabIndex = 60
        Me.ToolTip1.SetToolTip(Me.txtSuffix, "eg .ax for Australia.  See a list here: http://finance.yahoo.com/exchanges")
        '
        'txtDownloadURL
        '
        Me.txtDownloadURL.AcceptsReturn = True
        Me.txtDownloadURL.BackColor = System.Drawing.SystemColors.Window
        Me.txtDownloadURL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDownloadURL.Enabled = False
        Me.txtDownloadURL.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDownloadURL.Location = New System.Drawing.Point(16, 37)
        Me.txtDownloadURL.MaxLength = 0
        Me.txtDownloadURL.Name = "txtDownloadURL"
        Me.txtDownloadURL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDownloadURL.Size = New System.Drawing.Size(528, 22)
        Me.txtDownloadURL.TabIndex = 59
        Me.txtDownloadURL.Text = "http://quote.yahoo.com/d/quotes.csv?s=@@@&f=snl1d1t1c1ohgv&e=.csv"
        Me.ToolTip1.SetToolTip(Me.txtDownloadURL, "Note: This url must yield a comma delimited file with NO open price.  Insert a @@@" & _
                " symbol in the URL as a placeholder for the stock code.")
        '
        'cmdEditURL
        '
        Me.cmdEditURL.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEditURL.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditURL.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdEditURL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditURL.Location = New System.Drawing.Point(561, 37)
        Me.cmdEditURL.Name = "cmdEditURL"
        Me.cmdEditURL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditURL.Size = New System.Drawing.Size(72, 22)
        Me.cmdEditURL.TabIndex = 66
        Me.cmdEditURL.Text = "Edit URL"
        Me.cmdEditURL.UseVisualStyleBackColor = True
        '
        'lblTickerLenWarning
        '
        Me.lblTickerLenWarning.BackColor = System.Drawing.Color.Transparent
        Me.lblTickerLenWarning.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTickerLenWarning.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblTickerLenWarning.Location = New System.Drawing.Point(64, 212)
        Me.lblTickerLenWarning.Name = "lblTickerLenWarning"
        Me.lblTickerLenWarning.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTickerLenWarning.Size = New System.Drawing.Size(275, 20)
        Me.lblTickerLenWarning.TabIndex = 96
        Me.lblTickerLenWarning.Text = "Ticker length warning"
        '
        '_Label4_1
        '
        Me._Label4_1.BackColor = System.Drawing.Color.Transparent
        Me._Label4_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label4_1.Location = New System.Drawing.Point(225, 97)
        Me._Label4_1.Name = "_Label4_1"
        Me._Label4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_1.Size = New System.Drawing.Size(362, 35)
        Me._Label4_1.TabIndex = 62
        Me._Label4_1.Text = "e.g. .ax for Australia, .sg for Singapore. (Include the '.') Leave blank for NYSE " & _
            "or NASDAQ."
        '
        '_Label4_0
        '
        Me._Label4_0.BackColor = System.Drawing.Color.Transparent
        Me._Label4_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label4_0.Location = New System.Drawing.Point(29, 99)
        Me._Label4_0.Name = "_Label4_0"
        Me._Label4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_0.Size = New System.Drawing.Size(108, 20)
        Me._Label4_0.TabIndex = 61
        Me._Label4_0.Text = "Market Suffix:"
        Me._Label4_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label5_2
        '
        Me._Label5_2.BackColor = System.Drawing.Color.Transparent
        Me._Label5_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label5_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label5_2.Location = New System.Drawing.Point(20, 180)
        Me._Label5_2.Name = "_Label5_2"
        Me._Label5_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label5_2.Size = New System.Drawing.Size(107, 20)
        Me._Label5_2.TabIndex = 90
        Me._Label5_2.Text = "Ignore Tickers:"
        Me._Label5_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(64, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(517, 43)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "This utility will download the latest Open, High, Low, Close and Volume for all t" & _
            "ickers in your database. "
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssProgressBar1, Me.lblProgress})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 386)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(684, 23)
        Me.StatusStrip1.TabIndex = 104
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssProgressBar1
        '
        Me.tssProgressBar1.Name = "tssProgressBar1"
        Me.tssProgressBar1.Size = New System.Drawing.Size(200, 17)
        Me.tssProgressBar1.Visible = False
        '
        'lblProgress
        '
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(23, 18)
        Me.lblProgress.Text = "   "
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 41)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(653, 330)
        Me.TabControl1.TabIndex = 105
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chkYahooPrices)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.cmdDownload)
        Me.TabPage1.Controls.Add(Me.lblTickerLenWarning)
        Me.TabPage1.Controls.Add(Me.chkYahooFund)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(645, 301)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Downloader"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtSuffix)
        Me.TabPage2.Controls.Add(Me.txtDownloadURL)
        Me.TabPage2.Controls.Add(Me.cmdEditURL)
        Me.TabPage2.Controls.Add(Me.txtIgnoreTickers)
        Me.TabPage2.Controls.Add(Me._Label4_1)
        Me.TabPage2.Controls.Add(Me._Label5_2)
        Me.TabPage2.Controls.Add(Me._Label4_0)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(645, 262)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Settings"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(684, 26)
        Me.MenuStrip1.TabIndex = 106
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(40, 22)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SwitchToDirectDownloaderToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(55, 22)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'SwitchToDirectDownloaderToolStripMenuItem
        '
        Me.SwitchToDirectDownloaderToolStripMenuItem.Name = "SwitchToDirectDownloaderToolStripMenuItem"
        Me.SwitchToDirectDownloaderToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.SwitchToDirectDownloaderToolStripMenuItem.Text = "Switch to Direct Downloader"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DownloaderHelpToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(48, 22)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'DownloaderHelpToolStripMenuItem
        '
        Me.DownloaderHelpToolStripMenuItem.Name = "DownloaderHelpToolStripMenuItem"
        Me.DownloaderHelpToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.DownloaderHelpToolStripMenuItem.Text = "Downloader Help"
        '
        'frmDownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(684, 409)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(4, 28)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmDownload"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Download"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblProgress As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DownloaderHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SwitchToDirectDownloaderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
