' Shows each company still held, with per-share and whole-holding cost, value and gain at its last
' close, a totals row and its parcels, and fills a portfolio list from the codes on all
' transactions. Load builds both lists in one pass over the shared company collection, and Refresh
' clears the summary and runs Load again. Report and export menu items each create a report object
' and route its Progress event to one handler that writes to the status strip. Window and column
' settings are read on Load and stored on closing under the same "Holdings" name.
Imports FCGlobals.FCVar
Imports SJVars.clsShared
Imports Spacejock.cDelay

Public Class frmHoldings

    ''' <summary>
    ''' Shared by Load, which sets up the parcels list and fills it one company at a time.
    ''' </summary>
    Private cTrans As New clsTransactions
    Private CurrentDate As Date
    ''' <summary>
    ''' Kept as a field, so on Refresh it still holds the codes from earlier loads; the Contains
    ''' check in Load keeps a code from being added twice.
    ''' </summary>
    Private colPortfolioNumbers As New Microsoft.VisualBasic.Collection
    ''' <summary>
    ''' Assigned as the summary list's sorter in Load; the column-click handler changes its column
    ''' and order.
    ''' </summary>
    Private lvwColumnSorter As New Spacejock.clsListViewSort
    ''' <summary>
    ''' Key given to the totals row so it cannot be confused with the ticker keys of the company
    ''' rows.
    ''' </summary>
    Private Const TotalLIKey As String = "@@@Totals@@@"

    Private Sub cmdOK_Click()
        Me.Hide()
        DoEvents()
    End Sub

    Private Sub frmHoldings_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The names match the reads at the start of Load, so the saved layout comes back on the
        ' next open.
        cProgramSettings.StoreWindowSettings("Holdings", Me)
        cSettings.StoreColumnSettings("Holdings", ListSummary)
    End Sub

    ''' <summary>
    ''' Lists each company held, per share and in total at its last close, with a totals row, and
    ''' its parcels still held on the Parcels page.
    ''' </summary>
    Private Sub frmHoldings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Co As CompanyDB2.clsCompany
        Dim Tran As CompanyDB2.clsTran
        Dim cReadLastClose As New clsReadLastClose
        Dim LastClose, Value, TotalCost, TotalValue As Double
        Dim lvi As ListViewItem

        Try
            cProgramSettings.ReadWindowSettings("Holdings", Me, True)
            cSettings.ReadColumnSettings("Holdings", ListSummary)
            ListSummary.ListViewItemSorter = lvwColumnSorter
            cTrans.SetupListView(ListParcels)
            CurrentDate = Now.Date

            For Each Co In CompanyDB2.clsShared.cCo
                For Each Tran In Co.colTrans
                    ' Each code is used as its own key, so Contains finds repeats; empty codes are
                    ' left out.
                    If Tran.PortfolioCode <> "" And Not colPortfolioNumbers.Contains(Tran.PortfolioCode) Then colPortfolioNumbers.Add(Tran.PortfolioCode, Tran.PortfolioCode)
                Next
                ' Any non-zero quantity counts, so a negative holding is listed too; companies
                ' with none get no row and no parcels.
                If Co.QtyHeld <> 0 Then
                    LastClose = cReadLastClose.ReadLastClose(Co.Ticker)
                    ' Example: 100 held at a last close of 3.00 gives a Value of 300; if Paid is
                    ' 2.50 the per-share change column shows 0.50.
                    Value = Co.QtyHeld * LastClose
                    lvi = ListSummary.Items.Add(Co.Ticker, Co.Ticker, "")
                    lvi.SubItems.Add(Co.QtyHeld)
                    lvi.SubItems.Add(FCGlobals.FCSubs.MoneyFormat(Co.Paid, 3))
                    lvi.SubItems.Add(FCGlobals.FCSubs.MoneyFormat(LastClose, 3))
                    lvi.SubItems.Add(FCGlobals.FCSubs.MoneyFormat(LastClose - Co.Paid, 3))
                    lvi.SubItems.Add(FCGlobals.FCSubs.MoneyFormat(Co.TotalPaid, 0))
                    lvi.SubItems.Add(FCGlobals.FCSubs.MoneyFormat(Value, 0))
                    lvi.SubItems.Add(FCGlobals.FCSubs.MoneyFormat(Value - Co.TotalPaid, 0))
                    ' Per-share figures above are passed 3 and holding totals 0 as the second
                    ' MoneyFormat argument.
                    lvi.SubItems.Add(Format(cMath.Percentage(Value, Co.TotalPaid), "0.00%"))
                    TotalCost += Co.TotalPaid
                    TotalValue += Value
                    ' Uses the same last close as the summary row, so parcels and summary are
                    ' valued alike.
                    cTrans.FillTransactionList(ListParcels, Co, LastClose, False, True, "-1")
                End If
            Next

            lvi = ListSummary.Items.Add(TotalLIKey, "Total", "")
            ' The four blanks sit under the quantity, paid, last close and per-share change
            ' columns, so the totals line up under the cost, value, gain and percentage columns.
            For Each sText As String In {"", "", "", "", FCGlobals.FCSubs.MoneyFormat(TotalCost, 0), FCGlobals.FCSubs.MoneyFormat(TotalValue, 0), FCGlobals.FCSubs.MoneyFormat(TotalValue - TotalCost, 0), Format(cMath.Percentage(TotalValue, TotalCost), "0.00%")}
                lvi.SubItems.Add(sText)
            Next
            FillPortfolioCombo()
        Catch ex As Exception
            ' An exception stops the loop, so the rows added up to that point stay in the list and
            ' the combo is not filled.
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    Private Sub TransactionListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransactionListToolStripMenuItem.Click
        Dim Report As New clsPrintTrans
        AddHandler Report.Progress, AddressOf Progress
        Report.PrintTrans()
    End Sub

    Private Sub DividendsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DividendsToolStripMenuItem.Click
        Dim Report As New clsPrintDividends
        AddHandler Report.Progress, AddressOf Progress
        Report.PrintDivs()
    End Sub

    Private Sub HoldingsSummaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HoldingsSummaryToolStripMenuItem.Click
        Dim Report As New clsPrintHoldings
        AddHandler Report.Progress, AddressOf Progress
        Report.PrintHoldings()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListSummary.SelectedIndexChanged

    End Sub

    Private Sub ExportHoldingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportHoldingsToolStripMenuItem.Click
        Dim Report As New clsExportHoldings
        AddHandler Report.Progress, AddressOf Progress
        Report.ExportHoldings()
    End Sub

    Private Sub ProfitAndLossReprtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProfitAndLossReprtToolStripMenuItem.Click
        Dim Report As New clsPrintPL
        AddHandler Report.Progress, AddressOf Progress
        Report.PLReport()
    End Sub

    ''' <summary>
    ''' Called by each report through its Progress event; DoEvents lets the label repaint while the
    ''' report is still running.
    ''' </summary>
    Private Sub Progress(ByVal ProgressString As String)
        tssProgress.Text = ProgressString
        DoEvents()
    End Sub

    Private Sub ExportHoldingsGFormatToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportHoldingsGFormatToolStripMenuItem.Click
        Try
            Dim Report As New clsExportHoldingsG
            AddHandler Report.Progress, AddressOf Progress
            Report.ExportHoldingsG()
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    Private Sub CapitalGainsReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CapitalGainsReportToolStripMenuItem.Click
        Try
            Dim Report As New clsPrintCapGains
            AddHandler Report.Progress, AddressOf Progress
            Report.CGReport()
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    Private Sub MonthlySummaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthlySummaryToolStripMenuItem.Click
        Try
            Dim Report As New clsPrintMonthly
            AddHandler Report.Progress, AddressOf Progress
            Report.MonthlyReport()
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    Private Sub FillPortfolioCombo()
        Dim sPortNumber As String

        ' Cleared first, so running Load again does not list the codes twice.
        cmbPortfolio.Items.Clear()

        Try
            For Each sPortNumber In colPortfolioNumbers
                cmbPortfolio.Items.Add(sPortNumber)
            Next
            ' SelectedIndex is only set when there is at least one code, because index 0 does not
            ' exist in an empty combo.
            If cmbPortfolio.Items.Count > 0 Then
                cmbPortfolio.SelectedIndex = 0
            End If

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    Private Sub TimerRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRefresh.Tick

    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' Lists the holdings again as Load does; the window and columns are stored first so they stay as they are.
    ''' </summary>
    Private Sub RefreshListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshListToolStripMenuItem.Click
        ' Passing Nothing is fine here because the closing handler does not use its event
        ' arguments.
        frmHoldings_FormClosing(sender, Nothing)
        ' Load only adds rows, so without this the summary would hold each company twice after a
        ' refresh.
        ListSummary.Items.Clear()
        frmHoldings_Load(sender, e)
    End Sub

    Private Sub ListSummary_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListSummary.ColumnClick
        ' Determine if the clicked column is already the column that is 
        ' being sorted.
        If (e.Column = lvwColumnSorter.SortColumn) Then
            ' Reverse the current sort direction for this column.
            If (lvwColumnSorter.Order = System.Windows.Forms.SortOrder.Ascending) Then
                lvwColumnSorter.Order = System.Windows.Forms.SortOrder.Descending
            Else
                lvwColumnSorter.Order = System.Windows.Forms.SortOrder.Ascending
            End If
        Else
            ' Set the column number that is to be sorted; default to ascending.
            lvwColumnSorter.SortColumn = e.Column
            ' A new column always starts ascending, whatever order the last column had.
            lvwColumnSorter.Order = System.Windows.Forms.SortOrder.Ascending
        End If

        ' Perform the sort with these new sort options.
        ListSummary.Sort()
    End Sub
End Class
