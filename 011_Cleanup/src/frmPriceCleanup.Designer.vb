<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPriceCleanup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdExit As System.Windows.Forms.Button
    Public WithEvents cmdDelZeroVol As System.Windows.Forms.Button
    Public WithEvents cmdClearSectors As System.Windows.Forms.Button
    Public WithEvents cmdZeroStoploss As System.Windows.Forms.Button
    Public WithEvents cmdEraseDatabase As System.Windows.Forms.Button
    Public WithEvents cmdClearUnwanted As System.Windows.Forms.Button
    Public WithEvents cmdClearIntraDay As System.Windows.Forms.Button
    Public WithEvents cmdCompactDB As System.Windows.Forms.Button
    Public WithEvents cmdWipeOrphan As System.Windows.Forms.Button
    Public WithEvents cmdEraseWith0Price As System.Windows.Forms.Button
    Public WithEvents cmdDelCompWithoutPrices As System.Windows.Forms.Button
    Public WithEvents cmdEraseOldCo As System.Windows.Forms.Button
    Public WithEvents txtDeleteThisCode As System.Windows.Forms.TextBox
    Public WithEvents cmdEraseCompany As System.Windows.Forms.Button
    Public WithEvents cmdDelComp As System.Windows.Forms.Button
    Public WithEvents cmdEraseLongCodes As System.Windows.Forms.Button
    Public WithEvents txtDelLongerThan As System.Windows.Forms.TextBox
    Public WithEvents lblOldCoDate As System.Windows.Forms.Label
    Public WithEvents _Label13_22 As System.Windows.Forms.Label
    Public WithEvents txtBeforeDateTicker As System.Windows.Forms.TextBox
    Public WithEvents cmdEraseBeforeWithTicker As System.Windows.Forms.Button
    Public WithEvents lblBeforeDateAndTicker As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents cmdEraseAfter As System.Windows.Forms.Button
    Public WithEvents cmdEraseBefore As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents optIntradayPrices As System.Windows.Forms.RadioButton
    Public WithEvents optEODPrices As System.Windows.Forms.RadioButton
    Public WithEvents txtStartTime As System.Windows.Forms.TextBox
    Public WithEvents txtEndTime As System.Windows.Forms.TextBox
    Public WithEvents cmdClearIntradayBetweenTimes As System.Windows.Forms.Button
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents lblEraseOnDate As System.Windows.Forms.Label
    Public WithEvents lblBeforeThisDate As System.Windows.Forms.Label
    Public WithEvents lblAfterThisDate As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tssStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chkDoNotEraseCoWithTrans As System.Windows.Forms.CheckBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdDelZeroVol = New System.Windows.Forms.Button
        Me.cmdClearSectors = New System.Windows.Forms.Button
        Me.cmdEraseDatabase = New System.Windows.Forms.Button
        Me.cmdClearUnwanted = New System.Windows.Forms.Button
        Me.cmdClearIntraDay = New System.Windows.Forms.Button
        Me.cmdCompactDB = New System.Windows.Forms.Button
        Me.cmdWipeOrphan = New System.Windows.Forms.Button
        Me.cmdEraseWith0Price = New System.Windows.Forms.Button
        Me.cmdDelCompWithoutPrices = New System.Windows.Forms.Button
        Me.cmdEraseOldCo = New System.Windows.Forms.Button
        Me.cmdEraseCompany = New System.Windows.Forms.Button
        Me.cmdDelComp = New System.Windows.Forms.Button
        Me.cmdEraseLongCodes = New System.Windows.Forms.Button
        Me.txtDelLongerThan = New System.Windows.Forms.TextBox
        Me.cmdEraseBeforeWithTicker = New System.Windows.Forms.Button
        Me.cmdEraseAfter = New System.Windows.Forms.Button
        Me.cmdEraseBefore = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.optIntradayPrices = New System.Windows.Forms.RadioButton
        Me.optEODPrices = New System.Windows.Forms.RadioButton
        Me.cmdClearIntradayBetweenTimes = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdZeroStoploss = New System.Windows.Forms.Button
        Me.txtDeleteThisCode = New System.Windows.Forms.TextBox
        Me.lblOldCoDate = New System.Windows.Forms.Label
        Me._Label13_22 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtBeforeDateTicker = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblBeforeDateAndTicker = New System.Windows.Forms.Label
        Me.txtStartTime = New System.Windows.Forms.TextBox
        Me.txtEndTime = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.lblEraseOnDate = New System.Windows.Forms.Label
        Me.lblBeforeThisDate = New System.Windows.Forms.Label
        Me.lblAfterThisDate = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.chkDoNotEraseCoWithTrans = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tssProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.tssStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.Frame1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdDelZeroVol
        '
        Me.cmdDelZeroVol.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelZeroVol.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelZeroVol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelZeroVol.Location = New System.Drawing.Point(21, 156)
        Me.cmdDelZeroVol.Name = "cmdDelZeroVol"
        Me.cmdDelZeroVol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelZeroVol.Size = New System.Drawing.Size(182, 45)
        Me.cmdDelZeroVol.TabIndex = 39
        Me.cmdDelZeroVol.Text = "Delete prices where Volume is Zero"
        Me.ToolTip1.SetToolTip(Me.cmdDelZeroVol, "Deletes prices with zero volume. You get to specify a price cutoff to protect ind" & _
                "ex records (e.g. XAO)")
        Me.cmdDelZeroVol.UseVisualStyleBackColor = True
        '
        'cmdClearSectors
        '
        Me.cmdClearSectors.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClearSectors.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClearSectors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearSectors.Location = New System.Drawing.Point(21, 25)
        Me.cmdClearSectors.Name = "cmdClearSectors"
        Me.cmdClearSectors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClearSectors.Size = New System.Drawing.Size(154, 46)
        Me.cmdClearSectors.TabIndex = 32
        Me.cmdClearSectors.Text = "Clear all sectors"
        Me.ToolTip1.SetToolTip(Me.cmdClearSectors, "Changes the 'sector' value in all companies to 'None'")
        Me.cmdClearSectors.UseVisualStyleBackColor = True
        '
        'cmdEraseDatabase
        '
        Me.cmdEraseDatabase.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEraseDatabase.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEraseDatabase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEraseDatabase.Location = New System.Drawing.Point(244, 207)
        Me.cmdEraseDatabase.Name = "cmdEraseDatabase"
        Me.cmdEraseDatabase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEraseDatabase.Size = New System.Drawing.Size(208, 45)
        Me.cmdEraseDatabase.TabIndex = 28
        Me.cmdEraseDatabase.Text = "Delete ALL prices and ALL companies"
        Me.ToolTip1.SetToolTip(Me.cmdEraseDatabase, "Deletes all companies and alll prices")
        Me.cmdEraseDatabase.UseVisualStyleBackColor = True
        '
        'cmdClearUnwanted
        '
        Me.cmdClearUnwanted.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClearUnwanted.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClearUnwanted.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearUnwanted.Location = New System.Drawing.Point(244, 156)
        Me.cmdClearUnwanted.Name = "cmdClearUnwanted"
        Me.cmdClearUnwanted.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClearUnwanted.Size = New System.Drawing.Size(208, 45)
        Me.cmdClearUnwanted.TabIndex = 27
        Me.cmdClearUnwanted.Text = "Clear unwanted stocks using external 'keep' list"
        Me.ToolTip1.SetToolTip(Me.cmdClearUnwanted, "Hint: if you 'export all codes' first, you can rename and edit that file to creat" & _
                "e your wanted list.")
        Me.cmdClearUnwanted.UseVisualStyleBackColor = True
        '
        'cmdClearIntraDay
        '
        Me.cmdClearIntraDay.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClearIntraDay.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClearIntraDay.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearIntraDay.Location = New System.Drawing.Point(21, 102)
        Me.cmdClearIntraDay.Name = "cmdClearIntraDay"
        Me.cmdClearIntraDay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClearIntraDay.Size = New System.Drawing.Size(182, 45)
        Me.cmdClearIntraDay.TabIndex = 26
        Me.cmdClearIntraDay.Text = "Clear all Intra-Day prices"
        Me.ToolTip1.SetToolTip(Me.cmdClearIntraDay, "Deletes all intraday prices from your database")
        Me.cmdClearIntraDay.UseVisualStyleBackColor = True
        '
        'cmdCompactDB
        '
        Me.cmdCompactDB.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCompactDB.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCompactDB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCompactDB.Location = New System.Drawing.Point(370, 26)
        Me.cmdCompactDB.Name = "cmdCompactDB"
        Me.cmdCompactDB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCompactDB.Size = New System.Drawing.Size(168, 45)
        Me.cmdCompactDB.TabIndex = 25
        Me.cmdCompactDB.Text = "Compact/Rebuild the database"
        Me.ToolTip1.SetToolTip(Me.cmdCompactDB, "Re-orders all prices and companies")
        Me.cmdCompactDB.UseVisualStyleBackColor = True
        '
        'cmdWipeOrphan
        '
        Me.cmdWipeOrphan.BackColor = System.Drawing.SystemColors.Control
        Me.cmdWipeOrphan.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdWipeOrphan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdWipeOrphan.Location = New System.Drawing.Point(244, 102)
        Me.cmdWipeOrphan.Name = "cmdWipeOrphan"
        Me.cmdWipeOrphan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdWipeOrphan.Size = New System.Drawing.Size(208, 45)
        Me.cmdWipeOrphan.TabIndex = 24
        Me.cmdWipeOrphan.Text = "Erase 'Orphan' prices"
        Me.ToolTip1.SetToolTip(Me.cmdWipeOrphan, "Deletes price files which aren't associated with the tickers in your company data" & _
                "base")
        Me.cmdWipeOrphan.UseVisualStyleBackColor = True
        '
        'cmdEraseWith0Price
        '
        Me.cmdEraseWith0Price.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEraseWith0Price.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEraseWith0Price.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEraseWith0Price.Location = New System.Drawing.Point(21, 207)
        Me.cmdEraseWith0Price.Name = "cmdEraseWith0Price"
        Me.cmdEraseWith0Price.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEraseWith0Price.Size = New System.Drawing.Size(182, 45)
        Me.cmdEraseWith0Price.TabIndex = 23
        Me.cmdEraseWith0Price.Text = "Delete ALL prices where O, C, L or H is Zero"
        Me.ToolTip1.SetToolTip(Me.cmdEraseWith0Price, "Deletes prices with invalid open, high, low or close values")
        Me.cmdEraseWith0Price.UseVisualStyleBackColor = True
        '
        'cmdDelCompWithoutPrices
        '
        Me.cmdDelCompWithoutPrices.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelCompWithoutPrices.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelCompWithoutPrices.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelCompWithoutPrices.Location = New System.Drawing.Point(24, 204)
        Me.cmdDelCompWithoutPrices.Name = "cmdDelCompWithoutPrices"
        Me.cmdDelCompWithoutPrices.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelCompWithoutPrices.Size = New System.Drawing.Size(58, 26)
        Me.cmdDelCompWithoutPrices.TabIndex = 40
        Me.cmdDelCompWithoutPrices.Text = "Go"
        Me.ToolTip1.SetToolTip(Me.cmdDelCompWithoutPrices, "The Lack Data list is generated when you perform a scan")
        Me.cmdDelCompWithoutPrices.UseVisualStyleBackColor = True
        '
        'cmdEraseOldCo
        '
        Me.cmdEraseOldCo.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEraseOldCo.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEraseOldCo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEraseOldCo.Location = New System.Drawing.Point(24, 32)
        Me.cmdEraseOldCo.Name = "cmdEraseOldCo"
        Me.cmdEraseOldCo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEraseOldCo.Size = New System.Drawing.Size(58, 26)
        Me.cmdEraseOldCo.TabIndex = 20
        Me.cmdEraseOldCo.Text = "Go"
        Me.ToolTip1.SetToolTip(Me.cmdEraseOldCo, "Allows you to delete delisted and renamed companies")
        Me.cmdEraseOldCo.UseVisualStyleBackColor = True
        '
        'cmdEraseCompany
        '
        Me.cmdEraseCompany.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEraseCompany.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEraseCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEraseCompany.Location = New System.Drawing.Point(24, 118)
        Me.cmdEraseCompany.Name = "cmdEraseCompany"
        Me.cmdEraseCompany.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEraseCompany.Size = New System.Drawing.Size(58, 26)
        Me.cmdEraseCompany.TabIndex = 18
        Me.cmdEraseCompany.Text = "Go"
        Me.ToolTip1.SetToolTip(Me.cmdEraseCompany, "Deletes the selected company and all its price records")
        Me.cmdEraseCompany.UseVisualStyleBackColor = True
        '
        'cmdDelComp
        '
        Me.cmdDelComp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelComp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelComp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelComp.Location = New System.Drawing.Point(24, 164)
        Me.cmdDelComp.Name = "cmdDelComp"
        Me.cmdDelComp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelComp.Size = New System.Drawing.Size(58, 26)
        Me.cmdDelComp.TabIndex = 17
        Me.cmdDelComp.Text = "Go"
        Me.ToolTip1.SetToolTip(Me.cmdDelComp, "The Lack Data list is generated when you perform a scan")
        Me.cmdDelComp.UseVisualStyleBackColor = True
        '
        'cmdEraseLongCodes
        '
        Me.cmdEraseLongCodes.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEraseLongCodes.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEraseLongCodes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEraseLongCodes.Location = New System.Drawing.Point(24, 74)
        Me.cmdEraseLongCodes.Name = "cmdEraseLongCodes"
        Me.cmdEraseLongCodes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEraseLongCodes.Size = New System.Drawing.Size(58, 26)
        Me.cmdEraseLongCodes.TabIndex = 16
        Me.cmdEraseLongCodes.Text = "Go"
        Me.ToolTip1.SetToolTip(Me.cmdEraseLongCodes, "Allows you to clear warrants and options from your database")
        Me.cmdEraseLongCodes.UseVisualStyleBackColor = True
        '
        'txtDelLongerThan
        '
        Me.txtDelLongerThan.AcceptsReturn = True
        Me.txtDelLongerThan.BackColor = System.Drawing.SystemColors.Window
        Me.txtDelLongerThan.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDelLongerThan.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDelLongerThan.Location = New System.Drawing.Point(377, 76)
        Me.txtDelLongerThan.MaxLength = 2
        Me.txtDelLongerThan.Name = "txtDelLongerThan"
        Me.txtDelLongerThan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDelLongerThan.Size = New System.Drawing.Size(33, 22)
        Me.txtDelLongerThan.TabIndex = 15
        Me.txtDelLongerThan.Text = "5"
        Me.txtDelLongerThan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.txtDelLongerThan, "Erases EOD and Intraday.")
        '
        'cmdEraseBeforeWithTicker
        '
        Me.cmdEraseBeforeWithTicker.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEraseBeforeWithTicker.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEraseBeforeWithTicker.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEraseBeforeWithTicker.Location = New System.Drawing.Point(427, 41)
        Me.cmdEraseBeforeWithTicker.Name = "cmdEraseBeforeWithTicker"
        Me.cmdEraseBeforeWithTicker.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEraseBeforeWithTicker.Size = New System.Drawing.Size(59, 30)
        Me.cmdEraseBeforeWithTicker.TabIndex = 34
        Me.cmdEraseBeforeWithTicker.Text = "Go"
        Me.ToolTip1.SetToolTip(Me.cmdEraseBeforeWithTicker, "Deletes all prices earlier than this date")
        Me.cmdEraseBeforeWithTicker.UseVisualStyleBackColor = True
        '
        'cmdEraseAfter
        '
        Me.cmdEraseAfter.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEraseAfter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEraseAfter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdEraseAfter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEraseAfter.Location = New System.Drawing.Point(461, 139)
        Me.cmdEraseAfter.Name = "cmdEraseAfter"
        Me.cmdEraseAfter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEraseAfter.Size = New System.Drawing.Size(57, 24)
        Me.cmdEraseAfter.TabIndex = 9
        Me.cmdEraseAfter.Text = "Go"
        Me.ToolTip1.SetToolTip(Me.cmdEraseAfter, "Deletes all prices later than this date")
        Me.cmdEraseAfter.UseVisualStyleBackColor = True
        '
        'cmdEraseBefore
        '
        Me.cmdEraseBefore.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEraseBefore.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEraseBefore.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdEraseBefore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEraseBefore.Location = New System.Drawing.Point(461, 98)
        Me.cmdEraseBefore.Name = "cmdEraseBefore"
        Me.cmdEraseBefore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEraseBefore.Size = New System.Drawing.Size(57, 24)
        Me.cmdEraseBefore.TabIndex = 8
        Me.cmdEraseBefore.Text = "Go"
        Me.ToolTip1.SetToolTip(Me.cmdEraseBefore, "Deletes all prices earlier than this date")
        Me.cmdEraseBefore.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(461, 56)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(57, 24)
        Me.cmdDelete.TabIndex = 7
        Me.cmdDelete.Text = "Go"
        Me.ToolTip1.SetToolTip(Me.cmdDelete, "Deletes price records with this date")
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'optIntradayPrices
        '
        Me.optIntradayPrices.BackColor = System.Drawing.Color.Transparent
        Me.optIntradayPrices.Cursor = System.Windows.Forms.Cursors.Default
        Me.optIntradayPrices.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optIntradayPrices.Location = New System.Drawing.Point(271, 21)
        Me.optIntradayPrices.Name = "optIntradayPrices"
        Me.optIntradayPrices.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optIntradayPrices.Size = New System.Drawing.Size(117, 27)
        Me.optIntradayPrices.TabIndex = 6
        Me.optIntradayPrices.TabStop = True
        Me.optIntradayPrices.Text = "Intraday Prices"
        Me.ToolTip1.SetToolTip(Me.optIntradayPrices, "The buttons in this frame will act on the INTRADAY price database")
        Me.optIntradayPrices.UseVisualStyleBackColor = False
        '
        'optEODPrices
        '
        Me.optEODPrices.BackColor = System.Drawing.Color.Transparent
        Me.optEODPrices.Checked = True
        Me.optEODPrices.Cursor = System.Windows.Forms.Cursors.Default
        Me.optEODPrices.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEODPrices.Location = New System.Drawing.Point(156, 21)
        Me.optEODPrices.Name = "optEODPrices"
        Me.optEODPrices.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optEODPrices.Size = New System.Drawing.Size(102, 27)
        Me.optEODPrices.TabIndex = 5
        Me.optEODPrices.TabStop = True
        Me.optEODPrices.Text = "Daily Prices"
        Me.ToolTip1.SetToolTip(Me.optEODPrices, "The buttons in this frame will affect the DAILY price database")
        Me.optEODPrices.UseVisualStyleBackColor = False
        '
        'cmdClearIntradayBetweenTimes
        '
        Me.cmdClearIntradayBetweenTimes.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClearIntradayBetweenTimes.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClearIntradayBetweenTimes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdClearIntradayBetweenTimes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClearIntradayBetweenTimes.Location = New System.Drawing.Point(476, 202)
        Me.cmdClearIntradayBetweenTimes.Name = "cmdClearIntradayBetweenTimes"
        Me.cmdClearIntradayBetweenTimes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClearIntradayBetweenTimes.Size = New System.Drawing.Size(57, 24)
        Me.cmdClearIntradayBetweenTimes.TabIndex = 2
        Me.cmdClearIntradayBetweenTimes.Text = "Go"
        Me.ToolTip1.SetToolTip(Me.cmdClearIntradayBetweenTimes, "Allows you to clear intraday prices between two specified times")
        Me.cmdClearIntradayBetweenTimes.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(15, 385)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(77, 37)
        Me.cmdExit.TabIndex = 29
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'cmdZeroStoploss
        '
        Me.cmdZeroStoploss.BackColor = System.Drawing.SystemColors.Control
        Me.cmdZeroStoploss.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdZeroStoploss.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdZeroStoploss.Location = New System.Drawing.Point(197, 26)
        Me.cmdZeroStoploss.Name = "cmdZeroStoploss"
        Me.cmdZeroStoploss.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdZeroStoploss.Size = New System.Drawing.Size(151, 45)
        Me.cmdZeroStoploss.TabIndex = 31
        Me.cmdZeroStoploss.Text = "Zero all stoploss values"
        Me.cmdZeroStoploss.UseVisualStyleBackColor = True
        '
        'txtDeleteThisCode
        '
        Me.txtDeleteThisCode.AcceptsReturn = True
        Me.txtDeleteThisCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtDeleteThisCode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDeleteThisCode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDeleteThisCode.Location = New System.Drawing.Point(345, 120)
        Me.txtDeleteThisCode.MaxLength = 0
        Me.txtDeleteThisCode.Name = "txtDeleteThisCode"
        Me.txtDeleteThisCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDeleteThisCode.Size = New System.Drawing.Size(107, 22)
        Me.txtDeleteThisCode.TabIndex = 19
        Me.txtDeleteThisCode.Text = "TICKER"
        Me.txtDeleteThisCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblOldCoDate
        '
        Me.lblOldCoDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblOldCoDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblOldCoDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOldCoDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOldCoDate.Location = New System.Drawing.Point(409, 32)
        Me.lblOldCoDate.Name = "lblOldCoDate"
        Me.lblOldCoDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOldCoDate.Size = New System.Drawing.Size(107, 24)
        Me.lblOldCoDate.TabIndex = 22
        Me.lblOldCoDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_Label13_22
        '
        Me._Label13_22.BackColor = System.Drawing.Color.Transparent
        Me._Label13_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label13_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label13_22.Location = New System.Drawing.Point(419, 79)
        Me._Label13_22.Name = "_Label13_22"
        Me._Label13_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label13_22.Size = New System.Drawing.Size(114, 21)
        Me._Label13_22.TabIndex = 21
        Me._Label13_22.Text = "letters or more."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(70, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(244, 24)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Erase price records on this date:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.Color.Transparent
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.txtBeforeDateTicker)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.cmdEraseBeforeWithTicker)
        Me.Frame1.Controls.Add(Me.lblBeforeDateAndTicker)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(31, 240)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(502, 80)
        Me.Frame1.TabIndex = 33
        Me.Frame1.TabStop = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(69, 46)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(210, 24)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "AND only with this ticker:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBeforeDateTicker
        '
        Me.txtBeforeDateTicker.AcceptsReturn = True
        Me.txtBeforeDateTicker.BackColor = System.Drawing.SystemColors.Window
        Me.txtBeforeDateTicker.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBeforeDateTicker.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBeforeDateTicker.Location = New System.Drawing.Point(294, 48)
        Me.txtBeforeDateTicker.MaxLength = 0
        Me.txtBeforeDateTicker.Name = "txtBeforeDateTicker"
        Me.txtBeforeDateTicker.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBeforeDateTicker.Size = New System.Drawing.Size(107, 22)
        Me.txtBeforeDateTicker.TabIndex = 36
        Me.txtBeforeDateTicker.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(17, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(262, 24)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Erase prices ON or BEFORE this date"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblBeforeDateAndTicker
        '
        Me.lblBeforeDateAndTicker.BackColor = System.Drawing.SystemColors.Window
        Me.lblBeforeDateAndTicker.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBeforeDateAndTicker.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBeforeDateAndTicker.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBeforeDateAndTicker.Location = New System.Drawing.Point(294, 15)
        Me.lblBeforeDateAndTicker.Name = "lblBeforeDateAndTicker"
        Me.lblBeforeDateAndTicker.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBeforeDateAndTicker.Size = New System.Drawing.Size(107, 24)
        Me.lblBeforeDateAndTicker.TabIndex = 35
        Me.lblBeforeDateAndTicker.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtStartTime
        '
        Me.txtStartTime.AcceptsReturn = True
        Me.txtStartTime.BackColor = System.Drawing.SystemColors.Window
        Me.txtStartTime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStartTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStartTime.Location = New System.Drawing.Point(316, 204)
        Me.txtStartTime.MaxLength = 5
        Me.txtStartTime.Name = "txtStartTime"
        Me.txtStartTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtStartTime.Size = New System.Drawing.Size(57, 22)
        Me.txtStartTime.TabIndex = 4
        Me.txtStartTime.Text = "00:00"
        Me.txtStartTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtEndTime
        '
        Me.txtEndTime.AcceptsReturn = True
        Me.txtEndTime.BackColor = System.Drawing.SystemColors.Window
        Me.txtEndTime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEndTime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEndTime.Location = New System.Drawing.Point(407, 204)
        Me.txtEndTime.MaxLength = 5
        Me.txtEndTime.Name = "txtEndTime"
        Me.txtEndTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEndTime.Size = New System.Drawing.Size(55, 22)
        Me.txtEndTime.TabIndex = 3
        Me.txtEndTime.Text = "07:00"
        Me.txtEndTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(378, 207)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(25, 22)
        Me.Label20.TabIndex = 13
        Me.Label20.Text = "&"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label20.UseMnemonic = False
        '
        'lblEraseOnDate
        '
        Me.lblEraseOnDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblEraseOnDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEraseOnDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEraseOnDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEraseOnDate.Location = New System.Drawing.Point(320, 56)
        Me.lblEraseOnDate.Name = "lblEraseOnDate"
        Me.lblEraseOnDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEraseOnDate.Size = New System.Drawing.Size(119, 24)
        Me.lblEraseOnDate.TabIndex = 12
        Me.lblEraseOnDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBeforeThisDate
        '
        Me.lblBeforeThisDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblBeforeThisDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBeforeThisDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBeforeThisDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBeforeThisDate.Location = New System.Drawing.Point(320, 98)
        Me.lblBeforeThisDate.Name = "lblBeforeThisDate"
        Me.lblBeforeThisDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBeforeThisDate.Size = New System.Drawing.Size(119, 24)
        Me.lblBeforeThisDate.TabIndex = 11
        Me.lblBeforeThisDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAfterThisDate
        '
        Me.lblAfterThisDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblAfterThisDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAfterThisDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblAfterThisDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAfterThisDate.Location = New System.Drawing.Point(320, 139)
        Me.lblAfterThisDate.Name = "lblAfterThisDate"
        Me.lblAfterThisDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblAfterThisDate.Size = New System.Drawing.Size(119, 24)
        Me.lblAfterThisDate.TabIndex = 10
        Me.lblAfterThisDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(15, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(564, 367)
        Me.TabControl1.TabIndex = 31
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Frame1)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.cmdClearIntradayBetweenTimes)
        Me.TabPage1.Controls.Add(Me.txtStartTime)
        Me.TabPage1.Controls.Add(Me.txtEndTime)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(556, 338)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Prices"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optIntradayPrices)
        Me.GroupBox1.Controls.Add(Me.optEODPrices)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblEraseOnDate)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmdDelete)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblBeforeThisDate)
        Me.GroupBox1.Controls.Add(Me.lblAfterThisDate)
        Me.GroupBox1.Controls.Add(Me.cmdEraseBefore)
        Me.GroupBox1.Controls.Add(Me.cmdEraseAfter)
        Me.GroupBox1.Location = New System.Drawing.Point(15, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(535, 180)
        Me.GroupBox1.TabIndex = 35
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(13, 139)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(301, 24)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Erase all prices ON or AFTER this date:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(13, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(301, 24)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Erase all prices ON or BEFORE this date:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(85, 202)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(225, 24)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Erase intraday prices between:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chkDoNotEraseCoWithTrans)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.cmdDelCompWithoutPrices)
        Me.TabPage2.Controls.Add(Me.cmdEraseOldCo)
        Me.TabPage2.Controls.Add(Me.txtDeleteThisCode)
        Me.TabPage2.Controls.Add(Me._Label13_22)
        Me.TabPage2.Controls.Add(Me.cmdEraseCompany)
        Me.TabPage2.Controls.Add(Me.lblOldCoDate)
        Me.TabPage2.Controls.Add(Me.cmdDelComp)
        Me.TabPage2.Controls.Add(Me.txtDelLongerThan)
        Me.TabPage2.Controls.Add(Me.cmdEraseLongCodes)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(556, 338)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Companies"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chkDoNotEraseCoWithTrans
        '
        Me.chkDoNotEraseCoWithTrans.AutoSize = True
        Me.chkDoNotEraseCoWithTrans.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDoNotEraseCoWithTrans.Checked = True
        Me.chkDoNotEraseCoWithTrans.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDoNotEraseCoWithTrans.Location = New System.Drawing.Point(110, 299)
        Me.chkDoNotEraseCoWithTrans.Name = "chkDoNotEraseCoWithTrans"
        Me.chkDoNotEraseCoWithTrans.Size = New System.Drawing.Size(293, 21)
        Me.chkDoNotEraseCoWithTrans.TabIndex = 42
        Me.chkDoNotEraseCoWithTrans.Text = "Do not erase companies with transactions"
        Me.chkDoNotEraseCoWithTrans.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(97, 209)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(261, 17)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "Erase ALL companies with no price data"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(97, 169)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(256, 17)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "Erase ALL companies in 'Lack Data' list"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(97, 123)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(242, 17)
        Me.Label9.TabIndex = 41
        Me.Label9.Text = "Erase this company and all its prices:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(97, 79)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(273, 17)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "Erase companies and prices with codes of"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(97, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(306, 17)
        Me.Label7.TabIndex = 41
        Me.Label7.Text = "Erase companies where last price is older than:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.cmdEraseDatabase)
        Me.TabPage3.Controls.Add(Me.cmdClearSectors)
        Me.TabPage3.Controls.Add(Me.cmdClearUnwanted)
        Me.TabPage3.Controls.Add(Me.cmdDelZeroVol)
        Me.TabPage3.Controls.Add(Me.cmdWipeOrphan)
        Me.TabPage3.Controls.Add(Me.cmdZeroStoploss)
        Me.TabPage3.Controls.Add(Me.cmdCompactDB)
        Me.TabPage3.Controls.Add(Me.cmdEraseWith0Price)
        Me.TabPage3.Controls.Add(Me.cmdClearIntraDay)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(556, 338)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Other"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssProgressBar1, Me.tssStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 430)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(595, 25)
        Me.StatusStrip1.TabIndex = 32
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssProgressBar1
        '
        Me.tssProgressBar1.Name = "tssProgressBar1"
        Me.tssProgressBar1.Size = New System.Drawing.Size(100, 19)
        Me.tssProgressBar1.Visible = False
        '
        'tssStatus
        '
        Me.tssStatus.Name = "tssStatus"
        Me.tssStatus.Size = New System.Drawing.Size(21, 20)
        Me.tssStatus.Text = "   "
        '
        'frmPriceCleanup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(595, 455)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.cmdExit)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 23)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPriceCleanup"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Price Cleanup"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
