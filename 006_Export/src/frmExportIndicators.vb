' Exports indicator formulas, evaluated per company, to CSV for one chosen date or for each day in
' a range, optionally limited to one watchlist. cmdExport_Click checks the inputs, asks for an
' output file, splits the typed names with MakeVars, then calls ExportIndicators once per date.
' ExportIndicators builds one parser per name, walks every company, and writes a row of evaluated
' values for each company that passes the filter and has prices. The Busy flag blocks a second
' export and blocks closing while one runs. The typed list is saved to settings on exit and
' restored on load.
Imports FCGlobals.FCVar
Imports FCGlobals.FCSubs
Imports FCGlobals.eFrequency
Imports FCGlobals.eSpan
Imports WatchIndex
Imports WatchIndex.clsWatchListItem
Imports WatchIndex.clsGlobals
Imports SJVars.clsShared
Imports Spacejock

Friend Class frmExportIndicators
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True only while an export runs. Progress pumps events, so without this flag a second Export
    ''' click or a close could start while the company loop is still going.
    ''' </summary>
    Dim Busy As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()


    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        ExitForm()
    End Sub

    Private Sub cmdExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExport.Click
        Dim VarCount As Integer
        Dim datEnd As Date
        Dim Vars(1) As String
        Dim datStart As Date
        Dim Singledate As Boolean

        On Error GoTo LOCAL_ERROR

        If Busy Then Exit Sub

        If Trim(txtVariables.Text) = "" Then
            MsgBox("Please put one or more variables into the text box. E.g. EMA1 EMA2 UDI1 FIMA")
            Exit Sub
        End If

        If optBetween.Checked Then
            Singledate = False
            ' Checking with IsDate first means the CDate comparison below never sees text that is
            ' not a date.
            If Not IsDate(lblFirstDate.Text) Or Not IsDate(lblLastDate.Text) Then
                MsgBox("Please specify start and end dates")
                Exit Sub
            End If
            If CDate(lblFirstDate.Text) > CDate(lblLastDate.Text) Then
                MsgBox("Start date must be less than or equal to end date")
                Exit Sub
            End If
            datStart = lblFirstDate.Text
            datEnd = lblLastDate.Text

        Else
            Singledate = True
            If Not IsDate(lblExportOnDate.Text) Then
                MsgBox("Please specify date to export")
                Exit Sub
            End If
            datStart = lblExportOnDate.Text
        End If

        ' The items after "All" read "1) Title", one a watchlist.
        Dim SpecificWatchID As Integer = 0
        ' Splitting on ") " with a limit of 2 keeps a title that itself contains ") " whole. For
        ' example, "3) Tech) Big" yields "Tech) Big". Index 0 ("All") leaves the ID at 0, which
        ' ExportIndicators treats as no filter.
        If cmbWatchlist.SelectedIndex > 0 Then SpecificWatchID = cWLs.WLByTitle(Split(cmbWatchlist.Text, ") ", 2)(1)).ID

        Dim OpFile As String = cFileSel.GetOutputFilename("Export File", OUTPUT_PATH, "Indicators.csv", "*.csv", False)
        ' An empty name ends the click before Busy is set, so nothing is written.
        If OpFile = "" Then Exit Sub

        MakeVars(txtVariables.Text, Vars, VarCount)

        cSubs.BusyMouse()
        Busy = True

        If Singledate Then
            ExportIndicators(Vars, VarCount, OpFile, lblExportOnDate.Text, SpecificWatchID)
        Else
            Dim Date2Export As Date
            Dim startdate As Integer
            Dim lastdate As Integer
            Dim loopdate As Integer
            Dim BaseFile As String = OpFile


            ' The OADate day numbers drive the loop, one pass per calendar day including weekends.
            ' A three-day range gives three passes.
            startdate = datStart.ToOADate
            lastdate = datEnd.ToOADate


            For loopdate = startdate To lastdate
                Date2Export = Date.FromOADate(loopdate)
                If Not chkSingleFile.Checked Then
                    ' Each day gets its own file, named base name, space, yyyy-MM-dd, then the
                    ' original extension.
                    OpFile = cFile.FileWithoutExt(BaseFile) & " " & Strings.Format(Date2Export, "yyyy-MM-dd") & "." & cFile.ExtOnly(BaseFile)
                End If
                ' Append is true only after the first day in single-file mode. The first day
                ' therefore overwrites the file and writes the header, and later days add rows
                ' beneath it.
                ExportIndicators(Vars, VarCount, OpFile, Date2Export, SpecificWatchID, chkSingleFile.Checked And loopdate > startdate)
            Next
        End If

        Busy = False
        cSubs.NormalMouse()
        Exit Sub

