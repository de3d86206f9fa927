' Shows companies from the shared company collection in a three-column ListView (ticker, title,
' value), filtered by one of five source radio buttons and a list chosen within that source.
' Checking a source refills the cmbSelect combo through FillCombo; selecting a combo entry fills
' the grid through the matching FillGridBy routine. The recalc buttons write a percent price
' change or a named fundamental into the third column, then SortGrid reorders the rows by that
' value, largest first. Menu commands change the watchlist or index membership of the selected
' rows and set MadeChanges, which RaiseIfChanges turns into one ChangedSettings event. Chart, edit
' and double-click actions only raise events that carry the focused ticker to the host form.
Imports SJVars

Friend Class frmListView
	''' <summary>
	''' Set whenever a membership edit touches a company. RaiseIfChanges reads it, raises
	''' ChangedSettings once and clears it. It is public, so the host can also read it.
	''' </summary>
	Public MadeChanges As Boolean
	''' <summary>
	''' These events are how the host reacts. ClosedForm comes from ExitForm, and ChangedSettings
	''' comes from RaiseIfChanges. The three ticker events carry the text of the focused row.
	''' </summary>
	Event ClosedForm()
	Event ChangedSettings()
	Event EditCompany(ByVal Ticker As String)
	Event CreateExternal(ByVal Ticker As String)
	Event ChangeTicker(ByVal Ticker As String)
	
	
	''' <summary>
	''' Radio buttons in the fixed order Sectors, Indexes, Watchlists, ScanResults, Other. Positions
	''' 0 to 4 pick the combo filler, the grid filler and the enabled menu items.
	''' Option_CheckedChanged indexes this array by each button's Tag, so a Tag that differs from
	''' the button's position would show another button's text and tooltip.
	''' </summary>
	Dim optSource As System.Windows.Forms.RadioButton()
	
	
	''' <summary>
	''' While True, selection changes in cmbSelect do not fill the grid. Form load sets it while
	''' FillCombo runs.
	''' </summary>
	Dim SuppressChange As Boolean
	
	''' <summary>
	''' Selectors passed to RecalcGridValues and SortGrid. They decide whether column 2 holds a
	''' percent change or the value of a named company field.
	''' </summary>
	Private Const WithPercent As Integer = 1
	Private Const WithFUND As Integer = 2
	
    Private miColumnSorted1 As Int32
    Private miColumnSorted2 As Int32
    Private miColumnSorted3 As Int32
    Private miColumnSorted4 As Int32

    ''' <summary>
    ''' Snapshot of one grid row for SortGrid. ColValue holds column 2 as a Double, which is an OLE
    ''' Automation date number when dates are sorted.
    ''' </summary>
    Private Structure tSortType
        Dim ColCode As String
        Dim ColTitle As String
        Dim ColValue As Double
    End Structure

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' Built after InitializeComponent because the radio controls exist only from then on.
		' Option_CheckedChanged exits while this array is Nothing, so CheckedChanged events raised
		' during InitializeComponent do nothing.
		optSource = New System.Windows.Forms.RadioButton() {optSectors, optIndexes, optWatchlists, optScanResults, optOther}
    End Sub

    ''' <summary>
    ''' Fills the grid from the combo entry, using the source whose radio button is checked. No
    ''' selection (index -1), or SuppressChange being set, leaves the grid as it is.
    ''' </summary>
    Private Sub cmbSectors_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbSelect.SelectedIndexChanged
            On Error GoTo L0
            If SuppressChange = False Then
                If cmbSelect.SelectedIndex <> -1 Then
                    If optSource(0).Checked = True Then
                        FillGridBySector((cmbSelect.Text))
                    ElseIf optSource(1).Checked = True Then
                        FillGridByIndex((cmbSelect.Text))
                    ElseIf optSource(2).Checked = True Then
                        FillGridByWatchList((cmbSelect.Text))
                    ElseIf optSource(3).Checked = True Then
                        ' Val reads only the leading number of the entry text. For example, "3 -
                        ' At or BELOW 'Stop Loss'" gives 3, so FillGridByOther(3) compares closes
                        ' with stop losses.
                        FillGridByOther(CInt(Val(cmbSelect.Text)))
                    ElseIf optSource(4).Checked = True Then
                        ' Passes the position rather than the text. FillGridByRating matches
                        ' Rating = position + 1, so "Lack Data" at position 0 selects companies
                        ' whose Rating is 1.
                        FillGridByRating(cmbSelect.SelectedIndex, cmbSelect.Text)
                    End If
                End If
            End If
            Exit Sub
            
L0: 
            ' Reports the error with the "index.htm" help topic and restores the normal cursor,
            ' since a fill routine may have set the busy cursor.
            clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
		clsShared.cSubs.NormalMouse()
	End Sub
	
    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Searches the ticker and title columns, without regard to case, for the text in txtFind. It
    ''' focuses the first matching row at or after the start row and scrolls it into view.
    ''' Find(False) is Find First and Find(True) is Find Next.
    ''' </summary>
    Private Sub Find(ByVal NextMatch As Boolean)
        Dim Match As Boolean
        On Error GoTo L0
        txtFind.Text = UCase(txtFind.Text)
        If txtFind.Text <> "" Then
            Dim Row As Integer
            Dim LastRow As Integer
            Dim StartRow As Integer
            ' Find First starts at row 0. Find Next starts one row after the focused row and
            ' deselects that row, so repeated clicks step through the matches.
            If Not NextMatch Then
                StartRow = 0
            ElseIf ListView1.FocusedItem Is Nothing Then
                StartRow = 0
            Else
                StartRow = ListView1.FocusedItem.Index + 1
                ListView1.FocusedItem.Selected = False
            End If
            ' Keeps the start inside the grid. With 5 rows and the focus on row 4, StartRow 5
            ' becomes 4, and the last row is examined again.
            If StartRow >= ListView1.Items.Count Then
                StartRow = ListView1.Items.Count - 1
            End If
            LastRow = ListView1.Items.Count - 1
            For Row = StartRow To LastRow
                ' Match is never cleared inside the loop, but the loop exits as soon as it is set,
                ' so only the first hit counts.
                If InStr(1, ListView1.Items(Row).Text, txtFind.Text, CompareMethod.Text) Then Match = True
                If InStr(1, ListView1.Items(Row).SubItems(1).Text, txtFind.Text, CompareMethod.Text) Then
                    Match = True
                End If
                If Match Then
                    ListView1.FocusedItem = ListView1.Items(Row)
                    Exit For
                End If
            Next Row
            ' With no hit, the focus returns to the start row. The message says "No more matches"
            ' when the search did not begin at the top.
            If Not Match Then
                ListView1.FocusedItem = ListView1.Items(StartRow)
                If StartRow <> 0 Then
                    MsgBox("No more matches.")
                Else
                    MsgBox("No matches.")
                End If
            Else
                ' After Exit For, Row still holds the index of the matching row.
                ListView1.Items(Row).EnsureVisible()
            End If
        End If
        Exit Sub
        
L0: 
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next 'WOAH!  Hack to gather log info
	End Sub
	
    ''' <summary>
    ''' Runs the grid recalculation using the company field whose name is typed in txtFundField.
    ''' </summary>
    Private Sub cmdFund_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFund.Click
        On Error GoTo L0
        Dim sFund As String

        sFund = Trim(txtFundField.Text)
        If sFund = "" Then
            MsgBox("You must specify a valid fundamental field. E.g. Yield, PE, Dividend, etc.")
            Exit Sub
        End If
        Dim c As New CompanyDB2.clsCompany
        ' Reads the named property from a blank company only to test that the name exists. An
        ' unknown member raises VB error 438, which the handler below turns into a message before
        ' any grid work starts.
        CallByName(c, sFund, CallType.Get)
        RecalcGridValues(WithFUND, sFund)
        Exit Sub

