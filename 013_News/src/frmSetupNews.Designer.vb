<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSetupNews
	Inherits System.Windows.Forms.Form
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
	Public WithEvents lstNews As System.Windows.Forms.ListBox
	Public WithEvents cmdImportNews As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdDeleteNews As System.Windows.Forms.Button
	Public WithEvents txtNews As System.Windows.Forms.TextBox
	Public WithEvents cmdChange As System.Windows.Forms.Button
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	Public WithEvents lblDate As System.Windows.Forms.Label
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_2 As System.Windows.Forms.Label
	Public WithEvents lblTicker As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents fraNews As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.lstNews = New System.Windows.Forms.ListBox
		Me.cmdImportNews = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.fraNews = New System.Windows.Forms.GroupBox
		Me.cmdDeleteNews = New System.Windows.Forms.Button
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.txtNews = New System.Windows.Forms.TextBox
		Me.cmdChange = New System.Windows.Forms.Button
		Me._Label1_0 = New System.Windows.Forms.Label
		Me.lblDate = New System.Windows.Forms.Label
		Me._Label1_1 = New System.Windows.Forms.Label
		Me._Label1_2 = New System.Windows.Forms.Label
		Me.lblTicker = New System.Windows.Forms.Label
		Me.fraNews.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		'
		'lstNews
		'
		Me.lstNews.BackColor = System.Drawing.SystemColors.Window
		Me.lstNews.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstNews.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstNews.ItemHeight = 16
		Me.lstNews.Location = New System.Drawing.Point(30, 35)
		Me.lstNews.Name = "lstNews"
		Me.lstNews.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstNews.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
		Me.lstNews.Size = New System.Drawing.Size(597, 164)
		Me.lstNews.Sorted = True
		Me.lstNews.TabIndex = 21
		'
		'cmdImportNews
		'
		Me.cmdImportNews.BackColor = System.Drawing.SystemColors.Control
		Me.cmdImportNews.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdImportNews.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdImportNews.Location = New System.Drawing.Point(260, 355)
		Me.cmdImportNews.Name = "cmdImportNews"
		Me.cmdImportNews.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdImportNews.Size = New System.Drawing.Size(97, 40)
		Me.cmdImportNews.TabIndex = 12
		Me.cmdImportNews.Text = "Import News"
		Me.cmdImportNews.UseVisualStyleBackColor = True
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(565, 355)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(84, 40)
		Me.cmdOK.TabIndex = 0
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = True
		'
		'fraNews
		'
		Me.fraNews.BackColor = System.Drawing.SystemColors.Control
		Me.fraNews.Controls.Add(Me.cmdDeleteNews)
		Me.fraNews.Controls.Add(Me.Frame1)
		Me.fraNews.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraNews.Location = New System.Drawing.Point(10, 10)
		Me.fraNews.Name = "fraNews"
		Me.fraNews.Padding = New System.Windows.Forms.Padding(0)
		Me.fraNews.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraNews.Size = New System.Drawing.Size(642, 334)
		Me.fraNews.TabIndex = 1
		Me.fraNews.TabStop = False
		Me.fraNews.Text = "News"
		'
		'cmdDeleteNews
		'
		Me.cmdDeleteNews.BackColor = System.Drawing.SystemColors.Control
		Me.cmdDeleteNews.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdDeleteNews.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdDeleteNews.Location = New System.Drawing.Point(480, 205)
		Me.cmdDeleteNews.Name = "cmdDeleteNews"
		Me.cmdDeleteNews.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdDeleteNews.Size = New System.Drawing.Size(137, 27)
		Me.cmdDeleteNews.TabIndex = 22
		Me.cmdDeleteNews.Text = "Delete Selected"
		Me.cmdDeleteNews.UseVisualStyleBackColor = True
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.txtNews)
		Me.Frame1.Controls.Add(Me.cmdChange)
		Me.Frame1.Controls.Add(Me._Label1_0)
		Me.Frame1.Controls.Add(Me.lblDate)
		Me.Frame1.Controls.Add(Me._Label1_1)
		Me.Frame1.Controls.Add(Me._Label1_2)
		Me.Frame1.Controls.Add(Me.lblTicker)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(20, 230)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(597, 92)
		Me.Frame1.TabIndex = 13
		Me.Frame1.TabStop = False
		'
		'txtNews
		'
		Me.txtNews.AcceptsReturn = True
		Me.txtNews.BackColor = System.Drawing.SystemColors.Window
		Me.txtNews.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNews.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNews.Location = New System.Drawing.Point(67, 17)
		Me.txtNews.MaxLength = 0
		Me.txtNews.Name = "txtNews"
		Me.txtNews.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNews.Size = New System.Drawing.Size(522, 22)
		Me.txtNews.TabIndex = 15
		'
		'cmdChange
		'
		Me.cmdChange.BackColor = System.Drawing.SystemColors.Control
		Me.cmdChange.CausesValidation = False
		Me.cmdChange.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdChange.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdChange.Location = New System.Drawing.Point(495, 55)
		Me.cmdChange.Name = "cmdChange"
		Me.cmdChange.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdChange.Size = New System.Drawing.Size(92, 27)
		Me.cmdChange.TabIndex = 14
		Me.cmdChange.Text = "Save"
		Me.cmdChange.UseVisualStyleBackColor = True
		'
		'_Label1_0
		'
		Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label1_0.Location = New System.Drawing.Point(210, 60)
		Me._Label1_0.Name = "_Label1_0"
		Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_0.Size = New System.Drawing.Size(42, 22)
		Me._Label1_0.TabIndex = 20
		Me._Label1_0.Text = "Date:"
		Me._Label1_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblDate
		'
		Me.lblDate.BackColor = System.Drawing.SystemColors.Window
		Me.lblDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.Location = New System.Drawing.Point(257, 55)
		Me.lblDate.Name = "lblDate"
		Me.lblDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDate.Size = New System.Drawing.Size(110, 27)
		Me.lblDate.TabIndex = 19
		Me.lblDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label1_1
		'
		Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label1_1.Location = New System.Drawing.Point(5, 20)
		Me._Label1_1.Name = "_Label1_1"
		Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_1.Size = New System.Drawing.Size(52, 22)
		Me._Label1_1.TabIndex = 18
		Me._Label1_1.Text = "News:"
		Me._Label1_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'_Label1_2
		'
		Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label1_2.Location = New System.Drawing.Point(10, 60)
		Me._Label1_2.Name = "_Label1_2"
		Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_2.Size = New System.Drawing.Size(49, 22)
		Me._Label1_2.TabIndex = 17
		Me._Label1_2.Text = "Ticker:"
		Me._Label1_2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblTicker
		'
		Me.lblTicker.BackColor = System.Drawing.SystemColors.Window
		Me.lblTicker.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblTicker.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblTicker.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTicker.Location = New System.Drawing.Point(67, 55)
		Me.lblTicker.Name = "lblTicker"
		Me.lblTicker.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblTicker.Size = New System.Drawing.Size(123, 27)
		Me.lblTicker.TabIndex = 16
		Me.lblTicker.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'frmSetupNews
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(667, 409)
		Me.Controls.Add(Me.lstNews)
		Me.Controls.Add(Me.cmdImportNews)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.fraNews)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(4, 28)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSetupNews"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "News"
		Me.fraNews.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
