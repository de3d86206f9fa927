' Rescales stored end-of-day prices by a factor of 100 in either direction, for every company or
' for one ticker, touching only trades dated on or before a cut-off date picked by clicking a
' label. Both buttons pass their factor to AdjustPrices. AdjustPrices asks for confirmation, then
' walks the company list, loads each qualifying company's price file into a clsEODDB and writes
' its records back to disk. Controls are disabled and the mouse shown busy during the run.
' Progress comes from both the company loop and the price database's Progress event.
Imports System.Reflection
Imports PriceDB2.clsPriceDB
Imports CompanyDB2
Imports CompanyDB2.clsCompany
Imports PriceDB2
Imports PriceDB2.clsPrice
Imports FCGlobals.clsGlobals
Imports Spacejock.clsControls
Imports SJVars
Public Class frmCentsToDollars

    Private Sub cmdHelpSplit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SJVars.clsShared.cHelp.ShowHelp("Settings")
    End Sub

    Private Sub cmdDivideBy100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDivideBy100.Click
        AdjustPrices(0.01)
    End Sub

    Private Sub cmdMultiplyBy100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMultiplyBy100.Click
        AdjustPrices(100)
    End Sub

    ''' <summary>
    ''' Alteration above 1 is described as a multiply in the prompt and anything else as a divide;
    ''' for example, 0.01 turns a close of 250 into 2.5.
    ''' </summary>
    Friend Sub AdjustPrices(ByVal Alteration As Double)

        On Error GoTo L0
        Dim oCompany As clsCompany
        Dim lngCount As Integer = 0
        Dim intMsg As Integer
        Dim SingleTicker As Boolean

        ' Normalising the box to trimmed upper case lets the ticker test in the loop match company
        ' codes regardless of case or padding.
        txtConvTicker.Text = Trim(UCase(txtConvTicker.Text))
        SingleTicker = optOneTicker.Checked
        ' If the label text cannot be parsed, control jumps to L0, which logs the error and
        ' resumes with the next statement.
        Dim dtCutOffDate As Date = DateValue(lblMulDivDate.Text)
        If SingleTicker = False Then
            If Alteration > 1 Then
                intMsg = MsgBox("This will multiply all prices on or before " & dtCutOffDate.Date & " by 100.  Are you sure?", MsgBoxStyle.OkCancel)
            Else
                intMsg = MsgBox("This will divide all prices on or before " & dtCutOffDate.Date & " by 100.  Are you sure?", MsgBoxStyle.OkCancel)
            End If
        Else
            If Alteration > 1 Then
                intMsg = MsgBox("This will multiply all prices for " & "'" & txtConvTicker.Text & "'" & " on or before " & dtCutOffDate.Date & " by 100.  Are you sure?", MsgBoxStyle.OkCancel)
            Else
                intMsg = MsgBox("This will divide all prices for " & "'" & txtConvTicker.Text & "'" & " on or before " & dtCutOffDate.Date & " by 100.  Are you sure?", MsgBoxStyle.OkCancel)
            End If
        End If

        Dim oPriceDB As New clsEODDB()
        AddHandler oPriceDB.Progress, AddressOf PriceDB_Progress
        ' Only an OK answer runs the conversion; Cancel leaves every price file as it was.
        If intMsg = vbOK Then


            DisableControls()
            SJVars.clsShared.cSubs.BusyMouse()

            tssProgress.Minimum = 1
            ' The maximum is the full company count, deleted companies included, because the
            ' counter below advances once for every company visited.
            tssProgress.Maximum = CompanyDB2.clsShared.cCo.Count

            For Each oCompany In CompanyDB2.clsShared.cCo
                If oCompany.Deleted = False Then
                    ' With all tickers selected, every non-deleted company qualifies; otherwise
                    ' only the one whose trimmed, upper-cased code equals the box.
                    If SingleTicker = False Or (SingleTicker = True And Trim(UCase(oCompany.StockCode)) = txtConvTicker.Text) Then
                        oPriceDB.LoadPriceFile(oCompany.StockCode)


                        For Each oPrices As clsPrice In oPriceDB
                            ' Records after the cut-off keep their values but are still written
                            ' back below.
                            If oPrices.DateOfTrade <= dtCutOffDate Then

                                oPrices.Close = oPrices.Close * Alteration

                                oPrices.High = oPrices.High * Alteration

                                oPrices.Low = oPrices.Low * Alteration

                                oPrices.Open = oPrices.Open * Alteration
                            End If
                            oPriceDB.AddPriceToDisk(oPrices, True)


                            tssStatus.Text = "Converted " & oCompany.Ticker

                        Next

                    End If
                End If
                lngCount = lngCount + 1
                tssProgress.Value = lngCount
            Next

            SJVars.clsShared.cSubs.NormalMouse()
            EnableControls()
        End If
        Exit Sub
' The error is logged against the current method, and execution resumes after the failing
' statement, so one bad record or file does not end the loop.
L0:
        SJVars.clsShared.cLog.AddAction(Err, MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub cmdMultiplyBy100_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles cmdMultiplyBy100.HelpRequested

    End Sub

    Private Sub lblMulDivDate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblMulDivDate.Click
        On Error GoTo L0

        Dim dtSplitDate As Date
        dtSplitDate = SJVars.clsShared.cGetDate.GetDate("Enter date", DateValue(lblMulDivDate.Text))

        ' A date whose OLE value rounds to zero is treated as no date chosen, and the label keeps
        ' its old date.
        If CLng(dtSplitDate.ToOADate) <> 0 Then
            lblMulDivDate.Text = SJVars.clsShared.cDateSubs.ShortFormatDate(dtSplitDate)
        End If

        Exit Sub

L0:
        SJVars.clsShared.cLog.AddAction(Err, MethodBase.GetCurrentMethod())
        Resume Next

    End Sub

    Private Sub EnableControls()
        SJVars.clsShared.cControls.EnableControls(Me)
        tssStatus.Text = ""
        tssProgress.Visible = False
    End Sub

    Private Sub DisableControls()
        SJVars.clsShared.cControls.DisableControls(Me)
        tssStatus.Text = ""
        tssProgress.Visible = True

    End Sub

    Private Sub PriceDB_Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
        tssStatus.Text = StatusString
        ' Errors from setting the bar, such as a count outside its range, are discarded so a
        ' progress report never stops the caller.
        Try
            tssProgress.Minimum = 1
            tssProgress.Maximum = TotalCount
            tssProgress.Value = CurrentCount
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmCentsToDollars_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
