<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetupWatchIndex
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtTickers = New System.Windows.Forms.TextBox()
        Me.cmdResetWatch = New System.Windows.Forms.Button()
        Me.cmdManualAdd = New System.Windows.Forms.Button()
        Me.cmdTestScan = New System.Windows.Forms.Button()
        Me.cmbWLReset = New System.Windows.Forms.ComboBox()
        Me.frameMoveIntoWatch = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmbFormula = New System.Windows.Forms.ComboBox()
        Me.Frame9 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdEraseWithFormula = New System.Windows.Forms.Button()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me.cmdMoveWatch = New System.Windows.Forms.Button()
        Me.cmdRemoveFromWatch = New System.Windows.Forms.Button()
        Me.cmdAddToWatchList = New System.Windows.Forms.Button()
        Me.cmbWatchlists = New System.Windows.Forms.ComboBox()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.cmdMoveIndex = New System.Windows.Forms.Button()
        Me.cmdRemoveFromIndex = New System.Windows.Forms.Button()
        Me.cmbIndexLists = New System.Windows.Forms.ComboBox()
        Me.cmdAddToIndex = New System.Windows.Forms.Button()
        Me.lblInstructions = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabScan = New System.Windows.Forms.TabPage()
        Me.TabBulk = New System.Windows.Forms.TabPage()
        Me.cmdClearBox = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WatchlistsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportPreservingCurrentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndexesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EdiutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportPreserveCurrentValuesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.RebuildToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RatingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tssProgress = New System.Windows.Forms.ToolStripProgressBar()
        Me.tssStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssStatus2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.frameMoveIntoWatch.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabScan.SuspendLayout()
        Me.TabBulk.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTickers
        '
        Me.txtTickers.AcceptsReturn = True
        Me.txtTickers.BackColor = System.Drawing.SystemColors.Window
        Me.txtTickers.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTickers.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTickers.Location = New System.Drawing.Point(26, 106)
        Me.txtTickers.MaxLength = 0
        Me.txtTickers.Multiline = True
        Me.txtTickers.Name = "txtTickers"
        Me.txtTickers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTickers.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTickers.Size = New System.Drawing.Size(682, 185)
        Me.txtTickers.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.txtTickers, "Tickers can be separated with spaces, commas, CRLF etc")
        '
        'cmdResetWatch
        '
        Me.cmdResetWatch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdResetWatch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdResetWatch.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdResetWatch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdResetWatch.Location = New System.Drawing.Point(476, 36)
        Me.cmdResetWatch.Name = "cmdResetWatch"
        Me.cmdResetWatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdResetWatch.Size = New System.Drawing.Size(169, 24)
        Me.cmdResetWatch.TabIndex = 28
        Me.cmdResetWatch.Text = "Clear selected watchlist"
        Me.ToolTip1.SetToolTip(Me.cmdResetWatch, "Removes all tickers from the selected watchlist.")
        Me.cmdResetWatch.UseVisualStyleBackColor = True
        '
        'cmdManualAdd
        '
        Me.cmdManualAdd.BackColor = System.Drawing.SystemColors.Control
        Me.cmdManualAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdManualAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdManualAdd.Location = New System.Drawing.Point(518, 307)
        Me.cmdManualAdd.Name = "cmdManualAdd"
        Me.cmdManualAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdManualAdd.Size = New System.Drawing.Size(189, 32)
        Me.cmdManualAdd.TabIndex = 30
        Me.cmdManualAdd.Text = "Add to selected watchlist"
        Me.ToolTip1.SetToolTip(Me.cmdManualAdd, "Adds all tickers in the box to the selected watchlist, adding them to the program as company records if necessary.")
        Me.cmdManualAdd.UseVisualStyleBackColor = True
        '
        'cmdTestScan
        '
        Me.cmdTestScan.Location = New System.Drawing.Point(10, 32)
        Me.cmdTestScan.Name = "cmdTestScan"
        Me.cmdTestScan.Size = New System.Drawing.Size(164, 59)
        Me.cmdTestScan.TabIndex = 1
        Me.cmdTestScan.Text = "List all records matching your formula"
        Me.ToolTip1.SetToolTip(Me.cmdTestScan, "Doesn't alter your database.")
        Me.cmdTestScan.UseVisualStyleBackColor = True
        '
        'cmbWLReset
        '
        Me.cmbWLReset.BackColor = System.Drawing.SystemColors.Window
        Me.cmbWLReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbWLReset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWLReset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbWLReset.Location = New System.Drawing.Point(252, 36)
        Me.cmbWLReset.Name = "cmbWLReset"
        Me.cmbWLReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbWLReset.Size = New System.Drawing.Size(205, 24)
        Me.cmbWLReset.TabIndex = 29
        '
        'frameMoveIntoWatch
        '
        Me.frameMoveIntoWatch.BackColor = System.Drawing.Color.Transparent
        Me.frameMoveIntoWatch.Controls.Add(Me.GroupBox1)
        Me.frameMoveIntoWatch.Controls.Add(Me.cmdDelete)
        Me.frameMoveIntoWatch.Controls.Add(Me.cmbFormula)
        Me.frameMoveIntoWatch.Controls.Add(Me.Frame9)
        Me.frameMoveIntoWatch.Controls.Add(Me.Frame8)
        Me.frameMoveIntoWatch.Controls.Add(Me.Frame7)
        Me.frameMoveIntoWatch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameMoveIntoWatch.Location = New System.Drawing.Point(8, 66)
        Me.frameMoveIntoWatch.Name = "frameMoveIntoWatch"
        Me.frameMoveIntoWatch.Padding = New System.Windows.Forms.Padding(0)
        Me.frameMoveIntoWatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameMoveIntoWatch.Size = New System.Drawing.Size(715, 299)
        Me.frameMoveIntoWatch.TabIndex = 1
        Me.frameMoveIntoWatch.TabStop = False
        Me.frameMoveIntoWatch.Text = "Move/Delete stocks (Only scans the last 14 trading periods)"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdTestScan)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 65)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(183, 111)
        Me.GroupBox1.TabIndex = 33
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Test Results"
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDelete.Location = New System.Drawing.Point(643, 25)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdDelete.Size = New System.Drawing.Size(28, 24)
        Me.cmdDelete.TabIndex = 32
        Me.cmdDelete.Text = "X"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmbFormula
        '
        Me.cmbFormula.BackColor = System.Drawing.SystemColors.Window
        Me.cmbFormula.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbFormula.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbFormula.Location = New System.Drawing.Point(15, 25)
        Me.cmbFormula.Name = "cmbFormula"
        Me.cmbFormula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbFormula.Size = New System.Drawing.Size(622, 24)
        Me.cmbFormula.TabIndex = 14
        Me.cmbFormula.Text = "mavol < 10000 and close < .05"
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.Color.Transparent
        Me.Frame9.Controls.Add(Me.Label3)
        Me.Frame9.Controls.Add(Me.cmdEraseWithFormula)
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(10, 193)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame9.Size = New System.Drawing.Size(692, 96)
        Me.Frame9.TabIndex = 12
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "Use with extreme caution!!!"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(15, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(440, 67)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "If you want to delete unwanted or useless tickers from your database, enter a suitable formula above (e.g. pricecount < 5) and click 'Erase all matching records')"
        '
        'cmdEraseWithFormula
        '
        Me.cmdEraseWithFormula.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEraseWithFormula.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEraseWithFormula.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEraseWithFormula.Location = New System.Drawing.Point(470, 29)
        Me.cmdEraseWithFormula.Name = "cmdEraseWithFormula"
        Me.cmdEraseWithFormula.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEraseWithFormula.Size = New System.Drawing.Size(212, 44)
        Me.cmdEraseWithFormula.TabIndex = 13
        Me.cmdEraseWithFormula.Text = "Erase all matching records"
        Me.cmdEraseWithFormula.UseVisualStyleBackColor = True
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.Color.Transparent
        Me.Frame8.Controls.Add(Me.cmdMoveWatch)
        Me.Frame8.Controls.Add(Me.cmdRemoveFromWatch)
        Me.Frame8.Controls.Add(Me.cmdAddToWatchList)
        Me.Frame8.Controls.Add(Me.cmbWatchlists)
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(470, 65)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame8.Size = New System.Drawing.Size(232, 111)
        Me.Frame8.TabIndex = 7
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Apply to Watchlists"
        '
        'cmdMoveWatch
        '
        Me.cmdMoveWatch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMoveWatch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMoveWatch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMoveWatch.Location = New System.Drawing.Point(80, 55)
        Me.cmdMoveWatch.Name = "cmdMoveWatch"
        Me.cmdMoveWatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMoveWatch.Size = New System.Drawing.Size(62, 53)
        Me.cmdMoveWatch.TabIndex = 11
        Me.cmdMoveWatch.Text = "Move To"
        Me.cmdMoveWatch.UseVisualStyleBackColor = True
        '
        'cmdRemoveFromWatch
        '
        Me.cmdRemoveFromWatch.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemoveFromWatch.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemoveFromWatch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemoveFromWatch.Location = New System.Drawing.Point(150, 55)
        Me.cmdRemoveFromWatch.Name = "cmdRemoveFromWatch"
        Me.cmdRemoveFromWatch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemoveFromWatch.Size = New System.Drawing.Size(72, 53)
        Me.cmdRemoveFromWatch.TabIndex = 10
        Me.cmdRemoveFromWatch.Text = "Remove From"
        Me.cmdRemoveFromWatch.UseVisualStyleBackColor = True
        '
        'cmdAddToWatchList
        '
        Me.cmdAddToWatchList.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddToWatchList.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddToWatchList.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddToWatchList.Location = New System.Drawing.Point(10, 55)
        Me.cmdAddToWatchList.Name = "cmdAddToWatchList"
        Me.cmdAddToWatchList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddToWatchList.Size = New System.Drawing.Size(62, 53)
        Me.cmdAddToWatchList.TabIndex = 9
        Me.cmdAddToWatchList.Text = "Add To"
        Me.cmdAddToWatchList.UseVisualStyleBackColor = True
        '
        'cmbWatchlists
        '
        Me.cmbWatchlists.BackColor = System.Drawing.SystemColors.Window
        Me.cmbWatchlists.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbWatchlists.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWatchlists.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbWatchlists.Location = New System.Drawing.Point(10, 25)
        Me.cmbWatchlists.Name = "cmbWatchlists"
        Me.cmbWatchlists.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbWatchlists.Size = New System.Drawing.Size(212, 24)
        Me.cmbWatchlists.TabIndex = 8
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.Color.Transparent
        Me.Frame7.Controls.Add(Me.cmdMoveIndex)
        Me.Frame7.Controls.Add(Me.cmdRemoveFromIndex)
        Me.Frame7.Controls.Add(Me.cmbIndexLists)
        Me.Frame7.Controls.Add(Me.cmdAddToIndex)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(212, 65)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame7.Size = New System.Drawing.Size(242, 111)
        Me.Frame7.TabIndex = 2
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Apply to Index"
        '
        'cmdMoveIndex
        '
        Me.cmdMoveIndex.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMoveIndex.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMoveIndex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMoveIndex.Location = New System.Drawing.Point(85, 55)
        Me.cmdMoveIndex.Name = "cmdMoveIndex"
        Me.cmdMoveIndex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMoveIndex.Size = New System.Drawing.Size(62, 53)
        Me.cmdMoveIndex.TabIndex = 6
        Me.cmdMoveIndex.Text = "Move To"
        Me.cmdMoveIndex.UseVisualStyleBackColor = True
        '
        'cmdRemoveFromIndex
        '
        Me.cmdRemoveFromIndex.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemoveFromIndex.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRemoveFromIndex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemoveFromIndex.Location = New System.Drawing.Point(155, 55)
        Me.cmdRemoveFromIndex.Name = "cmdRemoveFromIndex"
        Me.cmdRemoveFromIndex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRemoveFromIndex.Size = New System.Drawing.Size(77, 53)
        Me.cmdRemoveFromIndex.TabIndex = 5
        Me.cmdRemoveFromIndex.Text = "Remove From"
        Me.cmdRemoveFromIndex.UseVisualStyleBackColor = True
        '
        'cmbIndexLists
        '
        Me.cmbIndexLists.BackColor = System.Drawing.SystemColors.Window
        Me.cmbIndexLists.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbIndexLists.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIndexLists.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbIndexLists.Location = New System.Drawing.Point(10, 25)
        Me.cmbIndexLists.Name = "cmbIndexLists"
        Me.cmbIndexLists.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbIndexLists.Size = New System.Drawing.Size(222, 24)
        Me.cmbIndexLists.TabIndex = 4
        '
        'cmdAddToIndex
        '
        Me.cmdAddToIndex.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAddToIndex.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAddToIndex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAddToIndex.Location = New System.Drawing.Point(10, 55)
        Me.cmdAddToIndex.Name = "cmdAddToIndex"
        Me.cmdAddToIndex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAddToIndex.Size = New System.Drawing.Size(67, 53)
        Me.cmdAddToIndex.TabIndex = 3
        Me.cmdAddToIndex.Text = "Add To"
        Me.cmdAddToIndex.UseVisualStyleBackColor = True
        '
        'lblInstructions
        '
        Me.lblInstructions.BackColor = System.Drawing.Color.Transparent
        Me.lblInstructions.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblInstructions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblInstructions.Location = New System.Drawing.Point(28, 15)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblInstructions.Size = New System.Drawing.Size(672, 40)
        Me.lblInstructions.TabIndex = 15
        Me.lblInstructions.Text = "Enter a formula then tell the program what you want to do with matching records. (e.g. add them to a watchlist, delete them from the database, remove them from an index, etc)"
        Me.lblInstructions.UseMnemonic = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabBulk)
        Me.TabControl1.Controls.Add(Me.TabScan)
        Me.TabControl1.Location = New System.Drawing.Point(11, 34)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(742, 422)
        Me.TabControl1.TabIndex = 21
        '
        'TabScan
        '
        Me.TabScan.Controls.Add(Me.frameMoveIntoWatch)
        Me.TabScan.Controls.Add(Me.lblInstructions)
        Me.TabScan.Location = New System.Drawing.Point(4, 25)
        Me.TabScan.Name = "TabScan"
        Me.TabScan.Padding = New System.Windows.Forms.Padding(3)
        Me.TabScan.Size = New System.Drawing.Size(734, 393)
        Me.TabScan.TabIndex = 0
        Me.TabScan.Text = "Scan into Watchlists or Indexes"
        Me.TabScan.UseVisualStyleBackColor = True
        '
        'TabBulk
        '
        Me.TabBulk.Controls.Add(Me.cmdClearBox)
        Me.TabBulk.Controls.Add(Me.Label2)
        Me.TabBulk.Controls.Add(Me.Label1)
        Me.TabBulk.Controls.Add(Me.txtTickers)
        Me.TabBulk.Controls.Add(Me.cmdManualAdd)
        Me.TabBulk.Controls.Add(Me.cmbWLReset)
        Me.TabBulk.Controls.Add(Me.cmdResetWatch)
        Me.TabBulk.Location = New System.Drawing.Point(4, 25)
        Me.TabBulk.Name = "TabBulk"
        Me.TabBulk.Padding = New System.Windows.Forms.Padding(3)
        Me.TabBulk.Size = New System.Drawing.Size(734, 393)
        Me.TabBulk.TabIndex = 1
        Me.TabBulk.Text = "Bulk add or remove"
        Me.TabBulk.UseVisualStyleBackColor = True
        '
        'cmdClearBox
        '
        Me.cmdClearBox.Location = New System.Drawing.Point(29, 307)
        Me.cmdClearBox.Name = "cmdClearBox"
        Me.cmdClearBox.Size = New System.Drawing.Size(98, 32)
        Me.cmdClearBox.TabIndex = 34
        Me.cmdClearBox.Text = "Clear Box"
        Me.cmdClearBox.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(534, 17)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Paste or type tickers in this box, one per line OR separated with spaces or commas:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(126, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 17)
        Me.Label1.TabIndex = 32
        Me.Label1.Text = "Current Watchlist:"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.WatchlistsToolStripMenuItem, Me.IndexesToolStripMenuItem, Me.RatingsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(761, 26)
        Me.MenuStrip1.TabIndex = 22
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
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'WatchlistsToolStripMenuItem
        '
        Me.WatchlistsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem, Me.ImportToolStripMenuItem, Me.ImportPreservingCurrentToolStripMenuItem, Me.ToolStripSeparator1, Me.ExportToolStripMenuItem})
        Me.WatchlistsToolStripMenuItem.Name = "WatchlistsToolStripMenuItem"
        Me.WatchlistsToolStripMenuItem.Size = New System.Drawing.Size(85, 22)
        Me.WatchlistsToolStripMenuItem.Text = "Watchlists"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'ImportToolStripMenuItem
        '
        Me.ImportToolStripMenuItem.Name = "ImportToolStripMenuItem"
        Me.ImportToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.ImportToolStripMenuItem.Text = "Import - clear current values"
        '
        'ImportPreservingCurrentToolStripMenuItem
        '
        Me.ImportPreservingCurrentToolStripMenuItem.Name = "ImportPreservingCurrentToolStripMenuItem"
        Me.ImportPreservingCurrentToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.ImportPreservingCurrentToolStripMenuItem.Text = "Import - preserve current values"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(302, 6)
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.ExportToolStripMenuItem.Text = "Export"
        '
        'IndexesToolStripMenuItem
        '
        Me.IndexesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EdiutToolStripMenuItem, Me.ImportToolStripMenuItem1, Me.ImportPreserveCurrentValuesToolStripMenuItem, Me.ToolStripSeparator2, Me.ExportToolStripMenuItem1, Me.ToolStripSeparator3, Me.RebuildToolStripMenuItem})
        Me.IndexesToolStripMenuItem.Name = "IndexesToolStripMenuItem"
        Me.IndexesToolStripMenuItem.Size = New System.Drawing.Size(73, 22)
        Me.IndexesToolStripMenuItem.Text = "Indexes"
        '
        'EdiutToolStripMenuItem
        '
        Me.EdiutToolStripMenuItem.Name = "EdiutToolStripMenuItem"
        Me.EdiutToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.EdiutToolStripMenuItem.Text = "Edit"
        '
        'ImportToolStripMenuItem1
        '
        Me.ImportToolStripMenuItem1.Name = "ImportToolStripMenuItem1"
        Me.ImportToolStripMenuItem1.Size = New System.Drawing.Size(305, 22)
        Me.ImportToolStripMenuItem1.Text = "Import - Clear current values"
        '
        'ImportPreserveCurrentValuesToolStripMenuItem
        '
        Me.ImportPreserveCurrentValuesToolStripMenuItem.Name = "ImportPreserveCurrentValuesToolStripMenuItem"
        Me.ImportPreserveCurrentValuesToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.ImportPreserveCurrentValuesToolStripMenuItem.Text = "Import - Preserve current values"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(302, 6)
        '
        'ExportToolStripMenuItem1
        '
        Me.ExportToolStripMenuItem1.Name = "ExportToolStripMenuItem1"
        Me.ExportToolStripMenuItem1.Size = New System.Drawing.Size(305, 22)
        Me.ExportToolStripMenuItem1.Text = "Export"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(302, 6)
        '
        'RebuildToolStripMenuItem
        '
        Me.RebuildToolStripMenuItem.Name = "RebuildToolStripMenuItem"
        Me.RebuildToolStripMenuItem.Size = New System.Drawing.Size(305, 22)
        Me.RebuildToolStripMenuItem.Text = "Recalculate"
        '
        'RatingsToolStripMenuItem
        '
        Me.RatingsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditToolStripMenuItem1})
        Me.RatingsToolStripMenuItem.Name = "RatingsToolStripMenuItem"
        Me.RatingsToolStripMenuItem.Size = New System.Drawing.Size(67, 22)
        Me.RatingsToolStripMenuItem.Text = "Ratings"
        '
        'EditToolStripMenuItem1
        '
        Me.EditToolStripMenuItem1.Name = "EditToolStripMenuItem1"
        Me.EditToolStripMenuItem1.Size = New System.Drawing.Size(356, 22)
        Me.EditToolStripMenuItem1.Text = "Edit entry/exit names (Aka 1-4 markers)"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssProgress, Me.tssStatus, Me.tssStatus2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 460)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(761, 23)
        Me.StatusStrip1.TabIndex = 23
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tssProgress
        '
        Me.tssProgress.Name = "tssProgress"
        Me.tssProgress.Size = New System.Drawing.Size(200, 17)
        '
        'tssStatus
        '
        Me.tssStatus.Name = "tssStatus"
        Me.tssStatus.Size = New System.Drawing.Size(28, 18)
        Me.tssStatus.Text = "    "
        '
        'tssStatus2
        '
        Me.tssStatus2.Name = "tssStatus2"
        Me.tssStatus2.Size = New System.Drawing.Size(516, 18)
        Me.tssStatus2.Spring = True
        Me.tssStatus2.Text = "   "
        Me.tssStatus2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmSetupWatchIndex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(761, 483)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(4, 28)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetupWatchIndex"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Watchlist and Index setup"
        Me.frameMoveIntoWatch.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Frame9.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabScan.ResumeLayout(False)
        Me.TabBulk.ResumeLayout(False)
        Me.TabBulk.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents txtTickers As System.Windows.Forms.TextBox
    Public WithEvents cmdManualAdd As System.Windows.Forms.Button
    Public WithEvents cmbWLReset As System.Windows.Forms.ComboBox
    Public WithEvents cmdResetWatch As System.Windows.Forms.Button
    Public WithEvents cmdDelete As System.Windows.Forms.Button
    Public WithEvents cmbFormula As System.Windows.Forms.ComboBox
    Public WithEvents cmdEraseWithFormula As System.Windows.Forms.Button
    Public WithEvents Frame9 As System.Windows.Forms.GroupBox
    Public WithEvents cmdMoveWatch As System.Windows.Forms.Button
    Public WithEvents cmdRemoveFromWatch As System.Windows.Forms.Button
    Public WithEvents cmdAddToWatchList As System.Windows.Forms.Button
    Public WithEvents cmbWatchlists As System.Windows.Forms.ComboBox
    Public WithEvents Frame8 As System.Windows.Forms.GroupBox
    Public WithEvents cmdMoveIndex As System.Windows.Forms.Button
    Public WithEvents cmdRemoveFromIndex As System.Windows.Forms.Button
    Public WithEvents cmbIndexLists As System.Windows.Forms.ComboBox
    Public WithEvents cmdAddToIndex As System.Windows.Forms.Button
    Public WithEvents Frame7 As System.Windows.Forms.GroupBox
    Public WithEvents lblInstructions As System.Windows.Forms.Label
    Public WithEvents frameMoveIntoWatch As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabScan As System.Windows.Forms.TabPage
    Friend WithEvents TabBulk As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdClearBox As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdTestScan As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents WatchlistsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportPreservingCurrentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EdiutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RebuildToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RatingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportPreserveCurrentValuesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tssStatus2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
