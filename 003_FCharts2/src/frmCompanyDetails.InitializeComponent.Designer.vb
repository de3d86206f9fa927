Partial Class frmCompanyDetails
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCompanyDetails))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtMultiplier = New System.Windows.Forms.TextBox
        Me.cmdSaveAsDefaultStoploss = New System.Windows.Forms.Button
        Me.cmdUseDefaultStoplossFormula = New System.Windows.Forms.Button
        Me.txtStoplossformula = New System.Windows.Forms.TextBox
        Me.cmdCompanyAnnounce = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdSaveandExit = New System.Windows.Forms.Button
        Me.txtCompanyTitle = New System.Windows.Forms.TextBox
        Me.cmdNextHolding = New System.Windows.Forms.Button
        Me.cmdPrevHolding = New System.Windows.Forms.Button
        Me.txtCalcBreakeven = New System.Windows.Forms.TextBox
        Me.txtBreakEven = New System.Windows.Forms.TextBox
        Me.txtTargetBuy = New System.Windows.Forms.TextBox
        Me.frameStoploss = New System.Windows.Forms.Panel
        Me.txtStopLoss = New System.Windows.Forms.TextBox
        Me.cmdUseStoplossFormula = New System.Windows.Forms.Button
        Me.lblstoploss = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me._Label3_0 = New System.Windows.Forms.Label
        Me.lblPriceEa = New System.Windows.Forms.Label
        Me._Label3_1 = New System.Windows.Forms.Label
        Me.lblLastClose = New System.Windows.Forms.Label
        Me.txtSellLine = New System.Windows.Forms.TextBox
        Me.txtTotalHolding = New System.Windows.Forms.TextBox
        Me.txtTotalPaid = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.lblTargetBuy = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblCurrentValue = New System.Windows.Forms.Label
        Me.lblDate = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblGrossProfit = New System.Windows.Forms.Label
        Me.lblPercentage = New System.Windows.Forms.Label
        Me.lblPotentialProfit = New System.Windows.Forms.Label
        Me.lbl1 = New System.Windows.Forms.Label
        Me.lblSellLine = New System.Windows.Forms.Label
        Me.lblPotentialLoss = New System.Windows.Forms.Label
        Me.lblPotLossLbl = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Frame4 = New System.Windows.Forms.GroupBox
        Me.cmdIndexHelp = New System.Windows.Forms.Button
        Me._chkIndex_9 = New System.Windows.Forms.CheckBox
        Me.cmdRebuildIndexes = New System.Windows.Forms.Button
        Me._chkIndex_8 = New System.Windows.Forms.CheckBox
        Me._chkIndex_7 = New System.Windows.Forms.CheckBox
        Me._chkIndex_6 = New System.Windows.Forms.CheckBox
        Me._chkIndex_5 = New System.Windows.Forms.CheckBox
        Me._chkIndex_4 = New System.Windows.Forms.CheckBox
        Me._chkIndex_3 = New System.Windows.Forms.CheckBox
        Me._chkIndex_2 = New System.Windows.Forms.CheckBox
        Me._chkIndex_1 = New System.Windows.Forms.CheckBox
        Me._chkIndex_0 = New System.Windows.Forms.CheckBox
        Me.cmdClearAllIndex = New System.Windows.Forms.Button
        Me.cmdSelectAllIndex = New System.Windows.Forms.Button
        Me.cmdSelectAllWatch = New System.Windows.Forms.Button
        Me.cmdClearAllWatch = New System.Windows.Forms.Button
        Me._Frame_2 = New System.Windows.Forms.Panel
        Me.cmbOptionType = New System.Windows.Forms.ComboBox
        Me.txtOptionsIssued = New System.Windows.Forms.TextBox
        Me.txtExercise = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.lblExpiryDate = New System.Windows.Forms.Label
        Me.txtComments = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.chkAutoCopyToHoldings = New System.Windows.Forms.CheckBox
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me.txtCGVI = New System.Windows.Forms.TextBox
        Me.txtEPSGrowth = New System.Windows.Forms.TextBox
        Me.txtPE = New System.Windows.Forms.TextBox
        Me.txtDiv0 = New System.Windows.Forms.TextBox
        Me.txtDebtEquity = New System.Windows.Forms.TextBox
        Me.txtDiv1 = New System.Windows.Forms.TextBox
        Me.txtIssuedShares = New System.Windows.Forms.TextBox
        Me.txtLastNTA = New System.Windows.Forms.TextBox
        Me.txtYld = New System.Windows.Forms.TextBox
        Me.TxtEarn = New System.Windows.Forms.TextBox
        Me.txtNTA = New System.Windows.Forms.TextBox
        Me.txtROE = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.lblEPSGrowth = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me._Label7_0 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me._Label7_1 = New System.Windows.Forms.Label
        Me._Label19_1 = New System.Windows.Forms.Label
        Me.lblExDivDate1 = New System.Windows.Forms.Label
        Me.lblExDivDate0 = New System.Windows.Forms.Label
        Me.lblMarketCap = New System.Windows.Forms.Label
        Me.lblIssuedShares = New System.Windows.Forms.Label
        Me.lblMarketCapLab = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me._Label19_0 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.lblROE = New System.Windows.Forms.Label
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.txtSector = New System.Windows.Forms.TextBox
        Me.lblMarketSector = New System.Windows.Forms.Label
        Me.lblCode = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabHoldings = New System.Windows.Forms.TabPage
        Me.TabFundamentals = New System.Windows.Forms.TabPage
        Me.TabWatch = New System.Windows.Forms.TabPage
        Me.Label39 = New System.Windows.Forms.Label
        Me.ListWatch = New System.Windows.Forms.CheckedListBox
        Me.cmdEditWatchlists = New System.Windows.Forms.Button
        Me.TabIndices = New System.Windows.Forms.TabPage
        Me.tabOptions = New System.Windows.Forms.TabPage
        Me.TabComments = New System.Windows.Forms.TabPage
        Me.tabNews = New System.Windows.Forms.TabPage
        Me.ListNews = New System.Windows.Forms.ListView
        Me.colDate = New System.Windows.Forms.ColumnHeader
        Me.colNews = New System.Windows.Forms.ColumnHeader
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmImportFiles = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsmImportTransactions = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmExportTransactions = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmTransactions = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmListView = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmSectorList = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tssStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.tssProgress = New System.Windows.Forms.ToolStripProgressBar
        Me.cmdPrevTicker = New System.Windows.Forms.Button
        Me.cmdNextTicker = New System.Windows.Forms.Button
        Me.frameStoploss.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me._Frame_2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabHoldings.SuspendLayout()
        Me.TabFundamentals.SuspendLayout()
        Me.TabWatch.SuspendLayout()
        Me.TabIndices.SuspendLayout()
        Me.tabOptions.SuspendLayout()
        Me.TabComments.SuspendLayout()
        Me.tabNews.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtMultiplier
        '
        Me.txtMultiplier.AcceptsReturn = True
        Me.txtMultiplier.BackColor = System.Drawing.SystemColors.Window
        Me.txtMultiplier.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMultiplier.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMultiplier.Location = New System.Drawing.Point(243, 116)
        Me.txtMultiplier.MaxLength = 0
        Me.txtMultiplier.Name = "txtMultiplier"
        Me.txtMultiplier.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMultiplier.Size = New System.Drawing.Size(43, 22)
        Me.txtMultiplier.TabIndex = 4
        Me.txtMultiplier.Text = "1"
        Me.txtMultiplier.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtMultiplier, "Used for purchases in foreign currency. Enter a multiplier to get a converted bre" & _
                "akeven.")
        '
        'cmdSaveAsDefaultStoploss
        '
        Me.cmdSaveAsDefaultStoploss.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveAsDefaultStoploss.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveAsDefaultStoploss.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveAsDefaultStoploss.Location = New System.Drawing.Point(39, 42)
        Me.cmdSaveAsDefaultStoploss.Name = "cmdSaveAsDefaultStoploss"
        Me.cmdSaveAsDefaultStoploss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveAsDefaultStoploss.Size = New System.Drawing.Size(117, 27)
        Me.cmdSaveAsDefaultStoploss.TabIndex = 135
        Me.cmdSaveAsDefaultStoploss.Text = "Save as Default"
        Me.ToolTip1.SetToolTip(Me.cmdSaveAsDefaultStoploss, "Save this stop loss formula as the default")
        Me.cmdSaveAsDefaultStoploss.UseVisualStyleBackColor = True
        '
        'cmdUseDefaultStoplossFormula
        '
        Me.cmdUseDefaultStoplossFormula.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUseDefaultStoplossFormula.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUseDefaultStoplossFormula.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUseDefaultStoplossFormula.Location = New System.Drawing.Point(164, 42)
        Me.cmdUseDefaultStoplossFormula.Name = "cmdUseDefaultStoplossFormula"
        Me.cmdUseDefaultStoplossFormula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUseDefaultStoplossFormula.Size = New System.Drawing.Size(87, 27)
        Me.cmdUseDefaultStoplossFormula.TabIndex = 134
        Me.cmdUseDefaultStoplossFormula.Text = "Use Default"
        Me.ToolTip1.SetToolTip(Me.cmdUseDefaultStoplossFormula, "Read the default stop loss formula into this field")
        Me.cmdUseDefaultStoplossFormula.UseVisualStyleBackColor = True
        '
        'txtStoplossformula
        '
        Me.txtStoplossformula.AcceptsReturn = True
        Me.txtStoplossformula.BackColor = System.Drawing.SystemColors.Window
        Me.txtStoplossformula.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStoplossformula.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStoplossformula.Location = New System.Drawing.Point(209, 7)
        Me.txtStoplossformula.MaxLength = 0
        Me.txtStoplossformula.Name = "txtStoplossformula"
        Me.txtStoplossformula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStoplossformula.Size = New System.Drawing.Size(272, 22)
        Me.txtStoplossformula.TabIndex = 7
        Me.txtStoplossformula.Text = "close - (atr * 2)"
        Me.ToolTip1.SetToolTip(Me.txtStoplossformula, "Stoploss formula")
        '
        'cmdCompanyAnnounce
        '
        Me.cmdCompanyAnnounce.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCompanyAnnounce.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCompanyAnnounce.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCompanyAnnounce.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCompanyAnnounce.Location = New System.Drawing.Point(411, 13)
        Me.cmdCompanyAnnounce.Name = "cmdCompanyAnnounce"
        Me.cmdCompanyAnnounce.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCompanyAnnounce.Size = New System.Drawing.Size(198, 27)
        Me.cmdCompanyAnnounce.TabIndex = 43
        Me.cmdCompanyAnnounce.Text = "Company Announcements"
        Me.ToolTip1.SetToolTip(Me.cmdCompanyAnnounce, "Uses your browser and the URL specified on the options screen")
        Me.cmdCompanyAnnounce.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(16, 433)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(86, 30)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.cmdCancel, "Closes the form without saving changes")
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(512, 433)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(71, 30)
        Me.cmdSave.TabIndex = 15
        Me.cmdSave.Text = "&Apply"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Saves all changes without closing the form")
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdSaveandExit
        '
        Me.cmdSaveandExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSaveandExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSaveandExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSaveandExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSaveandExit.Location = New System.Drawing.Point(589, 433)
        Me.cmdSaveandExit.Name = "cmdSaveandExit"
        Me.cmdSaveandExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSaveandExit.Size = New System.Drawing.Size(86, 30)
        Me.cmdSaveandExit.TabIndex = 16
        Me.cmdSaveandExit.Text = "&OK"
        Me.ToolTip1.SetToolTip(Me.cmdSaveandExit, "Saves changes and closes the form")
        Me.cmdSaveandExit.UseVisualStyleBackColor = True
        '
        'txtCompanyTitle
        '
        Me.txtCompanyTitle.AcceptsReturn = True
        Me.txtCompanyTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCompanyTitle.BackColor = System.Drawing.SystemColors.Window
        Me.txtCompanyTitle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCompanyTitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCompanyTitle.Location = New System.Drawing.Point(318, 402)
        Me.txtCompanyTitle.MaxLength = 0
        Me.txtCompanyTitle.Name = "txtCompanyTitle"
        Me.txtCompanyTitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCompanyTitle.Size = New System.Drawing.Size(188, 22)
        Me.txtCompanyTitle.TabIndex = 18
        '
        'cmdNextHolding
        '
        Me.cmdNextHolding.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNextHolding.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNextHolding.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNextHolding.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNextHolding.Location = New System.Drawing.Point(589, 400)
        Me.cmdNextHolding.Name = "cmdNextHolding"
        Me.cmdNextHolding.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNextHolding.Size = New System.Drawing.Size(86, 27)
        Me.cmdNextHolding.TabIndex = 11
        Me.cmdNextHolding.Text = "&Holding ->"
        Me.cmdNextHolding.UseVisualStyleBackColor = True
        '
        'cmdPrevHolding
        '
        Me.cmdPrevHolding.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPrevHolding.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrevHolding.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrevHolding.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrevHolding.Location = New System.Drawing.Point(16, 400)
        Me.cmdPrevHolding.Name = "cmdPrevHolding"
        Me.cmdPrevHolding.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrevHolding.Size = New System.Drawing.Size(91, 27)
        Me.cmdPrevHolding.TabIndex = 10
        Me.cmdPrevHolding.Text = "<- &Holding"
        Me.cmdPrevHolding.UseVisualStyleBackColor = True
        '
        'txtCalcBreakeven
        '
        Me.txtCalcBreakeven.AcceptsReturn = True
        Me.txtCalcBreakeven.BackColor = System.Drawing.SystemColors.Window
        Me.txtCalcBreakeven.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCalcBreakeven.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCalcBreakeven.Location = New System.Drawing.Point(318, 116)
        Me.txtCalcBreakeven.MaxLength = 0
        Me.txtCalcBreakeven.Name = "txtCalcBreakeven"
        Me.txtCalcBreakeven.ReadOnly = True
        Me.txtCalcBreakeven.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCalcBreakeven.Size = New System.Drawing.Size(69, 22)
        Me.txtCalcBreakeven.TabIndex = 5
        Me.txtCalcBreakeven.Text = "0"
        Me.txtCalcBreakeven.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBreakEven
        '
        Me.txtBreakEven.AcceptsReturn = True
        Me.txtBreakEven.BackColor = System.Drawing.SystemColors.Window
        Me.txtBreakEven.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBreakEven.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBreakEven.Location = New System.Drawing.Point(128, 116)
        Me.txtBreakEven.MaxLength = 0
        Me.txtBreakEven.Name = "txtBreakEven"
        Me.txtBreakEven.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBreakEven.Size = New System.Drawing.Size(77, 22)
        Me.txtBreakEven.TabIndex = 3
        Me.txtBreakEven.Text = "0"
        Me.txtBreakEven.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTargetBuy
        '
        Me.txtTargetBuy.AcceptsReturn = True
        Me.txtTargetBuy.BackColor = System.Drawing.SystemColors.Window
        Me.txtTargetBuy.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTargetBuy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTargetBuy.Location = New System.Drawing.Point(128, 87)
        Me.txtTargetBuy.MaxLength = 0
        Me.txtTargetBuy.Name = "txtTargetBuy"
        Me.txtTargetBuy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTargetBuy.Size = New System.Drawing.Size(77, 22)
        Me.txtTargetBuy.TabIndex = 2
        Me.txtTargetBuy.Text = "0"
        Me.txtTargetBuy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'frameStoploss
        '
        Me.frameStoploss.BackColor = System.Drawing.Color.Transparent
        Me.frameStoploss.Controls.Add(Me.cmdSaveAsDefaultStoploss)
        Me.frameStoploss.Controls.Add(Me.cmdUseDefaultStoplossFormula)
        Me.frameStoploss.Controls.Add(Me.txtStopLoss)
        Me.frameStoploss.Controls.Add(Me.cmdUseStoplossFormula)
        Me.frameStoploss.Controls.Add(Me.txtStoplossformula)
        Me.frameStoploss.Controls.Add(Me.lblstoploss)
        Me.frameStoploss.Cursor = System.Windows.Forms.Cursors.Default
        Me.frameStoploss.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameStoploss.Location = New System.Drawing.Point(16, 147)
        Me.frameStoploss.Name = "frameStoploss"
        Me.frameStoploss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameStoploss.Size = New System.Drawing.Size(491, 77)
        Me.frameStoploss.TabIndex = 132
        Me.frameStoploss.Text = "Frame5"
        '
        'txtStopLoss
        '
        Me.txtStopLoss.AcceptsReturn = True
        Me.txtStopLoss.BackColor = System.Drawing.SystemColors.Window
        Me.txtStopLoss.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStopLoss.ForeColor = System.Drawing.Color.Red
        Me.txtStopLoss.Location = New System.Drawing.Point(119, 7)
        Me.txtStopLoss.MaxLength = 0
        Me.txtStopLoss.Name = "txtStopLoss"
        Me.txtStopLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStopLoss.Size = New System.Drawing.Size(77, 22)
        Me.txtStopLoss.TabIndex = 6
        Me.txtStopLoss.Text = "0"
        Me.txtStopLoss.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdUseStoplossFormula
        '
        Me.cmdUseStoplossFormula.BackColor = System.Drawing.SystemColors.Control
        Me.cmdUseStoplossFormula.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdUseStoplossFormula.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdUseStoplossFormula.Location = New System.Drawing.Point(254, 42)
        Me.cmdUseStoplossFormula.Name = "cmdUseStoplossFormula"
        Me.cmdUseStoplossFormula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdUseStoplossFormula.Size = New System.Drawing.Size(227, 27)
        Me.cmdUseStoplossFormula.TabIndex = 133
        Me.cmdUseStoplossFormula.Text = "Recalculate Stoploss using formula"
        Me.cmdUseStoplossFormula.UseVisualStyleBackColor = True
        '
        'lblstoploss
        '
        Me.lblstoploss.BackColor = System.Drawing.Color.Transparent
        Me.lblstoploss.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblstoploss.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblstoploss.Location = New System.Drawing.Point(9, 10)
        Me.lblstoploss.Name = "lblstoploss"
        Me.lblstoploss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblstoploss.Size = New System.Drawing.Size(104, 22)
        Me.lblstoploss.TabIndex = 136
        Me.lblstoploss.Text = "Stop Loss:"
        Me.lblstoploss.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.Transparent
        Me.Frame1.Controls.Add(Me._Label3_0)
        Me.Frame1.Controls.Add(Me.lblPriceEa)
        Me.Frame1.Controls.Add(Me._Label3_1)
        Me.Frame1.Controls.Add(Me.lblLastClose)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(229, 26)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(184, 77)
        Me.Frame1.TabIndex = 24
        Me.Frame1.TabStop = False
        '
        '_Label3_0
        '
        Me._Label3_0.BackColor = System.Drawing.Color.Transparent
        Me._Label3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label3_0.Location = New System.Drawing.Point(29, 18)
        Me._Label3_0.Name = "_Label3_0"
        Me._Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_0.Size = New System.Drawing.Size(74, 22)
        Me._Label3_0.TabIndex = 26
        Me._Label3_0.Text = "Avg Paid:"
        Me._Label3_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPriceEa
        '
        Me.lblPriceEa.BackColor = System.Drawing.SystemColors.Window
        Me.lblPriceEa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPriceEa.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPriceEa.ForeColor = System.Drawing.Color.Blue
        Me.lblPriceEa.Location = New System.Drawing.Point(106, 13)
        Me.lblPriceEa.Name = "lblPriceEa"
        Me.lblPriceEa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPriceEa.Size = New System.Drawing.Size(62, 27)
        Me.lblPriceEa.TabIndex = 8
        Me.lblPriceEa.Text = "0"
        Me.lblPriceEa.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_Label3_1
        '
        Me._Label3_1.BackColor = System.Drawing.Color.Transparent
        Me._Label3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label3_1.Location = New System.Drawing.Point(10, 48)
        Me._Label3_1.Name = "_Label3_1"
        Me._Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_1.Size = New System.Drawing.Size(93, 22)
        Me._Label3_1.TabIndex = 25
        Me._Label3_1.Text = "Last Close:"
        Me._Label3_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblLastClose
        '
        Me.lblLastClose.BackColor = System.Drawing.SystemColors.Window
        Me.lblLastClose.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblLastClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblLastClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLastClose.Location = New System.Drawing.Point(106, 43)
        Me.lblLastClose.Name = "lblLastClose"
        Me.lblLastClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblLastClose.Size = New System.Drawing.Size(62, 27)
        Me.lblLastClose.TabIndex = 9
        Me.lblLastClose.Text = "0"
        Me.lblLastClose.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtSellLine
        '
        Me.txtSellLine.AcceptsReturn = True
        Me.txtSellLine.BackColor = System.Drawing.SystemColors.Window
        Me.txtSellLine.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSellLine.ForeColor = System.Drawing.Color.Green
        Me.txtSellLine.Location = New System.Drawing.Point(450, 262)
        Me.txtSellLine.MaxLength = 0
        Me.txtSellLine.Name = "txtSellLine"
        Me.txtSellLine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSellLine.Size = New System.Drawing.Size(77, 22)
        Me.txtSellLine.TabIndex = 23
        Me.txtSellLine.Text = "0"
        Me.txtSellLine.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotalHolding
        '
        Me.txtTotalHolding.AcceptsReturn = True
        Me.txtTotalHolding.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalHolding.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalHolding.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalHolding.Location = New System.Drawing.Point(128, 26)
        Me.txtTotalHolding.MaxLength = 0
        Me.txtTotalHolding.Name = "txtTotalHolding"
        Me.txtTotalHolding.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalHolding.Size = New System.Drawing.Size(77, 22)
        Me.txtTotalHolding.TabIndex = 0
        Me.txtTotalHolding.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTotalPaid
        '
        Me.txtTotalPaid.AcceptsReturn = True
        Me.txtTotalPaid.BackColor = System.Drawing.SystemColors.Window
        Me.txtTotalPaid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTotalPaid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTotalPaid.Location = New System.Drawing.Point(128, 56)
        Me.txtTotalPaid.MaxLength = 0
        Me.txtTotalPaid.Name = "txtTotalPaid"
        Me.txtTotalPaid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTotalPaid.Size = New System.Drawing.Size(77, 22)
        Me.txtTotalPaid.TabIndex = 1
        Me.txtTotalPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(296, 120)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(17, 24)
        Me.Label34.TabIndex = 172
        Me.Label34.Text = "="
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(217, 120)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(20, 20)
        Me.Label27.TabIndex = 171
        Me.Label27.Text = "x"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(13, 118)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(102, 22)
        Me.Label26.TabIndex = 169
        Me.Label26.Text = "Break Even:"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTargetBuy
        '
        Me.lblTargetBuy.BackColor = System.Drawing.Color.Transparent
        Me.lblTargetBuy.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTargetBuy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTargetBuy.Location = New System.Drawing.Point(9, 90)
        Me.lblTargetBuy.Name = "lblTargetBuy"
        Me.lblTargetBuy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTargetBuy.Size = New System.Drawing.Size(106, 22)
        Me.lblTargetBuy.TabIndex = 29
        Me.lblTargetBuy.Text = "Target buy:"
        Me.lblTargetBuy.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(60, 237)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(112, 22)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "Current Value:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCurrentValue
        '
        Me.lblCurrentValue.BackColor = System.Drawing.SystemColors.Window
        Me.lblCurrentValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCurrentValue.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCurrentValue.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCurrentValue.Location = New System.Drawing.Point(185, 232)
        Me.lblCurrentValue.Name = "lblCurrentValue"
        Me.lblCurrentValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCurrentValue.Size = New System.Drawing.Size(92, 27)
        Me.lblCurrentValue.TabIndex = 39
        Me.lblCurrentValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.Color.Transparent
        Me.lblDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDate.Location = New System.Drawing.Point(285, 237)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDate.Size = New System.Drawing.Size(121, 27)
        Me.lblDate.TabIndex = 38
        Me.lblDate.Text = "on "
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(28, 267)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(144, 22)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "Current Profit/Loss:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblGrossProfit
        '
        Me.lblGrossProfit.BackColor = System.Drawing.SystemColors.Window
        Me.lblGrossProfit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblGrossProfit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGrossProfit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGrossProfit.Location = New System.Drawing.Point(185, 262)
        Me.lblGrossProfit.Name = "lblGrossProfit"
        Me.lblGrossProfit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGrossProfit.Size = New System.Drawing.Size(92, 27)
        Me.lblGrossProfit.TabIndex = 36
        Me.lblGrossProfit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPercentage
        '
        Me.lblPercentage.BackColor = System.Drawing.Color.Transparent
        Me.lblPercentage.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPercentage.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPercentage.Location = New System.Drawing.Point(310, 267)
        Me.lblPercentage.Name = "lblPercentage"
        Me.lblPercentage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPercentage.Size = New System.Drawing.Size(62, 22)
        Me.lblPercentage.TabIndex = 35
        '
        'lblPotentialProfit
        '
        Me.lblPotentialProfit.BackColor = System.Drawing.SystemColors.Window
        Me.lblPotentialProfit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPotentialProfit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPotentialProfit.ForeColor = System.Drawing.Color.Green
        Me.lblPotentialProfit.Location = New System.Drawing.Point(450, 296)
        Me.lblPotentialProfit.Name = "lblPotentialProfit"
        Me.lblPotentialProfit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPotentialProfit.Size = New System.Drawing.Size(77, 22)
        Me.lblPotentialProfit.TabIndex = 34
        Me.lblPotentialProfit.Text = "0"
        Me.lblPotentialProfit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbl1
        '
        Me.lbl1.BackColor = System.Drawing.Color.Transparent
        Me.lbl1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl1.Location = New System.Drawing.Point(313, 297)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl1.Size = New System.Drawing.Size(124, 22)
        Me.lbl1.TabIndex = 33
        Me.lbl1.Text = "Profit at sell price:"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSellLine
        '
        Me.lblSellLine.BackColor = System.Drawing.Color.Transparent
        Me.lblSellLine.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblSellLine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSellLine.Location = New System.Drawing.Point(375, 267)
        Me.lblSellLine.Name = "lblSellLine"
        Me.lblSellLine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSellLine.Size = New System.Drawing.Size(62, 22)
        Me.lblSellLine.TabIndex = 32
        Me.lblSellLine.Text = "Sell at:"
        Me.lblSellLine.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblPotentialLoss
        '
        Me.lblPotentialLoss.BackColor = System.Drawing.SystemColors.Window
        Me.lblPotentialLoss.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPotentialLoss.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPotentialLoss.ForeColor = System.Drawing.Color.Red
        Me.lblPotentialLoss.Location = New System.Drawing.Point(185, 292)
        Me.lblPotentialLoss.Name = "lblPotentialLoss"
        Me.lblPotentialLoss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPotentialLoss.Size = New System.Drawing.Size(92, 27)
        Me.lblPotentialLoss.TabIndex = 31
        Me.lblPotentialLoss.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblPotLossLbl
        '
        Me.lblPotLossLbl.BackColor = System.Drawing.Color.Transparent
        Me.lblPotLossLbl.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPotLossLbl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPotLossLbl.Location = New System.Drawing.Point(55, 297)
        Me.lblPotLossLbl.Name = "lblPotLossLbl"
        Me.lblPotLossLbl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPotLossLbl.Size = New System.Drawing.Size(117, 22)
        Me.lblPotLossLbl.TabIndex = 30
        Me.lblPotLossLbl.Text = "Potential Loss:"
        Me.lblPotLossLbl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(109, 22)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Qty held:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(106, 22)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Total paid:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame4
        '
        Me.Frame4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame4.BackColor = System.Drawing.Color.Transparent
        Me.Frame4.Controls.Add(Me.cmdIndexHelp)
        Me.Frame4.Controls.Add(Me._chkIndex_9)
        Me.Frame4.Controls.Add(Me.cmdRebuildIndexes)
        Me.Frame4.Controls.Add(Me._chkIndex_8)
        Me.Frame4.Controls.Add(Me._chkIndex_7)
        Me.Frame4.Controls.Add(Me._chkIndex_6)
        Me.Frame4.Controls.Add(Me._chkIndex_5)
        Me.Frame4.Controls.Add(Me._chkIndex_4)
        Me.Frame4.Controls.Add(Me._chkIndex_3)
        Me.Frame4.Controls.Add(Me._chkIndex_2)
        Me.Frame4.Controls.Add(Me._chkIndex_1)
        Me.Frame4.Controls.Add(Me._chkIndex_0)
        Me.Frame4.Controls.Add(Me.cmdClearAllIndex)
        Me.Frame4.Controls.Add(Me.cmdSelectAllIndex)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(27, 27)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame4.Size = New System.Drawing.Size(639, 258)
        Me.Frame4.TabIndex = 106
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Choose the custom index groups this company belongs to."
        '
        'cmdIndexHelp
        '
        Me.cmdIndexHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIndexHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdIndexHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIndexHelp.Location = New System.Drawing.Point(411, 124)
        Me.cmdIndexHelp.Name = "cmdIndexHelp"
        Me.cmdIndexHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdIndexHelp.Size = New System.Drawing.Size(117, 27)
        Me.cmdIndexHelp.TabIndex = 120
        Me.cmdIndexHelp.Text = "Help"
        Me.cmdIndexHelp.UseVisualStyleBackColor = True
        '
        '_chkIndex_9
        '
        Me._chkIndex_9.BackColor = System.Drawing.Color.Transparent
        Me._chkIndex_9.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkIndex_9.Checked = True
        Me._chkIndex_9.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkIndex_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIndex_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkIndex_9.Location = New System.Drawing.Point(255, 135)
        Me._chkIndex_9.Name = "_chkIndex_9"
        Me._chkIndex_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIndex_9.Size = New System.Drawing.Size(122, 27)
        Me._chkIndex_9.TabIndex = 119
        Me._chkIndex_9.Text = "Watch1"
        Me._chkIndex_9.UseVisualStyleBackColor = False
        '
        'cmdRebuildIndexes
        '
        Me.cmdRebuildIndexes.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRebuildIndexes.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRebuildIndexes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRebuildIndexes.Location = New System.Drawing.Point(411, 157)
        Me.cmdRebuildIndexes.Name = "cmdRebuildIndexes"
        Me.cmdRebuildIndexes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRebuildIndexes.Size = New System.Drawing.Size(117, 27)
        Me.cmdRebuildIndexes.TabIndex = 107
        Me.cmdRebuildIndexes.Text = "Rebuild Indexes"
        Me.cmdRebuildIndexes.UseVisualStyleBackColor = True
        '
        '_chkIndex_8
        '
        Me._chkIndex_8.BackColor = System.Drawing.Color.Transparent
        Me._chkIndex_8.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkIndex_8.Checked = True
        Me._chkIndex_8.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkIndex_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIndex_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkIndex_8.Location = New System.Drawing.Point(255, 110)
        Me._chkIndex_8.Name = "_chkIndex_8"
        Me._chkIndex_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIndex_8.Size = New System.Drawing.Size(122, 27)
        Me._chkIndex_8.TabIndex = 118
        Me._chkIndex_8.Text = "Watch1"
        Me._chkIndex_8.UseVisualStyleBackColor = False
        '
        '_chkIndex_7
        '
        Me._chkIndex_7.BackColor = System.Drawing.Color.Transparent
        Me._chkIndex_7.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkIndex_7.Checked = True
        Me._chkIndex_7.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkIndex_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIndex_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkIndex_7.Location = New System.Drawing.Point(255, 85)
        Me._chkIndex_7.Name = "_chkIndex_7"
        Me._chkIndex_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIndex_7.Size = New System.Drawing.Size(122, 27)
        Me._chkIndex_7.TabIndex = 117
        Me._chkIndex_7.Text = "Watch1"
        Me._chkIndex_7.UseVisualStyleBackColor = False
        '
        '_chkIndex_6
        '
        Me._chkIndex_6.BackColor = System.Drawing.Color.Transparent
        Me._chkIndex_6.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkIndex_6.Checked = True
        Me._chkIndex_6.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkIndex_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIndex_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkIndex_6.Location = New System.Drawing.Point(255, 60)
        Me._chkIndex_6.Name = "_chkIndex_6"
        Me._chkIndex_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIndex_6.Size = New System.Drawing.Size(122, 27)
        Me._chkIndex_6.TabIndex = 116
        Me._chkIndex_6.Text = "Watch1"
        Me._chkIndex_6.UseVisualStyleBackColor = False
        '
        '_chkIndex_5
        '
        Me._chkIndex_5.BackColor = System.Drawing.Color.Transparent
        Me._chkIndex_5.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkIndex_5.Checked = True
        Me._chkIndex_5.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkIndex_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIndex_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkIndex_5.Location = New System.Drawing.Point(255, 35)
        Me._chkIndex_5.Name = "_chkIndex_5"
        Me._chkIndex_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIndex_5.Size = New System.Drawing.Size(122, 27)
        Me._chkIndex_5.TabIndex = 115
        Me._chkIndex_5.Text = "Watch1"
        Me._chkIndex_5.UseVisualStyleBackColor = False
        '
        '_chkIndex_4
        '
        Me._chkIndex_4.BackColor = System.Drawing.Color.Transparent
        Me._chkIndex_4.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkIndex_4.Checked = True
        Me._chkIndex_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkIndex_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIndex_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkIndex_4.Location = New System.Drawing.Point(45, 135)
        Me._chkIndex_4.Name = "_chkIndex_4"
        Me._chkIndex_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIndex_4.Size = New System.Drawing.Size(122, 27)
        Me._chkIndex_4.TabIndex = 114
        Me._chkIndex_4.Text = "Watch1"
        Me._chkIndex_4.UseVisualStyleBackColor = False
        '
        '_chkIndex_3
        '
        Me._chkIndex_3.BackColor = System.Drawing.Color.Transparent
        Me._chkIndex_3.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkIndex_3.Checked = True
        Me._chkIndex_3.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkIndex_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIndex_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkIndex_3.Location = New System.Drawing.Point(45, 110)
        Me._chkIndex_3.Name = "_chkIndex_3"
        Me._chkIndex_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIndex_3.Size = New System.Drawing.Size(122, 27)
        Me._chkIndex_3.TabIndex = 113
        Me._chkIndex_3.Text = "Watch1"
        Me._chkIndex_3.UseVisualStyleBackColor = False
        '
        '_chkIndex_2
        '
        Me._chkIndex_2.BackColor = System.Drawing.Color.Transparent
        Me._chkIndex_2.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkIndex_2.Checked = True
        Me._chkIndex_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkIndex_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIndex_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkIndex_2.Location = New System.Drawing.Point(45, 85)
        Me._chkIndex_2.Name = "_chkIndex_2"
        Me._chkIndex_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIndex_2.Size = New System.Drawing.Size(122, 27)
        Me._chkIndex_2.TabIndex = 112
        Me._chkIndex_2.Text = "Watch1"
        Me._chkIndex_2.UseVisualStyleBackColor = False
        '
        '_chkIndex_1
        '
        Me._chkIndex_1.BackColor = System.Drawing.Color.Transparent
        Me._chkIndex_1.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkIndex_1.Checked = True
        Me._chkIndex_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkIndex_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIndex_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkIndex_1.Location = New System.Drawing.Point(45, 60)
        Me._chkIndex_1.Name = "_chkIndex_1"
        Me._chkIndex_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIndex_1.Size = New System.Drawing.Size(122, 27)
        Me._chkIndex_1.TabIndex = 111
        Me._chkIndex_1.Text = "Watch1"
        Me._chkIndex_1.UseVisualStyleBackColor = False
        '
        '_chkIndex_0
        '
        Me._chkIndex_0.BackColor = System.Drawing.Color.Transparent
        Me._chkIndex_0.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me._chkIndex_0.Checked = True
        Me._chkIndex_0.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkIndex_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkIndex_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkIndex_0.Location = New System.Drawing.Point(45, 35)
        Me._chkIndex_0.Name = "_chkIndex_0"
        Me._chkIndex_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkIndex_0.Size = New System.Drawing.Size(122, 27)
        Me._chkIndex_0.TabIndex = 110
        Me._chkIndex_0.Text = "Watch1"
        Me._chkIndex_0.UseVisualStyleBackColor = False
        '
        'cmdClearAllIndex
        '
        Me.cmdClearAllIndex.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClearAllIndex.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClearAllIndex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearAllIndex.Location = New System.Drawing.Point(409, 34)
        Me.cmdClearAllIndex.Name = "cmdClearAllIndex"
        Me.cmdClearAllIndex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClearAllIndex.Size = New System.Drawing.Size(87, 27)
        Me.cmdClearAllIndex.TabIndex = 109
        Me.cmdClearAllIndex.Text = "Clear All"
        Me.cmdClearAllIndex.UseVisualStyleBackColor = True
        '
        'cmdSelectAllIndex
        '
        Me.cmdSelectAllIndex.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelectAllIndex.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelectAllIndex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectAllIndex.Location = New System.Drawing.Point(411, 68)
        Me.cmdSelectAllIndex.Name = "cmdSelectAllIndex"
        Me.cmdSelectAllIndex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelectAllIndex.Size = New System.Drawing.Size(85, 27)
        Me.cmdSelectAllIndex.TabIndex = 108
        Me.cmdSelectAllIndex.Text = "Select All"
        Me.cmdSelectAllIndex.UseVisualStyleBackColor = True
        '
        'cmdSelectAllWatch
        '
        Me.cmdSelectAllWatch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSelectAllWatch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelectAllWatch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSelectAllWatch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectAllWatch.Location = New System.Drawing.Point(518, 93)
        Me.cmdSelectAllWatch.Name = "cmdSelectAllWatch"
        Me.cmdSelectAllWatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSelectAllWatch.Size = New System.Drawing.Size(117, 27)
        Me.cmdSelectAllWatch.TabIndex = 150
        Me.cmdSelectAllWatch.Text = "Select All"
        Me.cmdSelectAllWatch.UseVisualStyleBackColor = True
        '
        'cmdClearAllWatch
        '
        Me.cmdClearAllWatch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClearAllWatch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClearAllWatch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClearAllWatch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearAllWatch.Location = New System.Drawing.Point(518, 60)
        Me.cmdClearAllWatch.Name = "cmdClearAllWatch"
        Me.cmdClearAllWatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClearAllWatch.Size = New System.Drawing.Size(117, 27)
        Me.cmdClearAllWatch.TabIndex = 149
        Me.cmdClearAllWatch.Text = "Unselect All"
        Me.cmdClearAllWatch.UseVisualStyleBackColor = True
        '
        '_Frame_2
        '
        Me._Frame_2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me._Frame_2.BackColor = System.Drawing.Color.Transparent
        Me._Frame_2.Controls.Add(Me.cmbOptionType)
        Me._Frame_2.Controls.Add(Me.txtOptionsIssued)
        Me._Frame_2.Controls.Add(Me.txtExercise)
        Me._Frame_2.Controls.Add(Me.Label38)
        Me._Frame_2.Controls.Add(Me.Label30)
        Me._Frame_2.Controls.Add(Me.Label31)
        Me._Frame_2.Controls.Add(Me.Label32)
        Me._Frame_2.Controls.Add(Me.lblExpiryDate)
        Me._Frame_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Frame_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Frame_2.Location = New System.Drawing.Point(177, 66)
        Me._Frame_2.Name = "_Frame_2"
        Me._Frame_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame_2.Size = New System.Drawing.Size(287, 172)
        Me._Frame_2.TabIndex = 73
        '
        'cmbOptionType
        '
        Me.cmbOptionType.BackColor = System.Drawing.SystemColors.Window
        Me.cmbOptionType.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbOptionType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOptionType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbOptionType.Location = New System.Drawing.Point(156, 136)
        Me.cmbOptionType.Name = "cmbOptionType"
        Me.cmbOptionType.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbOptionType.Size = New System.Drawing.Size(101, 24)
        Me.cmbOptionType.TabIndex = 193
        '
        'txtOptionsIssued
        '
        Me.txtOptionsIssued.AcceptsReturn = True
        Me.txtOptionsIssued.BackColor = System.Drawing.SystemColors.Window
        Me.txtOptionsIssued.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtOptionsIssued.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtOptionsIssued.Location = New System.Drawing.Point(155, 20)
        Me.txtOptionsIssued.MaxLength = 0
        Me.txtOptionsIssued.Name = "txtOptionsIssued"
        Me.txtOptionsIssued.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtOptionsIssued.Size = New System.Drawing.Size(102, 22)
        Me.txtOptionsIssued.TabIndex = 75
        Me.txtOptionsIssued.Text = "0"
        Me.txtOptionsIssued.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtExercise
        '
        Me.txtExercise.AcceptsReturn = True
        Me.txtExercise.BackColor = System.Drawing.SystemColors.Window
        Me.txtExercise.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtExercise.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtExercise.Location = New System.Drawing.Point(155, 55)
        Me.txtExercise.MaxLength = 0
        Me.txtExercise.Name = "txtExercise"
        Me.txtExercise.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtExercise.Size = New System.Drawing.Size(102, 22)
        Me.txtExercise.TabIndex = 74
        Me.txtExercise.Text = "0"
        Me.txtExercise.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(72, 136)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(62, 21)
        Me.Label38.TabIndex = 192
        Me.Label38.Text = "Type:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(28, 25)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(107, 22)
        Me.Label30.TabIndex = 79
        Me.Label30.Text = "Options Issued:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(28, 60)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(107, 22)
        Me.Label31.TabIndex = 78
        Me.Label31.Text = "Exercise Price:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(43, 95)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(92, 22)
        Me.Label32.TabIndex = 77
        Me.Label32.Text = "Expiry Date:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblExpiryDate
        '
        Me.lblExpiryDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblExpiryDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblExpiryDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExpiryDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExpiryDate.Location = New System.Drawing.Point(155, 95)
        Me.lblExpiryDate.Name = "lblExpiryDate"
        Me.lblExpiryDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExpiryDate.Size = New System.Drawing.Size(102, 27)
        Me.lblExpiryDate.TabIndex = 76
        Me.lblExpiryDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtComments
        '
        Me.txtComments.AcceptsReturn = True
        Me.txtComments.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtComments.BackColor = System.Drawing.SystemColors.Window
        Me.txtComments.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComments.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComments.Location = New System.Drawing.Point(24, 21)
        Me.txtComments.MaxLength = 0
        Me.txtComments.Multiline = True
        Me.txtComments.Name = "txtComments"
        Me.txtComments.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComments.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComments.Size = New System.Drawing.Size(655, 208)
        Me.txtComments.TabIndex = 59
        '
        'Label11
        '
        Me.Label11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(31, 255)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(637, 43)
        Me.Label11.TabIndex = 60
        Me.Label11.Text = "The first line of your comments will show on the main chart window.  If you enter " & _
            "comments with the newest at the top, you will always see the latest on the main c" & _
            "hart window."
        '
        'chkAutoCopyToHoldings
        '
        Me.chkAutoCopyToHoldings.BackColor = System.Drawing.Color.Transparent
        Me.chkAutoCopyToHoldings.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAutoCopyToHoldings.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAutoCopyToHoldings.Location = New System.Drawing.Point(473, 39)
        Me.chkAutoCopyToHoldings.Name = "chkAutoCopyToHoldings"
        Me.chkAutoCopyToHoldings.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAutoCopyToHoldings.Size = New System.Drawing.Size(173, 53)
        Me.chkAutoCopyToHoldings.TabIndex = 175
        Me.chkAutoCopyToHoldings.Text = "Maintain qty and price using transactions"
        Me.chkAutoCopyToHoldings.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame3.BackColor = System.Drawing.Color.Transparent
        Me.Frame3.Controls.Add(Me.txtCGVI)
        Me.Frame3.Controls.Add(Me.txtEPSGrowth)
        Me.Frame3.Controls.Add(Me.txtPE)
        Me.Frame3.Controls.Add(Me.txtDiv0)
        Me.Frame3.Controls.Add(Me.txtDebtEquity)
        Me.Frame3.Controls.Add(Me.txtDiv1)
        Me.Frame3.Controls.Add(Me.txtIssuedShares)
        Me.Frame3.Controls.Add(Me.txtLastNTA)
        Me.Frame3.Controls.Add(Me.txtYld)
        Me.Frame3.Controls.Add(Me.TxtEarn)
        Me.Frame3.Controls.Add(Me.txtNTA)
        Me.Frame3.Controls.Add(Me.txtROE)
        Me.Frame3.Controls.Add(Me.Label36)
        Me.Frame3.Controls.Add(Me.lblEPSGrowth)
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.Controls.Add(Me._Label7_0)
        Me.Frame3.Controls.Add(Me.Label12)
        Me.Frame3.Controls.Add(Me._Label7_1)
        Me.Frame3.Controls.Add(Me._Label19_1)
        Me.Frame3.Controls.Add(Me.lblExDivDate1)
        Me.Frame3.Controls.Add(Me.lblExDivDate0)
        Me.Frame3.Controls.Add(Me.lblMarketCap)
        Me.Frame3.Controls.Add(Me.lblIssuedShares)
        Me.Frame3.Controls.Add(Me.lblMarketCapLab)
        Me.Frame3.Controls.Add(Me.Label10)
        Me.Frame3.Controls.Add(Me.Label6)
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.Controls.Add(Me._Label19_0)
        Me.Frame3.Controls.Add(Me.Label18)
        Me.Frame3.Controls.Add(Me.lblROE)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(21, 16)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(625, 249)
        Me.Frame3.TabIndex = 47
        Me.Frame3.TabStop = False
        '
        'txtCGVI
        '
        Me.txtCGVI.AcceptsReturn = True
        Me.txtCGVI.BackColor = System.Drawing.SystemColors.Window
        Me.txtCGVI.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCGVI.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCGVI.Location = New System.Drawing.Point(342, 166)
        Me.txtCGVI.MaxLength = 0
        Me.txtCGVI.Name = "txtCGVI"
        Me.txtCGVI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCGVI.Size = New System.Drawing.Size(72, 22)
        Me.txtCGVI.TabIndex = 191
        Me.txtCGVI.Text = "0"
        Me.txtCGVI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEPSGrowth
        '
        Me.txtEPSGrowth.AcceptsReturn = True
        Me.txtEPSGrowth.BackColor = System.Drawing.SystemColors.Window
        Me.txtEPSGrowth.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEPSGrowth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEPSGrowth.Location = New System.Drawing.Point(342, 109)
        Me.txtEPSGrowth.MaxLength = 0
        Me.txtEPSGrowth.Name = "txtEPSGrowth"
        Me.txtEPSGrowth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEPSGrowth.Size = New System.Drawing.Size(72, 22)
        Me.txtEPSGrowth.TabIndex = 189
        Me.txtEPSGrowth.Text = "0"
        Me.txtEPSGrowth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtPE
        '
        Me.txtPE.AcceptsReturn = True
        Me.txtPE.BackColor = System.Drawing.SystemColors.Window
        Me.txtPE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPE.Location = New System.Drawing.Point(342, 80)
        Me.txtPE.MaxLength = 0
        Me.txtPE.Name = "txtPE"
        Me.txtPE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPE.Size = New System.Drawing.Size(72, 22)
        Me.txtPE.TabIndex = 188
        Me.txtPE.Text = "0"
        Me.txtPE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDiv0
        '
        Me.txtDiv0.AcceptsReturn = True
        Me.txtDiv0.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiv0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDiv0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDiv0.Location = New System.Drawing.Point(342, 18)
        Me.txtDiv0.MaxLength = 0
        Me.txtDiv0.Name = "txtDiv0"
        Me.txtDiv0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDiv0.Size = New System.Drawing.Size(72, 22)
        Me.txtDiv0.TabIndex = 187
        Me.txtDiv0.Text = "0"
        Me.txtDiv0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDebtEquity
        '
        Me.txtDebtEquity.AcceptsReturn = True
        Me.txtDebtEquity.BackColor = System.Drawing.SystemColors.Window
        Me.txtDebtEquity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDebtEquity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDebtEquity.Location = New System.Drawing.Point(342, 138)
        Me.txtDebtEquity.MaxLength = 0
        Me.txtDebtEquity.Name = "txtDebtEquity"
        Me.txtDebtEquity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDebtEquity.Size = New System.Drawing.Size(72, 22)
        Me.txtDebtEquity.TabIndex = 186
        Me.txtDebtEquity.Text = "0"
        Me.txtDebtEquity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDiv1
        '
        Me.txtDiv1.AcceptsReturn = True
        Me.txtDiv1.BackColor = System.Drawing.SystemColors.Window
        Me.txtDiv1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDiv1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDiv1.Location = New System.Drawing.Point(342, 49)
        Me.txtDiv1.MaxLength = 0
        Me.txtDiv1.Name = "txtDiv1"
        Me.txtDiv1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDiv1.Size = New System.Drawing.Size(72, 22)
        Me.txtDiv1.TabIndex = 185
        Me.txtDiv1.Text = "0"
        Me.txtDiv1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtIssuedShares
        '
        Me.txtIssuedShares.AcceptsReturn = True
        Me.txtIssuedShares.BackColor = System.Drawing.SystemColors.Window
        Me.txtIssuedShares.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIssuedShares.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIssuedShares.Location = New System.Drawing.Point(133, 167)
        Me.txtIssuedShares.MaxLength = 0
        Me.txtIssuedShares.Name = "txtIssuedShares"
        Me.txtIssuedShares.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIssuedShares.Size = New System.Drawing.Size(99, 22)
        Me.txtIssuedShares.TabIndex = 153
        Me.txtIssuedShares.Text = "0"
        Me.txtIssuedShares.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtLastNTA
        '
        Me.txtLastNTA.AcceptsReturn = True
        Me.txtLastNTA.BackColor = System.Drawing.SystemColors.Window
        Me.txtLastNTA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLastNTA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLastNTA.Location = New System.Drawing.Point(133, 108)
        Me.txtLastNTA.MaxLength = 0
        Me.txtLastNTA.Name = "txtLastNTA"
        Me.txtLastNTA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLastNTA.Size = New System.Drawing.Size(67, 22)
        Me.txtLastNTA.TabIndex = 137
        Me.txtLastNTA.Text = "0"
        Me.txtLastNTA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtYld
        '
        Me.txtYld.AcceptsReturn = True
        Me.txtYld.BackColor = System.Drawing.SystemColors.Window
        Me.txtYld.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtYld.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtYld.Location = New System.Drawing.Point(133, 18)
        Me.txtYld.MaxLength = 0
        Me.txtYld.Name = "txtYld"
        Me.txtYld.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtYld.Size = New System.Drawing.Size(67, 22)
        Me.txtYld.TabIndex = 51
        Me.txtYld.Text = "0"
        Me.txtYld.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtEarn
        '
        Me.TxtEarn.AcceptsReturn = True
        Me.TxtEarn.BackColor = System.Drawing.SystemColors.Window
        Me.TxtEarn.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtEarn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtEarn.Location = New System.Drawing.Point(133, 48)
        Me.TxtEarn.MaxLength = 0
        Me.TxtEarn.Name = "TxtEarn"
        Me.TxtEarn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtEarn.Size = New System.Drawing.Size(67, 22)
        Me.TxtEarn.TabIndex = 50
        Me.TxtEarn.Text = "0"
        Me.TxtEarn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtNTA
        '
        Me.txtNTA.AcceptsReturn = True
        Me.txtNTA.BackColor = System.Drawing.SystemColors.Window
        Me.txtNTA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNTA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNTA.Location = New System.Drawing.Point(133, 78)
        Me.txtNTA.MaxLength = 0
        Me.txtNTA.Name = "txtNTA"
        Me.txtNTA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNTA.Size = New System.Drawing.Size(67, 22)
        Me.txtNTA.TabIndex = 49
        Me.txtNTA.Text = "0"
        Me.txtNTA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtROE
        '
        Me.txtROE.AcceptsReturn = True
        Me.txtROE.BackColor = System.Drawing.SystemColors.Window
        Me.txtROE.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtROE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtROE.Location = New System.Drawing.Point(133, 138)
        Me.txtROE.MaxLength = 0
        Me.txtROE.Name = "txtROE"
        Me.txtROE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtROE.Size = New System.Drawing.Size(67, 22)
        Me.txtROE.TabIndex = 48
        Me.txtROE.Text = "0"
        Me.txtROE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(286, 170)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(50, 21)
        Me.Label36.TabIndex = 190
        Me.Label36.Text = "CGVI:"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblEPSGrowth
        '
        Me.lblEPSGrowth.BackColor = System.Drawing.Color.Transparent
        Me.lblEPSGrowth.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEPSGrowth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEPSGrowth.Location = New System.Drawing.Point(231, 112)
        Me.lblEPSGrowth.Name = "lblEPSGrowth"
        Me.lblEPSGrowth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEPSGrowth.Size = New System.Drawing.Size(105, 21)
        Me.lblEPSGrowth.TabIndex = 184
        Me.lblEPSGrowth.Text = "EPS Growth:"
        Me.lblEPSGrowth.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(255, 83)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(81, 21)
        Me.Label9.TabIndex = 183
        Me.Label9.Text = "P/E Ratio:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label7_0
        '
        Me._Label7_0.BackColor = System.Drawing.Color.Transparent
        Me._Label7_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label7_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label7_0.Location = New System.Drawing.Point(251, 21)
        Me._Label7_0.Name = "_Label7_0"
        Me._Label7_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label7_0.Size = New System.Drawing.Size(85, 21)
        Me._Label7_0.TabIndex = 182
        Me._Label7_0.Text = "Dividend:"
        Me._Label7_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(250, 142)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(86, 21)
        Me.Label12.TabIndex = 181
        Me.Label12.Text = "Debt/Equity:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label7_1
        '
        Me._Label7_1.BackColor = System.Drawing.Color.Transparent
        Me._Label7_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label7_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label7_1.Location = New System.Drawing.Point(260, 51)
        Me._Label7_1.Name = "_Label7_1"
        Me._Label7_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label7_1.Size = New System.Drawing.Size(76, 21)
        Me._Label7_1.TabIndex = 180
        Me._Label7_1.Text = "Dividend2:"
        Me._Label7_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label19_1
        '
        Me._Label19_1.BackColor = System.Drawing.Color.Transparent
        Me._Label19_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label19_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label19_1.Location = New System.Drawing.Point(420, 51)
        Me._Label19_1.Name = "_Label19_1"
        Me._Label19_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label19_1.Size = New System.Drawing.Size(42, 25)
        Me._Label19_1.TabIndex = 177
        Me._Label19_1.Text = "on"
        Me._Label19_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblExDivDate1
        '
        Me.lblExDivDate1.BackColor = System.Drawing.SystemColors.Window
        Me.lblExDivDate1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblExDivDate1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExDivDate1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExDivDate1.Location = New System.Drawing.Point(482, 48)
        Me.lblExDivDate1.Name = "lblExDivDate1"
        Me.lblExDivDate1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExDivDate1.Size = New System.Drawing.Size(117, 22)
        Me.lblExDivDate1.TabIndex = 176
        Me.lblExDivDate1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblExDivDate0
        '
        Me.lblExDivDate0.BackColor = System.Drawing.SystemColors.Window
        Me.lblExDivDate0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblExDivDate0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblExDivDate0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExDivDate0.Location = New System.Drawing.Point(482, 19)
        Me.lblExDivDate0.Name = "lblExDivDate0"
        Me.lblExDivDate0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblExDivDate0.Size = New System.Drawing.Size(117, 21)
        Me.lblExDivDate0.TabIndex = 156
        Me.lblExDivDate0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMarketCap
        '
        Me.lblMarketCap.BackColor = System.Drawing.SystemColors.Control
        Me.lblMarketCap.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMarketCap.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMarketCap.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMarketCap.Location = New System.Drawing.Point(537, 169)
        Me.lblMarketCap.Name = "lblMarketCap"
        Me.lblMarketCap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMarketCap.Size = New System.Drawing.Size(99, 24)
        Me.lblMarketCap.TabIndex = 155
        Me.lblMarketCap.Text = "0"
        Me.lblMarketCap.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblIssuedShares
        '
        Me.lblIssuedShares.BackColor = System.Drawing.Color.Transparent
        Me.lblIssuedShares.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIssuedShares.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIssuedShares.Location = New System.Drawing.Point(19, 175)
        Me.lblIssuedShares.Name = "lblIssuedShares"
        Me.lblIssuedShares.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIssuedShares.Size = New System.Drawing.Size(109, 31)
        Me.lblIssuedShares.TabIndex = 154
        Me.lblIssuedShares.Text = "Issued Shares:"
        Me.lblIssuedShares.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblMarketCapLab
        '
        Me.lblMarketCapLab.BackColor = System.Drawing.Color.Transparent
        Me.lblMarketCapLab.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMarketCapLab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMarketCapLab.Location = New System.Drawing.Point(432, 170)
        Me.lblMarketCapLab.Name = "lblMarketCapLab"
        Me.lblMarketCapLab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMarketCapLab.Size = New System.Drawing.Size(99, 24)
        Me.lblMarketCapLab.TabIndex = 152
        Me.lblMarketCapLab.Text = "Market Cap:"
        Me.lblMarketCapLab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(42, 117)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(86, 21)
        Me.Label10.TabIndex = 138
        Me.Label10.Text = "Last NTA:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(72, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(56, 21)
        Me.Label6.TabIndex = 56
        Me.Label6.Text = "Yield:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(22, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(106, 21)
        Me.Label8.TabIndex = 55
        Me.Label8.Text = "Earnings P/S:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Label19_0
        '
        Me._Label19_0.BackColor = System.Drawing.Color.Transparent
        Me._Label19_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label19_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label19_0.Location = New System.Drawing.Point(428, 21)
        Me._Label19_0.Name = "_Label19_0"
        Me._Label19_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label19_0.Size = New System.Drawing.Size(34, 25)
        Me._Label19_0.TabIndex = 54
        Me._Label19_0.Text = "on"
        Me._Label19_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(41, 81)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(86, 21)
        Me.Label18.TabIndex = 53
        Me.Label18.Text = "NTA:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblROE
        '
        Me.lblROE.BackColor = System.Drawing.Color.Transparent
        Me.lblROE.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblROE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblROE.Location = New System.Drawing.Point(42, 147)
        Me.lblROE.Name = "lblROE"
        Me.lblROE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblROE.Size = New System.Drawing.Size(86, 21)
        Me.lblROE.TabIndex = 52
        Me.lblROE.Text = "ROE:"
        Me.lblROE.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Frame6
        '
        Me.Frame6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame6.BackColor = System.Drawing.Color.Transparent
        Me.Frame6.Controls.Add(Me.txtSector)
        Me.Frame6.Controls.Add(Me.lblMarketSector)
        Me.Frame6.Controls.Add(Me.cmdCompanyAnnounce)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(21, 271)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame6.Size = New System.Drawing.Size(622, 47)
        Me.Frame6.TabIndex = 44
        Me.Frame6.TabStop = False
        '
        'txtSector
        '
        Me.txtSector.AcceptsReturn = True
        Me.txtSector.BackColor = System.Drawing.SystemColors.Window
        Me.txtSector.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSector.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSector.Location = New System.Drawing.Point(6, 16)
        Me.txtSector.MaxLength = 0
        Me.txtSector.Name = "txtSector"
        Me.txtSector.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSector.Size = New System.Drawing.Size(115, 22)
        Me.txtSector.TabIndex = 45
        Me.txtSector.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblMarketSector
        '
        Me.lblMarketSector.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblMarketSector.BackColor = System.Drawing.Color.Transparent
        Me.lblMarketSector.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMarketSector.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMarketSector.Location = New System.Drawing.Point(127, 18)
        Me.lblMarketSector.Name = "lblMarketSector"
        Me.lblMarketSector.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMarketSector.Size = New System.Drawing.Size(278, 22)
        Me.lblMarketSector.TabIndex = 46
        Me.lblMarketSector.Text = "Market Sector:"
        Me.lblMarketSector.UseMnemonic = False
        '
        'lblCode
        '
        Me.lblCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCode.BackColor = System.Drawing.SystemColors.Control
        Me.lblCode.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblCode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCode.Location = New System.Drawing.Point(190, 405)
        Me.lblCode.Name = "lblCode"
        Me.lblCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblCode.Size = New System.Drawing.Size(122, 22)
        Me.lblCode.TabIndex = 17
        Me.lblCode.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblCode.UseMnemonic = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabHoldings)
        Me.TabControl1.Controls.Add(Me.TabFundamentals)
        Me.TabControl1.Controls.Add(Me.TabWatch)
        Me.TabControl1.Controls.Add(Me.TabIndices)
        Me.TabControl1.Controls.Add(Me.tabOptions)
        Me.TabControl1.Controls.Add(Me.TabComments)
        Me.TabControl1.Controls.Add(Me.tabNews)
        Me.TabControl1.Location = New System.Drawing.Point(11, 31)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(670, 364)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.TabControl1.TabIndex = 105
        '
        'TabHoldings
        '
        Me.TabHoldings.Controls.Add(Me.chkAutoCopyToHoldings)
        Me.TabHoldings.Controls.Add(Me.txtCalcBreakeven)
        Me.TabHoldings.Controls.Add(Me.txtMultiplier)
        Me.TabHoldings.Controls.Add(Me.Label1)
        Me.TabHoldings.Controls.Add(Me.txtBreakEven)
        Me.TabHoldings.Controls.Add(Me.Label2)
        Me.TabHoldings.Controls.Add(Me.txtTargetBuy)
        Me.TabHoldings.Controls.Add(Me.lblPotLossLbl)
        Me.TabHoldings.Controls.Add(Me.frameStoploss)
        Me.TabHoldings.Controls.Add(Me.lblPotentialLoss)
        Me.TabHoldings.Controls.Add(Me.Frame1)
        Me.TabHoldings.Controls.Add(Me.lblSellLine)
        Me.TabHoldings.Controls.Add(Me.txtSellLine)
        Me.TabHoldings.Controls.Add(Me.lbl1)
        Me.TabHoldings.Controls.Add(Me.txtTotalHolding)
        Me.TabHoldings.Controls.Add(Me.lblPotentialProfit)
        Me.TabHoldings.Controls.Add(Me.txtTotalPaid)
        Me.TabHoldings.Controls.Add(Me.lblPercentage)
        Me.TabHoldings.Controls.Add(Me.lblGrossProfit)
        Me.TabHoldings.Controls.Add(Me.Label34)
        Me.TabHoldings.Controls.Add(Me.Label5)
        Me.TabHoldings.Controls.Add(Me.Label27)
        Me.TabHoldings.Controls.Add(Me.lblDate)
        Me.TabHoldings.Controls.Add(Me.Label26)
        Me.TabHoldings.Controls.Add(Me.lblCurrentValue)
        Me.TabHoldings.Controls.Add(Me.lblTargetBuy)
        Me.TabHoldings.Controls.Add(Me.Label4)
        Me.TabHoldings.Location = New System.Drawing.Point(4, 25)
        Me.TabHoldings.Name = "TabHoldings"
        Me.TabHoldings.Padding = New System.Windows.Forms.Padding(3)
        Me.TabHoldings.Size = New System.Drawing.Size(662, 335)
        Me.TabHoldings.TabIndex = 5
        Me.TabHoldings.Text = "Holdings"
        Me.TabHoldings.UseVisualStyleBackColor = True
        '
        'TabFundamentals
        '
        Me.TabFundamentals.Controls.Add(Me.Frame3)
        Me.TabFundamentals.Controls.Add(Me.Frame6)
        Me.TabFundamentals.Location = New System.Drawing.Point(4, 25)
        Me.TabFundamentals.Name = "TabFundamentals"
        Me.TabFundamentals.Padding = New System.Windows.Forms.Padding(3)
        Me.TabFundamentals.Size = New System.Drawing.Size(662, 335)
        Me.TabFundamentals.TabIndex = 4
        Me.TabFundamentals.Text = "Fundamentals"
        Me.TabFundamentals.UseVisualStyleBackColor = True
        '
        'TabWatch
        '
        Me.TabWatch.Controls.Add(Me.Label39)
        Me.TabWatch.Controls.Add(Me.ListWatch)
        Me.TabWatch.Controls.Add(Me.cmdSelectAllWatch)
        Me.TabWatch.Controls.Add(Me.cmdEditWatchlists)
        Me.TabWatch.Controls.Add(Me.cmdClearAllWatch)
        Me.TabWatch.Location = New System.Drawing.Point(4, 25)
        Me.TabWatch.Name = "TabWatch"
        Me.TabWatch.Padding = New System.Windows.Forms.Padding(3)
        Me.TabWatch.Size = New System.Drawing.Size(662, 335)
        Me.TabWatch.TabIndex = 7
        Me.TabWatch.Text = "Watchlists"
        Me.TabWatch.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(159, 19)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(292, 17)
        Me.Label39.TabIndex = 152
        Me.Label39.Text = "Select the watchlists this company belongs to"
        '
        'ListWatch
        '
        Me.ListWatch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListWatch.CheckOnClick = True
        Me.ListWatch.FormattingEnabled = True
        Me.ListWatch.Location = New System.Drawing.Point(32, 48)
        Me.ListWatch.MultiColumn = True
        Me.ListWatch.Name = "ListWatch"
        Me.ListWatch.Size = New System.Drawing.Size(471, 225)
        Me.ListWatch.Sorted = True
        Me.ListWatch.TabIndex = 151
        Me.ListWatch.ThreeDCheckBoxes = True
        '
        'cmdEditWatchlists
        '
        Me.cmdEditWatchlists.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEditWatchlists.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEditWatchlists.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEditWatchlists.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEditWatchlists.Location = New System.Drawing.Point(518, 157)
        Me.cmdEditWatchlists.Name = "cmdEditWatchlists"
        Me.cmdEditWatchlists.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEditWatchlists.Size = New System.Drawing.Size(117, 27)
        Me.cmdEditWatchlists.TabIndex = 149
        Me.cmdEditWatchlists.Text = "Edit Watchlists"
        Me.cmdEditWatchlists.UseVisualStyleBackColor = True
        '
        'TabIndices
        '
        Me.TabIndices.Controls.Add(Me.Frame4)
        Me.TabIndices.Location = New System.Drawing.Point(4, 25)
        Me.TabIndices.Name = "TabIndices"
        Me.TabIndices.Padding = New System.Windows.Forms.Padding(3)
        Me.TabIndices.Size = New System.Drawing.Size(662, 335)
        Me.TabIndices.TabIndex = 1
        Me.TabIndices.Text = "Indices"
        Me.TabIndices.UseVisualStyleBackColor = True
        '
        'tabOptions
        '
        Me.tabOptions.Controls.Add(Me._Frame_2)
        Me.tabOptions.Location = New System.Drawing.Point(4, 25)
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOptions.Size = New System.Drawing.Size(662, 335)
        Me.tabOptions.TabIndex = 3
        Me.tabOptions.Text = "Options"
        Me.tabOptions.UseVisualStyleBackColor = True
        '
        'TabComments
        '
        Me.TabComments.Controls.Add(Me.txtComments)
        Me.TabComments.Controls.Add(Me.Label11)
        Me.TabComments.Location = New System.Drawing.Point(4, 25)
        Me.TabComments.Name = "TabComments"
        Me.TabComments.Padding = New System.Windows.Forms.Padding(3)
        Me.TabComments.Size = New System.Drawing.Size(662, 335)
        Me.TabComments.TabIndex = 2
        Me.TabComments.Text = "Comments"
        Me.TabComments.UseVisualStyleBackColor = True
        '
        'tabNews
        '
        Me.tabNews.Controls.Add(Me.ListNews)
        Me.tabNews.Location = New System.Drawing.Point(4, 25)
        Me.tabNews.Name = "tabNews"
        Me.tabNews.Padding = New System.Windows.Forms.Padding(3)
        Me.tabNews.Size = New System.Drawing.Size(662, 335)
        Me.tabNews.TabIndex = 8
        Me.tabNews.Text = "News"
        Me.tabNews.UseVisualStyleBackColor = True
        '
        'ListNews
        '
        Me.ListNews.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListNews.BackColor = System.Drawing.SystemColors.Window
        Me.ListNews.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDate, Me.colNews})
        Me.ListNews.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListNews.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListNews.FullRowSelect = True
        Me.ListNews.Location = New System.Drawing.Point(18, 16)
        Me.ListNews.Name = "ListNews"
        Me.ListNews.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListNews.Size = New System.Drawing.Size(654, 284)
        Me.ListNews.TabIndex = 171
        Me.ListNews.UseCompatibleStateImageBehavior = False
        Me.ListNews.View = System.Windows.Forms.View.Details
        '
        'colDate
        '
        Me.colDate.Text = "Date"
        Me.colDate.Width = 124
        '
        'colNews
        '
        Me.colNews.Text = "News"
        Me.colNews.Width = 450
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ViewToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(686, 28)
        Me.MenuStrip1.TabIndex = 106
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmImportFiles, Me.ToolStripSeparator1, Me.tsmImportTransactions, Me.tsmExportTransactions})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(44, 24)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'tsmImportFiles
        '
        Me.tsmImportFiles.Name = "tsmImportFiles"
        Me.tsmImportFiles.Size = New System.Drawing.Size(209, 24)
        Me.tsmImportFiles.Text = "Import price file(s)"
        Me.tsmImportFiles.ToolTipText = "This routine allows you to import one or more tickerless data files, assigning t" & _
            "he data to the selected company"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(206, 6)
        '
        'tsmImportTransactions
        '
        Me.tsmImportTransactions.Name = "tsmImportTransactions"
        Me.tsmImportTransactions.Size = New System.Drawing.Size(209, 24)
        Me.tsmImportTransactions.Text = "Import Transactions"
        '
        'tsmExportTransactions
        '
        Me.tsmExportTransactions.Name = "tsmExportTransactions"
        Me.tsmExportTransactions.Size = New System.Drawing.Size(209, 24)
        Me.tsmExportTransactions.Text = "Export Transactions"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmTransactions, Me.tsmListView, Me.tsmSectorList})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(53, 24)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'tsmTransactions
        '
        Me.tsmTransactions.Name = "tsmTransactions"
        Me.tsmTransactions.Size = New System.Drawing.Size(168, 24)
        Me.tsmTransactions.Text = "Transactions"
        '
        'tsmListView
        '
        Me.tsmListView.Name = "tsmListView"
        Me.tsmListView.Size = New System.Drawing.Size(168, 24)
        Me.tsmListView.Text = "List view"
        '
        'tsmSectorList
        '
        Me.tsmSectorList.Name = "tsmSectorList"
        Me.tsmSectorList.Size = New System.Drawing.Size(168, 24)
        Me.tsmSectorList.Text = "List of sectors"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowHelpToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(53, 24)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ShowHelpToolStripMenuItem
        '
        Me.ShowHelpToolStripMenuItem.Name = "ShowHelpToolStripMenuItem"
        Me.ShowHelpToolStripMenuItem.Size = New System.Drawing.Size(152, 24)
        Me.ShowHelpToolStripMenuItem.Text = "Show Help"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssStatus, Me.tssProgress})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 470)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(686, 25)
        Me.StatusStrip1.TabIndex = 107
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssStatus
        '
        Me.tssStatus.Name = "tssStatus"
        Me.tssStatus.Size = New System.Drawing.Size(25, 20)
        Me.tssStatus.Text = "    "
        '
        'tssProgress
        '
        Me.tssProgress.Name = "tssProgress"
        Me.tssProgress.Size = New System.Drawing.Size(200, 19)
        Me.tssProgress.Visible = False
        '
        'cmdPrevTicker
        '
        Me.cmdPrevTicker.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdPrevTicker.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrevTicker.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPrevTicker.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrevTicker.Location = New System.Drawing.Point(113, 400)
        Me.cmdPrevTicker.Name = "cmdPrevTicker"
        Me.cmdPrevTicker.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPrevTicker.Size = New System.Drawing.Size(71, 27)
        Me.cmdPrevTicker.TabIndex = 10
        Me.cmdPrevTicker.Text = "<- &Code"
        Me.cmdPrevTicker.UseVisualStyleBackColor = True
        '
        'cmdNextTicker
        '
        Me.cmdNextTicker.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNextTicker.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNextTicker.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNextTicker.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNextTicker.Location = New System.Drawing.Point(512, 400)
        Me.cmdNextTicker.Name = "cmdNextTicker"
        Me.cmdNextTicker.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNextTicker.Size = New System.Drawing.Size(71, 27)
        Me.cmdNextTicker.TabIndex = 11
        Me.cmdNextTicker.Text = "&Code ->"
        Me.cmdNextTicker.UseVisualStyleBackColor = True
        '
        'frmCompanyDetails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(686, 495)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.txtCompanyTitle)
        Me.Controls.Add(Me.cmdNextTicker)
        Me.Controls.Add(Me.cmdNextHolding)
        Me.Controls.Add(Me.cmdPrevTicker)
        Me.Controls.Add(Me.cmdPrevHolding)
        Me.Controls.Add(Me.cmdSaveandExit)
        Me.Controls.Add(Me.lblCode)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 28)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(704, 540)
        Me.Name = "frmCompanyDetails"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Share Holding Details"
        Me.frameStoploss.ResumeLayout(False)
        Me.frameStoploss.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me._Frame_2.ResumeLayout(False)
        Me._Frame_2.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabHoldings.ResumeLayout(False)
        Me.TabHoldings.PerformLayout()
        Me.TabFundamentals.ResumeLayout(False)
        Me.TabWatch.ResumeLayout(False)
        Me.TabWatch.PerformLayout()
        Me.TabIndices.ResumeLayout(False)
        Me.tabOptions.ResumeLayout(False)
        Me.TabComments.ResumeLayout(False)
        Me.TabComments.PerformLayout()
        Me.tabNews.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
