<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmNewsEntry
	Inherits System.Windows.Forms.Form
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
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
	Public WithEvents txtNews As System.Windows.Forms.TextBox
	Public WithEvents chkAllCompanies As System.Windows.Forms.CheckBox
	Public WithEvents txtTicker As System.Windows.Forms.TextBox
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents lblDate As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer. 
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.txtNews = New System.Windows.Forms.TextBox
		Me.chkAllCompanies = New System.Windows.Forms.CheckBox
		Me.txtTicker = New System.Windows.Forms.TextBox
		Me.cmdExit = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.lblDate = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'txtNews
		'
		Me.txtNews.AcceptsReturn = True
		Me.txtNews.BackColor = System.Drawing.SystemColors.Window
		Me.txtNews.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtNews.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtNews.Location = New System.Drawing.Point(80, 25)
		Me.txtNews.MaxLength = 0
		Me.txtNews.Name = "txtNews"
		Me.txtNews.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtNews.Size = New System.Drawing.Size(427, 27)
		Me.txtNews.TabIndex = 0
		'
		'chkAllCompanies
		'
		Me.chkAllCompanies.BackColor = System.Drawing.SystemColors.Control
		Me.chkAllCompanies.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkAllCompanies.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkAllCompanies.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkAllCompanies.Location = New System.Drawing.Point(170, 75)
		Me.chkAllCompanies.Name = "chkAllCompanies"
		Me.chkAllCompanies.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkAllCompanies.Size = New System.Drawing.Size(137, 22)
		Me.chkAllCompanies.TabIndex = 2
		Me.chkAllCompanies.Text = "or All Companies"
		Me.chkAllCompanies.UseVisualStyleBackColor = False
		'
		'txtTicker
		'
		Me.txtTicker.AcceptsReturn = True
		Me.txtTicker.BackColor = System.Drawing.SystemColors.Window
		Me.txtTicker.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTicker.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTicker.Location = New System.Drawing.Point(80, 70)
		Me.txtTicker.MaxLength = 0
		Me.txtTicker.Name = "txtTicker"
		Me.txtTicker.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTicker.Size = New System.Drawing.Size(77, 27)
		Me.txtTicker.TabIndex = 1
		'
		'cmdExit
		'
		Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExit.Location = New System.Drawing.Point(45, 165)
		Me.cmdExit.Name = "cmdExit"
		Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExit.Size = New System.Drawing.Size(87, 37)
		Me.cmdExit.TabIndex = 4
		Me.cmdExit.Text = "Cancel"
		Me.cmdExit.UseVisualStyleBackColor = True
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(400, 165)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(87, 37)
		Me.cmdOK.TabIndex = 5
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = True
		'
		'lblDate
		'
		Me.lblDate.BackColor = System.Drawing.SystemColors.Window
		Me.lblDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDate.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDate.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate.Location = New System.Drawing.Point(395, 70)
		Me.lblDate.Name = "lblDate"
		Me.lblDate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDate.Size = New System.Drawing.Size(112, 27)
		Me.lblDate.TabIndex = 3
		Me.lblDate.Text = "Label4"
		Me.lblDate.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(335, 75)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(52, 22)
		Me.Label3.TabIndex = 8
		Me.Label3.Text = "Date:"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(25, 30)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(47, 22)
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "News:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(15, 75)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(57, 22)
		Me.Label1.TabIndex = 6
		Me.Label1.Text = "Ticker:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'frmNewsEntry
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(541, 217)
		Me.Controls.Add(Me.txtNews)
		Me.Controls.Add(Me.chkAllCompanies)
		Me.Controls.Add(Me.txtTicker)
		Me.Controls.Add(Me.cmdExit)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.lblDate)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(4, 26)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmNewsEntry"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "News Entry"
		Me.ResumeLayout(False)

	End Sub
End Class
