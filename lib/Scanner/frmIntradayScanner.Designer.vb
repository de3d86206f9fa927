<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIntradayScanner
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
    Public WithEvents lblDelay As System.Windows.Forms.Label
    Public WithEvents txtDelay As System.Windows.Forms.TextBox
    Public WithEvents cmdStart As System.Windows.Forms.Button
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Public WithEvents lstResults As System.Windows.Forms.ListBox
    Public WithEvents lblStatus As System.Windows.Forms.Label
    Public WithEvents TimerScan As System.Windows.Forms.Timer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.lblFormula = New System.Windows.Forms.Label
        Me.cmbFormula = New System.Windows.Forms.ComboBox
        Me.lblWatchlist = New System.Windows.Forms.Label
        Me.cmbWatchlist = New System.Windows.Forms.ComboBox
        Me.lblDelay = New System.Windows.Forms.Label
        Me.txtDelay = New System.Windows.Forms.TextBox
        Me.cmdStart = New System.Windows.Forms.Button
        Me.cmdStop = New System.Windows.Forms.Button
        Me.lstResults = New System.Windows.Forms.ListBox
        Me.lblStatus = New System.Windows.Forms.Label
        Me.TimerScan = New System.Windows.Forms.Timer(Me.components)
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
        Me.lblDelay.Location = New System.Drawing.Point(10, 78)
        Me.lblDelay.Size = New System.Drawing.Size(150, 20)
        Me.lblDelay.Text = "Rescan every (seconds):"
        Me.txtDelay.Location = New System.Drawing.Point(165, 74)
        Me.txtDelay.Size = New System.Drawing.Size(50, 22)
        Me.txtDelay.Text = "60"
        Me.cmdStart.Location = New System.Drawing.Point(315, 10)
        Me.cmdStart.Size = New System.Drawing.Size(80, 26)
        Me.cmdStart.Text = "Start"
        Me.cmdStop.Location = New System.Drawing.Point(315, 42)
        Me.cmdStop.Size = New System.Drawing.Size(80, 26)
        Me.cmdStop.Text = "Stop"
        Me.cmdStop.Enabled = False
        Me.lstResults.Location = New System.Drawing.Point(10, 106)
        Me.lstResults.Size = New System.Drawing.Size(385, 230)
        Me.lblStatus.Location = New System.Drawing.Point(10, 342)
        Me.lblStatus.Size = New System.Drawing.Size(385, 20)
        Me.lblStatus.Text = "Stopped"
        Me.ClientSize = New System.Drawing.Size(405, 368)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblFormula, Me.cmbFormula, Me.lblWatchlist, Me.cmbWatchlist, Me.lblDelay, Me.txtDelay, Me.cmdStart, Me.cmdStop, Me.lstResults, Me.lblStatus})
        Me.Name = "frmIntradayScanner"
        Me.Text = "Live Scanner"
        Me.ResumeLayout(False)
    End Sub
End Class
