<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSetupIndexTitles
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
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
	Public WithEvents cmdHelp As System.Windows.Forms.Button
	Public WithEvents _txtCode_9 As System.Windows.Forms.TextBox
	Public WithEvents _txtCode_8 As System.Windows.Forms.TextBox
	Public WithEvents _txtCode_7 As System.Windows.Forms.TextBox
	Public WithEvents _txtCode_6 As System.Windows.Forms.TextBox
	Public WithEvents _txtCode_5 As System.Windows.Forms.TextBox
	Public WithEvents _txtCode_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtCode_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtCode_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtCode_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtCode_0 As System.Windows.Forms.TextBox
	Public WithEvents cmdExit As System.Windows.Forms.Button
	Public WithEvents cmdSave As System.Windows.Forms.Button
	Public WithEvents _txtIndex_9 As System.Windows.Forms.TextBox
	Public WithEvents _txtIndex_8 As System.Windows.Forms.TextBox
	Public WithEvents _txtIndex_7 As System.Windows.Forms.TextBox
	Public WithEvents _txtIndex_6 As System.Windows.Forms.TextBox
	Public WithEvents _txtIndex_5 As System.Windows.Forms.TextBox
	Public WithEvents _txtIndex_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtIndex_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtIndex_2 As System.Windows.Forms.TextBox
	Public WithEvents _txtIndex_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtIndex_0 As System.Windows.Forms.TextBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents _Label1_9 As System.Windows.Forms.Label
	Public WithEvents _Label1_8 As System.Windows.Forms.Label
	Public WithEvents _Label1_7 As System.Windows.Forms.Label
	Public WithEvents _Label1_6 As System.Windows.Forms.Label
	Public WithEvents _Label1_5 As System.Windows.Forms.Label
	Public WithEvents _Label1_4 As System.Windows.Forms.Label
	Public WithEvents _Label1_3 As System.Windows.Forms.Label
	Public WithEvents _Label1_2 As System.Windows.Forms.Label
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdHelp = New System.Windows.Forms.Button
        Me._txtCode_9 = New System.Windows.Forms.TextBox
        Me._txtCode_8 = New System.Windows.Forms.TextBox
        Me._txtCode_7 = New System.Windows.Forms.TextBox
        Me._txtCode_6 = New System.Windows.Forms.TextBox
        Me._txtCode_5 = New System.Windows.Forms.TextBox
        Me._txtCode_4 = New System.Windows.Forms.TextBox
        Me._txtCode_3 = New System.Windows.Forms.TextBox
        Me._txtCode_2 = New System.Windows.Forms.TextBox
        Me._txtCode_1 = New System.Windows.Forms.TextBox
        Me._txtCode_0 = New System.Windows.Forms.TextBox
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me._txtIndex_9 = New System.Windows.Forms.TextBox
        Me._txtIndex_8 = New System.Windows.Forms.TextBox
        Me._txtIndex_7 = New System.Windows.Forms.TextBox
        Me._txtIndex_6 = New System.Windows.Forms.TextBox
        Me._txtIndex_5 = New System.Windows.Forms.TextBox
        Me._txtIndex_4 = New System.Windows.Forms.TextBox
        Me._txtIndex_3 = New System.Windows.Forms.TextBox
        Me._txtIndex_2 = New System.Windows.Forms.TextBox
        Me._txtIndex_1 = New System.Windows.Forms.TextBox
        Me._txtIndex_0 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me._Label1_9 = New System.Windows.Forms.Label
        Me._Label1_8 = New System.Windows.Forms.Label
        Me._Label1_7 = New System.Windows.Forms.Label
        Me._Label1_6 = New System.Windows.Forms.Label
        Me._Label1_5 = New System.Windows.Forms.Label
        Me._Label1_4 = New System.Windows.Forms.Label
        Me._Label1_3 = New System.Windows.Forms.Label
        Me._Label1_2 = New System.Windows.Forms.Label
        Me._Label1_1 = New System.Windows.Forms.Label
        Me._Label1_0 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdHelp
        '
        Me.cmdHelp.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHelp.Location = New System.Drawing.Point(165, 277)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHelp.Size = New System.Drawing.Size(82, 35)
        Me.cmdHelp.TabIndex = 11
        Me.cmdHelp.Text = "Help"
        Me.cmdHelp.UseVisualStyleBackColor = True
        '
        '_txtCode_9
        '
        Me._txtCode_9.AcceptsReturn = True
        Me._txtCode_9.BackColor = System.Drawing.SystemColors.Window
        Me._txtCode_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCode_9.Enabled = False
        Me._txtCode_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCode_9.Location = New System.Drawing.Point(505, 205)
        Me._txtCode_9.MaxLength = 10
        Me._txtCode_9.Name = "_txtCode_9"
        Me._txtCode_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCode_9.Size = New System.Drawing.Size(62, 22)
        Me._txtCode_9.TabIndex = 32
        Me._txtCode_9.Text = "Watch 1"
        '
        '_txtCode_8
        '
        Me._txtCode_8.AcceptsReturn = True
        Me._txtCode_8.BackColor = System.Drawing.SystemColors.Window
        Me._txtCode_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCode_8.Enabled = False
        Me._txtCode_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCode_8.Location = New System.Drawing.Point(505, 170)
        Me._txtCode_8.MaxLength = 10
        Me._txtCode_8.Name = "_txtCode_8"
        Me._txtCode_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCode_8.Size = New System.Drawing.Size(62, 22)
        Me._txtCode_8.TabIndex = 31
        Me._txtCode_8.Text = "Watch 1"
        '
        '_txtCode_7
        '
        Me._txtCode_7.AcceptsReturn = True
        Me._txtCode_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtCode_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCode_7.Enabled = False
        Me._txtCode_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCode_7.Location = New System.Drawing.Point(505, 135)
        Me._txtCode_7.MaxLength = 10
        Me._txtCode_7.Name = "_txtCode_7"
        Me._txtCode_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCode_7.Size = New System.Drawing.Size(62, 22)
        Me._txtCode_7.TabIndex = 30
        Me._txtCode_7.Text = "Watch 1"
        '
        '_txtCode_6
        '
        Me._txtCode_6.AcceptsReturn = True
        Me._txtCode_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtCode_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCode_6.Enabled = False
        Me._txtCode_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCode_6.Location = New System.Drawing.Point(505, 100)
        Me._txtCode_6.MaxLength = 10
        Me._txtCode_6.Name = "_txtCode_6"
        Me._txtCode_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCode_6.Size = New System.Drawing.Size(62, 22)
        Me._txtCode_6.TabIndex = 29
        Me._txtCode_6.Text = "Watch 1"
        '
        '_txtCode_5
        '
        Me._txtCode_5.AcceptsReturn = True
        Me._txtCode_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtCode_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCode_5.Enabled = False
        Me._txtCode_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCode_5.Location = New System.Drawing.Point(505, 65)
        Me._txtCode_5.MaxLength = 10
        Me._txtCode_5.Name = "_txtCode_5"
        Me._txtCode_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCode_5.Size = New System.Drawing.Size(62, 22)
        Me._txtCode_5.TabIndex = 28
        Me._txtCode_5.Text = "Watch 1"
        '
        '_txtCode_4
        '
        Me._txtCode_4.AcceptsReturn = True
        Me._txtCode_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtCode_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCode_4.Enabled = False
        Me._txtCode_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCode_4.Location = New System.Drawing.Point(210, 205)
        Me._txtCode_4.MaxLength = 10
        Me._txtCode_4.Name = "_txtCode_4"
        Me._txtCode_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCode_4.Size = New System.Drawing.Size(62, 22)
        Me._txtCode_4.TabIndex = 27
        Me._txtCode_4.Text = "Watch 1"
        '
        '_txtCode_3
        '
        Me._txtCode_3.AcceptsReturn = True
        Me._txtCode_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtCode_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCode_3.Enabled = False
        Me._txtCode_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCode_3.Location = New System.Drawing.Point(210, 170)
        Me._txtCode_3.MaxLength = 10
        Me._txtCode_3.Name = "_txtCode_3"
        Me._txtCode_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCode_3.Size = New System.Drawing.Size(62, 22)
        Me._txtCode_3.TabIndex = 26
        Me._txtCode_3.Text = "Watch 1"
        '
        '_txtCode_2
        '
        Me._txtCode_2.AcceptsReturn = True
        Me._txtCode_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtCode_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCode_2.Enabled = False
        Me._txtCode_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCode_2.Location = New System.Drawing.Point(210, 135)
        Me._txtCode_2.MaxLength = 10
        Me._txtCode_2.Name = "_txtCode_2"
        Me._txtCode_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCode_2.Size = New System.Drawing.Size(62, 22)
        Me._txtCode_2.TabIndex = 25
        Me._txtCode_2.Text = "Watch 1"
        '
        '_txtCode_1
        '
        Me._txtCode_1.AcceptsReturn = True
        Me._txtCode_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtCode_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCode_1.Enabled = False
        Me._txtCode_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCode_1.Location = New System.Drawing.Point(210, 100)
        Me._txtCode_1.MaxLength = 10
        Me._txtCode_1.Name = "_txtCode_1"
        Me._txtCode_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCode_1.Size = New System.Drawing.Size(62, 22)
        Me._txtCode_1.TabIndex = 24
        Me._txtCode_1.Text = "Watch 1"
        '
        '_txtCode_0
        '
        Me._txtCode_0.AcceptsReturn = True
        Me._txtCode_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtCode_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtCode_0.Enabled = False
        Me._txtCode_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtCode_0.Location = New System.Drawing.Point(210, 65)
        Me._txtCode_0.MaxLength = 10
        Me._txtCode_0.Name = "_txtCode_0"
        Me._txtCode_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtCode_0.Size = New System.Drawing.Size(62, 22)
        Me._txtCode_0.TabIndex = 23
        Me._txtCode_0.Text = "IDX1"
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdExit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExit.Location = New System.Drawing.Point(25, 273)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(102, 39)
        Me.cmdExit.TabIndex = 10
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(460, 273)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(102, 39)
        Me.cmdSave.TabIndex = 12
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        '_txtIndex_9
        '
        Me._txtIndex_9.AcceptsReturn = True
        Me._txtIndex_9.BackColor = System.Drawing.SystemColors.Window
        Me._txtIndex_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtIndex_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtIndex_9.Location = New System.Drawing.Point(330, 205)
        Me._txtIndex_9.MaxLength = 15
        Me._txtIndex_9.Name = "_txtIndex_9"
        Me._txtIndex_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtIndex_9.Size = New System.Drawing.Size(167, 22)
        Me._txtIndex_9.TabIndex = 9
        Me._txtIndex_9.Text = "Watch 1"
        '
        '_txtIndex_8
        '
        Me._txtIndex_8.AcceptsReturn = True
        Me._txtIndex_8.BackColor = System.Drawing.SystemColors.Window
        Me._txtIndex_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtIndex_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtIndex_8.Location = New System.Drawing.Point(330, 170)
        Me._txtIndex_8.MaxLength = 15
        Me._txtIndex_8.Name = "_txtIndex_8"
        Me._txtIndex_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtIndex_8.Size = New System.Drawing.Size(167, 22)
        Me._txtIndex_8.TabIndex = 8
        Me._txtIndex_8.Text = "Watch 1"
        '
        '_txtIndex_7
        '
        Me._txtIndex_7.AcceptsReturn = True
        Me._txtIndex_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtIndex_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtIndex_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtIndex_7.Location = New System.Drawing.Point(330, 135)
        Me._txtIndex_7.MaxLength = 15
        Me._txtIndex_7.Name = "_txtIndex_7"
        Me._txtIndex_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtIndex_7.Size = New System.Drawing.Size(167, 22)
        Me._txtIndex_7.TabIndex = 7
        Me._txtIndex_7.Text = "Watch 1"
        '
        '_txtIndex_6
        '
        Me._txtIndex_6.AcceptsReturn = True
        Me._txtIndex_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtIndex_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtIndex_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtIndex_6.Location = New System.Drawing.Point(330, 100)
        Me._txtIndex_6.MaxLength = 15
        Me._txtIndex_6.Name = "_txtIndex_6"
        Me._txtIndex_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtIndex_6.Size = New System.Drawing.Size(167, 22)
        Me._txtIndex_6.TabIndex = 6
        Me._txtIndex_6.Text = "Watch 1"
        '
        '_txtIndex_5
        '
        Me._txtIndex_5.AcceptsReturn = True
        Me._txtIndex_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtIndex_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtIndex_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtIndex_5.Location = New System.Drawing.Point(330, 65)
        Me._txtIndex_5.MaxLength = 15
        Me._txtIndex_5.Name = "_txtIndex_5"
        Me._txtIndex_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtIndex_5.Size = New System.Drawing.Size(167, 22)
        Me._txtIndex_5.TabIndex = 5
        Me._txtIndex_5.Text = "Watch 1"
        '
        '_txtIndex_4
        '
        Me._txtIndex_4.AcceptsReturn = True
        Me._txtIndex_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtIndex_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtIndex_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtIndex_4.Location = New System.Drawing.Point(40, 205)
        Me._txtIndex_4.MaxLength = 15
        Me._txtIndex_4.Name = "_txtIndex_4"
        Me._txtIndex_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtIndex_4.Size = New System.Drawing.Size(167, 22)
        Me._txtIndex_4.TabIndex = 4
        Me._txtIndex_4.Text = "Watch 1"
        '
        '_txtIndex_3
        '
        Me._txtIndex_3.AcceptsReturn = True
        Me._txtIndex_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtIndex_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtIndex_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtIndex_3.Location = New System.Drawing.Point(40, 170)
        Me._txtIndex_3.MaxLength = 15
        Me._txtIndex_3.Name = "_txtIndex_3"
        Me._txtIndex_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtIndex_3.Size = New System.Drawing.Size(167, 22)
        Me._txtIndex_3.TabIndex = 3
        Me._txtIndex_3.Text = "Watch 1"
        '
        '_txtIndex_2
        '
        Me._txtIndex_2.AcceptsReturn = True
        Me._txtIndex_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtIndex_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtIndex_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtIndex_2.Location = New System.Drawing.Point(40, 135)
        Me._txtIndex_2.MaxLength = 15
        Me._txtIndex_2.Name = "_txtIndex_2"
        Me._txtIndex_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtIndex_2.Size = New System.Drawing.Size(167, 22)
        Me._txtIndex_2.TabIndex = 2
        Me._txtIndex_2.Text = "Watch 1"
        '
        '_txtIndex_1
        '
        Me._txtIndex_1.AcceptsReturn = True
        Me._txtIndex_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtIndex_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtIndex_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtIndex_1.Location = New System.Drawing.Point(40, 100)
        Me._txtIndex_1.MaxLength = 15
        Me._txtIndex_1.Name = "_txtIndex_1"
        Me._txtIndex_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtIndex_1.Size = New System.Drawing.Size(167, 22)
        Me._txtIndex_1.TabIndex = 1
        Me._txtIndex_1.Text = "Watch 1"
        '
        '_txtIndex_0
        '
        Me._txtIndex_0.AcceptsReturn = True
        Me._txtIndex_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtIndex_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtIndex_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtIndex_0.Location = New System.Drawing.Point(40, 65)
        Me._txtIndex_0.MaxLength = 15
        Me._txtIndex_0.Name = "_txtIndex_0"
        Me._txtIndex_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtIndex_0.Size = New System.Drawing.Size(167, 22)
        Me._txtIndex_0.TabIndex = 0
        Me._txtIndex_0.Text = "Watch 1"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(335, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(132, 22)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Title"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(45, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(132, 22)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "Title"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(510, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(52, 22)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Code"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(215, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(52, 22)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Code"
        '
        '_Label1_9
        '
        Me._Label1_9.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_9.Location = New System.Drawing.Point(305, 210)
        Me._Label1_9.Name = "_Label1_9"
        Me._Label1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_9.Size = New System.Drawing.Size(22, 22)
        Me._Label1_9.TabIndex = 22
        Me._Label1_9.Text = "1"
        '
        '_Label1_8
        '
        Me._Label1_8.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_8.Location = New System.Drawing.Point(305, 175)
        Me._Label1_8.Name = "_Label1_8"
        Me._Label1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_8.Size = New System.Drawing.Size(22, 22)
        Me._Label1_8.TabIndex = 21
        Me._Label1_8.Text = "1"
        '
        '_Label1_7
        '
        Me._Label1_7.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_7.Location = New System.Drawing.Point(305, 140)
        Me._Label1_7.Name = "_Label1_7"
        Me._Label1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_7.Size = New System.Drawing.Size(22, 22)
        Me._Label1_7.TabIndex = 20
        Me._Label1_7.Text = "1"
        '
        '_Label1_6
        '
        Me._Label1_6.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_6.Location = New System.Drawing.Point(305, 105)
        Me._Label1_6.Name = "_Label1_6"
        Me._Label1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_6.Size = New System.Drawing.Size(22, 22)
        Me._Label1_6.TabIndex = 19
        Me._Label1_6.Text = "1"
        '
        '_Label1_5
        '
        Me._Label1_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_5.Location = New System.Drawing.Point(305, 70)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(22, 22)
        Me._Label1_5.TabIndex = 18
        Me._Label1_5.Text = "1"
        '
        '_Label1_4
        '
        Me._Label1_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_4.Location = New System.Drawing.Point(15, 210)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(22, 22)
        Me._Label1_4.TabIndex = 17
        Me._Label1_4.Text = "1"
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_3.Location = New System.Drawing.Point(15, 175)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(22, 22)
        Me._Label1_3.TabIndex = 16
        Me._Label1_3.Text = "1"
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_2.Location = New System.Drawing.Point(15, 140)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(22, 22)
        Me._Label1_2.TabIndex = 15
        Me._Label1_2.Text = "1"
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(15, 105)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(22, 22)
        Me._Label1_1.TabIndex = 14
        Me._Label1_1.Text = "1"
        '
        '_Label1_0
        '
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_0.Location = New System.Drawing.Point(15, 70)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(22, 22)
        Me._Label1_0.TabIndex = 13
        Me._Label1_0.Text = "1"
        '
        'frmSetupIndexTitles
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdExit
        Me.ClientSize = New System.Drawing.Size(585, 330)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me._txtCode_9)
        Me.Controls.Add(Me._txtCode_8)
        Me.Controls.Add(Me._txtCode_7)
        Me.Controls.Add(Me._txtCode_6)
        Me.Controls.Add(Me._txtCode_5)
        Me.Controls.Add(Me._txtCode_4)
        Me.Controls.Add(Me._txtCode_3)
        Me.Controls.Add(Me._txtCode_2)
        Me.Controls.Add(Me._txtCode_1)
        Me.Controls.Add(Me._txtCode_0)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me._txtIndex_9)
        Me.Controls.Add(Me._txtIndex_8)
        Me.Controls.Add(Me._txtIndex_7)
        Me.Controls.Add(Me._txtIndex_6)
        Me.Controls.Add(Me._txtIndex_5)
        Me.Controls.Add(Me._txtIndex_4)
        Me.Controls.Add(Me._txtIndex_3)
        Me.Controls.Add(Me._txtIndex_2)
        Me.Controls.Add(Me._txtIndex_1)
        Me.Controls.Add(Me._txtIndex_0)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me._Label1_9)
        Me.Controls.Add(Me._Label1_8)
        Me.Controls.Add(Me._Label1_7)
        Me.Controls.Add(Me._Label1_6)
        Me.Controls.Add(Me._Label1_5)
        Me.Controls.Add(Me._Label1_4)
        Me.Controls.Add(Me._Label1_3)
        Me.Controls.Add(Me._Label1_2)
        Me.Controls.Add(Me._Label1_1)
        Me.Controls.Add(Me._Label1_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(4, 28)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmIndexTitles"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Index Titles"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
