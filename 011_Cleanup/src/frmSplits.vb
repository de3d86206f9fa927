' Adjusts stored prices for a stock split and offers two related tools: a check of the actual
' price ratio around a chosen date, and a launcher for the cents-to-dollars adjustment.
' cmdSplit_Click validates input and asks for confirmation. It then disables the form and runs
' SplitPrices on the intraday store, then the end-of-day store. Finally it optionally updates
' transactions and records the last split in settings. Both price stores raise Progress events,
' which PriceDB_Progress shows on the status strip. On failure, success or error the split handler
' restores the mouse and controls it disabled.
Option Strict Off
Option Explicit On
Public Class frmSplits
    Inherits System.Windows.Forms.Form

    Private Sub cmdHelpSplit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelpSplit.Click
        SJVars.clsShared.cHelp.ShowHelp("Settings")
    End Sub

    ''' <summary>
    ''' Serves both cmdTest and Button1. Compares the close on the split date with the first later
    ''' close found, so the user can see what split ratio the data implies.
    ''' </summary>
    Private Sub cmdTest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTest.Click, Button1.Click
        Dim CP As Decimal
        Dim i As Integer
        Dim DaysToNow As Integer
        Dim OrigPrice As PriceDB2.clsPrice

        Dim LaterPrice As PriceDB2.clsPrice
        Dim priceDB As PriceDB2.clsEODDB
        Dim Ticker As String
        Dim Ratio As Double
        Dim NextPrice As Decimal

        Ticker = Trim(UCase(txtSplitCode.Text))
        If Ticker = "" Then
            MsgBox("Please supply a ticker code")
            Exit Sub
        End If
        priceDB = New PriceDB2.clsEODDB
        AddHandler priceDB.Progress, AddressOf PriceDB_Progress
        priceDB.LoadPriceFile(Ticker)

        If priceDB.Count = 0 Then
            MsgBox("No price data for ticker '" & Ticker & "'")
            Exit Sub
        End If
        OrigPrice = priceDB.PriceByDate(DateValue(lblSplitDate.Text))
        If OrigPrice Is Nothing Then
            MsgBox("There is no price record for the given date.")
            Exit Sub
        End If
        ' When the split date holds the newest record, no later close exists to compare with.
        If OrigPrice.DateOfTrade = priceDB.LatestPrice.DateOfTrade Then
            MsgBox("Given date is the last in the price file. Nothing to compare to.")
            Exit Sub
        End If

        ' First we find the next price after the Split Date
        CP = OrigPrice.Close
        ' Bounds the forward scan to today. For example, a split date 10 days back checks day+1
        ' through day+10 and stops at the first date with a record, which skips weekends and gaps.
        DaysToNow = Now.Subtract(OrigPrice.DateOfTrade).TotalDays
        LaterPrice = Nothing
        For i = 1 To DaysToNow
            If priceDB.PriceExistsInRam(OrigPrice.DateOfTrade.AddDays(i)) Then
                LaterPrice = priceDB.PriceByDate(OrigPrice.DateOfTrade.AddDays(i))
                NextPrice = LaterPrice.Close
                Exit For
            End If
        Next
        ' Also guards the division below against a zero close on either side.
        If (LaterPrice Is Nothing) Or (CP = 0) Or (NextPrice = 0) Then
            MsgBox("Can't find a more recent price than " & lblSplitDate.Text & ". Cannot check ratio.")
            Exit Sub
        End If

        ' Rounded to three places. For example, close 100 and next close 50 give Ratio 2, shown as
        ' "1 to 2". Close 50 and next 100 give 0.5, inverted to "2 to 1".
        Ratio = CDbl(Math.Round(CP / NextPrice, 3))
        If Ratio < 1 Then
            MsgBox("Ratio of split date to next most recent price: " & CStr(1 / Ratio) & " to 1")
        Else
            MsgBox("Ratio of split date to next most recent price: 1 to " & CStr(Ratio))
        End If
    End Sub

    ''' <summary>
    ''' Both date labels start at today. The status strip shows the stored LastSplit value, or
    ''' "None" when no value is stored.
    ''' </summary>
    Private Sub frmSetupSplits_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        txtSplitCode.MaxLength = 40
        lblMulDivDate.Text = SJVars.clsShared.cDateSubs.ShortFormatDate(Now)
        lblSplitDate.Text = SJVars.clsShared.cDateSubs.ShortFormatDate(Now)
        tssLastSplit.Text = "Last Split: " & SJVars.clsShared.cSettings.sGet("LastSplit", "None")
    End Sub
    Private Sub cmdSplit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSplit.Click
        On Error GoTo ErrHandler
        Dim beforeDate As Date
        Dim beforeQ, afterQ As Double
        Dim ticker As String
        Dim rc As MsgBoxResult
        ' DateValue throws on unparsable label text, which jumps to ErrHandler before any data
        ' changes.
        beforeDate = DateValue(lblSplitDate.Text)
        ' Val yields 0 for non-numeric text, so the <= 0 test below rejects blank or invalid
        ' quantities.
        beforeQ = Val(txtPreQty.Text)
        afterQ = Val(txtAfterQty.Text)
        ticker = UCase(Trim(txtSplitCode.Text))
        If beforeDate = Date.FromOADate(0) Or beforeQ <= 0 Or afterQ <= 0 Or Trim(ticker) = "" Then
            MsgBox("All quantities must be over 0, the code must have something in it and the date must be valid")
            Exit Sub
        End If

        rc = MsgBox("This will alter all prices for " & ticker & ", converting " &
                    beforeQ & " share(s) on or before " &
                    SJVars.clsShared.cDateSubs.ShortFormatDate(beforeDate) & " into " &
                    afterQ & " share(s) after. Are you sure you want to do this?",
                     MsgBoxStyle.OkCancel)

        If rc = MsgBoxResult.Ok Then
            Dim IsdbApp As New PriceDB2.clsIntradayDB
            Dim EoddbApp As New PriceDB2.clsEODDB

            AddHandler IsdbApp.Progress, AddressOf PriceDB_Progress
            AddHandler EoddbApp.Progress, AddressOf PriceDB_Progress

            SJVars.clsShared.cSubs.BusyMouse()
            DisableControls()

            ' OrElse stops at the first failure, so the end-of-day store is left untouched if the
            ' intraday split fails. If the end-of-day split fails, the intraday store has already
            ' been rewritten.
            If Not SplitPrices(IsdbApp, beforeQ, afterQ, ticker, beforeDate) OrElse
               Not SplitPrices(EoddbApp, beforeQ, afterQ, ticker, beforeDate) Then
                SJVars.clsShared.cSubs.NormalMouse()
                EnableControls()
                MsgBox("The split for " & ticker & " did not complete.")
                Exit Sub
            End If

            SJVars.clsShared.cSubs.NormalMouse()

            rc = MsgBox("Do you also want to update all transactions on or before " &
                        SJVars.clsShared.cDateSubs.ShortFormatDate(beforeDate), MsgBoxStyle.YesNo)

            If rc = MsgBoxResult.Yes Then
                ' Transaction updates take Decimal quantities, so the Double inputs are converted
                ' here.
                CompanyDB2.clsShared.cCo.UpdateForSplit(ticker, CDec(beforeQ), CDec(afterQ), beforeDate)
            End If

            EnableControls()

            ' Records the ticker with today's date, not the split date.
            SJVars.clsShared.cSettings.sSet("LastSplit", ticker & " on " & SJVars.clsShared.cDateSubs.ShortFormatDate(Now))

            tssLastSplit.Text = "Last Split: " & SJVars.clsShared.cSettings.sGet("LastSplit", "None")
        End If
        Exit Sub

