<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHints
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents chkShowHints As System.Windows.Forms.CheckBox
	Public WithEvents cmdClose As System.Windows.Forms.Button
	Public WithEvents cmdNextHint As System.Windows.Forms.Button
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.chkShowHints = New System.Windows.Forms.CheckBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdNextHint = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewEntireHintsFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FChartsForumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FChartsLinksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataImportingGuideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtHint = New System.Windows.Forms.TextBox()
        Me.Frame1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.chkShowHints)
        Me.Frame1.Controls.Add(Me.cmdClose)
        Me.Frame1.Controls.Add(Me.cmdNextHint)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 292)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(608, 60)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        '
        'chkShowHints
        '
        Me.chkShowHints.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.chkShowHints.BackColor = System.Drawing.SystemColors.Control
        Me.chkShowHints.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkShowHints.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkShowHints.Location = New System.Drawing.Point(208, 23)
        Me.chkShowHints.Name = "chkShowHints"
        Me.chkShowHints.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkShowHints.Size = New System.Drawing.Size(193, 27)
        Me.chkShowHints.TabIndex = 4
        Me.chkShowHints.Text = "Show hints on startup"
        Me.chkShowHints.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdClose.Location = New System.Drawing.Point(12, 18)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdClose.Size = New System.Drawing.Size(72, 34)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "Exit"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdNextHint
        '
        Me.cmdNextHint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNextHint.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNextHint.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdNextHint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdNextHint.Location = New System.Drawing.Point(505, 18)
        Me.cmdNextHint.Name = "cmdNextHint"
        Me.cmdNextHint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdNextHint.Size = New System.Drawing.Size(92, 34)
        Me.cmdNextHint.TabIndex = 2
        Me.cmdNextHint.Text = "Next Hint"
        Me.cmdNextHint.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.LinksToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(632, 26)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewEntireHintsFileToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(40, 22)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ViewEntireHintsFileToolStripMenuItem
        '
        Me.ViewEntireHintsFileToolStripMenuItem.Name = "ViewEntireHintsFileToolStripMenuItem"
        Me.ViewEntireHintsFileToolStripMenuItem.Size = New System.Drawing.Size(218, 22)
        Me.ViewEntireHintsFileToolStripMenuItem.Text = "View entire hints file"
        '
        'LinksToolStripMenuItem
        '
        Me.LinksToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FChartsForumToolStripMenuItem, Me.FChartsLinksToolStripMenuItem, Me.DataImportingGuideToolStripMenuItem})
        Me.LinksToolStripMenuItem.Name = "LinksToolStripMenuItem"
        Me.LinksToolStripMenuItem.Size = New System.Drawing.Size(51, 22)
        Me.LinksToolStripMenuItem.Text = "Links"
        '
        'FChartsForumToolStripMenuItem
        '
        Me.FChartsForumToolStripMenuItem.Name = "FChartsForumToolStripMenuItem"
        Me.FChartsForumToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.FChartsForumToolStripMenuItem.Text = "FCharts Forum"
        '
        'FChartsLinksToolStripMenuItem
        '
        Me.FChartsLinksToolStripMenuItem.Name = "FChartsLinksToolStripMenuItem"
        Me.FChartsLinksToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.FChartsLinksToolStripMenuItem.Text = "FCharts Links"
        '
        'DataImportingGuideToolStripMenuItem
        '
        Me.DataImportingGuideToolStripMenuItem.Name = "DataImportingGuideToolStripMenuItem"
        Me.DataImportingGuideToolStripMenuItem.Size = New System.Drawing.Size(231, 22)
        Me.DataImportingGuideToolStripMenuItem.Text = "Data Importing Guide"
        '
        'txtHint
        '
        Me.txtHint.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHint.BackColor = System.Drawing.SystemColors.Info
        Me.txtHint.Location = New System.Drawing.Point(12, 40)
        Me.txtHint.Multiline = True
        Me.txtHint.Name = "txtHint"
        Me.txtHint.ReadOnly = True
        Me.txtHint.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHint.Size = New System.Drawing.Size(608, 244)
        Me.txtHint.TabIndex = 3
        '
        'frmHints
        '
        Me.AcceptButton = Me.cmdNextHint
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdClose
        Me.ClientSize = New System.Drawing.Size(632, 364)
        Me.Controls.Add(Me.txtHint)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(4, 28)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(446, 262)
        Me.Name = "frmHints"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Hints"
        Me.Frame1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
	Friend WithEvents LinksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents FChartsForumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents FChartsLinksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ViewEntireHintsFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents DataImportingGuideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents txtHint As System.Windows.Forms.TextBox
#End Region 
End Class
