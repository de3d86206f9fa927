' Reads intraday price rows from a worksheet in an already running Excel instance, turns each row
' into a clsTrade and commits the batch to the database. ExamineExcel attaches m_objExcel to
' Excel, and FillXLFilesCombo lists that instance's open workbooks in cmbXLFiles. ReadXL then uses
' the workbook located by XLBookIndex, the sheet named in cmbXLSheets and the column letters typed
' into the text boxes. Rows are queued in the shared MKTColl and TotalMKTPending, then flushed
' through ImportStoredTrades. If the workbook can't be located, ReadXL only re-attaches to Excel
' and reads nothing, so a later call does the reading.
Imports Scanner
Imports Spacejock
Imports Spacejock.Application
Imports SJVars.clsShared
Imports Spacejock.Functions
Imports PriceDB2
Imports CompanyDB2
Imports FCGlobals
Imports WatchIndex
Imports System.Reflection

Imports Importer

Partial Public Class frmIntraday
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cell addresses are built by joining a column letter and the row number, so column "B" on row
    ''' 5 reads "B5". Reading starts at the first data row and stops at the first row whose ticker
    ''' cell is empty. Rows with a zero date or zero close are skipped, but the row counter still
    ''' advances.
    ''' </summary>
    Private Sub ReadXL()
        On Error GoTo Err_Handler

        Dim dblPrice As Double
        Dim intRow As Integer
        Dim dtDateValue As Date
        Dim strAction As String
        Dim strTicker As String
        Dim blnFinished As Boolean
        Dim intIndex As Integer
        Dim intSheet As Integer
        Dim dblVolume As Double
        Dim dblLow As Double
        Dim dblHigh As Double
        Dim dblOpen As Double
        Dim tCurrentTrade As clsTrade
        Dim intTotalRecords As Integer

        Dim lngCOMIndex As Integer = XLBookIndex()

        ' -1 means the chosen workbook was not found. ExamineExcel re-attaches to Excel and
        ' refreshes the status text instead of reading.
        If lngCOMIndex = -1 Then
            ExamineExcel()
            Exit Sub
        End If

        intSheet = 0

        ' Worksheets are 1-based, so intSheet left at 0 means no sheet matched the chosen name.
        For intIndex = 1 To m_objExcel.Application.Workbooks(lngCOMIndex).worksheets.Count
            If m_objExcel.Application.Workbooks(lngCOMIndex).worksheets(intIndex).Name = cmbXLSheets.Text Then
                intSheet = intIndex
                Exit For
            End If
        Next

        If intSheet = 0 Then
            tssStatus.Text = "Sheet '" & cmbXLSheets.Text & "' not found in Excel file."
            cDelay.DoEvents()
            Exit Sub
        End If

        intRow = CInt(Val(txtXLFirstDataRow.Text))
        With m_objExcel.Application
            ' Recalculating first makes formula cells hold current values before they are read.
            .Workbooks(lngCOMIndex). _
                    worksheets(intSheet).calculate()
            Do Until blnFinished
                'get ticker
                strAction = "reading ticker from " & txtXLTickerCol.Text & intRow
                strTicker = m_objExcel.Application.Workbooks(lngCOMIndex). _
                    worksheets(intSheet).Range(txtXLTickerCol.Text & intRow).Value
                ' An empty ticker is the only way out of the loop, so the data must be followed by
                ' a blank ticker cell.
                If strTicker = "" Then
                    blnFinished = True
                Else
                    'get date
                    strAction = "reading date from " & txtXLDateCol.Text & intRow
                    ' DateValue keeps only the date part; the time of day is added below.
                    dtDateValue = DateValue(m_objExcel.Application.Workbooks(lngCOMIndex). _
                        worksheets(intSheet).Range(txtXLDateCol.Text & intRow).Value)

                    'get time if necessary
                    Dim dblDateTime As Double
                    Dim dtTime As Date
                    Dim varTime As Object
                    ' Only hour and minute are kept, and seconds are dropped. They are added as a
                    ' fraction of a day, so 14:30 adds 0.6041667 to the date serial.
                    If txtXLTimeCol.Text <> "" Then
                        strAction = "reading time from " & txtXLTimeCol.Text & intRow
                        varTime = m_objExcel.Application.Workbooks(lngCOMIndex). _
                            worksheets(intSheet).Range(txtXLTimeCol.Text & intRow).Value
                        dblDateTime = dtDateValue.ToOADate
                        dtTime = TimeSerial(Hour(varTime), Minute(varTime), 0)
                        dtDateValue = Date.FromOADate(dblDateTime + dtTime.ToOADate)
                    Else
                        ' With no time column, the date cell also supplies the time, so a combined
                        ' date-time cell keeps its hour and minute.
                        strAction = "reading time from " & txtXLDateCol.Text & intRow
                        varTime = m_objExcel.Application.Workbooks(lngCOMIndex). _
                            worksheets(intSheet).Range(txtXLDateCol.Text & intRow).Value
                        dblDateTime = dtDateValue.ToOADate
                        dtTime = TimeSerial(Hour(varTime), Minute(varTime), 0)
                        dtDateValue = Date.FromOADate(dblDateTime + dtTime.ToOADate)
                    End If

                    'get close price
                    strAction = "reading close from " & txtXLCloseCol.Text & intRow
                    ' Close is assigned without Val, so text that can't convert raises an error
                    ' and jumps to Err_Handler, ending the import before the commit loop.
                    dblPrice = m_objExcel.Application.Workbooks(lngCOMIndex). _
                        worksheets(intSheet).Range(txtXLCloseCol.Text & intRow).Value
                    'get volume if necessary
                    If txtXLVolumeCol.Text <> "" Then
                        strAction = "reading volume from " & txtXLVolumeCol.Text & intRow
                        ' Val turns blank or non-numeric cells into 0, and a blank column box also
                        ' gives 0.
                        dblVolume = Val(m_objExcel.Application.Workbooks(lngCOMIndex). _
                            worksheets(intSheet).Range(txtXLVolumeCol.Text & intRow).Value)
                    Else
                        dblVolume = 0
                    End If

                    'get Low if necessary
                    If txtXLLowCol.Text <> "" Then
                        strAction = "reading low from " & txtXLLowCol.Text & intRow
                        dblLow = Val(m_objExcel.Application.Workbooks(lngCOMIndex). _
                            worksheets(intSheet).Range(txtXLLowCol.Text & intRow).Value)
                    Else
                        dblLow = 0
                    End If

                    'get High if necessary
                    If txtXLHighCol.Text <> "" Then
                        strAction = "reading high from " & txtXLHighCol.Text & intRow
                        dblHigh = Val(m_objExcel.Application.Workbooks(lngCOMIndex). _
                            worksheets(intSheet).Range(txtXLHighCol.Text & intRow).Value)
                    Else
                        dblHigh = 0
                    End If

                    'get Open price if necessary
                    If txtXLOpenCol.Text <> "" Then
                        strAction = "reading open from " & txtXLOpenCol.Text & intRow
                        dblOpen = Val(m_objExcel.Application.Workbooks(lngCOMIndex). _
                            worksheets(intSheet).Range(txtXLOpenCol.Text & intRow).Value)
                    Else
                        dblOpen = 0
                    End If

                    ' Date.FromOADate(0) is the OLE zero date, which an unconverted date cell
                    ' yields. Such rows, and rows with a zero close, are not queued.
                    If dtDateValue <> Date.FromOADate(0) And dblPrice <> 0 Then
                        'create new trade
                        strAction = "copying data into price record for '" & strTicker & "'"
                        tCurrentTrade = New clsTrade
                        tCurrentTrade.dDate = dtDateValue
                        tCurrentTrade.Ticker = strTicker
                        tCurrentTrade.Volume = dblVolume
                        tCurrentTrade.Price = dblPrice
                        tCurrentTrade.OpenPrice = dblOpen
                        tCurrentTrade.HighPrice = dblHigh
                        tCurrentTrade.LowPrice = dblLow
                        MKTColl.Add(tCurrentTrade)  ' add
                        ' TotalMKTPending counts rows queued but not yet committed.
                        TotalMKTPending += 1        ' increment rec count
                    End If
                End If

                intRow = intRow + 1

            Loop
        End With

        'commit trades to database
        While MKTColl.Count > 0
            ' The loop ends only when MKTColl.Count reaches 0. Each call's return value is summed
            ' for the status message.
            intTotalRecords += ImportStoredTrades()
        End While

        tssStatus.Text = intTotalRecords & " prices added"
        cDelay.DoEvents()


        Exit Sub
