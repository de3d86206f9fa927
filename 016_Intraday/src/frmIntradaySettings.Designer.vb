<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIntradaySettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.chkDebug = New System.Windows.Forms.CheckBox()
        Me.fraOffset = New System.Windows.Forms.GroupBox()
        Me.txtHourOffset = New System.Windows.Forms.TextBox()
        Me.txtMinOffset = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.chkVolume = New System.Windows.Forms.CheckBox()
        Me.chkPad1MinCharts = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.fraOffset.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkDebug
        '
        Me.chkDebug.BackColor = System.Drawing.SystemColors.Control
        Me.chkDebug.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDebug.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkDebug.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDebug.Location = New System.Drawing.Point(21, 55)
        Me.chkDebug.Name = "chkDebug"
        Me.chkDebug.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkDebug.Size = New System.Drawing.Size(223, 25)
        Me.chkDebug.TabIndex = 115
        Me.chkDebug.Text = "Debug mode"
        Me.chkDebug.UseVisualStyleBackColor = True
        '
        'fraOffset
        '
        Me.fraOffset.BackColor = System.Drawing.SystemColors.Control
        Me.fraOffset.Controls.Add(Me.txtHourOffset)
        Me.fraOffset.Controls.Add(Me.txtMinOffset)
        Me.fraOffset.Controls.Add(Me.Label2)
        Me.fraOffset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOffset.Location = New System.Drawing.Point(40, 161)
        Me.fraOffset.Name = "fraOffset"
        Me.fraOffset.Padding = New System.Windows.Forms.Padding(0)
        Me.fraOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraOffset.Size = New System.Drawing.Size(179, 49)
        Me.fraOffset.TabIndex = 114
        Me.fraOffset.TabStop = False
        '
        'txtHourOffset
        '
        Me.txtHourOffset.AcceptsReturn = True
        Me.txtHourOffset.BackColor = System.Drawing.SystemColors.Window
        Me.txtHourOffset.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtHourOffset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtHourOffset.Location = New System.Drawing.Point(92, 17)
        Me.txtHourOffset.MaxLength = 0
        Me.txtHourOffset.Name = "txtHourOffset"
        Me.txtHourOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtHourOffset.Size = New System.Drawing.Size(37, 22)
        Me.txtHourOffset.TabIndex = 1
        Me.txtHourOffset.Text = "00"
        Me.txtHourOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtMinOffset
        '
        Me.txtMinOffset.AcceptsReturn = True
        Me.txtMinOffset.BackColor = System.Drawing.SystemColors.Window
        Me.txtMinOffset.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMinOffset.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMinOffset.Location = New System.Drawing.Point(135, 17)
        Me.txtMinOffset.MaxLength = 0
        Me.txtMinOffset.Name = "txtMinOffset"
        Me.txtMinOffset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMinOffset.Size = New System.Drawing.Size(37, 22)
        Me.txtMinOffset.TabIndex = 2
        Me.txtMinOffset.Text = "00"
        Me.txtMinOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(89, 22)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Time Offset:"
        '
        'chkAuto
        '
        Me.chkAuto.BackColor = System.Drawing.SystemColors.Control
        Me.chkAuto.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAuto.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkAuto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAuto.Location = New System.Drawing.Point(21, 24)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkAuto.Size = New System.Drawing.Size(223, 25)
        Me.chkAuto.TabIndex = 117
        Me.chkAuto.Text = "Open feed on startup"
        Me.chkAuto.UseVisualStyleBackColor = True
        '
        'chkVolume
        '
        Me.chkVolume.BackColor = System.Drawing.SystemColors.Control
        Me.chkVolume.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkVolume.Checked = True
        Me.chkVolume.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkVolume.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkVolume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVolume.Location = New System.Drawing.Point(21, 86)
        Me.chkVolume.Name = "chkVolume"
        Me.chkVolume.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkVolume.Size = New System.Drawing.Size(223, 23)
        Me.chkVolume.TabIndex = 118
        Me.chkVolume.Text = "Subtract previous volume"
        Me.ToolTip1.SetToolTip(Me.chkVolume, "When ticked, the volume of the previous bar is deducted from the current one")
        Me.chkVolume.UseVisualStyleBackColor = True
        '
        'chkPad1MinCharts
        '
        Me.chkPad1MinCharts.BackColor = System.Drawing.SystemColors.Control
        Me.chkPad1MinCharts.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPad1MinCharts.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkPad1MinCharts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPad1MinCharts.Location = New System.Drawing.Point(21, 120)
        Me.chkPad1MinCharts.Name = "chkPad1MinCharts"
        Me.chkPad1MinCharts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkPad1MinCharts.Size = New System.Drawing.Size(223, 19)
        Me.chkPad1MinCharts.TabIndex = 116
        Me.chkPad1MinCharts.Text = "Pad missing bars"
        Me.ToolTip1.SetToolTip(Me.chkPad1MinCharts, "Whether to display missing bars or not")
        Me.chkPad1MinCharts.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(188, 239)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 36)
        Me.cmdOk.TabIndex = 119
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(12, 239)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 36)
        Me.cmdCancel.TabIndex = 119
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'frmIntradaySettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(275, 287)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.chkDebug)
        Me.Controls.Add(Me.fraOffset)
        Me.Controls.Add(Me.chkAuto)
        Me.Controls.Add(Me.chkVolume)
        Me.Controls.Add(Me.chkPad1MinCharts)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmIntradaySettings"
        Me.Text = "frmIntradaySettings"
        Me.fraOffset.ResumeLayout(False)
        Me.fraOffset.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents chkDebug As System.Windows.Forms.CheckBox
    Public WithEvents fraOffset As System.Windows.Forms.GroupBox
    Public WithEvents txtHourOffset As System.Windows.Forms.TextBox
    Public WithEvents txtMinOffset As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents chkAuto As System.Windows.Forms.CheckBox
    Public WithEvents chkVolume As System.Windows.Forms.CheckBox
    Public WithEvents chkPad1MinCharts As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
