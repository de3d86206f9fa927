<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScanner
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public WithEvents lblFormula As System.Windows.Forms.Label
    Public WithEvents cmbFormula As System.Windows.Forms.ComboBox
    Public WithEvents lblWatchlist As System.Windows.Forms.Label
    Public WithEvents cmbWatchlist As System.Windows.Forms.ComboBox
    Public WithEvents cmdScan As System.Windows.Forms.Button
    Public WithEvents cmdClose As System.Windows.Forms.Button
    Public WithEvents lstResults As System.Windows.Forms.ListBox
    Public WithEvents lblStatus As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblFormula = New System.Windows.Forms.Label
        Me.cmbFormula = New System.Windows.Forms.ComboBox
        Me.lblWatchlist = New System.Windows.Forms.Label
        Me.cmbWatchlist = New System.Windows.Forms.ComboBox
        Me.cmdScan = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.lstResults = New System.Windows.Forms.ListBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.SuspendLayout()
        Me.lblFormula.Location = New System.Drawing.Point(10, 14)
        Me.lblFormula.Size = New System.Drawing.Size(70, 20)
        Me.lblFormula.Text = "Formula:"
        Me.cmbFormula.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFormula.Location = New System.Drawing.Point(85, 10)
        Me.cmbFormula.Size = New System.Drawing.Size(220, 24)
        Me.lblWatchlist.Location = New System.Drawing.Point(10, 46)
        Me.lblWatchlist.Size = New System.Drawing.Size(70, 20)
        Me.lblWatchlist.Text = "Scan:"
        Me.cmbWatchlist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWatchlist.Location = New System.Drawing.Point(85, 42)
        Me.cmbWatchlist.Size = New System.Drawing.Size(220, 24)
        Me.cmdScan.Location = New System.Drawing.Point(315, 10)
        Me.cmdScan.Size = New System.Drawing.Size(80, 26)
        Me.cmdScan.Text = "Scan"
        Me.cmdClose.Location = New System.Drawing.Point(315, 42)
        Me.cmdClose.Size = New System.Drawing.Size(80, 26)
        Me.cmdClose.Text = "Close"
        Me.lstResults.Location = New System.Drawing.Point(10, 76)
        Me.lstResults.Size = New System.Drawing.Size(385, 260)
        Me.lblStatus.Location = New System.Drawing.Point(10, 342)
        Me.lblStatus.Size = New System.Drawing.Size(385, 20)
        Me.lblStatus.Text = "Click a ticker to chart it, double-click to open it in a new window."
        Me.ClientSize = New System.Drawing.Size(405, 368)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblFormula, Me.cmbFormula, Me.lblWatchlist, Me.cmbWatchlist, Me.cmdScan, Me.cmdClose, Me.lstResults, Me.lblStatus})
        Me.Name = "frmScanner"
        Me.Text = "Scanner"
        Me.ResumeLayout(False)
    End Sub
End Class