ErrHandler:
        ' Any runtime error is logged here, and the mouse and controls are restored so the form
        ' stays usable.
        SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod())
        ' The error is logged and the remaining steps are skipped.
        SJVars.clsShared.cSubs.NormalMouse()
        EnableControls()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Loads the ticker into the given store and scales every record dated on or before SplitDate.
    ''' Prices are multiplied by PreQty/AfterQty and volume by the inverse, and all records are
    ''' written back. For example, with PreQty 1 and AfterQty 2, a close of 40 becomes 20 and a
    ''' volume of 1000 becomes 2000. The function returns True only when no exception occurs;
    ''' otherwise it logs the error and returns the default False.
    ''' </summary>
    Private Function SplitPrices(ByRef PriceDB As PriceDB2.clsPriceDB, ByVal PreQty As Double, _
                    ByVal AfterQty As Double, ByVal Ticker As String, _
                    ByVal SplitDate As Date) As Boolean
        Dim ThisPrice As PriceDB2.clsPrice

        Try

            PriceDB.LoadPriceFile(Ticker)
            For Each ThisPrice In PriceDB
                ' Uses <= so records on the split date itself are adjusted, which matches the "on
                ' or before" wording of the confirmation.
                If ThisPrice.DateOfTrade <= SplitDate Then
                    ThisPrice.Ticker = Ticker
                    ThisPrice.Close = ThisPrice.Close * PreQty / AfterQty
                    ThisPrice.High = ThisPrice.High * PreQty / AfterQty
                    ThisPrice.Low = ThisPrice.Low * PreQty / AfterQty
                    ThisPrice.Open = ThisPrice.Open * PreQty / AfterQty
                    ThisPrice.Volume = ThisPrice.Volume / PreQty * AfterQty
                End If
                ' Runs for every record, including later ones left unchanged.
                PriceDB.AddPriceToDisk(ThisPrice, True)
            Next

            SplitPrices = True

        Catch thisException As Exception
            SJVars.clsShared.cLog.AddAction(thisException, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try

    End Function

    ''' <summary>
    ''' Opens the date prompt seeded with the current label date. A result whose OLE date value is 0
    ''' is treated as no choice, and the label keeps its old date.
    ''' </summary>
    Private Sub lblSplitDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblSplitDate.Click
        On Error GoTo ErrHandler

        Dim d As Date
        d = SJVars.clsShared.cGetDate.GetDate("Enter split date", DateValue(lblSplitDate.Text))
        If CLng(d.ToOADate) <> 0 Then
            lblSplitDate.Text = SJVars.clsShared.cDateSubs.ShortFormatDate(d)
        End If

        Exit Sub

ErrHandler:
        SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodInfo.GetCurrentMethod())
        ' Logs the error and continues with the statement after the one that failed.
        Resume Next

    End Sub

    ''' <summary>
    ''' Serves both buttons. The multiply button passes a factor of 100 and the divide button 0.01.
    ''' The helper form is never shown: it gets this form's ticker choice, ticker and date, runs
    ''' AdjustPrices, and is disposed.
    ''' </summary>
    Private Sub cmdDivideBy100_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDivideBy100.Click, cmdMultiplyBy100.Click
        ' frmCentsToDollars holds the adjustment; it runs with this frame's ticker choice and date.
        Dim frmCents As New frmCentsToDollars
        frmCents.optOneTicker.Checked = optOneTicker.Checked
        frmCents.txtConvTicker.Text = txtConvTicker.Text
        frmCents.lblMulDivDate.Text = lblMulDivDate.Text
        frmCents.AdjustPrices(If(eventSender Is cmdMultiplyBy100, 100, 0.01))
        frmCents.Dispose()
    End Sub

    ''' <summary>
    ''' Only the single-ticker text box depends on the option choice.
    ''' </summary>
    Private Sub Setup100To1(ByVal ShowIt As Boolean)
        txtConvTicker.Visible = ShowIt
    End Sub

    Private Sub optAllTickers_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optAllTickers.CheckedChanged
        ' Checking one option unchecks the other, and both raise CheckedChanged, so each handler
        ' acts only for the option that became checked. The late-bound .Checked relies on Option
        ' Strict Off.
        If eventSender.Checked Then Setup100To1(False)
    End Sub

    Private Sub optOneTicker_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optOneTicker.CheckedChanged
        If eventSender.Checked Then Setup100To1(True)
    End Sub

    ''' <summary>
    ''' The progress bar is visible only between DisableControls and EnableControls.
    ''' </summary>
    Private Sub EnableControls()
        SJVars.clsShared.cControls.EnableControls(Me)
        tssStatus.Text = System.String.Empty
        tssProgress.Visible = False
    End Sub

    Private Sub DisableControls()
        SJVars.clsShared.cControls.DisableControls(Me)
        tssStatus.Text = System.String.Empty
        tssProgress.Visible = True
    End Sub

    ''' <summary>
    ''' Sets the range to 1..TotalCount before the value. The Try discards any exception from these
    ''' assignments, so an out-of-range count, such as 0, leaves the bar unchanged and does not
    ''' interrupt the price operation.
    ''' </summary>
    Private Sub PriceDB_Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)

        tssStatus.Text = StatusString

        Try
            tssProgress.Minimum = 1
            tssProgress.Maximum = TotalCount
            tssProgress.Value = CurrentCount
        Catch ex As Exception

        End Try

    End Sub

    Private Sub _FrameSettings_3_Paint(sender As Object, e As PaintEventArgs) Handles _FrameSettings_3.Paint

    End Sub
End Class