LOCAL_ERROR:

        ' Resume Next continues after the failing statement, so one bad step is logged without
        ' aborting the export.
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next

    End Sub

    Private Sub frmExportIndicators_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo LOCAL_ERROR

        ' The saved list is restored, with a default when nothing has been saved.
        txtVariables.Text = cSettings.sGet("IndicatorExport", "EMA1 EMA2 LSQR")
        lblExportOnDate.Text = Now.Date

        Dim j As Integer
        Dim WL As clsWatchListItem


        cmbWatchlist.Items.Clear()
        cmbWatchlist.Items.Add("All")
        j = 0
        ' The numbering here produces the "n) Title" text that cmdExport_Click splits to find the
        ' watchlist.
        For Each WL In cWLs
            j = j + 1
            cmbWatchlist.Items.Add(j & ") " & WL.Title)
        Next WL
        cmbWatchlist.SelectedIndex = 0

        Exit Sub

LOCAL_ERROR:

        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next

    End Sub

    Private Sub frmExportIndicators_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is passed back unchanged, so the close is never vetoed here. ExitForm still
        ' returns early while Busy is set.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            ExitForm()
        End If
        eventArgs.Cancel = Cancel
    End Sub

    Private Sub Date_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblExportOnDate.Click, lblLastDate.Click, lblFirstDate.Click
        Dim lblLabel As System.Windows.Forms.Label = eventSender
        Dim datDate As Date
        Try
            ' Label text that is not a date falls back to today as the picker's starting value.
            datDate = lblLabel.Text
        Catch ex As Exception
            datDate = Now.Date
        End Try

        datDate = cGetDate.GetDate("Enter date", datDate)
        ' A result whose OADate is zero leaves the label unchanged.
        If CLng(datDate.ToOADate) <> 0 Then
            lblLabel.Text = datDate.Date
        End If

    End Sub

    Private Sub ExitForm()
        If Busy Then Exit Sub

        cSettings.sSet("IndicatorExport", txtVariables.Text)

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Hide()
        cDelay.DoEvents()
    End Sub

    Private Sub MakeVars(ByVal list As String, ByRef Vars() As String, ByRef Count As Integer)

        ' Line breaks, double quotes and single quotes all become spaces. Runs of spaces are then
        ' collapsed and turned into commas. For example, "EMA1"  EMA2 + newline + UDI1 becomes
        ' EMA1,EMA2,UDI1, giving Count 3. Text made only of quotes ends as one empty name with
        ' Count 1.
        list = Replace(list, vbCrLf, " ")
        list = Replace(list, vbCr, " ")
        list = Replace(list, vbLf, " ")
        list = Replace(list, Chr(34), " ")
        list = Replace(list, "'", " ")
        Do While InStr(list, "  ") > 0
            list = Replace(list, "  ", " ")
        Loop
        list = Trim(list)
        list = Replace(list, " ", ",")
        ' With no comma there is one name, so Split is not needed.
        If InStr(list, ",") = 0 Then
            ReDim Vars(0)
            Vars(0) = list
            Count = 1
        Else
            Vars = Split(list, ",")
            Count = UBound(Vars) + 1
        End If
    End Sub

    ''' <summary>
    ''' The caller must keep Count between 1 and the length of Vars. The header and parsers index
    ''' Vars(0..Count-1), and Count 0 would make Parsers(-1).
    ''' </summary>
    Private Sub ExportIndicators(ByRef Vars() As String, ByVal Count As Integer, ByVal Filename As String, ByVal Pricedate As Date, ByVal SpecificWatchID As Integer, Optional ByVal Append As Boolean = False)
        Dim CompanyStats As New Parser.clsPriceData

        Dim CurrentCompany As CompanyDB2.clsCompany
        Dim DoThis As Boolean
        Dim i As Integer
        Dim ticker As String
        Dim DataOffset As Integer
        Dim SW As New System.Text.StringBuilder
        Dim Parsers() As Parser.clsParser
        Dim rv As Object
        Dim Existing As String = ""


        On Error GoTo LOCAL_ERROR

        ReDim Parsers(Count - 1)

        tssProgress.Visible = True

        ' The header shows the typed names in upper case; Translate only feeds the parsers, so Vars
        ' keeps the typed names for the next date.
        SW.Append("Ticker,Date,")
        ' The header is built before the company loop, one column per name, with no trailing comma
        ' after the last one.
        For i = 0 To Count - 2
            SW.Append(UCase(Vars(i)) & ",")
        Next
        SW.AppendLine(UCase(Vars(Count - 1)))
        ' Rows added to a file already written go under its header.
        If Append Then SW.Clear()

        For i = 0 To Count - 1
            Parsers(i) = New Parser.clsParser("Indicators")
            Parsers(i).SetFormula(Parser.modTranslate.Translate(Vars(i)))
        Next

        Dim TotalRecords As Integer
        Dim RecordCount As Integer

        TotalRecords = CompanyDB2.clsShared.cCo.Count


        ' RecordCount counts every company, skipped or not, so the progress value stays within
        ' TotalRecords.
        For Each CurrentCompany In CompanyDB2.clsShared.cCo
            RecordCount = RecordCount + 1

            DoThis = False
            If SpecificWatchID = 0 Then
                DoThis = True
            Else
                If CurrentCompany.InWatchByID(SpecificWatchID) Then
                    DoThis = True
                End If
            End If

            ' A deleted company is skipped even when it is in the chosen watchlist.
            If CurrentCompany.Deleted Then
                DoThis = False
            End If

            If DoThis Then

                Progress(Pricedate.Date & "  " & CurrentCompany.Title.Trim, RecordCount, TotalRecords)

                ticker = Trim(CurrentCompany.Ticker)
                ' CompanyStats is reused and reloaded for each ticker. A ticker with no prices
                ' adds no row at all.
                CompanyStats.LoadPrices(ticker, FCGlobals.eFrequency.Daily, FCGlobals.eSpan.ALL)

                If CompanyStats.Numberloaded > 0 Then

                    SW.Append(ticker & ",")

                    DataOffset = CompanyStats.SeekDateOrFirstLower(Pricedate)

                    ' The date written is the trade date at the found offset, so it can differ
                    ' from the requested Pricedate.
                    SW.Append(CompanyStats.DateOfTrade(DataOffset).Date & ",")

                    For i = 0 To Count - 1
                        ' Each parser evaluates its formula at the same offset, so every column of
                        ' a row refers to one trade date.
                        rv = Parsers(i).Evaluate(CompanyStats, DataOffset)

                        If i < Count - 1 Then
                            SW.Append(MyRound(rv) & ",")
                        Else
                            SW.AppendLine(MyRound(rv))

                        End If
                    Next
                End If  'if any data loaded
            End If
        Next

        'write the file
        If Append Then cFile.LoadTextFile(Filename, Existing, False)
        If cFile.WriteTextFile(Filename, Existing & SW.ToString, False) Then
            Progress("Output file written", 0, 0)
        Else
            Progress("Unable to create output file", 0, 0)
            cDelay.Delay(2)
        End If

        tssProgress.Visible = False
        cDelay.DoEvents()

        Exit Sub

LOCAL_ERROR:
        ' Error 438 sets rv to "-1" before resuming, so a value that raises it is exported as
        ' MyRound of -1. All other errors are logged and skipped.
        If Err.Number = 438 Then
            rv = "-1"
            Resume Next
        End If
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)

        Try
            ' The Try absorbs an out-of-range Value. Calls with 0, 0 reset the bar after the file
            ' is written.
            tssProgress.Minimum = 0
            tssProgress.Maximum = TotalCount
            tssProgress.Value = CurrentCount
        Catch ex As Exception

        End Try

        tssStatus.Text = StatusString
        cDelay.RegularDoEvents()
    End Sub

End Class
