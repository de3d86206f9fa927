<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDividend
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
        Me.cmdOk = New System.Windows.Forms.Button
        Me.txtShares = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtDivPerShare = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtFrankedRO = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtUnfranked = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtGrossRO = New System.Windows.Forms.TextBox
        Me.txtFrankingCredit = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtNetAmtRO = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTax = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtTickerRO = New System.Windows.Forms.TextBox
        Me.txtTitleRO = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtSubtotalRO = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblDate = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtDRPQty = New System.Windows.Forms.TextBox
        Me.txtDRPEa = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtDRPRemainder = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.chkDRP = New System.Windows.Forms.CheckBox
        Me.cmdMoveDiv = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(602, 265)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(95, 37)
        Me.cmdOk.TabIndex = 0
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'txtShares
        '
        Me.txtShares.Location = New System.Drawing.Point(26, 86)
        Me.txtShares.Name = "txtShares"
        Me.txtShares.Size = New System.Drawing.Size(86, 22)
        Me.txtShares.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 111)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "No. shares"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDivPerShare
        '
        Me.txtDivPerShare.Location = New System.Drawing.Point(118, 86)
        Me.txtDivPerShare.Name = "txtDivPerShare"
        Me.txtDivPerShare.Size = New System.Drawing.Size(90, 22)
        Me.txtDivPerShare.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(115, 111)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Div per share"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFrankedRO
        '
        Me.txtFrankedRO.Location = New System.Drawing.Point(488, 86)
        Me.txtFrankedRO.Name = "txtFrankedRO"
        Me.txtFrankedRO.ReadOnly = True
        Me.txtFrankedRO.Size = New System.Drawing.Size(94, 22)
        Me.txtFrankedRO.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(491, 113)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Franked amt"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtUnfranked
        '
        Me.txtUnfranked.Location = New System.Drawing.Point(347, 86)
        Me.txtUnfranked.Name = "txtUnfranked"
        Me.txtUnfranked.Size = New System.Drawing.Size(82, 22)
        Me.txtUnfranked.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(338, 111)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 17)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Unfranked amt"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(465, 158)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Gross Payment:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtGrossRO
        '
        Me.txtGrossRO.Location = New System.Drawing.Point(588, 155)
        Me.txtGrossRO.Name = "txtGrossRO"
        Me.txtGrossRO.ReadOnly = True
        Me.txtGrossRO.Size = New System.Drawing.Size(109, 22)
        Me.txtGrossRO.TabIndex = 1
        '
        'txtFrankingCredit
        '
        Me.txtFrankingCredit.Location = New System.Drawing.Point(588, 86)
        Me.txtFrankingCredit.Name = "txtFrankingCredit"
        Me.txtFrankingCredit.Size = New System.Drawing.Size(109, 22)
        Me.txtFrankingCredit.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(591, 113)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 17)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Franking credit"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtNetAmtRO
        '
        Me.txtNetAmtRO.Location = New System.Drawing.Point(588, 211)
        Me.txtNetAmtRO.Name = "txtNetAmtRO"
        Me.txtNetAmtRO.ReadOnly = True
        Me.txtNetAmtRO.Size = New System.Drawing.Size(109, 22)
        Me.txtNetAmtRO.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(481, 214)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(93, 17)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Net Payment:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTax
        '
        Me.txtTax.Location = New System.Drawing.Point(588, 183)
        Me.txtTax.Name = "txtTax"
        Me.txtTax.Size = New System.Drawing.Size(109, 22)
        Me.txtTax.TabIndex = 11
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(461, 186)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 17)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Withholding Tax:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtTickerRO
        '
        Me.txtTickerRO.Location = New System.Drawing.Point(152, 26)
        Me.txtTickerRO.Name = "txtTickerRO"
        Me.txtTickerRO.ReadOnly = True
        Me.txtTickerRO.Size = New System.Drawing.Size(83, 22)
        Me.txtTickerRO.TabIndex = 1
        '
        'txtTitleRO
        '
        Me.txtTitleRO.Location = New System.Drawing.Point(250, 26)
        Me.txtTitleRO.Name = "txtTitleRO"
        Me.txtTitleRO.ReadOnly = True
        Me.txtTitleRO.Size = New System.Drawing.Size(286, 22)
        Me.txtTitleRO.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(252, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 17)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Company"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtSubtotalRO
        '
        Me.txtSubtotalRO.Location = New System.Drawing.Point(214, 86)
        Me.txtSubtotalRO.Name = "txtSubtotalRO"
        Me.txtSubtotalRO.ReadOnly = True
        Me.txtSubtotalRO.Size = New System.Drawing.Size(109, 22)
        Me.txtSubtotalRO.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(236, 113)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 17)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Subtotal"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(155, 50)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 17)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Code"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(26, 265)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(95, 37)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblDate
        '
        Me.lblDate.BackColor = System.Drawing.SystemColors.Window
        Me.lblDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDate.Location = New System.Drawing.Point(26, 26)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblDate.Size = New System.Drawing.Size(109, 21)
        Me.lblDate.TabIndex = 17
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(29, 50)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(46, 21)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "Date"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtDRPQty)
        Me.GroupBox1.Controls.Add(Me.txtDRPEa)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtDRPRemainder)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Location = New System.Drawing.Point(91, 154)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(315, 79)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'txtDRPQty
        '
        Me.txtDRPQty.Location = New System.Drawing.Point(6, 21)
        Me.txtDRPQty.Name = "txtDRPQty"
        Me.txtDRPQty.Size = New System.Drawing.Size(86, 22)
        Me.txtDRPQty.TabIndex = 8
        '
        'txtDRPEa
        '
        Me.txtDRPEa.Location = New System.Drawing.Point(98, 21)
        Me.txtDRPEa.Name = "txtDRPEa"
        Me.txtDRPEa.Size = New System.Drawing.Size(90, 22)
        Me.txtDRPEa.TabIndex = 9
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 46)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(86, 17)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "DRP Shares"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(108, 46)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(61, 17)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Price Ea"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtDRPRemainder
        '
        Me.txtDRPRemainder.Location = New System.Drawing.Point(194, 21)
        Me.txtDRPRemainder.Name = "txtDRPRemainder"
        Me.txtDRPRemainder.ReadOnly = True
        Me.txtDRPRemainder.Size = New System.Drawing.Size(109, 22)
        Me.txtDRPRemainder.TabIndex = 10
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(202, 46)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(77, 17)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Remainder"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkDRP
        '
        Me.chkDRP.AutoSize = True
        Me.chkDRP.Location = New System.Drawing.Point(26, 154)
        Me.chkDRP.Name = "chkDRP"
        Me.chkDRP.Size = New System.Drawing.Size(59, 21)
        Me.chkDRP.TabIndex = 7
        Me.chkDRP.Text = "DRP"
        Me.chkDRP.UseVisualStyleBackColor = True
        '
        'cmdMoveDiv
        '
        Me.cmdMoveDiv.Location = New System.Drawing.Point(435, 85)
        Me.cmdMoveDiv.Name = "cmdMoveDiv"
        Me.cmdMoveDiv.Size = New System.Drawing.Size(47, 23)
        Me.cmdMoveDiv.TabIndex = 20
        Me.cmdMoveDiv.Text = "<>"
        Me.cmdMoveDiv.UseVisualStyleBackColor = True
        '
        'frmDividend
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(720, 325)
        Me.Controls.Add(Me.cmdMoveDiv)
        Me.Controls.Add(Me.chkDRP)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblDate)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTax)
        Me.Controls.Add(Me.txtNetAmtRO)
        Me.Controls.Add(Me.txtFrankingCredit)
        Me.Controls.Add(Me.txtGrossRO)
        Me.Controls.Add(Me.txtUnfranked)
        Me.Controls.Add(Me.txtFrankedRO)
        Me.Controls.Add(Me.txtTitleRO)
        Me.Controls.Add(Me.txtSubtotalRO)
        Me.Controls.Add(Me.txtDivPerShare)
        Me.Controls.Add(Me.txtTickerRO)
        Me.Controls.Add(Me.txtShares)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmDividend"
        Me.Text = "Dividend"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents txtShares As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDivPerShare As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFrankedRO As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtUnfranked As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtGrossRO As System.Windows.Forms.TextBox
    Friend WithEvents txtFrankingCredit As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNetAmtRO As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTax As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtTickerRO As System.Windows.Forms.TextBox
    Friend WithEvents txtTitleRO As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSubtotalRO As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents lblDate As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtDRPQty As System.Windows.Forms.TextBox
    Friend WithEvents txtDRPEa As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtDRPRemainder As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkDRP As System.Windows.Forms.CheckBox
    Friend WithEvents cmdMoveDiv As System.Windows.Forms.Button
End Class
