<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddTrendLine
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
	Public WithEvents _picColour_11 As System.Windows.Forms.PictureBox
	Public WithEvents _picColour_10 As System.Windows.Forms.PictureBox
	Public WithEvents _picColour_9 As System.Windows.Forms.PictureBox
	Public WithEvents _picColour_8 As System.Windows.Forms.PictureBox
	Public WithEvents _picColour_7 As System.Windows.Forms.PictureBox
	Public WithEvents _picColour_6 As System.Windows.Forms.PictureBox
	Public WithEvents _picColour_5 As System.Windows.Forms.PictureBox
	Public WithEvents _picColour_4 As System.Windows.Forms.PictureBox
	Public WithEvents _picColour_3 As System.Windows.Forms.PictureBox
	Public WithEvents _picColour_2 As System.Windows.Forms.PictureBox
	Public WithEvents _picColour_1 As System.Windows.Forms.PictureBox
	Public WithEvents _picColour_0 As System.Windows.Forms.PictureBox
	Public WithEvents cmdOpenOnDate_1 As System.Windows.Forms.Button
	Public WithEvents cmdLowOnDate_1 As System.Windows.Forms.Button
	Public WithEvents cmdHighOnDate_1 As System.Windows.Forms.Button
	Public WithEvents cmdCloseOnDate_1 As System.Windows.Forms.Button
	Public WithEvents cmdOpenOnDate_0 As System.Windows.Forms.Button
	Public WithEvents cmdLowOnDate_0 As System.Windows.Forms.Button
	Public WithEvents cmdHighOnDate_0 As System.Windows.Forms.Button
	Public WithEvents cmdCloseOnDate_0 As System.Windows.Forms.Button
	Public WithEvents txtPrice_0 As System.Windows.Forms.TextBox
	Public WithEvents txtPrice_1 As System.Windows.Forms.TextBox
	Public WithEvents cmdCopy As System.Windows.Forms.Button
	Public WithEvents lblDate_0 As System.Windows.Forms.Label
	Public WithEvents _Label2_0 As System.Windows.Forms.Label
	Public WithEvents lblDate_1 As System.Windows.Forms.Label
	Public WithEvents _Label2_1 As System.Windows.Forms.Label
	Public WithEvents Label1_0 As System.Windows.Forms.Label
	Public WithEvents Label1_1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdExit As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._picColour_11 = New System.Windows.Forms.PictureBox
		Me._picColour_10 = New System.Windows.Forms.PictureBox
		Me._picColour_9 = New System.Windows.Forms.PictureBox
		Me._picColour_8 = New System.Windows.Forms.PictureBox
		Me._picColour_7 = New System.Windows.Forms.PictureBox
		Me._picColour_6 = New System.Windows.Forms.PictureBox
		Me._picColour_5 = New System.Windows.Forms.PictureBox
		Me._picColour_4 = New System.Windows.Forms.PictureBox
		Me._picColour_3 = New System.Windows.Forms.PictureBox
		Me._picColour_2 = New System.Windows.Forms.PictureBox
		Me._picColour_1 = New System.Windows.Forms.PictureBox
		Me._picColour_0 = New System.Windows.Forms.PictureBox
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.cmdOpenOnDate_1 = New System.Windows.Forms.Button
		Me.cmdLowOnDate_1 = New System.Windows.Forms.Button
		Me.cmdHighOnDate_1 = New System.Windows.Forms.Button
		Me.cmdCloseOnDate_1 = New System.Windows.Forms.Button
		Me.cmdOpenOnDate_0 = New System.Windows.Forms.Button
		Me.cmdLowOnDate_0 = New System.Windows.Forms.Button
		Me.cmdHighOnDate_0 = New System.Windows.Forms.Button
		Me.cmdCloseOnDate_0 = New System.Windows.Forms.Button
		Me.txtPrice_0 = New System.Windows.Forms.TextBox
		Me.txtPrice_1 = New System.Windows.Forms.TextBox
		Me.cmdCopy = New System.Windows.Forms.Button
		Me.lblDate_0 = New System.Windows.Forms.Label
		Me._Label2_0 = New System.Windows.Forms.Label
		Me.lblDate_1 = New System.Windows.Forms.Label
		Me._Label2_1 = New System.Windows.Forms.Label
		Me.Label1_0 = New System.Windows.Forms.Label
		Me.Label1_1 = New System.Windows.Forms.Label
		Me.cmdOK = New System.Windows.Forms.Button
		Me.cmdExit = New System.Windows.Forms.Button
		CType(Me._picColour_11, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picColour_10, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picColour_9, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picColour_8, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picColour_7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picColour_6, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picColour_5, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picColour_4, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picColour_3, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picColour_2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picColour_1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me._picColour_0, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		'
		'_picColour_11
		'
		Me._picColour_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._picColour_11.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_11.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_11.Location = New System.Drawing.Point(267, 334)
		Me._picColour_11.Name = "_picColour_11"
		Me._picColour_11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_11.Size = New System.Drawing.Size(24, 24)
		Me._picColour_11.TabIndex = 31
		Me._picColour_11.TabStop = False
		'
		'_picColour_10
		'
		Me._picColour_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._picColour_10.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_10.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_10.Location = New System.Drawing.Point(267, 308)
		Me._picColour_10.Name = "_picColour_10"
		Me._picColour_10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_10.Size = New System.Drawing.Size(24, 24)
		Me._picColour_10.TabIndex = 30
		Me._picColour_10.TabStop = False
		'
		'_picColour_9
		'
		Me._picColour_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me._picColour_9.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_9.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_9.Location = New System.Drawing.Point(240, 334)
		Me._picColour_9.Name = "_picColour_9"
		Me._picColour_9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_9.Size = New System.Drawing.Size(24, 24)
		Me._picColour_9.TabIndex = 29
		Me._picColour_9.TabStop = False
		'
		'_picColour_8
		'
		Me._picColour_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._picColour_8.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_8.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_8.Location = New System.Drawing.Point(240, 308)
		Me._picColour_8.Name = "_picColour_8"
		Me._picColour_8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_8.Size = New System.Drawing.Size(24, 24)
		Me._picColour_8.TabIndex = 28
		Me._picColour_8.TabStop = False
		'
		'_picColour_7
		'
		Me._picColour_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._picColour_7.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_7.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_7.Location = New System.Drawing.Point(214, 334)
		Me._picColour_7.Name = "_picColour_7"
		Me._picColour_7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_7.Size = New System.Drawing.Size(24, 24)
		Me._picColour_7.TabIndex = 27
		Me._picColour_7.TabStop = False
		'
		'_picColour_6
		'
		Me._picColour_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._picColour_6.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_6.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_6.Location = New System.Drawing.Point(214, 308)
		Me._picColour_6.Name = "_picColour_6"
		Me._picColour_6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_6.Size = New System.Drawing.Size(24, 24)
		Me._picColour_6.TabIndex = 26
		Me._picColour_6.TabStop = False
		'
		'_picColour_5
		'
		Me._picColour_5.BackColor = System.Drawing.Color.Yellow
		Me._picColour_5.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_5.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_5.Location = New System.Drawing.Point(188, 334)
		Me._picColour_5.Name = "_picColour_5"
		Me._picColour_5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_5.Size = New System.Drawing.Size(24, 24)
		Me._picColour_5.TabIndex = 25
		Me._picColour_5.TabStop = False
		'
		'_picColour_4
		'
		Me._picColour_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
		Me._picColour_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_4.Location = New System.Drawing.Point(188, 308)
		Me._picColour_4.Name = "_picColour_4"
		Me._picColour_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_4.Size = New System.Drawing.Size(24, 24)
		Me._picColour_4.TabIndex = 24
		Me._picColour_4.TabStop = False
		'
		'_picColour_3
		'
		Me._picColour_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me._picColour_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_3.Location = New System.Drawing.Point(162, 334)
		Me._picColour_3.Name = "_picColour_3"
		Me._picColour_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_3.Size = New System.Drawing.Size(24, 24)
		Me._picColour_3.TabIndex = 23
		Me._picColour_3.TabStop = False
		'
		'_picColour_2
		'
		Me._picColour_2.BackColor = System.Drawing.Color.Red
		Me._picColour_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_2.Location = New System.Drawing.Point(162, 308)
		Me._picColour_2.Name = "_picColour_2"
		Me._picColour_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_2.Size = New System.Drawing.Size(24, 24)
		Me._picColour_2.TabIndex = 22
		Me._picColour_2.TabStop = False
		'
		'_picColour_1
		'
		Me._picColour_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
		Me._picColour_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_1.Location = New System.Drawing.Point(135, 334)
		Me._picColour_1.Name = "_picColour_1"
		Me._picColour_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_1.Size = New System.Drawing.Size(24, 24)
		Me._picColour_1.TabIndex = 21
		Me._picColour_1.TabStop = False
		'
		'_picColour_0
		'
		Me._picColour_0.BackColor = System.Drawing.Color.Black
		Me._picColour_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._picColour_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._picColour_0.Location = New System.Drawing.Point(135, 308)
		Me._picColour_0.Name = "_picColour_0"
		Me._picColour_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._picColour_0.Size = New System.Drawing.Size(24, 24)
		Me._picColour_0.TabIndex = 20
		Me._picColour_0.TabStop = False
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmdOpenOnDate_1, Me.cmdLowOnDate_1, Me.cmdHighOnDate_1, Me.cmdCloseOnDate_1, Me.cmdOpenOnDate_0, Me.cmdLowOnDate_0, Me.cmdHighOnDate_0, Me.cmdCloseOnDate_0, Me.txtPrice_0, Me.txtPrice_1, Me.cmdCopy, Me.lblDate_0, Me._Label2_0, Me.lblDate_1, Me._Label2_1, Me.Label1_0, Me.Label1_1})
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(19, 15)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
		Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Frame1.Size = New System.Drawing.Size(389, 285)
		Me.Frame1.TabIndex = 2
		Me.Frame1.TabStop = False
		'
		'cmdOpenOnDate_1
		'
		Me.cmdOpenOnDate_1.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOpenOnDate_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOpenOnDate_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOpenOnDate_1.Location = New System.Drawing.Point(222, 124)
		Me.cmdOpenOnDate_1.Name = "cmdOpenOnDate_1"
		Me.cmdOpenOnDate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOpenOnDate_1.Size = New System.Drawing.Size(142, 32)
		Me.cmdOpenOnDate_1.TabIndex = 19
		Me.cmdOpenOnDate_1.Text = "Open on date"
		Me.cmdOpenOnDate_1.UseVisualStyleBackColor = True
		'
		'cmdLowOnDate_1
		'
		Me.cmdLowOnDate_1.BackColor = System.Drawing.SystemColors.Control
		Me.cmdLowOnDate_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdLowOnDate_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLowOnDate_1.Location = New System.Drawing.Point(222, 199)
		Me.cmdLowOnDate_1.Name = "cmdLowOnDate_1"
		Me.cmdLowOnDate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdLowOnDate_1.Size = New System.Drawing.Size(142, 32)
		Me.cmdLowOnDate_1.TabIndex = 18
		Me.cmdLowOnDate_1.Text = "Low on date"
		Me.cmdLowOnDate_1.UseVisualStyleBackColor = True
		'
		'cmdHighOnDate_1
		'
		Me.cmdHighOnDate_1.BackColor = System.Drawing.SystemColors.Control
		Me.cmdHighOnDate_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdHighOnDate_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdHighOnDate_1.Location = New System.Drawing.Point(222, 162)
		Me.cmdHighOnDate_1.Name = "cmdHighOnDate_1"
		Me.cmdHighOnDate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdHighOnDate_1.Size = New System.Drawing.Size(142, 32)
		Me.cmdHighOnDate_1.TabIndex = 17
		Me.cmdHighOnDate_1.Text = "High on date"
		Me.cmdHighOnDate_1.UseVisualStyleBackColor = True
		'
		'cmdCloseOnDate_1
		'
		Me.cmdCloseOnDate_1.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCloseOnDate_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCloseOnDate_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCloseOnDate_1.Location = New System.Drawing.Point(221, 237)
		Me.cmdCloseOnDate_1.Name = "cmdCloseOnDate_1"
		Me.cmdCloseOnDate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCloseOnDate_1.Size = New System.Drawing.Size(142, 32)
		Me.cmdCloseOnDate_1.TabIndex = 16
		Me.cmdCloseOnDate_1.Text = "Close on date"
		Me.cmdCloseOnDate_1.UseVisualStyleBackColor = True
		'
		'cmdOpenOnDate_0
		'
		Me.cmdOpenOnDate_0.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOpenOnDate_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOpenOnDate_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOpenOnDate_0.Location = New System.Drawing.Point(23, 124)
		Me.cmdOpenOnDate_0.Name = "cmdOpenOnDate_0"
		Me.cmdOpenOnDate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOpenOnDate_0.Size = New System.Drawing.Size(142, 32)
		Me.cmdOpenOnDate_0.TabIndex = 15
		Me.cmdOpenOnDate_0.Text = "Open on date"
		Me.cmdOpenOnDate_0.UseVisualStyleBackColor = True
		'
		'cmdLowOnDate_0
		'
		Me.cmdLowOnDate_0.BackColor = System.Drawing.SystemColors.Control
		Me.cmdLowOnDate_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdLowOnDate_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdLowOnDate_0.Location = New System.Drawing.Point(23, 199)
		Me.cmdLowOnDate_0.Name = "cmdLowOnDate_0"
		Me.cmdLowOnDate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdLowOnDate_0.Size = New System.Drawing.Size(142, 32)
		Me.cmdLowOnDate_0.TabIndex = 14
		Me.cmdLowOnDate_0.Text = "Low on date"
		Me.cmdLowOnDate_0.UseVisualStyleBackColor = True
		'
		'cmdHighOnDate_0
		'
		Me.cmdHighOnDate_0.BackColor = System.Drawing.SystemColors.Control
		Me.cmdHighOnDate_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdHighOnDate_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdHighOnDate_0.Location = New System.Drawing.Point(23, 162)
		Me.cmdHighOnDate_0.Name = "cmdHighOnDate_0"
		Me.cmdHighOnDate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdHighOnDate_0.Size = New System.Drawing.Size(142, 32)
		Me.cmdHighOnDate_0.TabIndex = 13
		Me.cmdHighOnDate_0.Text = "High on date"
		Me.cmdHighOnDate_0.UseVisualStyleBackColor = True
		'
		'cmdCloseOnDate_0
		'
		Me.cmdCloseOnDate_0.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCloseOnDate_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCloseOnDate_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCloseOnDate_0.Location = New System.Drawing.Point(23, 237)
		Me.cmdCloseOnDate_0.Name = "cmdCloseOnDate_0"
		Me.cmdCloseOnDate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCloseOnDate_0.Size = New System.Drawing.Size(142, 32)
		Me.cmdCloseOnDate_0.TabIndex = 12
		Me.cmdCloseOnDate_0.Text = "Close on date"
		Me.cmdCloseOnDate_0.UseVisualStyleBackColor = True
		'
		'txtPrice_0
		'
		Me.txtPrice_0.AcceptsReturn = True
		Me.txtPrice_0.BackColor = System.Drawing.SystemColors.Window
		Me.txtPrice_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPrice_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPrice_0.Location = New System.Drawing.Point(100, 82)
		Me.txtPrice_0.MaxLength = 0
		Me.txtPrice_0.Name = "txtPrice_0"
		Me.txtPrice_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPrice_0.Size = New System.Drawing.Size(67, 22)
		Me.txtPrice_0.TabIndex = 5
		Me.txtPrice_0.Text = "0"
		Me.txtPrice_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'txtPrice_1
		'
		Me.txtPrice_1.AcceptsReturn = True
		Me.txtPrice_1.BackColor = System.Drawing.SystemColors.Window
		Me.txtPrice_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPrice_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPrice_1.Location = New System.Drawing.Point(300, 82)
		Me.txtPrice_1.MaxLength = 0
		Me.txtPrice_1.Name = "txtPrice_1"
		Me.txtPrice_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPrice_1.Size = New System.Drawing.Size(67, 22)
		Me.txtPrice_1.TabIndex = 4
		Me.txtPrice_1.Text = "0"
		Me.txtPrice_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
		'
		'cmdCopy
		'
		Me.cmdCopy.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCopy.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCopy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCopy.Location = New System.Drawing.Point(192, 80)
		Me.cmdCopy.Name = "cmdCopy"
		Me.cmdCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCopy.Size = New System.Drawing.Size(27, 27)
		Me.cmdCopy.TabIndex = 3
		Me.cmdCopy.Text = ">"
		Me.cmdCopy.UseVisualStyleBackColor = True
		'
		'lblDate_0
		'
		Me.lblDate_0.BackColor = System.Drawing.SystemColors.Window
		Me.lblDate_0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDate_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDate_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate_0.Location = New System.Drawing.Point(65, 35)
		Me.lblDate_0.Name = "lblDate_0"
		Me.lblDate_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDate_0.Size = New System.Drawing.Size(102, 32)
		Me.lblDate_0.TabIndex = 11
		Me.lblDate_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label2_0
		'
		Me._Label2_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label2_0.Location = New System.Drawing.Point(20, 45)
		Me._Label2_0.Name = "_Label2_0"
		Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_0.Size = New System.Drawing.Size(42, 27)
		Me._Label2_0.TabIndex = 10
		Me._Label2_0.Text = "From:"
		Me._Label2_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblDate_1
		'
		Me.lblDate_1.BackColor = System.Drawing.SystemColors.Window
		Me.lblDate_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblDate_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblDate_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblDate_1.Location = New System.Drawing.Point(260, 35)
		Me.lblDate_1.Name = "lblDate_1"
		Me.lblDate_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblDate_1.Size = New System.Drawing.Size(107, 32)
		Me.lblDate_1.TabIndex = 9
		Me.lblDate_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'_Label2_1
		'
		Me._Label2_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label2_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label2_1.Location = New System.Drawing.Point(215, 45)
		Me._Label2_1.Name = "_Label2_1"
		Me._Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label2_1.Size = New System.Drawing.Size(37, 27)
		Me._Label2_1.TabIndex = 8
		Me._Label2_1.Text = "To:"
		Me._Label2_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label1_0
		'
		Me.Label1_0.BackColor = System.Drawing.SystemColors.Control
		Me.Label1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1_0.Location = New System.Drawing.Point(20, 87)
		Me.Label1_0.Name = "Label1_0"
		Me.Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1_0.Size = New System.Drawing.Size(72, 27)
		Me.Label1_0.TabIndex = 7
		Me.Label1_0.Text = "Left Price:"
		Me.Label1_0.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label1_1
		'
		Me.Label1_1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1_1.Location = New System.Drawing.Point(215, 87)
		Me.Label1_1.Name = "Label1_1"
		Me.Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1_1.Size = New System.Drawing.Size(77, 27)
		Me.Label1_1.TabIndex = 6
		Me.Label1_1.Text = "Right Price:"
		Me.Label1_1.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(300, 320)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(102, 34)
		Me.cmdOK.TabIndex = 1
		Me.cmdOK.Text = "OK"
		Me.cmdOK.UseVisualStyleBackColor = True
		'
		'cmdExit
		'
		Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
		Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdExit.Location = New System.Drawing.Point(27, 320)
		Me.cmdExit.Name = "cmdExit"
		Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdExit.Size = New System.Drawing.Size(102, 34)
		Me.cmdExit.TabIndex = 0
		Me.cmdExit.Text = "Exit"
		Me.cmdExit.UseVisualStyleBackColor = True
		'
		'frmAddTrendLine
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(425, 368)
		Me.Controls.Add(Me._picColour_11)
		Me.Controls.Add(Me._picColour_10)
		Me.Controls.Add(Me._picColour_9)
		Me.Controls.Add(Me._picColour_8)
		Me.Controls.Add(Me._picColour_7)
		Me.Controls.Add(Me._picColour_6)
		Me.Controls.Add(Me._picColour_5)
		Me.Controls.Add(Me._picColour_4)
		Me.Controls.Add(Me._picColour_3)
		Me.Controls.Add(Me._picColour_2)
		Me.Controls.Add(Me._picColour_1)
		Me.Controls.Add(Me._picColour_0)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.cmdOK)
		Me.Controls.Add(Me.cmdExit)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(4, 28)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmAddTrendLine"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Add a trend line"
		CType(Me._picColour_11, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picColour_10, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picColour_9, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picColour_8, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picColour_7, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picColour_6, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picColour_5, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picColour_4, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picColour_3, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picColour_2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picColour_1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me._picColour_0, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
