<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmColours
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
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
	Public WithEvents optThickness3 As System.Windows.Forms.RadioButton
	Public WithEvents optThickness2 As System.Windows.Forms.RadioButton
	Public WithEvents optThickness1 As System.Windows.Forms.RadioButton
	Public WithEvents frameThick As System.Windows.Forms.GroupBox
	Public WithEvents optDashDot As System.Windows.Forms.RadioButton
	Public WithEvents optDash As System.Windows.Forms.RadioButton
	Public WithEvents optDot As System.Windows.Forms.RadioButton
	Public WithEvents optSolid As System.Windows.Forms.RadioButton
	Public WithEvents FrameLineStyle As System.Windows.Forms.GroupBox
	Public WithEvents fraColours As System.Windows.Forms.GroupBox
	Public WithEvents cmdOK As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.frameThick = New System.Windows.Forms.GroupBox
        Me.optThickness3 = New System.Windows.Forms.RadioButton
        Me.optThickness2 = New System.Windows.Forms.RadioButton
        Me.optThickness1 = New System.Windows.Forms.RadioButton
        Me.FrameLineStyle = New System.Windows.Forms.GroupBox
        Me.optDashDot = New System.Windows.Forms.RadioButton
        Me.optDash = New System.Windows.Forms.RadioButton
        Me.optDot = New System.Windows.Forms.RadioButton
        Me.optSolid = New System.Windows.Forms.RadioButton
        Me.fraColours = New System.Windows.Forms.GroupBox
        Me.UcColour1 = New Spacejock.ucColour
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.frameThick.SuspendLayout()
        Me.FrameLineStyle.SuspendLayout()
        Me.fraColours.SuspendLayout()
        Me.SuspendLayout()
        '
        'frameThick
        '
        Me.frameThick.BackColor = System.Drawing.SystemColors.Control
        Me.frameThick.Controls.Add(Me.optThickness3)
        Me.frameThick.Controls.Add(Me.optThickness2)
        Me.frameThick.Controls.Add(Me.optThickness1)
        Me.frameThick.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameThick.Location = New System.Drawing.Point(353, 12)
        Me.frameThick.Name = "frameThick"
        Me.frameThick.Padding = New System.Windows.Forms.Padding(0)
        Me.frameThick.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frameThick.Size = New System.Drawing.Size(190, 57)
        Me.frameThick.TabIndex = 17
        Me.frameThick.TabStop = False
        Me.frameThick.Text = "Line Thickness"
        '
        'optThickness3
        '
        Me.optThickness3.BackColor = System.Drawing.SystemColors.Control
        Me.optThickness3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optThickness3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optThickness3.Location = New System.Drawing.Point(117, 23)
        Me.optThickness3.Name = "optThickness3"
        Me.optThickness3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optThickness3.Size = New System.Drawing.Size(35, 20)
        Me.optThickness3.TabIndex = 20
        Me.optThickness3.Text = "3"
        Me.optThickness3.UseVisualStyleBackColor = True
        '
        'optThickness2
        '
        Me.optThickness2.BackColor = System.Drawing.SystemColors.Control
        Me.optThickness2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optThickness2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optThickness2.Location = New System.Drawing.Point(66, 23)
        Me.optThickness2.Name = "optThickness2"
        Me.optThickness2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optThickness2.Size = New System.Drawing.Size(35, 20)
        Me.optThickness2.TabIndex = 19
        Me.optThickness2.Text = "2"
        Me.optThickness2.UseVisualStyleBackColor = True
        '
        'optThickness1
        '
        Me.optThickness1.BackColor = System.Drawing.SystemColors.Control
        Me.optThickness1.Checked = True
        Me.optThickness1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optThickness1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optThickness1.Location = New System.Drawing.Point(12, 23)
        Me.optThickness1.Name = "optThickness1"
        Me.optThickness1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optThickness1.Size = New System.Drawing.Size(39, 20)
        Me.optThickness1.TabIndex = 18
        Me.optThickness1.TabStop = True
        Me.optThickness1.Text = "1"
        Me.optThickness1.UseVisualStyleBackColor = True
        '
        'FrameLineStyle
        '
        Me.FrameLineStyle.BackColor = System.Drawing.SystemColors.Control
        Me.FrameLineStyle.Controls.Add(Me.optDashDot)
        Me.FrameLineStyle.Controls.Add(Me.optDash)
        Me.FrameLineStyle.Controls.Add(Me.optDot)
        Me.FrameLineStyle.Controls.Add(Me.optSolid)
        Me.FrameLineStyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameLineStyle.Location = New System.Drawing.Point(353, 72)
        Me.FrameLineStyle.Name = "FrameLineStyle"
        Me.FrameLineStyle.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameLineStyle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameLineStyle.Size = New System.Drawing.Size(190, 94)
        Me.FrameLineStyle.TabIndex = 12
        Me.FrameLineStyle.TabStop = False
        Me.FrameLineStyle.Text = "Line Style"
        '
        'optDashDot
        '
        Me.optDashDot.BackColor = System.Drawing.SystemColors.Control
        Me.optDashDot.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDashDot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDashDot.Location = New System.Drawing.Point(86, 63)
        Me.optDashDot.Name = "optDashDot"
        Me.optDashDot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDashDot.Size = New System.Drawing.Size(90, 19)
        Me.optDashDot.TabIndex = 16
        Me.optDashDot.Text = "Dot-Dash"
        Me.optDashDot.UseVisualStyleBackColor = True
        '
        'optDash
        '
        Me.optDash.BackColor = System.Drawing.SystemColors.Control
        Me.optDash.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDash.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDash.Location = New System.Drawing.Point(86, 34)
        Me.optDash.Name = "optDash"
        Me.optDash.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDash.Size = New System.Drawing.Size(66, 19)
        Me.optDash.TabIndex = 15
        Me.optDash.Text = "Dot"
        Me.optDash.UseVisualStyleBackColor = True
        '
        'optDot
        '
        Me.optDot.BackColor = System.Drawing.SystemColors.Control
        Me.optDot.Cursor = System.Windows.Forms.Cursors.Default
        Me.optDot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optDot.Location = New System.Drawing.Point(12, 60)
        Me.optDot.Name = "optDot"
        Me.optDot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optDot.Size = New System.Drawing.Size(68, 22)
        Me.optDot.TabIndex = 14
        Me.optDot.Text = "Dash"
        Me.optDot.UseVisualStyleBackColor = True
        '
        'optSolid
        '
        Me.optSolid.BackColor = System.Drawing.SystemColors.Control
        Me.optSolid.Checked = True
        Me.optSolid.Cursor = System.Windows.Forms.Cursors.Default
        Me.optSolid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSolid.Location = New System.Drawing.Point(12, 32)
        Me.optSolid.Name = "optSolid"
        Me.optSolid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optSolid.Size = New System.Drawing.Size(68, 22)
        Me.optSolid.TabIndex = 13
        Me.optSolid.TabStop = True
        Me.optSolid.Text = "Plain"
        Me.optSolid.UseVisualStyleBackColor = True
        '
        'fraColours
        '
        Me.fraColours.BackColor = System.Drawing.SystemColors.Control
        Me.fraColours.Controls.Add(Me.UcColour1)
        Me.fraColours.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraColours.Location = New System.Drawing.Point(8, 12)
        Me.fraColours.Name = "fraColours"
        Me.fraColours.Padding = New System.Windows.Forms.Padding(0)
        Me.fraColours.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraColours.Size = New System.Drawing.Size(342, 154)
        Me.fraColours.TabIndex = 2
        Me.fraColours.TabStop = False
        Me.fraColours.Text = "Set Colour"
        '
        'UcColour1
        '
        Me.UcColour1.Location = New System.Drawing.Point(8, 30)
        Me.UcColour1.Name = "UcColour1"
        Me.UcColour1.Size = New System.Drawing.Size(328, 106)
        Me.UcColour1.TabIndex = 0
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(454, 184)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(102, 32)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(8, 184)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(102, 32)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmColours
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(568, 224)
        Me.Controls.Add(Me.frameThick)
        Me.Controls.Add(Me.FrameLineStyle)
        Me.Controls.Add(Me.fraColours)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Location = New System.Drawing.Point(5, 29)
        Me.Name = "frmColours"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Colour Picker"
        Me.frameThick.ResumeLayout(False)
        Me.FrameLineStyle.ResumeLayout(False)
        Me.fraColours.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcColour1 As Spacejock.ucColour
#End Region 
End Class
