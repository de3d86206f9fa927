Imports SJVars.clsShared
Imports FCGlobals

''' <summary>
''' Runs a formula from the formula store over the companies, or over one watchlist, on their
''' daily prices and lists the tickers whose last bar passes.
''' </summary>
Public Class frmScanner
    ''' <summary>
    ''' Raised on a double click of a result, while a single click raises ChangeMainChart. Both pass
    ''' the ticker text of the selected list item.
    ''' </summary>
    Public Event ShowChart(ByVal Ticker As String)
    Public Event ChangeMainChart(ByVal Ticker As String)
    Public Event FinishedScan()
    ''' <summary>
    ''' Raised from FormClosed with mvarDidScan, so a listener learns whether any scan finished
    ''' while the form was open.
    ''' </summary>
    Public Event ClosedForm(ByVal DidScan As Boolean)

    ''' <summary>
    ''' Becomes True after a scan loop completes and is never reset, so one successful scan is
    ''' enough.
    ''' </summary>
    Private mvarDidScan As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmScanner_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            FillFormulaCombo(cmbFormula)
            FillWatchlistCombo(cmbWatchlist)
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub cmdScan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdScan.Click
        Try
            ' This exit comes before anything is disabled, so skipping the re-enable lines and
            ' FinishedScan below does no harm.
            If cmbFormula.SelectedIndex < 0 Then
                MsgBox("Please choose a formula")
                Exit Sub
            End If
            Dim Formula As Formulae.clsFormula = DirectCast(cmbFormula.SelectedItem, Formulae.clsFormula)
            ' A new parser and price holder are built for each scan, so no state carries over from
            ' an earlier formula.
            Dim cParser As New Parser.clsParser("Scanner")
            Dim cPriceData As New Parser.clsPriceData
            Dim Tickers As List(Of String) = TickersToScan(cmbWatchlist.SelectedItem)

            cSubs.BusyMouse()
            cmdScan.Enabled = False
            lstResults.Items.Clear()
            cParser.SetFormula(Formula.Text)
            For i As Integer = 0 To Tickers.Count - 1
                lblStatus.Text = "Scanning " & Tickers(i) & " (" & (i + 1) & " of " & Tickers.Count & ")"
                ' The messages run while cmdScan is disabled, so the window can repaint without a
                ' second scan starting.
                Spacejock.cDelay.RegularDoEvents()
                ' Each ticker is tested on daily bars over the whole span. A ticker that throws or
                ' has no prices simply does not pass.
                If PassesFormula(cParser, cPriceData, Tickers(i), eFrequency.Daily, eSpan.ALL) Then lstResults.Items.Add(Tickers(i))
            Next
            lblStatus.Text = lstResults.Items.Count & " of " & Tickers.Count & " passed '" & Formula.Name & "'"
            mvarDidScan = True
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
        ' These lines sit after the Try, so the button and mouse are restored and FinishedScan is
        ' raised even when the scan throws.
        cmdScan.Enabled = True
        cSubs.NormalMouse()
        RaiseEvent FinishedScan()
    End Sub

    Private Sub lstResults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstResults.Click
        If lstResults.SelectedIndex >= 0 Then RaiseEvent ChangeMainChart(CStr(lstResults.SelectedItem))
    End Sub

    Private Sub lstResults_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstResults.DoubleClick
        If lstResults.SelectedIndex >= 0 Then RaiseEvent ShowChart(CStr(lstResults.SelectedItem))
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmScanner_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        RaiseEvent ClosedForm(mvarDidScan)
    End Sub
End Class
