Imports SJVars.clsShared
Imports FCGlobals

''' <summary>
''' The live scanner: runs a formula over the intraday bars of the companies, or of one watchlist,
''' every few seconds while started. A ticker that comes to pass (its last bar now meets the
''' formula, as when a price crosses a level) is listed with the time and raises the alert that
''' Audio Alerts sets as sound 1.
''' </summary>
Public Class frmIntradayScanner
    Public Event PriceAlert(ByVal Ticker As String)

    ' Tickers that passed at the last scan, so that each one alerts once as it comes to pass.
    Private mvarPassing As New List(Of String)
    Private cParser As Parser.clsParser
    Private cPriceData As New Parser.clsPriceData

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmIntradayScanner_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            FillFormulaCombo(cmbFormula)
            FillWatchlistCombo(cmbWatchlist)
            txtDelay.Text = CStr(cSettings.sGet("IntradayScanDelay", 60))
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub cmdStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        If cmbFormula.SelectedIndex < 0 Then
            MsgBox("Please choose a formula")
            Exit Sub
        End If
        If Val(txtDelay.Text) < 1 Then
            MsgBox("Rescan delay must be at least 1 second")
            Exit Sub
        End If
        cSettings.sSet("IntradayScanDelay", CInt(Val(txtDelay.Text)))
        cParser = New Parser.clsParser("Live Scanner")
        cParser.SetFormula(DirectCast(cmbFormula.SelectedItem, Formulae.clsFormula).Text)
        mvarPassing.Clear()
        lstResults.Items.Clear()
        cmbFormula.Enabled = False
        cmbWatchlist.Enabled = False
        cmdStart.Enabled = False
        cmdStop.Enabled = True
        ScanOnce()
        TimerScan.Interval = CInt(Val(txtDelay.Text) * 1000)
        TimerScan.Start()
    End Sub

    Private Sub cmdStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        StopScan()
    End Sub

    Private Sub StopScan()
        TimerScan.Stop()
        cmbFormula.Enabled = True
        cmbWatchlist.Enabled = True
        cmdStart.Enabled = True
        cmdStop.Enabled = False
        lblStatus.Text = "Stopped"
    End Sub

    Private Sub TimerScan_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerScan.Tick
        ' Held off while scanning, so a slow scan is not re-entered through DoEvents.
        TimerScan.Stop()
        ScanOnce()
        If cmdStop.Enabled Then TimerScan.Start()
    End Sub

    Private Sub ScanOnce()
        Try
            Dim NowPassing As New List(Of String)
            For Each Ticker As String In TickersToScan(cmbWatchlist.SelectedItem)
                Spacejock.cDelay.RegularDoEvents()
                If PassesFormula(cParser, cPriceData, Ticker, eFrequency.OneMinute, eSpan.WEEK) Then
                    NowPassing.Add(Ticker)
                    If Not mvarPassing.Contains(Ticker) Then
                        lstResults.Items.Insert(0, Format(Now, "HH:mm:ss") & "  " & Ticker)
                        SoundAlert(1)
                        RaiseEvent PriceAlert(Ticker)
                    End If
                End If
            Next
            mvarPassing = NowPassing
            lblStatus.Text = "Last scan " & Format(Now, "HH:mm:ss") & ": " & NowPassing.Count & " passing"
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Closing only hides the scanner, so the intraday window can show the same one again.
    ''' </summary>
    Private Sub frmIntradayScanner_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            StopScan()
            Me.Hide()
        End If
    End Sub
End Class