' There is no Resume here, so rows already queued in MKTColl stay there uncommitted after an
' error.
Err_Handler:
        tssStatus.Text = Err.Number & ": " & Err.Description
        cLog.AddAction(Err.Description & " (" & Err.Number & ") while " & strAction, System.Reflection.MethodBase.GetCurrentMethod.Name, System.Reflection.MethodBase.GetCurrentMethod.DeclaringType.Name)
        cDelay.DoEvents()
    End Sub

    Private Sub ExamineExcel()
        On Error GoTo Err_Handler

        ' With no path, GetObject attaches to an already running instance and does not start one.
        ' If it fails, Resume Next leaves m_objExcel as Nothing.
        m_objExcel = Nothing
        m_objExcel = GetObject(, "Excel.Application")

        ' With no Excel, collecting is stopped and both lists are emptied so no stale workbook or
        ' sheet can be chosen.
        If m_objExcel Is Nothing Then
            StopCollect()
            tssStatus.Text = "Excel is not running"
            cmbXLSheets.Items.Clear()
            cmbXLFiles.Items.Clear()
        Else
            tssStatus.Text = "Choose the workbook and data source worksheet from the lists."
        End If

        cDelay.DoEvents()
        Exit Sub
Err_Handler:
        ' Resume Next continues after the failing line, so a failed GetObject leaves m_objExcel as
        ' Nothing and the "not running" branch runs.
        Resume Next
    End Sub

    ''' <summary>
    ''' Lists every open workbook by name in Excel's 1-based order and selects the first one.
    ''' Setting SelectedIndex can fire the combo's SelectedIndexChanged handler.
    ''' </summary>
    Private Sub FillXLFilesCombo()
        Dim intIndex As Integer
        Dim intWorkbookCount As Integer

        On Error GoTo Err_Handler
        cmbXLFiles.Items.Clear()

        If Not m_objExcel Is Nothing Then
            intWorkbookCount = m_objExcel.Application.Workbooks.Count
            For intIndex = 1 To intWorkbookCount
                cmbXLFiles.Items.Add(m_objExcel.Application.Workbooks(intIndex).Name)
            Next

            If cmbXLFiles.Items.Count > 0 Then
                cmbXLFiles.SelectedIndex = 0
            End If
        End If
        Exit Sub

Err_Handler:
        ' An error is logged and skipped, so one unreadable workbook is left out while the loop
        ' continues with the rest.
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

End Class