' Error 438 is the late-binding "Object doesn't support this property or method" error raised by
' CallByName for an unknown name.
L0: If Err.Number = 438 Then
            MsgBox("'" & sFund & "' is not a valid company fundamental field. Try Yield, PE, Dividend, etc or see the list in the help file.")
            Exit Sub
        End If


        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next 'WOAH!  Hack to gather log info
	End Sub
	Private Sub cmdRecalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRecalc.Click
		' Percent mode needs no field name, so an empty string is passed.
		RecalcGridValues(WithPercent, "")
	End Sub
	Private Sub cmdSelectAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectAll.Click
		Dim lvI As System.Windows.Forms.ListViewItem
        ' SuspendLayout around the loop groups the selection changes instead of laying out after
        ' each row.
        Me.SuspendLayout()
		For	Each lvI In Me.ListView1.Items
			lvI.Selected = True
		Next 
        Me.ResumeLayout()
    End Sub
    Private Sub cmdShowAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShowAll.Click
        FillGridWithAll()
    End Sub
    ''' <summary>
    ''' ListIndex is 1-based: 1 checks Sectors and 5 checks Other, and values outside 1 to
    ''' optSource.Length are ignored. Checking a button raises Option_CheckedChanged, which refills
    ''' the combo and the grid.
    ''' </summary>
    Public Sub SetCurrentList(ByVal ListIndex As Integer)
        If ListIndex > 0 And ListIndex <= optSource.Length Then
            optSource(ListIndex - 1).Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Order matters here. Restore the period count, clear the grid, fill the combo with
    ''' SuppressChange set, build the menus, and only then select the first combo entry, which fills
    ''' the grid now that SuppressChange is False.
    ''' </summary>
    Private Sub frmListView_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        SuppressChange = True

        ' Restores the value saved by ExitForm under "ListViewPeriods", with 30 when no value is
        ' stored.
        txtPeriods.Text = clsShared.cSettings.sGet("ListViewPeriods", 30)
        SetupGrid()
        FillCombo()
        SuppressChange = False
        Dim iID As Integer

        ' Each watchlist gets one Add item and one Move item. The Tag holds the watchlist ID,
        ' which mnuAddToWatch_Click and mnuMvWatch_Click read back.
        For Each wli As WatchIndex.clsWatchListItem In WatchIndex.clsGlobals.cWLs
            Dim mnuAddToWatch As New ToolStripMenuItem
            mnuAddToWatch.Text = wli.Title
            mnuAddToWatch.Tag = wli.ID
            Me.tsmAddToWatch.DropDownItems.Add(mnuAddToWatch)
            AddHandler mnuAddToWatch.Click, AddressOf mnuAddToWatch_Click

            Dim MoveToWatch As New ToolStripMenuItem
            MoveToWatch.Text = wli.Title
            MoveToWatch.Tag = wli.ID
            Me.tsmMoveToWatch.DropDownItems.Add(MoveToWatch)
            AddHandler MoveToWatch.Click, AddressOf mnuMvWatch_Click
        Next

        ' Indexes are numbered 1 to 10. Each menu Tag holds that number for mnuAddToIndex_Click,
        ' which passes it to AddSelectedToIndex.
        For iID = 1 To 10
            Dim subAddToIDx As New ToolStripMenuItem
            subAddToIDx.Text = WatchIndex.clsGlobals.IndexTitle(iID)
            subAddToIDx.Tag = iID
            Me.tsmAddToIndex.DropDownItems.Add(subAddToIDx)
            AddHandler subAddToIDx.Click, AddressOf mnuAddToIndex_Click
        Next

        If cmbSelect.Items.Count > 0 Then
            cmbSelect.SelectedIndex = 0
        End If
        Spacejock.cDelay.DoEvents()

        Exit Sub
        
