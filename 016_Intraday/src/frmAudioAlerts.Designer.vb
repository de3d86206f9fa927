<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAudioAlerts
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
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents _optNoAlarm_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optSystemBell_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optCustomSound_3 As System.Windows.Forms.RadioButton
	Public WithEvents _txtWavFile_3 As System.Windows.Forms.TextBox
	Public WithEvents _cmdSelectWav_3 As System.Windows.Forms.Button
	Public WithEvents _lblWav_3 As System.Windows.Forms.Label
	Public WithEvents _Frame1_3 As System.Windows.Forms.GroupBox
	Public WithEvents _optNoAlarm_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optSystemBell_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optCustomSound_2 As System.Windows.Forms.RadioButton
	Public WithEvents _txtWavFile_2 As System.Windows.Forms.TextBox
	Public WithEvents _cmdSelectWav_2 As System.Windows.Forms.Button
	Public WithEvents _lblWav_2 As System.Windows.Forms.Label
	Public WithEvents _Frame1_2 As System.Windows.Forms.GroupBox
	Public WithEvents _optNoAlarm_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optSystemBell_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optCustomSound_1 As System.Windows.Forms.RadioButton
	Public WithEvents _txtWavFile_1 As System.Windows.Forms.TextBox
	Public WithEvents _cmdSelectWav_1 As System.Windows.Forms.Button
	Public WithEvents _lblWav_1 As System.Windows.Forms.Label
	Public WithEvents _Frame1_1 As System.Windows.Forms.GroupBox
	Public WithEvents _cmdSelectWav_0 As System.Windows.Forms.Button
	Public WithEvents _txtWavFile_0 As System.Windows.Forms.TextBox
	Public WithEvents _optCustomSound_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optSystemBell_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optNoAlarm_0 As System.Windows.Forms.RadioButton
	Public WithEvents _lblWav_0 As System.Windows.Forms.Label
	Public WithEvents _Frame1_0 As System.Windows.Forms.GroupBox
	Public WithEvents _lblFormulaNumber_0 As System.Windows.Forms.Label
	Public WithEvents _lblFormulaNumber_3 As System.Windows.Forms.Label
	Public WithEvents _lblFormulaNumber_2 As System.Windows.Forms.Label
	Public WithEvents _lblFormulaNumber_1 As System.Windows.Forms.Label
	Public WithEvents Frame1 As Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray
	Public WithEvents cmdSelectWav As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents lblFormulaNumber As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents lblWav As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents optCustomSound As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optNoAlarm As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents optSystemBell As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
	Public WithEvents txtWavFile As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAudioAlerts))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._lblFormulaNumber_3 = New System.Windows.Forms.Label
        Me._lblFormulaNumber_2 = New System.Windows.Forms.Label
        Me._lblFormulaNumber_1 = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me._Frame1_3 = New System.Windows.Forms.GroupBox
        Me._optNoAlarm_3 = New System.Windows.Forms.RadioButton
        Me._optSystemBell_3 = New System.Windows.Forms.RadioButton
        Me._optCustomSound_3 = New System.Windows.Forms.RadioButton
        Me._txtWavFile_3 = New System.Windows.Forms.TextBox
        Me._cmdSelectWav_3 = New System.Windows.Forms.Button
        Me._lblWav_3 = New System.Windows.Forms.Label
        Me._Frame1_2 = New System.Windows.Forms.GroupBox
        Me._optNoAlarm_2 = New System.Windows.Forms.RadioButton
        Me._optSystemBell_2 = New System.Windows.Forms.RadioButton
        Me._optCustomSound_2 = New System.Windows.Forms.RadioButton
        Me._txtWavFile_2 = New System.Windows.Forms.TextBox
        Me._cmdSelectWav_2 = New System.Windows.Forms.Button
        Me._lblWav_2 = New System.Windows.Forms.Label
        Me._Frame1_1 = New System.Windows.Forms.GroupBox
        Me._optNoAlarm_1 = New System.Windows.Forms.RadioButton
        Me._optSystemBell_1 = New System.Windows.Forms.RadioButton
        Me._optCustomSound_1 = New System.Windows.Forms.RadioButton
        Me._txtWavFile_1 = New System.Windows.Forms.TextBox
        Me._cmdSelectWav_1 = New System.Windows.Forms.Button
        Me._lblWav_1 = New System.Windows.Forms.Label
        Me._Frame1_0 = New System.Windows.Forms.GroupBox
        Me._cmdSelectWav_0 = New System.Windows.Forms.Button
        Me._txtWavFile_0 = New System.Windows.Forms.TextBox
        Me._optCustomSound_0 = New System.Windows.Forms.RadioButton
        Me._optSystemBell_0 = New System.Windows.Forms.RadioButton
        Me._optNoAlarm_0 = New System.Windows.Forms.RadioButton
        Me._lblWav_0 = New System.Windows.Forms.Label
        Me._lblFormulaNumber_0 = New System.Windows.Forms.Label
        Me.Frame1 = New Microsoft.VisualBasic.Compatibility.VB6.GroupBoxArray(Me.components)
        Me.cmdSelectWav = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.lblFormulaNumber = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.lblWav = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.optCustomSound = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optNoAlarm = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.optSystemBell = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.txtWavFile = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me._Frame1_3.SuspendLayout()
        Me._Frame1_2.SuspendLayout()
        Me._Frame1_1.SuspendLayout()
        Me._Frame1_0.SuspendLayout()
        CType(Me.Frame1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdSelectWav, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFormulaNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblWav, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optCustomSound, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optNoAlarm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.optSystemBell, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWavFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_lblFormulaNumber_3
        '
        Me._lblFormulaNumber_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormulaNumber_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormulaNumber_3.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me._lblFormulaNumber_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblFormulaNumber.SetIndex(Me._lblFormulaNumber_3, CType(3, Short))
        Me._lblFormulaNumber_3.Location = New System.Drawing.Point(15, 274)
        Me._lblFormulaNumber_3.Name = "_lblFormulaNumber_3"
        Me._lblFormulaNumber_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormulaNumber_3.Size = New System.Drawing.Size(22, 22)
        Me._lblFormulaNumber_3.TabIndex = 2
        Me._lblFormulaNumber_3.Text = ChrW(&H8F)
        Me.ToolTip1.SetToolTip(Me._lblFormulaNumber_3, "Click here to open the formula builder")
        '
        '_lblFormulaNumber_2
        '
        Me._lblFormulaNumber_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormulaNumber_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormulaNumber_2.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me._lblFormulaNumber_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFormulaNumber.SetIndex(Me._lblFormulaNumber_2, CType(2, Short))
        Me._lblFormulaNumber_2.Location = New System.Drawing.Point(15, 192)
        Me._lblFormulaNumber_2.Name = "_lblFormulaNumber_2"
        Me._lblFormulaNumber_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormulaNumber_2.Size = New System.Drawing.Size(22, 22)
        Me._lblFormulaNumber_2.TabIndex = 1
        Me._lblFormulaNumber_2.Text = "Ž"
        Me.ToolTip1.SetToolTip(Me._lblFormulaNumber_2, "Click here to open the formula builder")
        '
        '_lblFormulaNumber_1
        '
        Me._lblFormulaNumber_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormulaNumber_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormulaNumber_1.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me._lblFormulaNumber_1.ForeColor = System.Drawing.Color.Red
        Me.lblFormulaNumber.SetIndex(Me._lblFormulaNumber_1, CType(1, Short))
        Me._lblFormulaNumber_1.Location = New System.Drawing.Point(15, 109)
        Me._lblFormulaNumber_1.Name = "_lblFormulaNumber_1"
        Me._lblFormulaNumber_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormulaNumber_1.Size = New System.Drawing.Size(22, 22)
        Me._lblFormulaNumber_1.TabIndex = 0
        Me._lblFormulaNumber_1.Text = ChrW(&H8D)
        Me.ToolTip1.SetToolTip(Me._lblFormulaNumber_1, "Click here to open the formula builder")
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(34, 353)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(84, 39)
        Me.cmdCancel.TabIndex = 33
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(473, 353)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(84, 39)
        Me.cmdOK.TabIndex = 32
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        '_Frame1_3
        '
        Me._Frame1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Frame1_3.Controls.Add(Me._optNoAlarm_3)
        Me._Frame1_3.Controls.Add(Me._optSystemBell_3)
        Me._Frame1_3.Controls.Add(Me._optCustomSound_3)
        Me._Frame1_3.Controls.Add(Me._txtWavFile_3)
        Me._Frame1_3.Controls.Add(Me._cmdSelectWav_3)
        Me._Frame1_3.Controls.Add(Me._lblWav_3)
        Me._Frame1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.SetIndex(Me._Frame1_3, CType(3, Short))
        Me._Frame1_3.Location = New System.Drawing.Point(45, 263)
        Me._Frame1_3.Name = "_Frame1_3"
        Me._Frame1_3.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_3.Size = New System.Drawing.Size(512, 73)
        Me._Frame1_3.TabIndex = 25
        Me._Frame1_3.TabStop = False
        '
        '_optNoAlarm_3
        '
        Me._optNoAlarm_3.BackColor = System.Drawing.SystemColors.Control
        Me._optNoAlarm_3.Checked = True
        Me._optNoAlarm_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optNoAlarm_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNoAlarm.SetIndex(Me._optNoAlarm_3, CType(3, Short))
        Me._optNoAlarm_3.Location = New System.Drawing.Point(19, 15)
        Me._optNoAlarm_3.Name = "_optNoAlarm_3"
        Me._optNoAlarm_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optNoAlarm_3.Size = New System.Drawing.Size(95, 24)
        Me._optNoAlarm_3.TabIndex = 30
        Me._optNoAlarm_3.TabStop = True
        Me._optNoAlarm_3.Text = "No Alarm"
        Me._optNoAlarm_3.UseVisualStyleBackColor = False
        '
        '_optSystemBell_3
        '
        Me._optSystemBell_3.BackColor = System.Drawing.SystemColors.Control
        Me._optSystemBell_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSystemBell_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSystemBell.SetIndex(Me._optSystemBell_3, CType(3, Short))
        Me._optSystemBell_3.Location = New System.Drawing.Point(180, 15)
        Me._optSystemBell_3.Name = "_optSystemBell_3"
        Me._optSystemBell_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSystemBell_3.Size = New System.Drawing.Size(95, 24)
        Me._optSystemBell_3.TabIndex = 29
        Me._optSystemBell_3.TabStop = True
        Me._optSystemBell_3.Text = "System Bell"
        Me._optSystemBell_3.UseVisualStyleBackColor = False
        '
        '_optCustomSound_3
        '
        Me._optCustomSound_3.BackColor = System.Drawing.SystemColors.Control
        Me._optCustomSound_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCustomSound_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCustomSound.SetIndex(Me._optCustomSound_3, CType(3, Short))
        Me._optCustomSound_3.Location = New System.Drawing.Point(345, 15)
        Me._optCustomSound_3.Name = "_optCustomSound_3"
        Me._optCustomSound_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCustomSound_3.Size = New System.Drawing.Size(129, 24)
        Me._optCustomSound_3.TabIndex = 28
        Me._optCustomSound_3.TabStop = True
        Me._optCustomSound_3.Text = "Custom Sound"
        Me._optCustomSound_3.UseVisualStyleBackColor = False
        '
        '_txtWavFile_3
        '
        Me._txtWavFile_3.AcceptsReturn = True
        Me._txtWavFile_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtWavFile_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWavFile_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWavFile.SetIndex(Me._txtWavFile_3, CType(3, Short))
        Me._txtWavFile_3.Location = New System.Drawing.Point(98, 42)
        Me._txtWavFile_3.MaxLength = 0
        Me._txtWavFile_3.Name = "_txtWavFile_3"
        Me._txtWavFile_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWavFile_3.Size = New System.Drawing.Size(347, 22)
        Me._txtWavFile_3.TabIndex = 27
        '
        '_cmdSelectWav_3
        '
        Me._cmdSelectWav_3.BackColor = System.Drawing.SystemColors.Control
        Me._cmdSelectWav_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdSelectWav_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectWav.SetIndex(Me._cmdSelectWav_3, CType(3, Short))
        Me._cmdSelectWav_3.Location = New System.Drawing.Point(458, 42)
        Me._cmdSelectWav_3.Name = "_cmdSelectWav_3"
        Me._cmdSelectWav_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdSelectWav_3.Size = New System.Drawing.Size(39, 24)
        Me._cmdSelectWav_3.TabIndex = 26
        Me._cmdSelectWav_3.Text = ". . ."
        Me._cmdSelectWav_3.UseVisualStyleBackColor = True
        '
        '_lblWav_3
        '
        Me._lblWav_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblWav_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblWav_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWav.SetIndex(Me._lblWav_3, CType(3, Short))
        Me._lblWav_3.Location = New System.Drawing.Point(19, 45)
        Me._lblWav_3.Name = "_lblWav_3"
        Me._lblWav_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblWav_3.Size = New System.Drawing.Size(65, 20)
        Me._lblWav_3.TabIndex = 31
        Me._lblWav_3.Text = "WAV File:"
        Me._lblWav_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Frame1_2
        '
        Me._Frame1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Frame1_2.Controls.Add(Me._optNoAlarm_2)
        Me._Frame1_2.Controls.Add(Me._optSystemBell_2)
        Me._Frame1_2.Controls.Add(Me._optCustomSound_2)
        Me._Frame1_2.Controls.Add(Me._txtWavFile_2)
        Me._Frame1_2.Controls.Add(Me._cmdSelectWav_2)
        Me._Frame1_2.Controls.Add(Me._lblWav_2)
        Me._Frame1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.SetIndex(Me._Frame1_2, CType(2, Short))
        Me._Frame1_2.Location = New System.Drawing.Point(45, 180)
        Me._Frame1_2.Name = "_Frame1_2"
        Me._Frame1_2.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_2.Size = New System.Drawing.Size(512, 73)
        Me._Frame1_2.TabIndex = 18
        Me._Frame1_2.TabStop = False
        '
        '_optNoAlarm_2
        '
        Me._optNoAlarm_2.BackColor = System.Drawing.SystemColors.Control
        Me._optNoAlarm_2.Checked = True
        Me._optNoAlarm_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optNoAlarm_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNoAlarm.SetIndex(Me._optNoAlarm_2, CType(2, Short))
        Me._optNoAlarm_2.Location = New System.Drawing.Point(19, 15)
        Me._optNoAlarm_2.Name = "_optNoAlarm_2"
        Me._optNoAlarm_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optNoAlarm_2.Size = New System.Drawing.Size(95, 24)
        Me._optNoAlarm_2.TabIndex = 23
        Me._optNoAlarm_2.TabStop = True
        Me._optNoAlarm_2.Text = "No Alarm"
        Me._optNoAlarm_2.UseVisualStyleBackColor = False
        '
        '_optSystemBell_2
        '
        Me._optSystemBell_2.BackColor = System.Drawing.SystemColors.Control
        Me._optSystemBell_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSystemBell_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSystemBell.SetIndex(Me._optSystemBell_2, CType(2, Short))
        Me._optSystemBell_2.Location = New System.Drawing.Point(180, 15)
        Me._optSystemBell_2.Name = "_optSystemBell_2"
        Me._optSystemBell_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSystemBell_2.Size = New System.Drawing.Size(95, 24)
        Me._optSystemBell_2.TabIndex = 22
        Me._optSystemBell_2.TabStop = True
        Me._optSystemBell_2.Text = "System Bell"
        Me._optSystemBell_2.UseVisualStyleBackColor = False
        '
        '_optCustomSound_2
        '
        Me._optCustomSound_2.BackColor = System.Drawing.SystemColors.Control
        Me._optCustomSound_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCustomSound_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCustomSound.SetIndex(Me._optCustomSound_2, CType(2, Short))
        Me._optCustomSound_2.Location = New System.Drawing.Point(345, 15)
        Me._optCustomSound_2.Name = "_optCustomSound_2"
        Me._optCustomSound_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCustomSound_2.Size = New System.Drawing.Size(129, 24)
        Me._optCustomSound_2.TabIndex = 21
        Me._optCustomSound_2.TabStop = True
        Me._optCustomSound_2.Text = "Custom Sound"
        Me._optCustomSound_2.UseVisualStyleBackColor = False
        '
        '_txtWavFile_2
        '
        Me._txtWavFile_2.AcceptsReturn = True
        Me._txtWavFile_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtWavFile_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWavFile_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWavFile.SetIndex(Me._txtWavFile_2, CType(2, Short))
        Me._txtWavFile_2.Location = New System.Drawing.Point(98, 42)
        Me._txtWavFile_2.MaxLength = 0
        Me._txtWavFile_2.Name = "_txtWavFile_2"
        Me._txtWavFile_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWavFile_2.Size = New System.Drawing.Size(347, 22)
        Me._txtWavFile_2.TabIndex = 20
        '
        '_cmdSelectWav_2
        '
        Me._cmdSelectWav_2.BackColor = System.Drawing.SystemColors.Control
        Me._cmdSelectWav_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdSelectWav_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectWav.SetIndex(Me._cmdSelectWav_2, CType(2, Short))
        Me._cmdSelectWav_2.Location = New System.Drawing.Point(458, 42)
        Me._cmdSelectWav_2.Name = "_cmdSelectWav_2"
        Me._cmdSelectWav_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdSelectWav_2.Size = New System.Drawing.Size(39, 24)
        Me._cmdSelectWav_2.TabIndex = 19
        Me._cmdSelectWav_2.Text = ". . ."
        Me._cmdSelectWav_2.UseVisualStyleBackColor = True
        '
        '_lblWav_2
        '
        Me._lblWav_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblWav_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblWav_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWav.SetIndex(Me._lblWav_2, CType(2, Short))
        Me._lblWav_2.Location = New System.Drawing.Point(19, 45)
        Me._lblWav_2.Name = "_lblWav_2"
        Me._lblWav_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblWav_2.Size = New System.Drawing.Size(65, 20)
        Me._lblWav_2.TabIndex = 24
        Me._lblWav_2.Text = "WAV File:"
        Me._lblWav_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Frame1_1
        '
        Me._Frame1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Frame1_1.Controls.Add(Me._optNoAlarm_1)
        Me._Frame1_1.Controls.Add(Me._optSystemBell_1)
        Me._Frame1_1.Controls.Add(Me._optCustomSound_1)
        Me._Frame1_1.Controls.Add(Me._txtWavFile_1)
        Me._Frame1_1.Controls.Add(Me._cmdSelectWav_1)
        Me._Frame1_1.Controls.Add(Me._lblWav_1)
        Me._Frame1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.SetIndex(Me._Frame1_1, CType(1, Short))
        Me._Frame1_1.Location = New System.Drawing.Point(45, 98)
        Me._Frame1_1.Name = "_Frame1_1"
        Me._Frame1_1.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_1.Size = New System.Drawing.Size(512, 73)
        Me._Frame1_1.TabIndex = 11
        Me._Frame1_1.TabStop = False
        '
        '_optNoAlarm_1
        '
        Me._optNoAlarm_1.BackColor = System.Drawing.SystemColors.Control
        Me._optNoAlarm_1.Checked = True
        Me._optNoAlarm_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optNoAlarm_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNoAlarm.SetIndex(Me._optNoAlarm_1, CType(1, Short))
        Me._optNoAlarm_1.Location = New System.Drawing.Point(19, 15)
        Me._optNoAlarm_1.Name = "_optNoAlarm_1"
        Me._optNoAlarm_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optNoAlarm_1.Size = New System.Drawing.Size(95, 24)
        Me._optNoAlarm_1.TabIndex = 16
        Me._optNoAlarm_1.TabStop = True
        Me._optNoAlarm_1.Text = "No Alarm"
        Me._optNoAlarm_1.UseVisualStyleBackColor = False
        '
        '_optSystemBell_1
        '
        Me._optSystemBell_1.BackColor = System.Drawing.SystemColors.Control
        Me._optSystemBell_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSystemBell_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSystemBell.SetIndex(Me._optSystemBell_1, CType(1, Short))
        Me._optSystemBell_1.Location = New System.Drawing.Point(180, 15)
        Me._optSystemBell_1.Name = "_optSystemBell_1"
        Me._optSystemBell_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSystemBell_1.Size = New System.Drawing.Size(95, 24)
        Me._optSystemBell_1.TabIndex = 15
        Me._optSystemBell_1.TabStop = True
        Me._optSystemBell_1.Text = "System Bell"
        Me._optSystemBell_1.UseVisualStyleBackColor = False
        '
        '_optCustomSound_1
        '
        Me._optCustomSound_1.BackColor = System.Drawing.SystemColors.Control
        Me._optCustomSound_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCustomSound_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCustomSound.SetIndex(Me._optCustomSound_1, CType(1, Short))
        Me._optCustomSound_1.Location = New System.Drawing.Point(345, 15)
        Me._optCustomSound_1.Name = "_optCustomSound_1"
        Me._optCustomSound_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCustomSound_1.Size = New System.Drawing.Size(129, 24)
        Me._optCustomSound_1.TabIndex = 14
        Me._optCustomSound_1.TabStop = True
        Me._optCustomSound_1.Text = "Custom Sound"
        Me._optCustomSound_1.UseVisualStyleBackColor = False
        '
        '_txtWavFile_1
        '
        Me._txtWavFile_1.AcceptsReturn = True
        Me._txtWavFile_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtWavFile_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWavFile_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWavFile.SetIndex(Me._txtWavFile_1, CType(1, Short))
        Me._txtWavFile_1.Location = New System.Drawing.Point(98, 42)
        Me._txtWavFile_1.MaxLength = 0
        Me._txtWavFile_1.Name = "_txtWavFile_1"
        Me._txtWavFile_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWavFile_1.Size = New System.Drawing.Size(347, 22)
        Me._txtWavFile_1.TabIndex = 13
        '
        '_cmdSelectWav_1
        '
        Me._cmdSelectWav_1.BackColor = System.Drawing.SystemColors.Control
        Me._cmdSelectWav_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdSelectWav_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectWav.SetIndex(Me._cmdSelectWav_1, CType(1, Short))
        Me._cmdSelectWav_1.Location = New System.Drawing.Point(458, 42)
        Me._cmdSelectWav_1.Name = "_cmdSelectWav_1"
        Me._cmdSelectWav_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdSelectWav_1.Size = New System.Drawing.Size(39, 24)
        Me._cmdSelectWav_1.TabIndex = 12
        Me._cmdSelectWav_1.Text = ". . ."
        Me._cmdSelectWav_1.UseVisualStyleBackColor = True
        '
        '_lblWav_1
        '
        Me._lblWav_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblWav_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblWav_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWav.SetIndex(Me._lblWav_1, CType(1, Short))
        Me._lblWav_1.Location = New System.Drawing.Point(19, 45)
        Me._lblWav_1.Name = "_lblWav_1"
        Me._lblWav_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblWav_1.Size = New System.Drawing.Size(65, 20)
        Me._lblWav_1.TabIndex = 17
        Me._lblWav_1.Text = "WAV File:"
        Me._lblWav_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_Frame1_0
        '
        Me._Frame1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Frame1_0.Controls.Add(Me._cmdSelectWav_0)
        Me._Frame1_0.Controls.Add(Me._txtWavFile_0)
        Me._Frame1_0.Controls.Add(Me._optCustomSound_0)
        Me._Frame1_0.Controls.Add(Me._optSystemBell_0)
        Me._Frame1_0.Controls.Add(Me._optNoAlarm_0)
        Me._Frame1_0.Controls.Add(Me._lblWav_0)
        Me._Frame1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.SetIndex(Me._Frame1_0, CType(0, Short))
        Me._Frame1_0.Location = New System.Drawing.Point(45, 15)
        Me._Frame1_0.Name = "_Frame1_0"
        Me._Frame1_0.Padding = New System.Windows.Forms.Padding(0)
        Me._Frame1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Frame1_0.Size = New System.Drawing.Size(512, 73)
        Me._Frame1_0.TabIndex = 3
        Me._Frame1_0.TabStop = False
        '
        '_cmdSelectWav_0
        '
        Me._cmdSelectWav_0.BackColor = System.Drawing.SystemColors.Control
        Me._cmdSelectWav_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmdSelectWav_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelectWav.SetIndex(Me._cmdSelectWav_0, CType(0, Short))
        Me._cmdSelectWav_0.Location = New System.Drawing.Point(458, 42)
        Me._cmdSelectWav_0.Name = "_cmdSelectWav_0"
        Me._cmdSelectWav_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmdSelectWav_0.Size = New System.Drawing.Size(39, 24)
        Me._cmdSelectWav_0.TabIndex = 8
        Me._cmdSelectWav_0.Text = ". . ."
        Me._cmdSelectWav_0.UseVisualStyleBackColor = True
        '
        '_txtWavFile_0
        '
        Me._txtWavFile_0.AcceptsReturn = True
        Me._txtWavFile_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtWavFile_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtWavFile_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWavFile.SetIndex(Me._txtWavFile_0, CType(0, Short))
        Me._txtWavFile_0.Location = New System.Drawing.Point(98, 42)
        Me._txtWavFile_0.MaxLength = 0
        Me._txtWavFile_0.Name = "_txtWavFile_0"
        Me._txtWavFile_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtWavFile_0.Size = New System.Drawing.Size(347, 22)
        Me._txtWavFile_0.TabIndex = 7
        '
        '_optCustomSound_0
        '
        Me._optCustomSound_0.BackColor = System.Drawing.SystemColors.Control
        Me._optCustomSound_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optCustomSound_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCustomSound.SetIndex(Me._optCustomSound_0, CType(0, Short))
        Me._optCustomSound_0.Location = New System.Drawing.Point(345, 15)
        Me._optCustomSound_0.Name = "_optCustomSound_0"
        Me._optCustomSound_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optCustomSound_0.Size = New System.Drawing.Size(129, 24)
        Me._optCustomSound_0.TabIndex = 6
        Me._optCustomSound_0.TabStop = True
        Me._optCustomSound_0.Text = "Custom Sound"
        Me._optCustomSound_0.UseVisualStyleBackColor = False
        '
        '_optSystemBell_0
        '
        Me._optSystemBell_0.BackColor = System.Drawing.SystemColors.Control
        Me._optSystemBell_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optSystemBell_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSystemBell.SetIndex(Me._optSystemBell_0, CType(0, Short))
        Me._optSystemBell_0.Location = New System.Drawing.Point(180, 15)
        Me._optSystemBell_0.Name = "_optSystemBell_0"
        Me._optSystemBell_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optSystemBell_0.Size = New System.Drawing.Size(95, 24)
        Me._optSystemBell_0.TabIndex = 5
        Me._optSystemBell_0.TabStop = True
        Me._optSystemBell_0.Text = "System Bell"
        Me._optSystemBell_0.UseVisualStyleBackColor = False
        '
        '_optNoAlarm_0
        '
        Me._optNoAlarm_0.BackColor = System.Drawing.SystemColors.Control
        Me._optNoAlarm_0.Checked = True
        Me._optNoAlarm_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optNoAlarm_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNoAlarm.SetIndex(Me._optNoAlarm_0, CType(0, Short))
        Me._optNoAlarm_0.Location = New System.Drawing.Point(19, 15)
        Me._optNoAlarm_0.Name = "_optNoAlarm_0"
        Me._optNoAlarm_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optNoAlarm_0.Size = New System.Drawing.Size(95, 24)
        Me._optNoAlarm_0.TabIndex = 4
        Me._optNoAlarm_0.TabStop = True
        Me._optNoAlarm_0.Text = "No Alarm"
        Me._optNoAlarm_0.UseVisualStyleBackColor = False
        '
        '_lblWav_0
        '
        Me._lblWav_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblWav_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblWav_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblWav.SetIndex(Me._lblWav_0, CType(0, Short))
        Me._lblWav_0.Location = New System.Drawing.Point(19, 45)
        Me._lblWav_0.Name = "_lblWav_0"
        Me._lblWav_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblWav_0.Size = New System.Drawing.Size(65, 20)
        Me._lblWav_0.TabIndex = 9
        Me._lblWav_0.Text = "WAV File:"
        Me._lblWav_0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_lblFormulaNumber_0
        '
        Me._lblFormulaNumber_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblFormulaNumber_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblFormulaNumber_0.Font = New System.Drawing.Font("Wingdings", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me._lblFormulaNumber_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblFormulaNumber.SetIndex(Me._lblFormulaNumber_0, CType(0, Short))
        Me._lblFormulaNumber_0.Location = New System.Drawing.Point(15, 27)
        Me._lblFormulaNumber_0.Name = "_lblFormulaNumber_0"
        Me._lblFormulaNumber_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblFormulaNumber_0.Size = New System.Drawing.Size(22, 22)
        Me._lblFormulaNumber_0.TabIndex = 10
        Me._lblFormulaNumber_0.Text = "Œ"
        '
        'frmAudioAlerts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(591, 402)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me._Frame1_3)
        Me.Controls.Add(Me._Frame1_2)
        Me.Controls.Add(Me._Frame1_1)
        Me.Controls.Add(Me._Frame1_0)
        Me.Controls.Add(Me._lblFormulaNumber_0)
        Me.Controls.Add(Me._lblFormulaNumber_3)
        Me.Controls.Add(Me._lblFormulaNumber_2)
        Me.Controls.Add(Me._lblFormulaNumber_1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 28)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAudioAlerts"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Audio Alerts"
        Me._Frame1_3.ResumeLayout(False)
        Me._Frame1_3.PerformLayout()
        Me._Frame1_2.ResumeLayout(False)
        Me._Frame1_2.PerformLayout()
        Me._Frame1_1.ResumeLayout(False)
        Me._Frame1_1.PerformLayout()
        Me._Frame1_0.ResumeLayout(False)
        Me._Frame1_0.PerformLayout()
        CType(Me.Frame1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdSelectWav, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFormulaNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblWav, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optCustomSound, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optNoAlarm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.optSystemBell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWavFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
