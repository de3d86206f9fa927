<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmSplashSE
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
	Public WithEvents lblCopyright As System.Windows.Forms.Label
	Public WithEvents lblAddr3 As System.Windows.Forms.Label
	Public WithEvents lblAddr1 As System.Windows.Forms.Label
	Public WithEvents lblAddr2 As System.Windows.Forms.Label
	Public WithEvents lblProgress As System.Windows.Forms.Label
	Public WithEvents lblVersion As System.Windows.Forms.Label
	Public WithEvents lblLicenseTo As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplashSE))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.lblVersion = New System.Windows.Forms.Label
		Me.lblProgress = New System.Windows.Forms.Label
		Me.lblCopyright = New System.Windows.Forms.Label
		Me.lblAddr3 = New System.Windows.Forms.Label
		Me.lblAddr1 = New System.Windows.Forms.Label
		Me.lblAddr2 = New System.Windows.Forms.Label
		Me.lblLicenseTo = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.lblVersion.BackColor = System.Drawing.Color.Transparent
		Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVersion.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblVersion.ForeColor = System.Drawing.Color.Blue
		Me.lblVersion.Location = New System.Drawing.Point(366, 10)
		Me.lblVersion.Name = "lblVersion"
		Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVersion.Size = New System.Drawing.Size(185, 22)
		Me.lblVersion.TabIndex = 2
		Me.lblVersion.Text = "Version"
		Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblProgress.BackColor = System.Drawing.Color.Transparent
		Me.lblProgress.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblProgress.Font = New System.Drawing.Font("Arial", 8.4!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblProgress.ForeColor = System.Drawing.Color.Black
		Me.lblProgress.Location = New System.Drawing.Point(228, 207)
		Me.lblProgress.Name = "lblProgress"
		Me.lblProgress.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblProgress.Size = New System.Drawing.Size(213, 22)
		Me.lblProgress.TabIndex = 3
		Me.lblProgress.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.lblCopyright.BackColor = System.Drawing.Color.Transparent
		Me.lblCopyright.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCopyright.ForeColor = System.Drawing.Color.Black
		Me.lblCopyright.Location = New System.Drawing.Point(12, 10)
		Me.lblCopyright.Name = "lblCopyright"
		Me.lblCopyright.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCopyright.Size = New System.Drawing.Size(302, 22)
		Me.lblCopyright.TabIndex = 11
		Me.lblCopyright.Text = "Lorbeto Copyright"
		Me.lblAddr3.BackColor = System.Drawing.Color.Transparent
		Me.lblAddr3.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAddr3.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAddr3.ForeColor = System.Drawing.Color.Red
		Me.lblAddr3.Location = New System.Drawing.Point(13, 217)
		Me.lblAddr3.Name = "lblAddr3"
		Me.lblAddr3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAddr3.Size = New System.Drawing.Size(356, 18)
		Me.lblAddr3.TabIndex = 6
		Me.lblAddr3.UseMnemonic = False
		Me.lblAddr3.Visible = False
		Me.lblAddr1.BackColor = System.Drawing.Color.Transparent
		Me.lblAddr1.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAddr1.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAddr1.ForeColor = System.Drawing.Color.Blue
		Me.lblAddr1.Location = New System.Drawing.Point(13, 183)
		Me.lblAddr1.Name = "lblAddr1"
		Me.lblAddr1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAddr1.Size = New System.Drawing.Size(248, 18)
		Me.lblAddr1.TabIndex = 5
		Me.lblAddr1.UseMnemonic = False
		Me.lblAddr2.BackColor = System.Drawing.Color.Transparent
		Me.lblAddr2.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAddr2.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblAddr2.ForeColor = System.Drawing.Color.Blue
		Me.lblAddr2.Location = New System.Drawing.Point(13, 201)
		Me.lblAddr2.Name = "lblAddr2"
		Me.lblAddr2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAddr2.Size = New System.Drawing.Size(383, 18)
		Me.lblAddr2.TabIndex = 4
		Me.lblAddr2.UseMnemonic = False
		Me.lblAddr2.Visible = False
		Me.lblLicenseTo.BackColor = System.Drawing.Color.Transparent
		Me.lblLicenseTo.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblLicenseTo.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLicenseTo.ForeColor = System.Drawing.Color.Blue
		Me.lblLicenseTo.Location = New System.Drawing.Point(13, 229)
		Me.lblLicenseTo.Name = "lblLicenseTo"
		Me.lblLicenseTo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblLicenseTo.Size = New System.Drawing.Size(328, 27)
		Me.lblLicenseTo.TabIndex = 1
		Me.lblLicenseTo.Text = "Freeware Version"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
		Me.ClientSize = New System.Drawing.Size(563, 327)
		Me.ControlBox = False
		Me.Controls.Add(Me.lblVersion)
		Me.Controls.Add(Me.lblProgress)
		Me.Controls.Add(Me.lblCopyright)
		Me.Controls.Add(Me.lblLicenseTo)
		Me.Controls.Add(Me.lblAddr3)
		Me.Controls.Add(Me.lblAddr2)
		Me.Controls.Add(Me.lblAddr1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(18, 114)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSplashSE"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