L0: 
        ' Shows the error and then resumes at the next statement, so a failing step does not stop
        ' the rest of the load.
        clsShared.cShowError.ShowErrObj(Err, "Error Number " & Err.Number & " - " & Err.Description & " in FORM_LOAD of module " & System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub
    ''' <summary>
    ''' Chooses the combo filler for the checked source. When no button is checked, the combo keeps
    ''' its old items.
    ''' </summary>
    Private Sub FillCombo()
        On Error GoTo L0

        If optSource(0).Checked = True Then
            FillComboWithSectors()
        ElseIf optSource(1).Checked = True Then
            FillComboWithIndexes()
        ElseIf optSource(2).Checked = True Then
            FillComboWithWatchLists()
        ElseIf optSource(3).Checked Then
            FillComboWithOther()
        ElseIf optSource(4).Checked Then
            FillComboWithRatings()
        End If
        Exit Sub
        
L0: 
        clsShared.cSubs.NormalMouse()
		clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
	End Sub
	
    ''' <summary>
    ''' Lists each distinct sector once. A sector is the uppercased, trimmed Sector value of a
    ''' non-deleted company, with "-" and blank values left out because they belong under the fixed
    ''' "Sector Not Defined" entry.
    ''' </summary>
    Private Sub FillComboWithSectors()
        On Error GoTo L0
        'Fill combo with sectors in database that are not deleted
        Dim CrossRef As New CompanyDB2.clsTickers

        Dim Sector As String
        Dim Counter As Integer
        Dim t As String

        clsShared.cSubs.BusyMouse()

        cmbSelect.Items.Clear()
        lstSort.Items.Clear()
        cmbSelect.DisplayMember = ""

        cmbSelect.Items.Add("Sector Not Defined")

        ' CrossRef serves as a set of codes already seen, so a sector used by many companies
        ' appears only once.
        For Each Co As CompanyDB2.clsCompany In CompanyDB2.clsShared.cCo
            If Not Co.Deleted Then
                Sector = UCase(clsShared.cText.TrimcTrim(Co.Sector))

                If (Sector <> "-") And (Sector <> "") Then
                    If Not CrossRef.InList(Sector) Then
                        CrossRef.AddToList(Sector)
                        ' The label is the company title that CompanyTitle returns for the sector
                        ' code, or the code itself when that is empty. FillGridBySector later
                        ' turns this label back into a code.
                        t = CompanyDB2.clsShared.cCo.CompanyTitle(Sector)
                        If t = "" Then t = Sector
                        lstSort.Items.Add(t)
                    End If
                End If
            End If
        Next

        ' Entries are copied into the combo in lstSort's order, after the "Sector Not Defined"
        ' entry at position 0.
        For Counter = 0 To lstSort.Items.Count - 1
            cmbSelect.Items.Add(lstSort.Items.Item(Counter).ToString())
        Next

        clsShared.cSubs.NormalMouse()
        Exit Sub
        
L0: 
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next 'WOAH!  Hack to gather log info
		clsShared.cSubs.NormalMouse()
		clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
	End Sub
	
    ''' <summary>
    ''' The combo holds the watchlist objects themselves and shows their Title. Code that reads
    ''' cmbSelect.SelectedItem.id depends on this, so it works only while the Watchlists source is
    ''' showing.
    ''' </summary>
    Private Sub FillComboWithWatchLists()
        On Error GoTo L0

        cmbSelect.Items.Clear()
        cmbSelect.DisplayMember = "Title"
        For Each wli As WatchIndex.clsWatchListItem In WatchIndex.clsGlobals.cWLs
            cmbSelect.Items.Add(wli)
        Next

        Exit Sub
        
L0: 
        clsShared.cSubs.NormalMouse()
        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
    End Sub
	
    ''' <summary>
    ''' "Lack Data" comes first. It is followed by four rating titles for each of four size bands
    ''' (16 entries), or by the four plain titles in simplified mode. FillGridByRating matches
    ''' Rating = position + 1, so the full list covers Ratings 1 to 17.
    ''' </summary>
    Private Sub FillComboWithRatings()
        On Error GoTo L0
        Dim Count As Integer

        cmbSelect.Items.Clear()
        cmbSelect.DisplayMember = ""
        cmbSelect.Items.Add("Lack Data")
        If Not Ratings.modShared.SimplifiedRatings Then
            For Count = 0 To 3
                cmbSelect.Items.Add(Ratings.modShared.RatingTitle(Count) & " - Big")
            Next Count
            For Count = 0 To 3
                cmbSelect.Items.Add(Ratings.modShared.RatingTitle(Count) & " - Mid")
            Next Count
            For Count = 0 To 3
                cmbSelect.Items.Add(Ratings.modShared.RatingTitle(Count) & " - Sml")
            Next Count
            For Count = 0 To 3
                cmbSelect.Items.Add(Ratings.modShared.RatingTitle(Count) & " - Tny")
            Next Count
        Else
            For Count = 0 To 3
                cmbSelect.Items.Add(Ratings.modShared.RatingTitle(Count))
            Next Count
        End If

        Exit Sub
        
L0: 
        clsShared.cSubs.NormalMouse()
		clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
	End Sub
	
    ''' <summary>
    ''' Position 0 is index 1 and position 9 is index 10. mnuRemoveFromIndex_Click relies on this
    ''' when it uses SelectedIndex + 1.
    ''' </summary>
    Private Sub FillComboWithIndexes()
        On Error GoTo L0
        Dim Counter As Integer
        cmbSelect.Items.Clear()
        cmbSelect.DisplayMember = ""
        For Counter = 1 To 10
            cmbSelect.Items.Add(WatchIndex.clsGlobals.IndexTitle(Counter))
        Next Counter
        Exit Sub
        
L0: 
        clsShared.cSubs.NormalMouse()
        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
    End Sub

    ''' <summary>
    ''' The leading digits are parsed back by Val in the combo handler and become OtherIndex in
    ''' FillGridByOther, so the numbers must stay in step with the cases there.
    ''' </summary>
    Private Sub FillComboWithOther()
        On Error GoTo L0
        cmbSelect.Items.Clear()
        cmbSelect.DisplayMember = ""
        cmbSelect.Items.Add("1 - At or BELOW 'Target Buy'")
        cmbSelect.Items.Add("2 - At or ABOVE 'Target Buy'")
        cmbSelect.Items.Add("3 - At or BELOW 'Stop Loss'")
        cmbSelect.Items.Add("4 - At or ABOVE 'Stop Loss'")
        cmbSelect.Items.Add("5 - At or BELOW 'Sell At'")
        cmbSelect.Items.Add("6 - At or ABOVE 'Sell At'")
        Exit Sub
        
L0: 
        clsShared.cSubs.NormalMouse()
		clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
	End Sub

    ''' <summary>
    ''' Clears only the rows. The columns stay, and each fill routine pads new rows out to the
    ''' column count.
    ''' </summary>
    Private Sub SetupGrid()
        On Error GoTo L0

        ListView1.Items.Clear()
        Exit Sub
        
L0: 
        clsShared.cSubs.NormalMouse()
		clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
	End Sub
	
    ''' <summary>
    ''' Lists every non-deleted company whose sector matches the chosen entry, plus the sector's own
    ''' record, whose title is prefixed with "***".
    ''' </summary>
    Private Sub FillGridBySector(ByVal StockTitle As String)
        Dim Row As Integer
        On Error GoTo L0

        Dim Co As CompanyDB2.clsCompany
        Dim Criterion As String

        SetupGrid()

        clsShared.cSubs.BusyMouse()

        'Deal with the at the top
        If StockTitle = "Sector Not Defined" Then
            Co = New CompanyDB2.clsCompany
            Co.Ticker = "-"
        Else
            Co = CompanyDB2.clsShared.cCo.CompanyByTitleOrNothing(StockTitle)
        End If

        ' Lets the busy cursor and the cleared grid repaint before the scan.
        Spacejock.cDelay.DoEvents()

        If Co Is Nothing Then
            Criterion = UCase(Trim(StockTitle))
        Else
            Criterion = UCase(Trim(Co.StockCode))
        End If

        ' When no company has the chosen title, the combo text is the sector code itself and is
        ' used as the criterion.
        If Criterion <> "" Then
            Dim lvItem As ListViewItem

            ' The counter starts at 1, so the record count shown is Row - 1. Row stays 0 only when
            ' the criterion is empty, and then the label reads "No records".
            Row = 1 'IGNORE
            For Each Co In CompanyDB2.clsShared.cCo
                If Not Co.Deleted Then
                    ' "-" (Sector Not Defined) also takes the companies whose sector is empty.
                    If UCase(Trim(Co.Ticker)) = Criterion Or UCase(Trim(Co.Sector)) = Criterion Or (Criterion = "-" And Trim(Co.Sector) = "") Then
                        lvItem = ListView1.Items.Add(Trim(Co.Ticker))
                        ' Padding guarantees that SubItems(1) and SubItems(2) exist before they
                        ' are written.
                        Do Until lvItem.SubItems.Count >= ListView1.Columns.Count
                            lvItem.SubItems.Add("")
                        Loop
                        If UCase(Trim(Co.Ticker)) = Criterion Then
                            lvItem.SubItems(1).Text = "*** " & Trim(Co.Title)
                        Else
                            lvItem.SubItems(1).Text = Trim(Co.Title)
                        End If
                        lvItem.SubItems(2).Text = ""
                        Row = Row + 1
                    End If
                End If
            Next
            UnsetAll()
        End If

        ' Example: three matches leave Row at 4, and the label reports 3 records.
        If Row > 0 Then
            lblInWhat.Text = "Grid contains " & Row - 1 & " records in '" & StockTitle & "'"
        Else
            lblInWhat.Text = "No records"
        End If

        clsShared.cSubs.NormalMouse()

        Exit Sub
        
L0: 
        clsShared.cSubs.NormalMouse()
		clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
	End Sub
	
	''' <summary>
	''' Lists every non-deleted company. The progress bar steps once per company, deleted ones
	''' included, so it reaches the maximum set by InitProgress.
	''' </summary>
	Private Sub FillGridWithAll()
        On Error GoTo L0
        Dim lvItem As ListViewItem

        SetupGrid()
        clsShared.cSubs.BusyMouse()
        InitProgress(CompanyDB2.clsShared.cCo.Count)
        For Each Co As CompanyDB2.clsCompany In CompanyDB2.clsShared.cCo
            IncProgress()
            If Not Co.Deleted Then
                lvItem = ListView1.Items.Add(Co.Ticker)
                Do Until lvItem.SubItems.Count >= ListView1.Columns.Count
                    lvItem.SubItems.Add("")
                Loop
                lvItem.SubItems(1).Text = Co.Title
                lvItem.SubItems(2).Text = ""
            End If
        Next
        HideProgress()

        UnsetAll()
        ' The count shown is cCo.Count, the size of the whole collection.
        If CompanyDB2.clsShared.cCo.Count > 0 Then
            lblInWhat.Text = "Grid contains all " & CompanyDB2.clsShared.cCo.Count & " records in your database"
        Else
            lblInWhat.Text = "No Records"
        End If
        clsShared.cSubs.NormalMouse()
        Exit Sub
        
L0: 
        clsShared.cSubs.NormalMouse()
		clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
	End Sub
	
	''' <summary>
	''' OtherIndex 1 and 2 compare the last close with TargetBuy, 3 and 4 with StopLoss, and 5 and 6
	''' with TargetSell. Odd values match at or below the level and even values match at or above
	''' it. A level of 0 skips the company.
	''' </summary>
	Private Sub FillGridByOther(ByVal OtherIndex As Integer)
		Dim CrossCheck As Double
		Dim lvItem As System.Windows.Forms.ListViewItem
		Dim Match As Boolean
		Dim Row As Integer
		
		InitProgress(CompanyDB2.clsShared.cCo.Count)
		SetupGrid()
		clsShared.cSubs.BusyMouse()
		Spacejock.cDelay.DoEvents()
		Row = 1 'IGNORE
		For	Each Co As CompanyDB2.clsCompany In CompanyDB2.clsShared.cCo
            Match = False
            IncProgress()
            If Not Co.Deleted Then
                If (OtherIndex = 1 Or OtherIndex = 2) AndAlso Co.TargetBuy <> 0 Then

                    ' When no close is loaded (0), ReadLastPriceIntoCompany loads it first. For
                    ' example, with TargetBuy 10 and a close of 9.5, option 1 matches and option 2
                    ' does not, while a close of exactly 10 matches both.
                    If Co.LastClose = 0 Then Cleanup.modSubs.ReadLastPriceIntoCompany(Co.Ticker)
                    CrossCheck = Co.LastClose

                    If OtherIndex = 1 And CrossCheck <= Co.TargetBuy Then Match = True
                    If OtherIndex = 2 And CrossCheck >= Co.TargetBuy Then Match = True
                End If
                If (OtherIndex = 3 Or OtherIndex = 4) AndAlso Co.StopLoss <> 0 Then
                    If Co.LastClose = 0 Then Cleanup.modSubs.ReadLastPriceIntoCompany(Co.Ticker)
                    CrossCheck = Co.LastClose

                    If OtherIndex = 3 And CrossCheck <= Co.StopLoss Then Match = True
                    If OtherIndex = 4 And CrossCheck >= Co.StopLoss Then Match = True
                End If
                If (OtherIndex = 5 Or OtherIndex = 6) AndAlso Co.TargetSell <> 0 Then
                    If Co.LastClose = 0 Then Cleanup.modSubs.ReadLastPriceIntoCompany(Co.Ticker)
                    CrossCheck = Co.LastClose

                    If OtherIndex = 5 And CrossCheck <= Co.TargetSell Then Match = True
                    If OtherIndex = 6 And CrossCheck >= Co.TargetSell Then Match = True
                End If
            End If
            If Match Then
                lvItem = ListView1.Items.Add(Trim(Co.Ticker))
                Do Until lvItem.SubItems.Count >= ListView1.Columns.Count
                    lvItem.SubItems.Add("")
                Loop
                lvItem.SubItems(1).Text = Trim(Co.Title)
                lvItem.SubItems(2).Text = ""
                Row = Row + 1
                ' Lets the UI process events after each added row during a long scan.
                Spacejock.cDelay.RegularDoEvents()
            End If
        Next 
        HideProgress()
		UnsetAll()
        If Row > 0 Then
            lblInWhat.Text = "Grid contains ALL " & CStr(Row - 1) & " records in your database"
        Else
            lblInWhat.Text = "No Records"
        End If
        clsShared.cSubs.NormalMouse()
	End Sub
	
    ''' <summary>
    ''' Copies the rows into DataArray, sorts them by column 2 with the largest value first, and
    ''' writes them back in place with that column reformatted. TypeOfSort selects how the column is
    ''' parsed and formatted.
    ''' </summary>
    Private Sub SortGrid(ByVal WithWhat As Integer, ByVal TypeOfSort As String)
        Dim LastDirectionChange As Integer 'last item swapped upwards
        On Error GoTo L0
        Dim StartTidemark As Integer 'last item swapped upwards
        Dim EndTidemark As Integer 'last item swapped downwards
        Dim UpOrDown As Integer 'between -1 and 1 defining whether sort is incomplete
        Dim lvItem As ListViewItem
        Dim DataArray() As tSortType
        Dim TempHold As tSortType
        Dim Row As Integer

        ' Turns off the ListView's own sorting so it cannot reorder rows while their texts are
        ' rewritten in place.
        ListView1.Sorting = SortOrder.None
        If ListView1.Items.Count = 0 Then Exit Sub

        clsShared.cSubs.BusyMouse()

        'Size the array
        'stop points to last item (row-wise) not the last row
        EndTidemark = ListView1.Items.Count - 1
        ' Upper bound is Count - 1, so there is one slot per row. An empty grid has already
        ' returned above.
        ReDim DataArray(EndTidemark)

        'Load the array from the listview
        Row = 0
        For Each lvItem In ListView1.Items
            DataArray(Row).ColCode = lvItem.Text
            DataArray(Row).ColTitle = lvItem.SubItems(1).Text
            ' A date column is read as dates. Otherwise Val turns non-numeric text into 0, so rows
            ' with text values, blanks or missing companies all sort together as zero.
            If TypeOfSort = "DATE" And IsDate(lvItem.SubItems(2).Text) Then
                DataArray(Row).ColValue = CDate(lvItem.SubItems(2).Text).ToOADate
            Else
                DataArray(Row).ColValue = Val(lvItem.SubItems(2).Text)
            End If
            Row = Row + 1
        Next

        StartTidemark = 0 'Nothing done yet
        ' Two-way bubble sort. The backward sweep lifts larger values toward the top and the
        ' forward sweep sinks smaller ones. Each tidemark then moves to the last swap position, so
        ' the sorted ends are skipped. UpOrDown stays True (-1) only if a whole pass made no swap.
        Do 'Bi-directional bubblesort
            UpOrDown = True
            For Row = EndTidemark To StartTidemark + 1 Step -1
                ' Swapping when the upper value is smaller gives descending order. Example:
                ' [1,3,2] becomes [3,1,2] on the backward sweep and [3,2,1] on the forward sweep,
                ' and the next pass swaps nothing.
                If DataArray(Row - 1).ColValue < DataArray(Row).ColValue Then
                    UpOrDown = False
                    TempHold = DataArray(Row)
                    DataArray(Row) = DataArray(Row - 1)
                    DataArray(Row - 1) = TempHold
                    LastDirectionChange = Row
                End If
            Next Row
            StartTidemark = LastDirectionChange - 1
            If StartTidemark < 0 Then StartTidemark = 0
            For Row = StartTidemark To EndTidemark - 1
                If DataArray(Row).ColValue < DataArray(Row + 1).ColValue Then
                    UpOrDown = False
                    TempHold = DataArray(Row)
                    DataArray(Row) = DataArray(Row + 1)
                    DataArray(Row + 1) = TempHold
                    LastDirectionChange = Row
                End If
            Next Row
            EndTidemark = LastDirectionChange + 1
            If EndTidemark > UBound(DataArray) Then EndTidemark = UBound(DataArray)

        Loop Until UpOrDown = True

        ' Rows are rewritten in enumeration order, so the first row gets the largest value.
        ' Tickers and titles move with their values.
        Row = 0
        For Each lvItem In ListView1.Items
            lvItem.Text = DataArray(Row).ColCode
            lvItem.SubItems(1).Text = DataArray(Row).ColTitle
            If WithWhat = WithPercent Then
                ' RecalcGridValues stores percent times 100, such as 12.34, while "0.00%"
                ' multiplies by 100 again. Dividing first gives 0.1234, which displays as
                ' "12.34%".
                lvItem.SubItems(2).Text = Format(DataArray(Row).ColValue / 100, "0.00%")
            Else
                Select Case TypeOfSort
                    Case "DATE"
                        ' A zero value, which comes from a blank or non-date text read by Val, is
                        ' shown blank instead of as the OLE base date.
                        If Val(CStr(DataArray(Row).ColValue)) = 0 Then
                            lvItem.SubItems(2).Text = ""
                        Else
                            lvItem.SubItems(2).Text = Format(Date.FromOADate(DataArray(Row).ColValue), "dd/MMM/yyyy")
                        End If
                    Case "NUMBER"
                        lvItem.SubItems(2).Text = Format(DataArray(Row).ColValue, "0.00")
                    Case "NONE"
                        lvItem.SubItems(2).Text = DataArray(Row).ColValue
                End Select
            End If
            Row = Row + 1
        Next lvItem

        clsShared.cSubs.NormalMouse()
        Exit Sub
        
L0: 
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next 'WOAH!  Hack to gather log info
	End Sub
	
    ''' <summary>
    ''' ExitForm runs only for a user close, which includes Me.Close from cmdExit. Cancel is written
    ''' back unchanged, so the close goes ahead.
    ''' </summary>
    Private Sub frmListView_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            ExitForm()
        End If
        eventArgs.Cancel = Cancel
    End Sub
    ''' <summary>
    ''' Asks the host to switch to the focused ticker. Blank and "-" rows are ignored.
    ''' </summary>
    Private Sub ListView1_DblClick() Handles ListView1.DoubleClick
        On Error GoTo L0

        Dim TestTicker As String

        If ListView1.FocusedItem Is Nothing Then Exit Sub
        TestTicker = ListView1.FocusedItem.Text
        If (TestTicker <> "") And (TestTicker <> "-") Then RaiseEvent ChangeTicker(TestTicker)
        Exit Sub
        
L0: 
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next 'WOAH!  Hack to gather log info
	End Sub
	
	Private Sub ListView1_MouseUp(ByRef Button As Integer, ByRef Shift As Integer, ByRef x As Single, ByRef y As Single)
	End Sub
	
	Public Sub mnuViewDaily1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tsmViewDailyChart.Click
		ShowChart(False)
	End Sub
	
	Public Sub mnuViewIntraday1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tsmViewIntradayChart.Click
		ShowChart(True)
	End Sub
	
	''' <summary>
	''' The Tag was set to the watchlist ID when the menu was built in form load. It is read
	''' late-bound from the sender.
	''' </summary>
	Public Sub mnuAddToWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim ix As Integer = eventSender.tag
        AddToWatchID(ix)
    End Sub
    Public Sub mnuAddToIndex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        'UPGRADE_WARNING: Couldn't resolve default property of object eventSender.Tag. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
        Dim ix As Integer = eventSender.tag
        AddSelectedToIndex(ix)
    End Sub
    ''' <summary>
    ''' Marks the company of each selected row as a member of index number Index (1 to 10). The grid
    ''' is not refilled, so the rows stay where they are. The focus is then restored to the previous
    ''' focused row position, and ChangedSettings is raised if anything changed.
    ''' </summary>
    Private Sub AddSelectedToIndex(ByVal Index As Integer)
        On Error GoTo L0
        Dim lvItem As System.Windows.Forms.ListViewItem
        Dim FocusRow As Integer
        Dim Ticker As String

        If ListView1.Items.Count = 0 Then
            Exit Sub
        End If


        If Not ListView1.FocusedItem Is Nothing Then
            FocusRow = ListView1.FocusedItem.Index
        Else
            FocusRow = 1
        End If

        For Each lvItem In ListView1.Items
            If lvItem.Selected Then
                Ticker = lvItem.Text
                If Ticker <> "" Then
                    ' CompanyByCode looks up the company by the row's ticker text, so a row must
                    ' hold a ticker known to the collection.
                    CompanyDB2.clsShared.cCo.CompanyByCode(Ticker).InIndex(Index) = True
                    MadeChanges = True
                End If
            End If
        Next

        ' Puts the focus back at the earlier row position, or on row 0 when that position is now
        ' past the end.
        If FocusRow < ListView1.Items.Count Then
            ListView1.FocusedItem = ListView1.Items(FocusRow)
        ElseIf ListView1.Items.Count > 0 Then
            ListView1.FocusedItem = ListView1.Items.Item(0)
        End If

        If ListView1.Items.Count > 0 Then
            ListView1.FocusedItem.EnsureVisible()
        End If

        RaiseIfChanges()

        Exit Sub
        
L0: 
        clsShared.cSubs.NormalMouse()
		clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
	End Sub
	
	''' <summary>
	''' Takes the selected companies out of the watchlist whose object is selected in the combo. The
	''' context menu enables this item only while the Watchlists source is checked.
	''' </summary>
	Public Sub mnuRemoveFromWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tsmRemoveFromWatch.Click
		On Error GoTo L0
		Dim J As Integer
		Dim FocusRow As Integer
		Dim Ticker As String
		
		If ListView1.Items.Count = 0 Then
			Exit Sub
		End If
		
		If Not ListView1.FocusedItem Is Nothing Then
			FocusRow = ListView1.FocusedItem.Index
		Else
			FocusRow = 1
		End If
		' Walks from the bottom up so that RemoveAt(J) does not shift the rows still to be
		' visited.
		For J = ListView1.Items.Count - 1 To 0 Step -1
			If ListView1.Items(J).Selected Then
				Ticker = ListView1.Items(J).Text
				If Ticker <> "" Then
					MadeChanges = True
					CompanyDB2.clsShared.cCo.CompanyByCode(Ticker).RemoveFromWatchByID((cmbSelect.SelectedItem.id))
					If optSource(2).Checked = True Then
						ListView1.Items.RemoveAt(J)
					End If
				End If
			End If
		Next J
		If FocusRow < ListView1.Items.Count Then
			ListView1.FocusedItem = ListView1.Items(FocusRow)
		ElseIf ListView1.Items.Count > 0 Then 
			ListView1.FocusedItem = ListView1.Items.Item(0)
		End If
		
		If ListView1.Items.Count > 0 Then
			ListView1.FocusedItem.EnsureVisible()
		End If
		Spacejock.cDelay.DoEvents()
		RaiseIfChanges()
		Exit Sub
		
L0: 
        clsShared.cSubs.NormalMouse()
        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
        Exit Sub
        Resume Next
	End Sub
	
	''' <summary>
	''' Clears membership of the combo's index for the selected companies and removes their rows.
	''' The context menu enables it only while the Indexes source is checked.
	''' </summary>
	Public Sub mnuRemoveFromIndex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tsmRemoveFromIndex.Click
		On Error GoTo L0
		Dim J As Integer
		Dim FocusRow As Integer
		Dim Ticker As String
		
		If ListView1.Items.Count = 0 Then
			Exit Sub
		End If
		
		
		
		If Not ListView1.FocusedItem Is Nothing Then
			FocusRow = ListView1.FocusedItem.Index
		Else
			FocusRow = 1
		End If
		
		For J = ListView1.Items.Count - 1 To 0 Step -1
			If ListView1.Items(J).Selected Then
				Ticker = ListView1.Items(J).Text
				If Ticker <> "" Then
					MadeChanges = True
					' Combo position + 1 is the index number, because FillComboWithIndexes lists
					' indexes 1 to 10 at positions 0 to 9.
					CompanyDB2.clsShared.cCo.CompanyByCode(Ticker).InIndex((cmbSelect.SelectedIndex + 1)) = False
					ListView1.Items.RemoveAt(J)
				End If
			End If
		Next J
		If FocusRow < ListView1.Items.Count Then
			ListView1.FocusedItem = ListView1.Items(FocusRow)
		ElseIf ListView1.Items.Count > 0 Then 
			ListView1.FocusedItem = ListView1.Items.Item(0)
		End If
		
		If ListView1.Items.Count > 0 Then
			ListView1.FocusedItem.EnsureVisible()
		End If
		Spacejock.cDelay.DoEvents()
		RaiseIfChanges()
		Exit Sub
		
L0: 
        clsShared.cSubs.NormalMouse()
        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
	End Sub
	
	''' <summary>
	''' Fires both for the button being unchecked and for the one being checked. Only the newly
	''' checked button acts: it clears the grid, shows its tooltip and text, refills the combo and
	''' selects an entry, which makes the combo handler fill the grid.
	''' </summary>
	Private Sub Option_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optWatchlists.CheckedChanged, optScanResults.CheckedChanged, optOther.CheckedChanged, optIndexes.CheckedChanged, optSectors.CheckedChanged
		Dim Designator As Integer
		
		If optSource Is Nothing Then Exit Sub
		
		If eventSender.Checked Then
			
			' The button's Tag is its position in optSource.
			Designator = eventSender.tag
			On Error GoTo L0
			SetupGrid()
			lblDetails.Text = ToolTip1.GetToolTip(optSource(Designator))
            fraSectors.Text = optSource(Designator).Text
			FillCombo()
            ' For the Other source, position 1 is selected so that "Lack Data" is skipped. The
            ' other sources select their first entry. Refilling left the combo with no selection,
            ' so this always counts as a change and fills the grid.
            If Designator = 4 Then
                cmbSelect.SelectedIndex = 1
            Else
                If cmbSelect.Items.Count > 0 Then
                    cmbSelect.SelectedIndex = 0
                End If
            End If
            Exit Sub

L0: 
            clsShared.cSubs.NormalMouse()
            clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
        End If
    End Sub

    ''' <summary>
    ''' Finds the index number (1 to 10) whose title equals Title, taking the first match, and lists
    ''' the non-deleted companies in that index. An unknown title leaves the grid untouched.
    ''' </summary>
    Private Sub FillGridByIndex(ByVal Title As String)
        Dim Ix As Integer
        On Error GoTo L0
        Dim lvItem As System.Windows.Forms.ListViewItem
        Dim Row As Integer
        Dim Co As CompanyDB2.clsCompany

        For Row = 1 To 10
            If WatchIndex.clsGlobals.IndexTitle(Row) = Title Then
                Ix = Row
                Exit For
            End If
        Next Row
        If Ix = 0 Then Exit Sub

        SetupGrid()

        clsShared.cSubs.BusyMouse()
        Spacejock.cDelay.DoEvents()

        Row = 1
        For Each Co In CompanyDB2.clsShared.cCo
            If Not Co.Deleted Then
                If Co.InIndex(Ix) Then
                    lvItem = ListView1.Items.Add(Trim(Co.Ticker))
                    Do Until lvItem.SubItems.Count >= ListView1.Columns.Count
                        lvItem.SubItems.Add("")
                    Loop
                    lvItem.SubItems(1).Text = Trim(Co.Title)
                    lvItem.SubItems(2).Text = ""
                    Row = Row + 1
                End If
            End If
        Next
        clsShared.cSubs.NormalMouse()
        UnsetAll()
        If Row > 0 Then
            lblInWhat.Text = "Grid contains ALL " & CStr(Row - 1) & " records in '" & Title & "'"
        Else
            lblInWhat.Text = "No Records"
        End If
        Exit Sub
        
L0: 
        clsShared.cSubs.NormalMouse()
        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
    End Sub

    ''' <summary>
    ''' Lists the non-deleted companies in the watchlist with this title. A watchlist ID of 0 shows
    ''' every company instead.
    ''' </summary>
    Private Sub FillGridByWatchList(ByVal Title As String)
        Dim Row As Integer
        Dim Co As CompanyDB2.clsCompany
        Dim lvItem As System.Windows.Forms.ListViewItem
        Dim Wl As Integer

        InitProgress(CompanyDB2.clsShared.cCo.Count)
        Try

            Wl = WatchIndex.clsGlobals.cWLs.WLByTitle(Title).ID
            If Wl = 0 Then
                FillGridWithAll()
                Exit Sub
            End If


            SetupGrid()

            clsShared.cSubs.BusyMouse()
            Spacejock.cDelay.DoEvents()

            Row = 1
            For Each Co In CompanyDB2.clsShared.cCo
                IncProgress()
                If Not Co.Deleted Then
                    If Co.InWatchByID(Wl) Then
                        lvItem = ListView1.Items.Add(Trim(Co.Ticker))
                        Do Until lvItem.SubItems.Count >= ListView1.Columns.Count
                            lvItem.SubItems.Add("")
                        Loop
                        lvItem.SubItems(1).Text = Trim(Co.Title)
                        lvItem.SubItems(2).Text = ""
                        Row = Row + 1
                    End If
                End If
            Next
            clsShared.cSubs.NormalMouse()
            UnsetAll()
            If Row > 0 Then
                lblInWhat.Text = "Grid contains ALL " & CStr(Row - 1) & " records in '" & Title & "'"
            Else
                lblInWhat.Text = "No Records"
            End If
            HideProgress()
        Catch ex As Exception
            ' Any exception in the lookup or the fill is only logged.
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Matches Rating against cmbIndex + 1 (see FillComboWithRatings). Each row gets exactly two
    ''' subitems, for the title and the value columns.
    ''' </summary>
    Private Sub FillGridByRating(ByVal cmbIndex As Integer, ByVal Title As String)
        On Error GoTo L0

        Dim Row As Integer
        Dim lvItem As System.Windows.Forms.ListViewItem

        InitProgress(CompanyDB2.clsShared.cCo.Count)
        SetupGrid()

        clsShared.cSubs.BusyMouse()
        Spacejock.cDelay.DoEvents()

        Row = 1
        For Each Co As CompanyDB2.clsCompany In CompanyDB2.clsShared.cCo
            IncProgress()
            If Not Co.Deleted Then
                If Co.Rating = cmbIndex + 1 Then
                    lvItem = ListView1.Items.Add(Trim(Co.Ticker))
                    lvItem.SubItems.Add(Trim(Co.Title))
                    lvItem.SubItems.Add("")
                    Row = Row + 1
                End If
            End If
        Next
        HideProgress()

        clsShared.cSubs.NormalMouse()
        UnsetAll()
        If Row > 0 Then
            lblInWhat.Text = "Grid contains ALL " & CStr(Row - 1) & " records in '" & Title & "'"
        Else
            lblInWhat.Text = "No Records"
        End If
        Exit Sub
        
L0: 
        clsShared.cSubs.NormalMouse()
		clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
	End Sub

    Public Sub mnuEditCompany1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tsmEditCompany.Click
        Edit()
    End Sub

    Public Sub mnuEditCompany2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Edit()
    End Sub

    Public Sub mnuEditCompany3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Edit()
    End Sub

    ''' <summary>
    ''' Raises EditCompany for the focused row's ticker. It does nothing when no row has the focus
    ''' and asks for a click when the ticker is blank.
    ''' </summary>
    Private Sub Edit()
        On Error GoTo L0

        Dim Ticker As String
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        Ticker = ListView1.FocusedItem.Text
        If Ticker = "" Then
            MsgBox("Please click a company in the list first")
            Exit Sub
        End If
        RaiseEvent EditCompany(Ticker)

        Exit Sub
        
L0: 
        ' VB error 339 is a missing-component error. The message changes when its description
        ' contains the text tested below.
        If Err.Number = 339 Then
			If InStr(1, Err.Description, "MSFLx", CompareMethod.Text) Then
				MsgBox("You need MSComCtl.ocx to use this option.  You can get this file from www.vendor.example (see the Runtimes button)")
			Else
				MsgBox(Err.Description & ".  You can get this file from www.vendor.example (see the Runtimes button)")
			End If
		Else
            clsShared.cSubs.NormalMouse()
            clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
        End If

    End Sub

    ''' <summary>
    ''' Moves the selected companies from the combo's watchlist to the watchlist whose ID is in the
    ''' clicked item's Tag. Each company is added to the destination before it is removed from the
    ''' source.
    ''' </summary>
    Public Sub mnuMvWatch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim J As Integer
        Dim FocusRow As Integer
        Dim Ticker As String
        Dim WatchListsindex As Integer = eventSender.tag
        On Error GoTo L0

        If ListView1.Items.Count = 0 Then
            Exit Sub
        End If


        If Not ListView1.FocusedItem Is Nothing Then
            FocusRow = ListView1.FocusedItem.Index
        Else
            FocusRow = 1
        End If

        For J = ListView1.Items.Count - 1 To 0 Step -1
            If ListView1.Items(J).Selected Then
                Ticker = ListView1.Items(J).Text
                If Ticker <> "" Then
                    MadeChanges = True
                    CompanyDB2.clsShared.cCo.CompanyByCode(Ticker).AddToWatchByID(WatchListsindex)
                    CompanyDB2.clsShared.cCo.CompanyByCode(Ticker).RemoveFromWatchByID((cmbSelect.SelectedItem.id))
                End If
            End If
        Next J

        ' Refills from the combo's watchlist so the moved rows disappear before the focus is
        ' restored.
        FillGridByWatchList(cmbSelect.Text)

        'Highlight highest remaining row
        If FocusRow < ListView1.Items.Count Then
            ListView1.FocusedItem = ListView1.Items(FocusRow)
        ElseIf ListView1.Items.Count > 0 Then
            ListView1.FocusedItem = ListView1.Items.Item(0)
        End If
        If ListView1.Items.Count > 0 Then
            ListView1.FocusedItem.EnsureVisible()
        End If
        Spacejock.cDelay.DoEvents()
        RaiseIfChanges()
        Exit Sub
        
L0: 
        clsShared.cSubs.NormalMouse()
        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
    End Sub
	
    ''' <summary>
    ''' Colours the box orange when the period count is below 1. Val reads only a leading number, so
    ''' "", "0" and "abc" all give 0 and turn orange, while "30 days" gives 30 and turns white.
    ''' </summary>
    Private Sub txtPeriods_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPeriods.TextChanged
        On Error GoTo L0
        If Val(txtPeriods.Text) < 1 Then 'nb text - not value so Val required
            txtPeriods.BackColor = Spacejock.cColours.OrangeInk
        Else
            txtPeriods.BackColor = Spacejock.cColours.WhiteInk
        End If
        Exit Sub

L0: clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next 'WOAH!  Hack to gather log info
    End Sub

	''' <summary>
	''' Both branches raise CreateExternal with the same ticker, so the event carries no sign of
	''' which chart was asked for. Blank and "-" rows get a prompt instead.
	''' </summary>
	Private Sub ShowChart(ByVal Intraday As Boolean)
		
		On Error GoTo L0
		Dim Ticker As String
		
		If ListView1.FocusedItem Is Nothing Then Exit Sub
		
		Ticker = ListView1.FocusedItem.Text
		
		If Ticker = "" Or Ticker = "-" Then
			MsgBox("Please select a row first")
			Exit Sub
		End If
		
		If Intraday Then
			RaiseEvent CreateExternal(Ticker)
			
		Else
			RaiseEvent CreateExternal(Ticker)
			
		End If
		
		Exit Sub
L0: 
        ' Re-raises the error to the caller, with this method as the source.
        Err.Raise(Err.Number, System.Reflection.MethodBase.GetCurrentMethod, Err.Description)
    End Sub

    ''' <summary>
    ''' Hides the form first, saves the period text that form load reads back, and clears the rows.
    ''' ClosedForm sits outside the Try, so it is raised even if one of those steps throws.
    ''' </summary>
    Private Sub ExitForm()
        Try
            Me.Hide()
            Spacejock.cDelay.DoEvents()
            clsShared.cSettings.sSet("ListViewPeriods", txtPeriods.Text)

            ListView1.Items.Clear()
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        RaiseEvent ClosedForm()
    End Sub

    ''' <summary>
    ''' Fills column 2 of every row, then calls SortGrid and renames the column header. With
    ''' WithPercent it shows the change in close over Periods calendar days; with WithFUND it shows
    ''' the company property named by FundField.
    ''' </summary>
    Private Sub RecalcGridValues(ByVal WithWhat As Integer, ByVal FundField As String)
        'WithWhat determines whether we want % or the FUND VALUE
        Dim lvItem As System.Windows.Forms.ListViewItem
        Dim Price As PriceDB2.clsPrice
        Dim OldPrice As PriceDB2.clsPrice
        Dim Ticker As String
        Dim PercentChange As Double
        Dim Periods As Integer
        Dim Pdb As PriceDB2.clsEODDB
        Dim Co As CompanyDB2.clsCompany
        Dim Max As Integer
        Dim FundValue As Object
        Dim IsAtDate As Boolean
        Dim TypeOfSort As String

        TypeOfSort = "NONE"

        InitProgress(ListView1.Items.Count)
        ' Val reads the leading number of the period text, and values below 1 end the method
        ' before any lookup.
        Periods = Val(txtPeriods.Text)
        If Periods < 1 Then
            MsgBox("Number of periods must be at least 1")
            Exit Sub
        End If


        clsShared.cSubs.BusyMouse()
        Pdb = New PriceDB2.clsEODDB
        ListView1.Sorting = SortOrder.None

        For Each lvItem In ListView1.Items
            IncProgress()
            Ticker = Trim(lvItem.Text)
            If Not Ticker = "" Then

                tssStatus.Text = "Scanning " & Ticker

                If WithWhat = WithPercent Then

                    Price = Pdb.LatestPrice(Ticker)
                    ' Compares the latest close with the first close on or before a date Periods
                    ' calendar days earlier. For example, 30 days before a last trade on the 31st
                    ' gives the 1st.
                    OldPrice = Pdb.FirstPriceOnOrBefore(Ticker, Price.DateOfTrade.AddDays(-Periods))

                    PercentChange = clsShared.cMath.Percentage(Price.Close, OldPrice.Close)
                    ' The result is scaled by 100 and rounded to two decimals. SortGrid divides by
                    ' 100 again when it adds the % sign.
                    PercentChange = PercentChange * 100
                    lvItem.SubItems(2).Text = Math.Round(PercentChange, 2)
                    TypeOfSort = "PERCENT"
                ElseIf WithWhat = WithFUND Then
                    Co = CompanyDB2.clsShared.cCo.CompanyOrNothing(Ticker)
                    If Co IsNot Nothing Then

                        'UPGRADE_WARNING: Couldn't resolve default property of object FundValue. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
                        FundValue = CallByName(Co, FundField, CallType.Get)
                        ' A date holding only midnight becomes blank, and other dates keep their
                        ' date part. SortGrid parses dates in DATE mode and reads everything else
                        ' with Val.
                        If IsDate(FundValue) Then
                            IsAtDate = True
                            If FundValue = "12:00:00 AM" Then
                                FundValue = ""
                            Else
                                FundValue = CDate(FundValue).Date
                            End If
                            ' TypeOfSort keeps the kind set by the last company that set one, and
                            ' SortGrid applies it to every row.
                            TypeOfSort = "DATE"
                        ElseIf IsNumeric(FundValue) Then
                            TypeOfSort = "NUMBER"
                        End If

                        lvItem.SubItems(2).Text = FundValue
                    Else
                        ' Tickers with no matching company get 0, which sorts with the other zero
                        ' values.
                        lvItem.SubItems(2).Text = 0
                    End If

                End If


            End If
            Spacejock.cDelay.RegularDoEvents()
        Next lvItem
        Pdb = Nothing
        ' Must come after the loop, because SortGrid reads the values back from the grid text.
        SortGrid(WithWhat, TypeOfSort)
        If WithWhat = WithPercent Then
            ListView1.Columns(2).Text = "%"
        ElseIf WithWhat = WithFUND Then
            ListView1.Columns(2).Text = clsShared.cText.SentenceCase(FundField)
        End If

        HideProgress()
        clsShared.cSubs.NormalMouse()
    End Sub

	''' <summary>
	''' Adds each selected company to watchlist ID and then raises ChangedSettings once if any
	''' company was changed. The grid rows are left as they are.
	''' </summary>
	Private Sub AddToWatchID(ByVal ID As Integer) 'Adds selected to watchlist x
		On Error GoTo L0
		Dim lvItem As System.Windows.Forms.ListViewItem
		Dim Ticker As String
		
		
		If ListView1.SelectedItems.Count = 0 Then
			Exit Sub
		End If
		
		For	Each lvItem In ListView1.SelectedItems
			Ticker = lvItem.Text
			If Ticker <> "" Then
				CompanyDB2.clsShared.cCo.CompanyByCode(Ticker).AddToWatchByID(ID)
				MadeChanges = True
			End If
		Next 
		
		RaiseIfChanges()
		
		Exit Sub
		
L0: 
        clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next 'WOAH!  Hack to gather log info
	End Sub
	
	''' <summary>
	''' The event is raised synchronously, so the host's handlers run before BringToFront puts this
	''' form back in front.
	''' </summary>
	Private Sub RaiseIfChanges()
		If MadeChanges Then
			RaiseEvent ChangedSettings()
			MadeChanges = False
		End If
		Me.BringToFront()
	End Sub
	
    Private Sub UnsetAll()
        'Unsets all checkmarks in grid since they are not really needed after
        'whatever action we were doing (e.g. adding to watchlist)

        Dim oItem As System.Windows.Forms.ListViewItem

        Try
            For Each oItem In ListView1.Items
                oItem.Selected = False
            Next
        Catch ex As Exception
            'Do nothing - error only if zero rows
        End Try

    End Sub

    Private Sub ShowHelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowHelpToolStripMenuItem.Click
        clsShared.cHelp.ShowHelp("listview")
    End Sub

    ''' <summary>
    ''' Writes one line per row with a non-blank ticker: ticker, title and column 2, joined by
    ''' commas. An empty file name from the dialog cancels the export, and the error handler closes
    ''' the writer if it was opened.
    ''' </summary>
    Private Sub ExportListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportListToolStripMenuItem.Click
        On Error GoTo L0

        Dim Filename As String
        Dim lvItem As System.Windows.Forms.ListViewItem
        Dim sw As System.IO.StreamWriter = Nothing

        Filename = clsShared.cFileSel.AskForFilename("SAVING contents of grid", "Export.csv", Global.FCGlobals.FCVar.DATAPATH, "*.csv")
        If Filename = "" Then Exit Sub

        sw = clsShared.cFile.CreateOutputFile(Filename)

        If Not sw Is Nothing Then

            For Each lvItem In ListView1.Items
                If Not lvItem.Text = "" Then
                    sw.Write(lvItem.Text & ",")
                    sw.Write(lvItem.SubItems(1).Text & ",")
                    sw.WriteLine(lvItem.SubItems(2).Text)

                End If
            Next
            sw.Close()
            MsgBox("File saved to " & Filename)
        Else
            MsgBox("Unable to create file " & Filename)
        End If

        Exit Sub

L0: If Not sw Is Nothing Then sw.Close()

        clsShared.cSubs.NormalMouse()
        clsShared.cShowError.ShowErrObj(Err, System.Reflection.MethodBase.GetCurrentMethod, "index.htm")
    End Sub

    Private Sub cmdShowIntraday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowIntraday.Click
        ShowChart(True)
    End Sub

    Private Sub cmdShowDaily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowDaily.Click
        ShowChart(False)
    End Sub

    Private Sub cmdFindFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFindFirst.Click
        Find(False)
    End Sub

    Private Sub cmdFindNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFindNext.Click
        Find(True)
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Sizes the status-strip bar for Max steps. If setting it up fails, the bar is hidden.
    ''' </summary>
    Private Sub InitProgress(ByVal Max As Integer)
        Try
            tssProgress.Minimum = 0
            tssProgress.Maximum = Max
            tssProgress.Value = 0
            tssProgress.Visible = True
            tssStatus.Text = ""
        Catch ex As Exception
            tssProgress.Visible = False
        End Try

    End Sub

    ''' <summary>
    ''' Setting Value above Maximum throws, and the empty Catch ignores it, so extra steps are
    ''' dropped.
    ''' </summary>
    Private Sub IncProgress()
        Try
            tssProgress.Value += 1
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Called at the end of each progress-reporting fill or recalculation, and it also clears the
    ''' status text.
    ''' </summary>
    Private Sub HideProgress()
        tssProgress.Visible = False
        tssStatus.Text = ""
    End Sub

    Private Sub ctxRC_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxRC.Opening
        ' Removing or moving reads the combo's watchlist or index, so those items serve only that source.
        tsmRemoveFromWatch.Enabled = optSource(2).Checked
        tsmMoveToWatch.Enabled = optSource(2).Checked
        tsmRemoveFromIndex.Enabled = optSource(1).Checked
    End Sub
End Class
