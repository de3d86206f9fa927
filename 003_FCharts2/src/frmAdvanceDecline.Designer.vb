<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvanceDecline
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
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdRecalc As System.Windows.Forms.Button
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents lblDateTo As System.Windows.Forms.Label
	Public WithEvents lblDateFrom As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdExport As System.Windows.Forms.Button
	Public WithEvents _ListView1_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
	Public WithEvents _ListView1_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
	Public WithEvents _ListView1_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
	Public WithEvents _ListView1_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
	Public WithEvents _ListView1_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
	Public WithEvents _ListView1_ColumnHeader_6 As System.Windows.Forms.ColumnHeader
	Public WithEvents _ListView1_ColumnHeader_7 As System.Windows.Forms.ColumnHeader
	Public WithEvents _ListView1_ColumnHeader_8 As System.Windows.Forms.ColumnHeader
	Public WithEvents ListView1 As System.Windows.Forms.ListView
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.cmdOK = New System.Windows.Forms.Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.cmdRecalc = New System.Windows.Forms.Button
		Me.Label3 = New System.Windows.Forms.Label
		Me.lblDateTo = New System.Windows.Forms.Label
		Me.lblDateFrom = New System.Windows.Forms.Label
		Me.cmdExport = New System.Windows.Forms.Button
		Me.ListView1 = New System.Windows.Forms.ListView
		Me._ListView1_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
		Me._ListView1_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
		Me._ListView1_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
		Me._ListView1_ColumnHeader_4 = New System.Windows.Forms.ColumnHeader
		Me._ListView1_ColumnHeader_5 = New System.Windows.Forms.ColumnHeader
		Me._ListView1_ColumnHeader_6 = New System.Windows.Forms.ColumnHeader
		Me._ListView1_ColumnHeader_7 = New System.Windows.Forms.ColumnHeader
		Me._ListView1_ColumnHeader_8 = New System.Windows.Forms.ColumnHeader
		Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
		Me.tssProgress = New System.Windows.Forms.ToolStripProgressBar
		Me.tssStatus = New System.Windows.Forms.ToolStripStatusLabel
		Me.Frame1.SuspendLayout()
		Me.StatusStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmdOK
		'
		Me.cmdOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(571, 256)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(93, 37)
		Me.cmdOK.TabIndex = 9
		Me.cmdOK.Text = "Exit"
		Me.cmdOK.UseVisualStyleBackColor = True
		'
		'Frame1
		'
		Me.Frame1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.cmdRecalc)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me.lblDateTo)
		Me.Frame1.Controls.Add(Me.lblDateFrom)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 242)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(442, 57)
		Me.Frame1.TabIndex = 3
		Me.Frame1.TabStop = False
		'
		'cmdRecalc
		'
		Me.cmdRecalc.BackColor = System.Drawing.SystemColors.Control
		Me.cmdRecalc.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdRecalc.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdRecalc.Location = New System.Drawing.Point(15, 20)
		Me.cmdRecalc.Name = "cmdRecalc"
		Me.cmdRecalc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdRecalc.Size = New System.Drawing.Size(127, 27)
		Me.cmdRecalc.TabIndex = 4
		Me.cmdRecalc.Text = "Recalculate"
		Me.cmdRecalc.UseVisualStyleBackColor = True
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(280, 25)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(37, 17)
		Me.Label3.TabIndex = 7
		Me.Label3.Text = "to"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblDateTo
		'
		Me.lblDateTo.BackColor = System.Drawing.SystemColors.Window
		Me.lblDateTo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDateTo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDateTo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDateTo.Location = New System.Drawing.Point(323, 24)
		Me.lblDateTo.Name = "lblDateTo"
		Me.lblDateTo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDateTo.Size = New System.Drawing.Size(92, 22)
		Me.lblDateTo.TabIndex = 6
		Me.lblDateTo.Text = "Label2"
		Me.lblDateTo.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblDateFrom
		'
		Me.lblDateFrom.BackColor = System.Drawing.SystemColors.Window
		Me.lblDateFrom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDateFrom.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDateFrom.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDateFrom.Location = New System.Drawing.Point(177, 24)
		Me.lblDateFrom.Name = "lblDateFrom"
		Me.lblDateFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDateFrom.Size = New System.Drawing.Size(97, 22)
		Me.lblDateFrom.TabIndex = 5
		Me.lblDateFrom.Text = "Label1"
		Me.lblDateFrom.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'cmdExport
		'
		Me.cmdExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmdExport.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExport.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExport.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExport.Location = New System.Drawing.Point(463, 256)
		Me.cmdExport.Name = "cmdExport"
		Me.cmdExport.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExport.Size = New System.Drawing.Size(97, 38)
		Me.cmdExport.TabIndex = 2
		Me.cmdExport.Text = "Export"
		Me.cmdExport.UseVisualStyleBackColor = True
		'
		'ListView1
		'
		Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.ListView1.BackColor = System.Drawing.SystemColors.Window
		Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._ListView1_ColumnHeader_1, Me._ListView1_ColumnHeader_2, Me._ListView1_ColumnHeader_3, Me._ListView1_ColumnHeader_4, Me._ListView1_ColumnHeader_5, Me._ListView1_ColumnHeader_6, Me._ListView1_ColumnHeader_7, Me._ListView1_ColumnHeader_8})
		Me.ListView1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.ListView1.FullRowSelect = True
		Me.ListView1.GridLines = True
		Me.ListView1.LabelEdit = True
		Me.ListView1.Location = New System.Drawing.Point(8, 12)
		Me.ListView1.Name = "ListView1"
		Me.ListView1.Size = New System.Drawing.Size(658, 228)
		Me.ListView1.TabIndex = 0
		Me.ListView1.UseCompatibleStateImageBehavior = False
		Me.ListView1.View = System.Windows.Forms.View.Details
		'
		'_ListView1_ColumnHeader_1
		'
		Me._ListView1_ColumnHeader_1.Name = "_ListView1_ColumnHeader_1"
		Me._ListView1_ColumnHeader_1.Text = "Date"
		Me._ListView1_ColumnHeader_1.Width = 55
		'
		'_ListView1_ColumnHeader_2
		'
		Me._ListView1_ColumnHeader_2.Name = "_ListView1_ColumnHeader_2"
		Me._ListView1_ColumnHeader_2.Text = "Traded"
		Me._ListView1_ColumnHeader_2.Width = 70
		'
		'_ListView1_ColumnHeader_3
		'
		Me._ListView1_ColumnHeader_3.Name = "_ListView1_ColumnHeader_3"
		Me._ListView1_ColumnHeader_3.Text = "Adv"
		Me._ListView1_ColumnHeader_3.Width = 55
		'
		'_ListView1_ColumnHeader_4
		'
		Me._ListView1_ColumnHeader_4.Name = "_ListView1_ColumnHeader_4"
		Me._ListView1_ColumnHeader_4.Text = "Ad %"
		Me._ListView1_ColumnHeader_4.Width = 55
		'
		'_ListView1_ColumnHeader_5
		'
		Me._ListView1_ColumnHeader_5.Name = "_ListView1_ColumnHeader_5"
		Me._ListView1_ColumnHeader_5.Text = "Dec"
		Me._ListView1_ColumnHeader_5.Width = 55
		'
		'_ListView1_ColumnHeader_6
		'
		Me._ListView1_ColumnHeader_6.Name = "_ListView1_ColumnHeader_6"
		Me._ListView1_ColumnHeader_6.Text = "Dec %"
		Me._ListView1_ColumnHeader_6.Width = 70
		'
		'_ListView1_ColumnHeader_7
		'
		Me._ListView1_ColumnHeader_7.Name = "_ListView1_ColumnHeader_7"
		Me._ListView1_ColumnHeader_7.Text = "Unch"
		Me._ListView1_ColumnHeader_7.Width = 72
		'
		'_ListView1_ColumnHeader_8
		'
		Me._ListView1_ColumnHeader_8.Name = "_ListView1_ColumnHeader_8"
		Me._ListView1_ColumnHeader_8.Text = "Unc %"
		Me._ListView1_ColumnHeader_8.Width = 55
		'
		'StatusStrip1
		'
		Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssProgress, Me.tssStatus})
		Me.StatusStrip1.Location = New System.Drawing.Point(0, 310)
		Me.StatusStrip1.Name = "StatusStrip1"
		Me.StatusStrip1.Size = New System.Drawing.Size(676, 25)
		Me.StatusStrip1.TabIndex = 2
		Me.StatusStrip1.Text = "StatusStrip1"
		'
		'tssProgress
		'
		Me.tssProgress.Name = "tssProgress"
		Me.tssProgress.Size = New System.Drawing.Size(100, 19)
		'
		'tssStatus
		'
		Me.tssStatus.Name = "tssStatus"
		Me.tssStatus.Size = New System.Drawing.Size(559, 20)
		Me.tssStatus.Spring = True
		Me.tssStatus.Text = "   "
		Me.tssStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'frmAdvanceDecline
		'
		Me.AcceptButton = Me.cmdRecalc
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(676, 335)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.StatusStrip1)
		Me.Controls.Add(Me.cmdExport)
		Me.Controls.Add(Me.ListView1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Location = New System.Drawing.Point(4, 28)
		Me.MinimumSize = New System.Drawing.Size(684, 369)
		Me.Name = "frmAdvanceDecline"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Advance Decline Ratio"
		Me.Frame1.ResumeLayout(False)
		Me.StatusStrip1.ResumeLayout(False)
		Me.StatusStrip1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
	Friend WithEvents tssStatus As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents tssProgress As System.Windows.Forms.ToolStripProgressBar
#End Region 
End Class
