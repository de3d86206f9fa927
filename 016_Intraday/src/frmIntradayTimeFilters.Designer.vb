<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmIntradayTimeFilters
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
	Public WithEvents _chkAndMore_0 As System.Windows.Forms.CheckBox
	Public WithEvents _txtIntradayCutoff_4 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_5 As System.Windows.Forms.TextBox
	Public WithEvents _chkAndMore_1 As System.Windows.Forms.CheckBox
	Public WithEvents _txtIntradayCutoff_10 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_11 As System.Windows.Forms.TextBox
	Public WithEvents _chkAndMore_2 As System.Windows.Forms.CheckBox
	Public WithEvents _txtIntradayCutoff_16 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_17 As System.Windows.Forms.TextBox
	Public WithEvents _chkAndMore_3 As System.Windows.Forms.CheckBox
	Public WithEvents _txtIntradayCutoff_22 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_23 As System.Windows.Forms.TextBox
	Public WithEvents _chkAndMore_4 As System.Windows.Forms.CheckBox
	Public WithEvents _txtIntradayCutoff_28 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_29 As System.Windows.Forms.TextBox
	Public WithEvents _chkAndMore_5 As System.Windows.Forms.CheckBox
	Public WithEvents _txtIntradayCutoff_34 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_35 As System.Windows.Forms.TextBox
	Public WithEvents _chkAndMore_6 As System.Windows.Forms.CheckBox
	Public WithEvents _txtIntradayCutoff_40 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_41 As System.Windows.Forms.TextBox
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdOk As System.Windows.Forms.Button
	Public WithEvents _txtIntradayCutoff_39 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_38 As System.Windows.Forms.TextBox
	Public WithEvents _chkAnd_6 As System.Windows.Forms.CheckBox
	Public WithEvents _txtIntradayCutoff_37 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_36 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_33 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_32 As System.Windows.Forms.TextBox
	Public WithEvents _chkAnd_5 As System.Windows.Forms.CheckBox
	Public WithEvents _txtIntradayCutoff_31 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_30 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_27 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_26 As System.Windows.Forms.TextBox
	Public WithEvents _chkAnd_4 As System.Windows.Forms.CheckBox
	Public WithEvents _txtIntradayCutoff_25 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_24 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_21 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_20 As System.Windows.Forms.TextBox
	Public WithEvents _chkAnd_3 As System.Windows.Forms.CheckBox
	Public WithEvents _txtIntradayCutoff_19 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_18 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_15 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_14 As System.Windows.Forms.TextBox
	Public WithEvents _chkAnd_2 As System.Windows.Forms.CheckBox
	Public WithEvents _txtIntradayCutoff_13 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_12 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_9 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_8 As System.Windows.Forms.TextBox
	Public WithEvents _chkAnd_1 As System.Windows.Forms.CheckBox
	Public WithEvents _txtIntradayCutoff_7 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_6 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_3 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_2 As System.Windows.Forms.TextBox
	Public WithEvents _chkAnd_0 As System.Windows.Forms.CheckBox
	Public WithEvents _txtIntradayCutoff_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtIntradayCutoff_1 As System.Windows.Forms.TextBox
	Public WithEvents _chkDay_6 As System.Windows.Forms.CheckBox
	Public WithEvents _chkDay_5 As System.Windows.Forms.CheckBox
	Public WithEvents _chkDay_4 As System.Windows.Forms.CheckBox
	Public WithEvents _chkDay_3 As System.Windows.Forms.CheckBox
	Public WithEvents _chkDay_2 As System.Windows.Forms.CheckBox
	Public WithEvents _chkDay_1 As System.Windows.Forms.CheckBox
	Public WithEvents _chkDay_0 As System.Windows.Forms.CheckBox
	Public WithEvents _Label13_26 As System.Windows.Forms.Label
	Public WithEvents _Label13_22 As System.Windows.Forms.Label
	Public WithEvents _Label13_21 As System.Windows.Forms.Label
	Public WithEvents _Label13_20 As System.Windows.Forms.Label
	Public WithEvents _Label13_19 As System.Windows.Forms.Label
	Public WithEvents _Label13_18 As System.Windows.Forms.Label
	Public WithEvents _Label13_17 As System.Windows.Forms.Label
	Public WithEvents _Label13_16 As System.Windows.Forms.Label
	Public WithEvents _Label13_15 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents _Label13_14 As System.Windows.Forms.Label
	Public WithEvents _Label13_13 As System.Windows.Forms.Label
	Public WithEvents _Label13_12 As System.Windows.Forms.Label
	Public WithEvents _Label13_11 As System.Windows.Forms.Label
	Public WithEvents _Label13_10 As System.Windows.Forms.Label
	Public WithEvents _Label13_9 As System.Windows.Forms.Label
	Public WithEvents _Label13_8 As System.Windows.Forms.Label
	Public WithEvents _Label13_7 As System.Windows.Forms.Label
	Public WithEvents _Label13_6 As System.Windows.Forms.Label
	Public WithEvents _Label13_5 As System.Windows.Forms.Label
	Public WithEvents _Label13_4 As System.Windows.Forms.Label
	Public WithEvents _Label13_3 As System.Windows.Forms.Label
	Public WithEvents _Label13_2 As System.Windows.Forms.Label
	Public WithEvents _Label13_1 As System.Windows.Forms.Label
	Public WithEvents _Label13_0 As System.Windows.Forms.Label
	Public WithEvents _Label13_25 As System.Windows.Forms.Label
	Public WithEvents _Label13_23 As System.Windows.Forms.Label
	Public WithEvents _Label13_24 As System.Windows.Forms.Label
	Public WithEvents Label13 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	Public WithEvents chkAnd As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents chkAndMore As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents chkDay As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
	Public WithEvents txtIntradayCutoff As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me._chkAndMore_0 = New System.Windows.Forms.CheckBox
    Me._txtIntradayCutoff_4 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_5 = New System.Windows.Forms.TextBox
    Me._chkAndMore_1 = New System.Windows.Forms.CheckBox
    Me._txtIntradayCutoff_10 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_11 = New System.Windows.Forms.TextBox
    Me._chkAndMore_2 = New System.Windows.Forms.CheckBox
    Me._txtIntradayCutoff_16 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_17 = New System.Windows.Forms.TextBox
    Me._chkAndMore_3 = New System.Windows.Forms.CheckBox
    Me._txtIntradayCutoff_22 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_23 = New System.Windows.Forms.TextBox
    Me._chkAndMore_4 = New System.Windows.Forms.CheckBox
    Me._txtIntradayCutoff_28 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_29 = New System.Windows.Forms.TextBox
    Me._chkAndMore_5 = New System.Windows.Forms.CheckBox
    Me._txtIntradayCutoff_34 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_35 = New System.Windows.Forms.TextBox
    Me._chkAndMore_6 = New System.Windows.Forms.CheckBox
    Me._txtIntradayCutoff_40 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_41 = New System.Windows.Forms.TextBox
    Me.cmdCancel = New System.Windows.Forms.Button
    Me.cmdOk = New System.Windows.Forms.Button
    Me._txtIntradayCutoff_39 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_38 = New System.Windows.Forms.TextBox
    Me._chkAnd_6 = New System.Windows.Forms.CheckBox
    Me._txtIntradayCutoff_37 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_36 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_33 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_32 = New System.Windows.Forms.TextBox
    Me._chkAnd_5 = New System.Windows.Forms.CheckBox
    Me._txtIntradayCutoff_31 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_30 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_27 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_26 = New System.Windows.Forms.TextBox
    Me._chkAnd_4 = New System.Windows.Forms.CheckBox
    Me._txtIntradayCutoff_25 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_24 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_21 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_20 = New System.Windows.Forms.TextBox
    Me._chkAnd_3 = New System.Windows.Forms.CheckBox
    Me._txtIntradayCutoff_19 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_18 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_15 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_14 = New System.Windows.Forms.TextBox
    Me._chkAnd_2 = New System.Windows.Forms.CheckBox
    Me._txtIntradayCutoff_13 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_12 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_9 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_8 = New System.Windows.Forms.TextBox
    Me._chkAnd_1 = New System.Windows.Forms.CheckBox
    Me._txtIntradayCutoff_7 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_6 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_3 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_2 = New System.Windows.Forms.TextBox
    Me._chkAnd_0 = New System.Windows.Forms.CheckBox
    Me._txtIntradayCutoff_0 = New System.Windows.Forms.TextBox
    Me._txtIntradayCutoff_1 = New System.Windows.Forms.TextBox
    Me._chkDay_6 = New System.Windows.Forms.CheckBox
    Me._chkDay_5 = New System.Windows.Forms.CheckBox
    Me._chkDay_4 = New System.Windows.Forms.CheckBox
    Me._chkDay_3 = New System.Windows.Forms.CheckBox
    Me._chkDay_2 = New System.Windows.Forms.CheckBox
    Me._chkDay_1 = New System.Windows.Forms.CheckBox
    Me._chkDay_0 = New System.Windows.Forms.CheckBox
    Me._Label13_26 = New System.Windows.Forms.Label
    Me._Label13_22 = New System.Windows.Forms.Label
    Me._Label13_21 = New System.Windows.Forms.Label
    Me._Label13_20 = New System.Windows.Forms.Label
    Me._Label13_19 = New System.Windows.Forms.Label
    Me._Label13_18 = New System.Windows.Forms.Label
    Me._Label13_17 = New System.Windows.Forms.Label
    Me._Label13_16 = New System.Windows.Forms.Label
    Me._Label13_15 = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me._Label13_14 = New System.Windows.Forms.Label
    Me._Label13_13 = New System.Windows.Forms.Label
    Me._Label13_12 = New System.Windows.Forms.Label
    Me._Label13_11 = New System.Windows.Forms.Label
    Me._Label13_10 = New System.Windows.Forms.Label
    Me._Label13_9 = New System.Windows.Forms.Label
    Me._Label13_8 = New System.Windows.Forms.Label
    Me._Label13_7 = New System.Windows.Forms.Label
    Me._Label13_6 = New System.Windows.Forms.Label
    Me._Label13_5 = New System.Windows.Forms.Label
    Me._Label13_4 = New System.Windows.Forms.Label
    Me._Label13_3 = New System.Windows.Forms.Label
    Me._Label13_2 = New System.Windows.Forms.Label
    Me._Label13_1 = New System.Windows.Forms.Label
    Me._Label13_0 = New System.Windows.Forms.Label
    Me._Label13_25 = New System.Windows.Forms.Label
    Me._Label13_23 = New System.Windows.Forms.Label
    Me._Label13_24 = New System.Windows.Forms.Label
    Me.Label13 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
    Me.chkAnd = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
    Me.chkAndMore = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
    Me.chkDay = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
    Me.txtIntradayCutoff = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
    CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.chkAnd, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.chkAndMore, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.chkDay, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtIntradayCutoff, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    '_chkAndMore_0
    '
    Me._chkAndMore_0.BackColor = System.Drawing.SystemColors.Control
    Me._chkAndMore_0.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkAndMore_0.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkAndMore.SetIndex(Me._chkAndMore_0, CType(0, Short))
    Me._chkAndMore_0.Location = New System.Drawing.Point(529, 38)
    Me._chkAndMore_0.Name = "_chkAndMore_0"
    Me._chkAndMore_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkAndMore_0.Size = New System.Drawing.Size(54, 24)
    Me._chkAndMore_0.TabIndex = 83
    Me._chkAndMore_0.Text = "and"
    Me._chkAndMore_0.UseVisualStyleBackColor = True
    '
    '_txtIntradayCutoff_4
    '
    Me._txtIntradayCutoff_4.AcceptsReturn = True
    Me._txtIntradayCutoff_4.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_4.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_4.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_4, CType(4, Short))
    Me._txtIntradayCutoff_4.Location = New System.Drawing.Point(597, 38)
    Me._txtIntradayCutoff_4.MaxLength = 0
    Me._txtIntradayCutoff_4.Name = "_txtIntradayCutoff_4"
    Me._txtIntradayCutoff_4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_4.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_4.TabIndex = 82
    Me._txtIntradayCutoff_4.Text = "HH:MM"
    Me._txtIntradayCutoff_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_5
    '
    Me._txtIntradayCutoff_5.AcceptsReturn = True
    Me._txtIntradayCutoff_5.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_5.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_5.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_5, CType(5, Short))
    Me._txtIntradayCutoff_5.Location = New System.Drawing.Point(687, 38)
    Me._txtIntradayCutoff_5.MaxLength = 0
    Me._txtIntradayCutoff_5.Name = "_txtIntradayCutoff_5"
    Me._txtIntradayCutoff_5.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_5.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_5.TabIndex = 81
    Me._txtIntradayCutoff_5.Text = "HH:MM"
    Me._txtIntradayCutoff_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_chkAndMore_1
    '
    Me._chkAndMore_1.BackColor = System.Drawing.SystemColors.Control
    Me._chkAndMore_1.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkAndMore_1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkAndMore.SetIndex(Me._chkAndMore_1, CType(1, Short))
    Me._chkAndMore_1.Location = New System.Drawing.Point(529, 72)
    Me._chkAndMore_1.Name = "_chkAndMore_1"
    Me._chkAndMore_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkAndMore_1.Size = New System.Drawing.Size(54, 24)
    Me._chkAndMore_1.TabIndex = 80
    Me._chkAndMore_1.Text = "and"
    Me._chkAndMore_1.UseVisualStyleBackColor = True
    '
    '_txtIntradayCutoff_10
    '
    Me._txtIntradayCutoff_10.AcceptsReturn = True
    Me._txtIntradayCutoff_10.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_10.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_10.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_10, CType(10, Short))
    Me._txtIntradayCutoff_10.Location = New System.Drawing.Point(597, 72)
    Me._txtIntradayCutoff_10.MaxLength = 0
    Me._txtIntradayCutoff_10.Name = "_txtIntradayCutoff_10"
    Me._txtIntradayCutoff_10.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_10.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_10.TabIndex = 79
    Me._txtIntradayCutoff_10.Text = "HH:MM"
    Me._txtIntradayCutoff_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_11
    '
    Me._txtIntradayCutoff_11.AcceptsReturn = True
    Me._txtIntradayCutoff_11.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_11.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_11.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_11, CType(11, Short))
    Me._txtIntradayCutoff_11.Location = New System.Drawing.Point(687, 72)
    Me._txtIntradayCutoff_11.MaxLength = 0
    Me._txtIntradayCutoff_11.Name = "_txtIntradayCutoff_11"
    Me._txtIntradayCutoff_11.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_11.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_11.TabIndex = 78
    Me._txtIntradayCutoff_11.Text = "HH:MM"
    Me._txtIntradayCutoff_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_chkAndMore_2
    '
    Me._chkAndMore_2.BackColor = System.Drawing.SystemColors.Control
    Me._chkAndMore_2.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkAndMore_2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkAndMore.SetIndex(Me._chkAndMore_2, CType(2, Short))
    Me._chkAndMore_2.Location = New System.Drawing.Point(529, 105)
    Me._chkAndMore_2.Name = "_chkAndMore_2"
    Me._chkAndMore_2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkAndMore_2.Size = New System.Drawing.Size(54, 24)
    Me._chkAndMore_2.TabIndex = 77
    Me._chkAndMore_2.Text = "and"
    Me._chkAndMore_2.UseVisualStyleBackColor = True
    '
    '_txtIntradayCutoff_16
    '
    Me._txtIntradayCutoff_16.AcceptsReturn = True
    Me._txtIntradayCutoff_16.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_16.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_16.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_16, CType(16, Short))
    Me._txtIntradayCutoff_16.Location = New System.Drawing.Point(597, 105)
    Me._txtIntradayCutoff_16.MaxLength = 0
    Me._txtIntradayCutoff_16.Name = "_txtIntradayCutoff_16"
    Me._txtIntradayCutoff_16.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_16.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_16.TabIndex = 76
    Me._txtIntradayCutoff_16.Text = "HH:MM"
    Me._txtIntradayCutoff_16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_17
    '
    Me._txtIntradayCutoff_17.AcceptsReturn = True
    Me._txtIntradayCutoff_17.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_17.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_17.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_17, CType(17, Short))
    Me._txtIntradayCutoff_17.Location = New System.Drawing.Point(687, 105)
    Me._txtIntradayCutoff_17.MaxLength = 0
    Me._txtIntradayCutoff_17.Name = "_txtIntradayCutoff_17"
    Me._txtIntradayCutoff_17.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_17.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_17.TabIndex = 75
    Me._txtIntradayCutoff_17.Text = "HH:MM"
    Me._txtIntradayCutoff_17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_chkAndMore_3
    '
    Me._chkAndMore_3.BackColor = System.Drawing.SystemColors.Control
    Me._chkAndMore_3.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkAndMore_3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkAndMore.SetIndex(Me._chkAndMore_3, CType(3, Short))
    Me._chkAndMore_3.Location = New System.Drawing.Point(529, 139)
    Me._chkAndMore_3.Name = "_chkAndMore_3"
    Me._chkAndMore_3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkAndMore_3.Size = New System.Drawing.Size(54, 24)
    Me._chkAndMore_3.TabIndex = 74
    Me._chkAndMore_3.Text = "and"
    Me._chkAndMore_3.UseVisualStyleBackColor = True
    '
    '_txtIntradayCutoff_22
    '
    Me._txtIntradayCutoff_22.AcceptsReturn = True
    Me._txtIntradayCutoff_22.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_22.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_22.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_22, CType(22, Short))
    Me._txtIntradayCutoff_22.Location = New System.Drawing.Point(597, 139)
    Me._txtIntradayCutoff_22.MaxLength = 0
    Me._txtIntradayCutoff_22.Name = "_txtIntradayCutoff_22"
    Me._txtIntradayCutoff_22.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_22.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_22.TabIndex = 73
    Me._txtIntradayCutoff_22.Text = "HH:MM"
    Me._txtIntradayCutoff_22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_23
    '
    Me._txtIntradayCutoff_23.AcceptsReturn = True
    Me._txtIntradayCutoff_23.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_23.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_23.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_23, CType(23, Short))
    Me._txtIntradayCutoff_23.Location = New System.Drawing.Point(687, 139)
    Me._txtIntradayCutoff_23.MaxLength = 0
    Me._txtIntradayCutoff_23.Name = "_txtIntradayCutoff_23"
    Me._txtIntradayCutoff_23.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_23.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_23.TabIndex = 72
    Me._txtIntradayCutoff_23.Text = "HH:MM"
    Me._txtIntradayCutoff_23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_chkAndMore_4
    '
    Me._chkAndMore_4.BackColor = System.Drawing.SystemColors.Control
    Me._chkAndMore_4.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkAndMore_4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkAndMore.SetIndex(Me._chkAndMore_4, CType(4, Short))
    Me._chkAndMore_4.Location = New System.Drawing.Point(529, 173)
    Me._chkAndMore_4.Name = "_chkAndMore_4"
    Me._chkAndMore_4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkAndMore_4.Size = New System.Drawing.Size(54, 24)
    Me._chkAndMore_4.TabIndex = 71
    Me._chkAndMore_4.Text = "and"
    Me._chkAndMore_4.UseVisualStyleBackColor = True
    '
    '_txtIntradayCutoff_28
    '
    Me._txtIntradayCutoff_28.AcceptsReturn = True
    Me._txtIntradayCutoff_28.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_28.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_28.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_28, CType(28, Short))
    Me._txtIntradayCutoff_28.Location = New System.Drawing.Point(597, 173)
    Me._txtIntradayCutoff_28.MaxLength = 0
    Me._txtIntradayCutoff_28.Name = "_txtIntradayCutoff_28"
    Me._txtIntradayCutoff_28.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_28.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_28.TabIndex = 70
    Me._txtIntradayCutoff_28.Text = "HH:MM"
    Me._txtIntradayCutoff_28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_29
    '
    Me._txtIntradayCutoff_29.AcceptsReturn = True
    Me._txtIntradayCutoff_29.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_29.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_29.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_29, CType(29, Short))
    Me._txtIntradayCutoff_29.Location = New System.Drawing.Point(687, 173)
    Me._txtIntradayCutoff_29.MaxLength = 0
    Me._txtIntradayCutoff_29.Name = "_txtIntradayCutoff_29"
    Me._txtIntradayCutoff_29.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_29.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_29.TabIndex = 69
    Me._txtIntradayCutoff_29.Text = "HH:MM"
    Me._txtIntradayCutoff_29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_chkAndMore_5
    '
    Me._chkAndMore_5.BackColor = System.Drawing.SystemColors.Control
    Me._chkAndMore_5.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkAndMore_5.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkAndMore.SetIndex(Me._chkAndMore_5, CType(5, Short))
    Me._chkAndMore_5.Location = New System.Drawing.Point(529, 207)
    Me._chkAndMore_5.Name = "_chkAndMore_5"
    Me._chkAndMore_5.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkAndMore_5.Size = New System.Drawing.Size(54, 24)
    Me._chkAndMore_5.TabIndex = 68
    Me._chkAndMore_5.Text = "and"
    Me._chkAndMore_5.UseVisualStyleBackColor = True
    '
    '_txtIntradayCutoff_34
    '
    Me._txtIntradayCutoff_34.AcceptsReturn = True
    Me._txtIntradayCutoff_34.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_34.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_34.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_34, CType(34, Short))
    Me._txtIntradayCutoff_34.Location = New System.Drawing.Point(597, 207)
    Me._txtIntradayCutoff_34.MaxLength = 0
    Me._txtIntradayCutoff_34.Name = "_txtIntradayCutoff_34"
    Me._txtIntradayCutoff_34.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_34.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_34.TabIndex = 67
    Me._txtIntradayCutoff_34.Text = "HH:MM"
    Me._txtIntradayCutoff_34.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_35
    '
    Me._txtIntradayCutoff_35.AcceptsReturn = True
    Me._txtIntradayCutoff_35.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_35.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_35.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_35, CType(35, Short))
    Me._txtIntradayCutoff_35.Location = New System.Drawing.Point(687, 207)
    Me._txtIntradayCutoff_35.MaxLength = 0
    Me._txtIntradayCutoff_35.Name = "_txtIntradayCutoff_35"
    Me._txtIntradayCutoff_35.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_35.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_35.TabIndex = 66
    Me._txtIntradayCutoff_35.Text = "HH:MM"
    Me._txtIntradayCutoff_35.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_chkAndMore_6
    '
    Me._chkAndMore_6.BackColor = System.Drawing.SystemColors.Control
    Me._chkAndMore_6.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkAndMore_6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkAndMore.SetIndex(Me._chkAndMore_6, CType(6, Short))
    Me._chkAndMore_6.Location = New System.Drawing.Point(529, 240)
    Me._chkAndMore_6.Name = "_chkAndMore_6"
    Me._chkAndMore_6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkAndMore_6.Size = New System.Drawing.Size(54, 24)
    Me._chkAndMore_6.TabIndex = 65
    Me._chkAndMore_6.Text = "and"
    Me._chkAndMore_6.UseVisualStyleBackColor = True
    '
    '_txtIntradayCutoff_40
    '
    Me._txtIntradayCutoff_40.AcceptsReturn = True
    Me._txtIntradayCutoff_40.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_40.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_40.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_40, CType(40, Short))
    Me._txtIntradayCutoff_40.Location = New System.Drawing.Point(597, 240)
    Me._txtIntradayCutoff_40.MaxLength = 0
    Me._txtIntradayCutoff_40.Name = "_txtIntradayCutoff_40"
    Me._txtIntradayCutoff_40.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_40.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_40.TabIndex = 64
    Me._txtIntradayCutoff_40.Text = "HH:MM"
    Me._txtIntradayCutoff_40.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_41
    '
    Me._txtIntradayCutoff_41.AcceptsReturn = True
    Me._txtIntradayCutoff_41.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_41.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_41.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_41, CType(41, Short))
    Me._txtIntradayCutoff_41.Location = New System.Drawing.Point(687, 240)
    Me._txtIntradayCutoff_41.MaxLength = 0
    Me._txtIntradayCutoff_41.Name = "_txtIntradayCutoff_41"
    Me._txtIntradayCutoff_41.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_41.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_41.TabIndex = 63
    Me._txtIntradayCutoff_41.Text = "HH:MM"
    Me._txtIntradayCutoff_41.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'cmdCancel
    '
    Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
    Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdCancel.Location = New System.Drawing.Point(30, 342)
    Me.cmdCancel.Name = "cmdCancel"
    Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdCancel.Size = New System.Drawing.Size(103, 39)
    Me.cmdCancel.TabIndex = 61
    Me.cmdCancel.Text = "Cancel"
    Me.cmdCancel.UseVisualStyleBackColor = True
    '
    'cmdOk
    '
    Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
    Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdOk.Location = New System.Drawing.Point(668, 345)
    Me.cmdOk.Name = "cmdOk"
    Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmdOk.Size = New System.Drawing.Size(103, 39)
    Me.cmdOk.TabIndex = 60
    Me.cmdOk.Text = "OK"
    Me.cmdOk.UseVisualStyleBackColor = True
    '
    '_txtIntradayCutoff_39
    '
    Me._txtIntradayCutoff_39.AcceptsReturn = True
    Me._txtIntradayCutoff_39.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_39.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_39.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_39, CType(39, Short))
    Me._txtIntradayCutoff_39.Location = New System.Drawing.Point(454, 240)
    Me._txtIntradayCutoff_39.MaxLength = 0
    Me._txtIntradayCutoff_39.Name = "_txtIntradayCutoff_39"
    Me._txtIntradayCutoff_39.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_39.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_39.TabIndex = 58
    Me._txtIntradayCutoff_39.Text = "HH:MM"
    Me._txtIntradayCutoff_39.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_38
    '
    Me._txtIntradayCutoff_38.AcceptsReturn = True
    Me._txtIntradayCutoff_38.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_38.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_38.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_38, CType(38, Short))
    Me._txtIntradayCutoff_38.Location = New System.Drawing.Point(364, 240)
    Me._txtIntradayCutoff_38.MaxLength = 0
    Me._txtIntradayCutoff_38.Name = "_txtIntradayCutoff_38"
    Me._txtIntradayCutoff_38.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_38.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_38.TabIndex = 57
    Me._txtIntradayCutoff_38.Text = "HH:MM"
    Me._txtIntradayCutoff_38.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_chkAnd_6
    '
    Me._chkAnd_6.BackColor = System.Drawing.SystemColors.Control
    Me._chkAnd_6.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkAnd_6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkAnd.SetIndex(Me._chkAnd_6, CType(6, Short))
    Me._chkAnd_6.Location = New System.Drawing.Point(297, 240)
    Me._chkAnd_6.Name = "_chkAnd_6"
    Me._chkAnd_6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkAnd_6.Size = New System.Drawing.Size(54, 24)
    Me._chkAnd_6.TabIndex = 56
    Me._chkAnd_6.Text = "and"
    Me._chkAnd_6.UseVisualStyleBackColor = True
    '
    '_txtIntradayCutoff_37
    '
    Me._txtIntradayCutoff_37.AcceptsReturn = True
    Me._txtIntradayCutoff_37.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_37.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_37.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_37, CType(37, Short))
    Me._txtIntradayCutoff_37.Location = New System.Drawing.Point(222, 240)
    Me._txtIntradayCutoff_37.MaxLength = 0
    Me._txtIntradayCutoff_37.Name = "_txtIntradayCutoff_37"
    Me._txtIntradayCutoff_37.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_37.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_37.TabIndex = 54
    Me._txtIntradayCutoff_37.Text = "HH:MM"
    Me._txtIntradayCutoff_37.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_36
    '
    Me._txtIntradayCutoff_36.AcceptsReturn = True
    Me._txtIntradayCutoff_36.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_36.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_36.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_36, CType(36, Short))
    Me._txtIntradayCutoff_36.Location = New System.Drawing.Point(132, 240)
    Me._txtIntradayCutoff_36.MaxLength = 0
    Me._txtIntradayCutoff_36.Name = "_txtIntradayCutoff_36"
    Me._txtIntradayCutoff_36.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_36.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_36.TabIndex = 53
    Me._txtIntradayCutoff_36.Text = "HH:MM"
    Me._txtIntradayCutoff_36.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_33
    '
    Me._txtIntradayCutoff_33.AcceptsReturn = True
    Me._txtIntradayCutoff_33.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_33.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_33.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_33, CType(33, Short))
    Me._txtIntradayCutoff_33.Location = New System.Drawing.Point(454, 207)
    Me._txtIntradayCutoff_33.MaxLength = 0
    Me._txtIntradayCutoff_33.Name = "_txtIntradayCutoff_33"
    Me._txtIntradayCutoff_33.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_33.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_33.TabIndex = 51
    Me._txtIntradayCutoff_33.Text = "HH:MM"
    Me._txtIntradayCutoff_33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_32
    '
    Me._txtIntradayCutoff_32.AcceptsReturn = True
    Me._txtIntradayCutoff_32.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_32.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_32.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_32, CType(32, Short))
    Me._txtIntradayCutoff_32.Location = New System.Drawing.Point(364, 207)
    Me._txtIntradayCutoff_32.MaxLength = 0
    Me._txtIntradayCutoff_32.Name = "_txtIntradayCutoff_32"
    Me._txtIntradayCutoff_32.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_32.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_32.TabIndex = 50
    Me._txtIntradayCutoff_32.Text = "HH:MM"
    Me._txtIntradayCutoff_32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_chkAnd_5
    '
    Me._chkAnd_5.BackColor = System.Drawing.SystemColors.Control
    Me._chkAnd_5.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkAnd_5.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkAnd.SetIndex(Me._chkAnd_5, CType(5, Short))
    Me._chkAnd_5.Location = New System.Drawing.Point(297, 207)
    Me._chkAnd_5.Name = "_chkAnd_5"
    Me._chkAnd_5.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkAnd_5.Size = New System.Drawing.Size(54, 24)
    Me._chkAnd_5.TabIndex = 49
    Me._chkAnd_5.Text = "and"
    Me._chkAnd_5.UseVisualStyleBackColor = True
    '
    '_txtIntradayCutoff_31
    '
    Me._txtIntradayCutoff_31.AcceptsReturn = True
    Me._txtIntradayCutoff_31.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_31.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_31.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_31, CType(31, Short))
    Me._txtIntradayCutoff_31.Location = New System.Drawing.Point(222, 207)
    Me._txtIntradayCutoff_31.MaxLength = 0
    Me._txtIntradayCutoff_31.Name = "_txtIntradayCutoff_31"
    Me._txtIntradayCutoff_31.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_31.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_31.TabIndex = 47
    Me._txtIntradayCutoff_31.Text = "HH:MM"
    Me._txtIntradayCutoff_31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_30
    '
    Me._txtIntradayCutoff_30.AcceptsReturn = True
    Me._txtIntradayCutoff_30.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_30.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_30.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_30, CType(30, Short))
    Me._txtIntradayCutoff_30.Location = New System.Drawing.Point(132, 207)
    Me._txtIntradayCutoff_30.MaxLength = 0
    Me._txtIntradayCutoff_30.Name = "_txtIntradayCutoff_30"
    Me._txtIntradayCutoff_30.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_30.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_30.TabIndex = 46
    Me._txtIntradayCutoff_30.Text = "HH:MM"
    Me._txtIntradayCutoff_30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_27
    '
    Me._txtIntradayCutoff_27.AcceptsReturn = True
    Me._txtIntradayCutoff_27.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_27.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_27.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_27, CType(27, Short))
    Me._txtIntradayCutoff_27.Location = New System.Drawing.Point(454, 173)
    Me._txtIntradayCutoff_27.MaxLength = 0
    Me._txtIntradayCutoff_27.Name = "_txtIntradayCutoff_27"
    Me._txtIntradayCutoff_27.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_27.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_27.TabIndex = 44
    Me._txtIntradayCutoff_27.Text = "HH:MM"
    Me._txtIntradayCutoff_27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_26
    '
    Me._txtIntradayCutoff_26.AcceptsReturn = True
    Me._txtIntradayCutoff_26.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_26.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_26.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_26, CType(26, Short))
    Me._txtIntradayCutoff_26.Location = New System.Drawing.Point(364, 173)
    Me._txtIntradayCutoff_26.MaxLength = 0
    Me._txtIntradayCutoff_26.Name = "_txtIntradayCutoff_26"
    Me._txtIntradayCutoff_26.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_26.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_26.TabIndex = 43
    Me._txtIntradayCutoff_26.Text = "HH:MM"
    Me._txtIntradayCutoff_26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_chkAnd_4
    '
    Me._chkAnd_4.BackColor = System.Drawing.SystemColors.Control
    Me._chkAnd_4.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkAnd_4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkAnd.SetIndex(Me._chkAnd_4, CType(4, Short))
    Me._chkAnd_4.Location = New System.Drawing.Point(297, 173)
    Me._chkAnd_4.Name = "_chkAnd_4"
    Me._chkAnd_4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkAnd_4.Size = New System.Drawing.Size(54, 24)
    Me._chkAnd_4.TabIndex = 42
    Me._chkAnd_4.Text = "and"
    Me._chkAnd_4.UseVisualStyleBackColor = True
    '
    '_txtIntradayCutoff_25
    '
    Me._txtIntradayCutoff_25.AcceptsReturn = True
    Me._txtIntradayCutoff_25.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_25.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_25.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_25, CType(25, Short))
    Me._txtIntradayCutoff_25.Location = New System.Drawing.Point(222, 173)
    Me._txtIntradayCutoff_25.MaxLength = 0
    Me._txtIntradayCutoff_25.Name = "_txtIntradayCutoff_25"
    Me._txtIntradayCutoff_25.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_25.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_25.TabIndex = 40
    Me._txtIntradayCutoff_25.Text = "HH:MM"
    Me._txtIntradayCutoff_25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_24
    '
    Me._txtIntradayCutoff_24.AcceptsReturn = True
    Me._txtIntradayCutoff_24.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_24.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_24.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_24, CType(24, Short))
    Me._txtIntradayCutoff_24.Location = New System.Drawing.Point(132, 173)
    Me._txtIntradayCutoff_24.MaxLength = 0
    Me._txtIntradayCutoff_24.Name = "_txtIntradayCutoff_24"
    Me._txtIntradayCutoff_24.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_24.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_24.TabIndex = 39
    Me._txtIntradayCutoff_24.Text = "HH:MM"
    Me._txtIntradayCutoff_24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_21
    '
    Me._txtIntradayCutoff_21.AcceptsReturn = True
    Me._txtIntradayCutoff_21.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_21.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_21.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_21, CType(21, Short))
    Me._txtIntradayCutoff_21.Location = New System.Drawing.Point(454, 139)
    Me._txtIntradayCutoff_21.MaxLength = 0
    Me._txtIntradayCutoff_21.Name = "_txtIntradayCutoff_21"
    Me._txtIntradayCutoff_21.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_21.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_21.TabIndex = 37
    Me._txtIntradayCutoff_21.Text = "HH:MM"
    Me._txtIntradayCutoff_21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_20
    '
    Me._txtIntradayCutoff_20.AcceptsReturn = True
    Me._txtIntradayCutoff_20.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_20.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_20.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_20, CType(20, Short))
    Me._txtIntradayCutoff_20.Location = New System.Drawing.Point(364, 139)
    Me._txtIntradayCutoff_20.MaxLength = 0
    Me._txtIntradayCutoff_20.Name = "_txtIntradayCutoff_20"
    Me._txtIntradayCutoff_20.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_20.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_20.TabIndex = 36
    Me._txtIntradayCutoff_20.Text = "HH:MM"
    Me._txtIntradayCutoff_20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_chkAnd_3
    '
    Me._chkAnd_3.BackColor = System.Drawing.SystemColors.Control
    Me._chkAnd_3.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkAnd_3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkAnd.SetIndex(Me._chkAnd_3, CType(3, Short))
    Me._chkAnd_3.Location = New System.Drawing.Point(297, 139)
    Me._chkAnd_3.Name = "_chkAnd_3"
    Me._chkAnd_3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkAnd_3.Size = New System.Drawing.Size(54, 24)
    Me._chkAnd_3.TabIndex = 35
    Me._chkAnd_3.Text = "and"
    Me._chkAnd_3.UseVisualStyleBackColor = True
    '
    '_txtIntradayCutoff_19
    '
    Me._txtIntradayCutoff_19.AcceptsReturn = True
    Me._txtIntradayCutoff_19.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_19.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_19.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_19, CType(19, Short))
    Me._txtIntradayCutoff_19.Location = New System.Drawing.Point(222, 139)
    Me._txtIntradayCutoff_19.MaxLength = 0
    Me._txtIntradayCutoff_19.Name = "_txtIntradayCutoff_19"
    Me._txtIntradayCutoff_19.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_19.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_19.TabIndex = 33
    Me._txtIntradayCutoff_19.Text = "HH:MM"
    Me._txtIntradayCutoff_19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_18
    '
    Me._txtIntradayCutoff_18.AcceptsReturn = True
    Me._txtIntradayCutoff_18.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_18.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_18.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_18, CType(18, Short))
    Me._txtIntradayCutoff_18.Location = New System.Drawing.Point(132, 139)
    Me._txtIntradayCutoff_18.MaxLength = 0
    Me._txtIntradayCutoff_18.Name = "_txtIntradayCutoff_18"
    Me._txtIntradayCutoff_18.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_18.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_18.TabIndex = 32
    Me._txtIntradayCutoff_18.Text = "HH:MM"
    Me._txtIntradayCutoff_18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_15
    '
    Me._txtIntradayCutoff_15.AcceptsReturn = True
    Me._txtIntradayCutoff_15.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_15.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_15.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_15, CType(15, Short))
    Me._txtIntradayCutoff_15.Location = New System.Drawing.Point(454, 105)
    Me._txtIntradayCutoff_15.MaxLength = 0
    Me._txtIntradayCutoff_15.Name = "_txtIntradayCutoff_15"
    Me._txtIntradayCutoff_15.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_15.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_15.TabIndex = 30
    Me._txtIntradayCutoff_15.Text = "HH:MM"
    Me._txtIntradayCutoff_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_14
    '
    Me._txtIntradayCutoff_14.AcceptsReturn = True
    Me._txtIntradayCutoff_14.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_14.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_14.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_14, CType(14, Short))
    Me._txtIntradayCutoff_14.Location = New System.Drawing.Point(364, 105)
    Me._txtIntradayCutoff_14.MaxLength = 0
    Me._txtIntradayCutoff_14.Name = "_txtIntradayCutoff_14"
    Me._txtIntradayCutoff_14.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_14.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_14.TabIndex = 29
    Me._txtIntradayCutoff_14.Text = "HH:MM"
    Me._txtIntradayCutoff_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_chkAnd_2
    '
    Me._chkAnd_2.BackColor = System.Drawing.SystemColors.Control
    Me._chkAnd_2.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkAnd_2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkAnd.SetIndex(Me._chkAnd_2, CType(2, Short))
    Me._chkAnd_2.Location = New System.Drawing.Point(297, 105)
    Me._chkAnd_2.Name = "_chkAnd_2"
    Me._chkAnd_2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkAnd_2.Size = New System.Drawing.Size(54, 24)
    Me._chkAnd_2.TabIndex = 28
    Me._chkAnd_2.Text = "and"
    Me._chkAnd_2.UseVisualStyleBackColor = True
    '
    '_txtIntradayCutoff_13
    '
    Me._txtIntradayCutoff_13.AcceptsReturn = True
    Me._txtIntradayCutoff_13.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_13.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_13.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_13, CType(13, Short))
    Me._txtIntradayCutoff_13.Location = New System.Drawing.Point(222, 105)
    Me._txtIntradayCutoff_13.MaxLength = 0
    Me._txtIntradayCutoff_13.Name = "_txtIntradayCutoff_13"
    Me._txtIntradayCutoff_13.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_13.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_13.TabIndex = 26
    Me._txtIntradayCutoff_13.Text = "HH:MM"
    Me._txtIntradayCutoff_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_12
    '
    Me._txtIntradayCutoff_12.AcceptsReturn = True
    Me._txtIntradayCutoff_12.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_12.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_12.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_12, CType(12, Short))
    Me._txtIntradayCutoff_12.Location = New System.Drawing.Point(132, 105)
    Me._txtIntradayCutoff_12.MaxLength = 0
    Me._txtIntradayCutoff_12.Name = "_txtIntradayCutoff_12"
    Me._txtIntradayCutoff_12.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_12.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_12.TabIndex = 25
    Me._txtIntradayCutoff_12.Text = "HH:MM"
    Me._txtIntradayCutoff_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_9
    '
    Me._txtIntradayCutoff_9.AcceptsReturn = True
    Me._txtIntradayCutoff_9.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_9.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_9.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_9, CType(9, Short))
    Me._txtIntradayCutoff_9.Location = New System.Drawing.Point(454, 72)
    Me._txtIntradayCutoff_9.MaxLength = 0
    Me._txtIntradayCutoff_9.Name = "_txtIntradayCutoff_9"
    Me._txtIntradayCutoff_9.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_9.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_9.TabIndex = 23
    Me._txtIntradayCutoff_9.Text = "HH:MM"
    Me._txtIntradayCutoff_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_8
    '
    Me._txtIntradayCutoff_8.AcceptsReturn = True
    Me._txtIntradayCutoff_8.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_8.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_8.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_8, CType(8, Short))
    Me._txtIntradayCutoff_8.Location = New System.Drawing.Point(364, 72)
    Me._txtIntradayCutoff_8.MaxLength = 0
    Me._txtIntradayCutoff_8.Name = "_txtIntradayCutoff_8"
    Me._txtIntradayCutoff_8.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_8.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_8.TabIndex = 22
    Me._txtIntradayCutoff_8.Text = "HH:MM"
    Me._txtIntradayCutoff_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_chkAnd_1
    '
    Me._chkAnd_1.BackColor = System.Drawing.SystemColors.Control
    Me._chkAnd_1.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkAnd_1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkAnd.SetIndex(Me._chkAnd_1, CType(1, Short))
    Me._chkAnd_1.Location = New System.Drawing.Point(297, 72)
    Me._chkAnd_1.Name = "_chkAnd_1"
    Me._chkAnd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkAnd_1.Size = New System.Drawing.Size(54, 24)
    Me._chkAnd_1.TabIndex = 21
    Me._chkAnd_1.Text = "and"
    Me._chkAnd_1.UseVisualStyleBackColor = True
    '
    '_txtIntradayCutoff_7
    '
    Me._txtIntradayCutoff_7.AcceptsReturn = True
    Me._txtIntradayCutoff_7.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_7.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_7.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_7, CType(7, Short))
    Me._txtIntradayCutoff_7.Location = New System.Drawing.Point(222, 72)
    Me._txtIntradayCutoff_7.MaxLength = 0
    Me._txtIntradayCutoff_7.Name = "_txtIntradayCutoff_7"
    Me._txtIntradayCutoff_7.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_7.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_7.TabIndex = 19
    Me._txtIntradayCutoff_7.Text = "HH:MM"
    Me._txtIntradayCutoff_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_6
    '
    Me._txtIntradayCutoff_6.AcceptsReturn = True
    Me._txtIntradayCutoff_6.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_6.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_6.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_6, CType(6, Short))
    Me._txtIntradayCutoff_6.Location = New System.Drawing.Point(132, 72)
    Me._txtIntradayCutoff_6.MaxLength = 0
    Me._txtIntradayCutoff_6.Name = "_txtIntradayCutoff_6"
    Me._txtIntradayCutoff_6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_6.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_6.TabIndex = 18
    Me._txtIntradayCutoff_6.Text = "HH:MM"
    Me._txtIntradayCutoff_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_3
    '
    Me._txtIntradayCutoff_3.AcceptsReturn = True
    Me._txtIntradayCutoff_3.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_3.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_3.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_3, CType(3, Short))
    Me._txtIntradayCutoff_3.Location = New System.Drawing.Point(454, 38)
    Me._txtIntradayCutoff_3.MaxLength = 0
    Me._txtIntradayCutoff_3.Name = "_txtIntradayCutoff_3"
    Me._txtIntradayCutoff_3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_3.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_3.TabIndex = 14
    Me._txtIntradayCutoff_3.Text = "HH:MM"
    Me._txtIntradayCutoff_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_2
    '
    Me._txtIntradayCutoff_2.AcceptsReturn = True
    Me._txtIntradayCutoff_2.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_2.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_2.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_2, CType(2, Short))
    Me._txtIntradayCutoff_2.Location = New System.Drawing.Point(364, 38)
    Me._txtIntradayCutoff_2.MaxLength = 0
    Me._txtIntradayCutoff_2.Name = "_txtIntradayCutoff_2"
    Me._txtIntradayCutoff_2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_2.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_2.TabIndex = 13
    Me._txtIntradayCutoff_2.Text = "HH:MM"
    Me._txtIntradayCutoff_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_chkAnd_0
    '
    Me._chkAnd_0.BackColor = System.Drawing.SystemColors.Control
    Me._chkAnd_0.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkAnd_0.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkAnd.SetIndex(Me._chkAnd_0, CType(0, Short))
    Me._chkAnd_0.Location = New System.Drawing.Point(297, 38)
    Me._chkAnd_0.Name = "_chkAnd_0"
    Me._chkAnd_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkAnd_0.Size = New System.Drawing.Size(54, 24)
    Me._chkAnd_0.TabIndex = 12
    Me._chkAnd_0.Text = "and"
    Me._chkAnd_0.UseVisualStyleBackColor = True
    '
    '_txtIntradayCutoff_0
    '
    Me._txtIntradayCutoff_0.AcceptsReturn = True
    Me._txtIntradayCutoff_0.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_0.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_0.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_0, CType(0, Short))
    Me._txtIntradayCutoff_0.Location = New System.Drawing.Point(132, 38)
    Me._txtIntradayCutoff_0.MaxLength = 0
    Me._txtIntradayCutoff_0.Name = "_txtIntradayCutoff_0"
    Me._txtIntradayCutoff_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_0.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_0.TabIndex = 8
    Me._txtIntradayCutoff_0.Text = "HH:MM"
    Me._txtIntradayCutoff_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_txtIntradayCutoff_1
    '
    Me._txtIntradayCutoff_1.AcceptsReturn = True
    Me._txtIntradayCutoff_1.BackColor = System.Drawing.SystemColors.Window
    Me._txtIntradayCutoff_1.Cursor = System.Windows.Forms.Cursors.IBeam
    Me._txtIntradayCutoff_1.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtIntradayCutoff.SetIndex(Me._txtIntradayCutoff_1, CType(1, Short))
    Me._txtIntradayCutoff_1.Location = New System.Drawing.Point(222, 38)
    Me._txtIntradayCutoff_1.MaxLength = 0
    Me._txtIntradayCutoff_1.Name = "_txtIntradayCutoff_1"
    Me._txtIntradayCutoff_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._txtIntradayCutoff_1.Size = New System.Drawing.Size(62, 22)
    Me._txtIntradayCutoff_1.TabIndex = 7
    Me._txtIntradayCutoff_1.Text = "HH:MM"
    Me._txtIntradayCutoff_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    '_chkDay_6
    '
    Me._chkDay_6.BackColor = System.Drawing.SystemColors.Control
    Me._chkDay_6.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkDay_6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkDay.SetIndex(Me._chkDay_6, CType(6, Short))
    Me._chkDay_6.Location = New System.Drawing.Point(19, 240)
    Me._chkDay_6.Name = "_chkDay_6"
    Me._chkDay_6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkDay_6.Size = New System.Drawing.Size(88, 28)
    Me._chkDay_6.TabIndex = 6
    Me._chkDay_6.Text = "Saturday"
    Me._chkDay_6.UseVisualStyleBackColor = True
    '
    '_chkDay_5
    '
    Me._chkDay_5.BackColor = System.Drawing.SystemColors.Control
    Me._chkDay_5.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkDay_5.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkDay.SetIndex(Me._chkDay_5, CType(5, Short))
    Me._chkDay_5.Location = New System.Drawing.Point(19, 207)
    Me._chkDay_5.Name = "_chkDay_5"
    Me._chkDay_5.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkDay_5.Size = New System.Drawing.Size(88, 28)
    Me._chkDay_5.TabIndex = 5
    Me._chkDay_5.Text = "Friday"
    Me._chkDay_5.UseVisualStyleBackColor = True
    '
    '_chkDay_4
    '
    Me._chkDay_4.BackColor = System.Drawing.SystemColors.Control
    Me._chkDay_4.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkDay_4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkDay.SetIndex(Me._chkDay_4, CType(4, Short))
    Me._chkDay_4.Location = New System.Drawing.Point(19, 173)
    Me._chkDay_4.Name = "_chkDay_4"
    Me._chkDay_4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkDay_4.Size = New System.Drawing.Size(88, 28)
    Me._chkDay_4.TabIndex = 4
    Me._chkDay_4.Text = "Thursday"
    Me._chkDay_4.UseVisualStyleBackColor = True
    '
    '_chkDay_3
    '
    Me._chkDay_3.BackColor = System.Drawing.SystemColors.Control
    Me._chkDay_3.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkDay_3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkDay.SetIndex(Me._chkDay_3, CType(3, Short))
    Me._chkDay_3.Location = New System.Drawing.Point(19, 139)
    Me._chkDay_3.Name = "_chkDay_3"
    Me._chkDay_3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkDay_3.Size = New System.Drawing.Size(103, 28)
    Me._chkDay_3.TabIndex = 3
    Me._chkDay_3.Text = "Wednesday"
    Me._chkDay_3.UseVisualStyleBackColor = True
    '
    '_chkDay_2
    '
    Me._chkDay_2.BackColor = System.Drawing.SystemColors.Control
    Me._chkDay_2.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkDay_2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkDay.SetIndex(Me._chkDay_2, CType(2, Short))
    Me._chkDay_2.Location = New System.Drawing.Point(19, 105)
    Me._chkDay_2.Name = "_chkDay_2"
    Me._chkDay_2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkDay_2.Size = New System.Drawing.Size(88, 28)
    Me._chkDay_2.TabIndex = 2
    Me._chkDay_2.Text = "Tuesday"
    Me._chkDay_2.UseVisualStyleBackColor = True
    '
    '_chkDay_1
    '
    Me._chkDay_1.BackColor = System.Drawing.SystemColors.Control
    Me._chkDay_1.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkDay_1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkDay.SetIndex(Me._chkDay_1, CType(1, Short))
    Me._chkDay_1.Location = New System.Drawing.Point(19, 72)
    Me._chkDay_1.Name = "_chkDay_1"
    Me._chkDay_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkDay_1.Size = New System.Drawing.Size(88, 28)
    Me._chkDay_1.TabIndex = 1
    Me._chkDay_1.Text = "Monday"
    Me._chkDay_1.UseVisualStyleBackColor = True
    '
    '_chkDay_0
    '
    Me._chkDay_0.BackColor = System.Drawing.SystemColors.Control
    Me._chkDay_0.Cursor = System.Windows.Forms.Cursors.Default
    Me._chkDay_0.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkDay.SetIndex(Me._chkDay_0, CType(0, Short))
    Me._chkDay_0.Location = New System.Drawing.Point(19, 38)
    Me._chkDay_0.Name = "_chkDay_0"
    Me._chkDay_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._chkDay_0.Size = New System.Drawing.Size(88, 28)
    Me._chkDay_0.TabIndex = 0
    Me._chkDay_0.Text = "Sunday"
    Me._chkDay_0.UseVisualStyleBackColor = True
    '
    '_Label13_26
    '
    Me._Label13_26.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_26.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_26.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_26, CType(26, Short))
    Me._Label13_26.Location = New System.Drawing.Point(690, 15)
    Me._Label13_26.Name = "_Label13_26"
    Me._Label13_26.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_26.Size = New System.Drawing.Size(54, 17)
    Me._Label13_26.TabIndex = 92
    Me._Label13_26.Text = "HH:MM"
    Me._Label13_26.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_22
    '
    Me._Label13_22.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_22.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_22.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_22, CType(22, Short))
    Me._Label13_22.Location = New System.Drawing.Point(600, 15)
    Me._Label13_22.Name = "_Label13_22"
    Me._Label13_22.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_22.Size = New System.Drawing.Size(54, 17)
    Me._Label13_22.TabIndex = 91
    Me._Label13_22.Text = "HH:MM"
    Me._Label13_22.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_21
    '
    Me._Label13_21.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_21.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_21.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_21, CType(21, Short))
    Me._Label13_21.Location = New System.Drawing.Point(657, 42)
    Me._Label13_21.Name = "_Label13_21"
    Me._Label13_21.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_21.Size = New System.Drawing.Size(28, 17)
    Me._Label13_21.TabIndex = 90
    Me._Label13_21.Text = "to"
    Me._Label13_21.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_20
    '
    Me._Label13_20.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_20.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_20.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_20, CType(20, Short))
    Me._Label13_20.Location = New System.Drawing.Point(657, 75)
    Me._Label13_20.Name = "_Label13_20"
    Me._Label13_20.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_20.Size = New System.Drawing.Size(28, 17)
    Me._Label13_20.TabIndex = 89
    Me._Label13_20.Text = "to"
    Me._Label13_20.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_19
    '
    Me._Label13_19.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_19.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_19.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_19, CType(19, Short))
    Me._Label13_19.Location = New System.Drawing.Point(657, 109)
    Me._Label13_19.Name = "_Label13_19"
    Me._Label13_19.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_19.Size = New System.Drawing.Size(28, 17)
    Me._Label13_19.TabIndex = 88
    Me._Label13_19.Text = "to"
    Me._Label13_19.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_18
    '
    Me._Label13_18.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_18.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_18.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_18, CType(18, Short))
    Me._Label13_18.Location = New System.Drawing.Point(657, 143)
    Me._Label13_18.Name = "_Label13_18"
    Me._Label13_18.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_18.Size = New System.Drawing.Size(28, 17)
    Me._Label13_18.TabIndex = 87
    Me._Label13_18.Text = "to"
    Me._Label13_18.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_17
    '
    Me._Label13_17.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_17.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_17.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_17, CType(17, Short))
    Me._Label13_17.Location = New System.Drawing.Point(657, 177)
    Me._Label13_17.Name = "_Label13_17"
    Me._Label13_17.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_17.Size = New System.Drawing.Size(28, 17)
    Me._Label13_17.TabIndex = 86
    Me._Label13_17.Text = "to"
    Me._Label13_17.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_16
    '
    Me._Label13_16.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_16.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_16.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_16, CType(16, Short))
    Me._Label13_16.Location = New System.Drawing.Point(657, 210)
    Me._Label13_16.Name = "_Label13_16"
    Me._Label13_16.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_16.Size = New System.Drawing.Size(28, 17)
    Me._Label13_16.TabIndex = 85
    Me._Label13_16.Text = "to"
    Me._Label13_16.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_15
    '
    Me._Label13_15.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_15.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_15.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_15, CType(15, Short))
    Me._Label13_15.Location = New System.Drawing.Point(657, 244)
    Me._Label13_15.Name = "_Label13_15"
    Me._Label13_15.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_15.Size = New System.Drawing.Size(28, 17)
    Me._Label13_15.TabIndex = 84
    Me._Label13_15.Text = "to"
    Me._Label13_15.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.SystemColors.Control
    Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label1.Location = New System.Drawing.Point(124, 285)
    Me.Label1.Name = "Label1"
    Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label1.Size = New System.Drawing.Size(519, 43)
    Me.Label1.TabIndex = 62
    Me.Label1.Text = "Using the settings above, you can specify which time ranges to plot for intraday " & _
        "charts.  E.g. deselect Sat and Sun if you don't need weekend prices."
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_14
    '
    Me._Label13_14.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_14.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_14.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_14, CType(14, Short))
    Me._Label13_14.Location = New System.Drawing.Point(424, 244)
    Me._Label13_14.Name = "_Label13_14"
    Me._Label13_14.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_14.Size = New System.Drawing.Size(28, 17)
    Me._Label13_14.TabIndex = 59
    Me._Label13_14.Text = "to"
    Me._Label13_14.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_13
    '
    Me._Label13_13.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_13.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_13.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_13, CType(13, Short))
    Me._Label13_13.Location = New System.Drawing.Point(192, 244)
    Me._Label13_13.Name = "_Label13_13"
    Me._Label13_13.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_13.Size = New System.Drawing.Size(28, 17)
    Me._Label13_13.TabIndex = 55
    Me._Label13_13.Text = "to"
    Me._Label13_13.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_12
    '
    Me._Label13_12.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_12.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_12.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_12, CType(12, Short))
    Me._Label13_12.Location = New System.Drawing.Point(424, 210)
    Me._Label13_12.Name = "_Label13_12"
    Me._Label13_12.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_12.Size = New System.Drawing.Size(28, 17)
    Me._Label13_12.TabIndex = 52
    Me._Label13_12.Text = "to"
    Me._Label13_12.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_11
    '
    Me._Label13_11.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_11.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_11.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_11, CType(11, Short))
    Me._Label13_11.Location = New System.Drawing.Point(192, 210)
    Me._Label13_11.Name = "_Label13_11"
    Me._Label13_11.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_11.Size = New System.Drawing.Size(28, 17)
    Me._Label13_11.TabIndex = 48
    Me._Label13_11.Text = "to"
    Me._Label13_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_10
    '
    Me._Label13_10.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_10.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_10.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_10, CType(10, Short))
    Me._Label13_10.Location = New System.Drawing.Point(424, 177)
    Me._Label13_10.Name = "_Label13_10"
    Me._Label13_10.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_10.Size = New System.Drawing.Size(28, 17)
    Me._Label13_10.TabIndex = 45
    Me._Label13_10.Text = "to"
    Me._Label13_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_9
    '
    Me._Label13_9.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_9.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_9.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_9, CType(9, Short))
    Me._Label13_9.Location = New System.Drawing.Point(192, 177)
    Me._Label13_9.Name = "_Label13_9"
    Me._Label13_9.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_9.Size = New System.Drawing.Size(28, 17)
    Me._Label13_9.TabIndex = 41
    Me._Label13_9.Text = "to"
    Me._Label13_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_8
    '
    Me._Label13_8.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_8.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_8.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_8, CType(8, Short))
    Me._Label13_8.Location = New System.Drawing.Point(424, 143)
    Me._Label13_8.Name = "_Label13_8"
    Me._Label13_8.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_8.Size = New System.Drawing.Size(28, 17)
    Me._Label13_8.TabIndex = 38
    Me._Label13_8.Text = "to"
    Me._Label13_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_7
    '
    Me._Label13_7.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_7.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_7.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_7, CType(7, Short))
    Me._Label13_7.Location = New System.Drawing.Point(192, 143)
    Me._Label13_7.Name = "_Label13_7"
    Me._Label13_7.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_7.Size = New System.Drawing.Size(28, 17)
    Me._Label13_7.TabIndex = 34
    Me._Label13_7.Text = "to"
    Me._Label13_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_6
    '
    Me._Label13_6.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_6.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_6, CType(6, Short))
    Me._Label13_6.Location = New System.Drawing.Point(424, 109)
    Me._Label13_6.Name = "_Label13_6"
    Me._Label13_6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_6.Size = New System.Drawing.Size(28, 17)
    Me._Label13_6.TabIndex = 31
    Me._Label13_6.Text = "to"
    Me._Label13_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_5
    '
    Me._Label13_5.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_5.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_5.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_5, CType(5, Short))
    Me._Label13_5.Location = New System.Drawing.Point(192, 109)
    Me._Label13_5.Name = "_Label13_5"
    Me._Label13_5.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_5.Size = New System.Drawing.Size(28, 17)
    Me._Label13_5.TabIndex = 27
    Me._Label13_5.Text = "to"
    Me._Label13_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_4
    '
    Me._Label13_4.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_4.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_4, CType(4, Short))
    Me._Label13_4.Location = New System.Drawing.Point(424, 75)
    Me._Label13_4.Name = "_Label13_4"
    Me._Label13_4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_4.Size = New System.Drawing.Size(28, 17)
    Me._Label13_4.TabIndex = 24
    Me._Label13_4.Text = "to"
    Me._Label13_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_3
    '
    Me._Label13_3.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_3.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_3, CType(3, Short))
    Me._Label13_3.Location = New System.Drawing.Point(192, 75)
    Me._Label13_3.Name = "_Label13_3"
    Me._Label13_3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_3.Size = New System.Drawing.Size(28, 17)
    Me._Label13_3.TabIndex = 20
    Me._Label13_3.Text = "to"
    Me._Label13_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_2
    '
    Me._Label13_2.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_2.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_2, CType(2, Short))
    Me._Label13_2.Location = New System.Drawing.Point(424, 42)
    Me._Label13_2.Name = "_Label13_2"
    Me._Label13_2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_2.Size = New System.Drawing.Size(28, 17)
    Me._Label13_2.TabIndex = 17
    Me._Label13_2.Text = "to"
    Me._Label13_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_1
    '
    Me._Label13_1.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_1.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_1, CType(1, Short))
    Me._Label13_1.Location = New System.Drawing.Point(368, 15)
    Me._Label13_1.Name = "_Label13_1"
    Me._Label13_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_1.Size = New System.Drawing.Size(54, 17)
    Me._Label13_1.TabIndex = 16
    Me._Label13_1.Text = "HH:MM"
    Me._Label13_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_0
    '
    Me._Label13_0.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_0.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_0.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_0, CType(0, Short))
    Me._Label13_0.Location = New System.Drawing.Point(458, 15)
    Me._Label13_0.Name = "_Label13_0"
    Me._Label13_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_0.Size = New System.Drawing.Size(54, 17)
    Me._Label13_0.TabIndex = 15
    Me._Label13_0.Text = "HH:MM"
    Me._Label13_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_25
    '
    Me._Label13_25.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_25.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_25.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_25, CType(25, Short))
    Me._Label13_25.Location = New System.Drawing.Point(192, 42)
    Me._Label13_25.Name = "_Label13_25"
    Me._Label13_25.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_25.Size = New System.Drawing.Size(28, 17)
    Me._Label13_25.TabIndex = 11
    Me._Label13_25.Text = "to"
    Me._Label13_25.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_23
    '
    Me._Label13_23.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_23.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_23.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_23, CType(23, Short))
    Me._Label13_23.Location = New System.Drawing.Point(135, 15)
    Me._Label13_23.Name = "_Label13_23"
    Me._Label13_23.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_23.Size = New System.Drawing.Size(54, 17)
    Me._Label13_23.TabIndex = 10
    Me._Label13_23.Text = "HH:MM"
    Me._Label13_23.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    '_Label13_24
    '
    Me._Label13_24.BackColor = System.Drawing.SystemColors.Control
    Me._Label13_24.Cursor = System.Windows.Forms.Cursors.Default
    Me._Label13_24.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label13.SetIndex(Me._Label13_24, CType(24, Short))
    Me._Label13_24.Location = New System.Drawing.Point(225, 15)
    Me._Label13_24.Name = "_Label13_24"
    Me._Label13_24.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._Label13_24.Size = New System.Drawing.Size(54, 17)
    Me._Label13_24.TabIndex = 9
    Me._Label13_24.Text = "HH:MM"
    Me._Label13_24.TextAlign = System.Drawing.ContentAlignment.TopCenter
    '
    'frmIntradayTimeFilters
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.ClientSize = New System.Drawing.Size(794, 392)
    Me.Controls.Add(Me._chkAndMore_0)
    Me.Controls.Add(Me._txtIntradayCutoff_4)
    Me.Controls.Add(Me._txtIntradayCutoff_5)
    Me.Controls.Add(Me._chkAndMore_1)
    Me.Controls.Add(Me._txtIntradayCutoff_10)
    Me.Controls.Add(Me._txtIntradayCutoff_11)
    Me.Controls.Add(Me._chkAndMore_2)
    Me.Controls.Add(Me._txtIntradayCutoff_16)
    Me.Controls.Add(Me._txtIntradayCutoff_17)
    Me.Controls.Add(Me._chkAndMore_3)
    Me.Controls.Add(Me._txtIntradayCutoff_22)
    Me.Controls.Add(Me._txtIntradayCutoff_23)
    Me.Controls.Add(Me._chkAndMore_4)
    Me.Controls.Add(Me._txtIntradayCutoff_28)
    Me.Controls.Add(Me._txtIntradayCutoff_29)
    Me.Controls.Add(Me._chkAndMore_5)
    Me.Controls.Add(Me._txtIntradayCutoff_34)
    Me.Controls.Add(Me._txtIntradayCutoff_35)
    Me.Controls.Add(Me._chkAndMore_6)
    Me.Controls.Add(Me._txtIntradayCutoff_40)
    Me.Controls.Add(Me._txtIntradayCutoff_41)
    Me.Controls.Add(Me.cmdCancel)
    Me.Controls.Add(Me.cmdOk)
    Me.Controls.Add(Me._txtIntradayCutoff_39)
    Me.Controls.Add(Me._txtIntradayCutoff_38)
    Me.Controls.Add(Me._chkAnd_6)
    Me.Controls.Add(Me._txtIntradayCutoff_37)
    Me.Controls.Add(Me._txtIntradayCutoff_36)
    Me.Controls.Add(Me._txtIntradayCutoff_33)
    Me.Controls.Add(Me._txtIntradayCutoff_32)
    Me.Controls.Add(Me._chkAnd_5)
    Me.Controls.Add(Me._txtIntradayCutoff_31)
    Me.Controls.Add(Me._txtIntradayCutoff_30)
    Me.Controls.Add(Me._txtIntradayCutoff_27)
    Me.Controls.Add(Me._txtIntradayCutoff_26)
    Me.Controls.Add(Me._chkAnd_4)
    Me.Controls.Add(Me._txtIntradayCutoff_25)
    Me.Controls.Add(Me._txtIntradayCutoff_24)
    Me.Controls.Add(Me._txtIntradayCutoff_21)
    Me.Controls.Add(Me._txtIntradayCutoff_20)
    Me.Controls.Add(Me._chkAnd_3)
    Me.Controls.Add(Me._txtIntradayCutoff_19)
    Me.Controls.Add(Me._txtIntradayCutoff_18)
    Me.Controls.Add(Me._txtIntradayCutoff_15)
    Me.Controls.Add(Me._txtIntradayCutoff_14)
    Me.Controls.Add(Me._chkAnd_2)
    Me.Controls.Add(Me._txtIntradayCutoff_13)
    Me.Controls.Add(Me._txtIntradayCutoff_12)
    Me.Controls.Add(Me._txtIntradayCutoff_9)
    Me.Controls.Add(Me._txtIntradayCutoff_8)
    Me.Controls.Add(Me._chkAnd_1)
    Me.Controls.Add(Me._txtIntradayCutoff_7)
    Me.Controls.Add(Me._txtIntradayCutoff_6)
    Me.Controls.Add(Me._txtIntradayCutoff_3)
    Me.Controls.Add(Me._txtIntradayCutoff_2)
    Me.Controls.Add(Me._chkAnd_0)
    Me.Controls.Add(Me._txtIntradayCutoff_0)
    Me.Controls.Add(Me._txtIntradayCutoff_1)
    Me.Controls.Add(Me._chkDay_6)
    Me.Controls.Add(Me._chkDay_5)
    Me.Controls.Add(Me._chkDay_4)
    Me.Controls.Add(Me._chkDay_3)
    Me.Controls.Add(Me._chkDay_2)
    Me.Controls.Add(Me._chkDay_1)
    Me.Controls.Add(Me._chkDay_0)
    Me.Controls.Add(Me._Label13_26)
    Me.Controls.Add(Me._Label13_22)
    Me.Controls.Add(Me._Label13_21)
    Me.Controls.Add(Me._Label13_20)
    Me.Controls.Add(Me._Label13_19)
    Me.Controls.Add(Me._Label13_18)
    Me.Controls.Add(Me._Label13_17)
    Me.Controls.Add(Me._Label13_16)
    Me.Controls.Add(Me._Label13_15)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me._Label13_14)
    Me.Controls.Add(Me._Label13_13)
    Me.Controls.Add(Me._Label13_12)
    Me.Controls.Add(Me._Label13_11)
    Me.Controls.Add(Me._Label13_10)
    Me.Controls.Add(Me._Label13_9)
    Me.Controls.Add(Me._Label13_8)
    Me.Controls.Add(Me._Label13_7)
    Me.Controls.Add(Me._Label13_6)
    Me.Controls.Add(Me._Label13_5)
    Me.Controls.Add(Me._Label13_4)
    Me.Controls.Add(Me._Label13_3)
    Me.Controls.Add(Me._Label13_2)
    Me.Controls.Add(Me._Label13_1)
    Me.Controls.Add(Me._Label13_0)
    Me.Controls.Add(Me._Label13_25)
    Me.Controls.Add(Me._Label13_23)
    Me.Controls.Add(Me._Label13_24)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Location = New System.Drawing.Point(4, 28)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmIntradayTimeFilters"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Intraday Time Ranges"
    CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.chkAnd, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.chkAndMore, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.chkDay, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtIntradayCutoff, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

	End Sub
#End Region 
End Class
