' Builds a daily advance/decline table over a user-chosen date range and adds totals and an ARMS
' index row. The two date labels open a picker that keeps the From date on or before the To date.
' Recalc reads both labels, passes a day-indexed grid to clsAdvanceDecline.CalcAD, and turns each
' non-empty day into a ListView row. Started, Progress and Finished events from that object drive
' the status strip while it runs. Export writes the listed rows as CSV. Window and column layout
' are saved on close and restored on load under the key "AdvDec".
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports SJVars
Imports FCGlobals.FCVar

Friend Class frmAdvanceDecline
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shown on load, and shown again when a calculation finishes and its progress text is removed.
    ''' </summary>
    Private Const WarningText As String = "Calculated from your price database. Incorrect data means incorrect results."
    ''' <summary>
    ''' WithEvents lets the handlers below receive this object's Started, Progress and Finished
    ''' events during CalcAD.
    ''' </summary>
    Private WithEvents cAdvDec As New Indicators.clsAdvanceDecline
    Public Class clsEntry
        Public Total As Integer
        Public AdvPercent As Integer
        Public DecPercent As Integer
        Public UnchPercent As Integer
        Public Volume As Long
    End Class
    Private Sub cmdExport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExport.Click

        Try
            Dim Index As Integer
            Dim lvItem As ListViewItem
            Dim filename As String
            Dim Output As New System.Text.StringBuilder

            filename = clsShared.cFileSel.GetOutputFilename("SAVING Advance/Decline ratio", DATAPATH, "ADRatio.csv", "*.csv")
            If filename <> "" Then
                ' A row is written only when its cell count matches the column count, so the
                ' two-cell ARMS row is skipped whenever the grid has more than two columns.
                For Each lvItem In ListView1.Items
                    If ListView1.Columns.Count = lvItem.SubItems.Count Then
                        Output.Append(lvItem.Text & ",")
                        ' With 8 columns this writes the text and cells 1 to 6 each followed by a
                        ' comma, and cell 7 then ends the line.
                        For Index = 1 To ListView1.Columns.Count - 2
                            Output.Append(lvItem.SubItems(Index).Text & ",")
                        Next Index
                        Output.AppendLine(lvItem.SubItems(ListView1.Columns.Count - 1).Text)
                   End If
                Next
                ' The False argument is passed to WriteTextFile, and a False return shows the
                ' file-in-use message.
                If clsShared.cFile.WriteTextFile(filename, Output.ToString, False) Then
                    MsgBox("Saved to " & filename)
                Else
                    MsgBox("Error writing to " & filename & " If the file is in use, please close it and try again.")
                End If
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod())
        End Try
    End Sub
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Hide keeps this instance and its chosen dates for the next showing. DialogResult ends the
        ' modal showing, so the owner is enabled again.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Hide()
        Spacejock.cDelay.DoEvents()
    End Sub
    Private Sub cmdRecalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRecalc.Click
        clsShared.cSubs.BusyMouse()
        Dim low As Double
        Dim high As Double
        Dim sAdPercent As String
        Dim sDecPercent As String
        Dim sUnchPercent As String
        Dim dStartDate As Date
        Dim dEndDate As Date
        Dim ArraySize As Integer
        Dim RowIndex As Integer
        Dim aTotals() As Long
        Dim tabData(,) As Integer
        Dim lvItem As ListViewItem

        Try
            dStartDate = DateValue(lblDateFrom.Text)
            dEndDate = DateValue(lblDateTo.Text)
            ' Whole days between the dates, for example 1 to 31 March gives 30. Rows 1 to 31 then
            ' hold the days and row 32 holds the range totals.
            ArraySize = (dEndDate - dStartDate).Days
            ' Rows and columns run from 0. Row ArraySize + 2 collects the totals, column 1 is
            ' filled below as the day's sum, and columns 2 to 4 are summed into it.
            ReDim tabData(ArraySize + 2, 4)
            ReDim aTotals(2)
            ' Clears earlier results so a repeated recalculation does not add to the old rows.
            SetupGrid()
            ' aTotals gets indexes 0 to 2. Its elements 1 and 2 are read after the call as the two
            ' volume figures for the ARMS ratio.
            If Not cAdvDec.CalcAD(tabData, aTotals, ArraySize, DateValue(dStartDate), DateValue(dEndDate), 0, aTotals.Length - 1) Then
                clsShared.cSubs.NormalMouse()
                MsgBox("Error calculating Advance/Decline")
                Exit Sub
            End If
            For RowIndex = 1 To ArraySize + 1
                tabData(RowIndex, 1) = tabData(RowIndex, 2) + tabData(RowIndex, 3) + tabData(RowIndex, 4)
                ' A day whose three counts sum to zero gets no row and adds nothing to the totals,
                ' so gaps in the data leave no empty lines.
                If tabData(RowIndex, 1) <> 0 Then
                    sAdPercent = Format(clsShared.cMath.RealPercent(tabData(RowIndex, 1), tabData(RowIndex, 2)), "0.00")
                    sDecPercent = Format(clsShared.cMath.RealPercent(tabData(RowIndex, 1), tabData(RowIndex, 3)), "0.00")
                    sUnchPercent = Format(clsShared.cMath.RealPercent(tabData(RowIndex, 1), tabData(RowIndex, 4)), "0.00")
                    ' Row n is dated start plus n - 1 days, so row 1 is the From date.
                    lvItem = ListView1.Items.Add(clsShared.cDateSubs.ShortFormatDate(dStartDate.Date.Add(New System.TimeSpan(RowIndex - 1, 0, 0, 0))))
                    lvItem.SubItems.Add(tabData(RowIndex, 1))
                    lvItem.SubItems.Add(tabData(RowIndex, 2))
                    lvItem.SubItems.Add(sAdPercent)
                    lvItem.SubItems.Add(tabData(RowIndex, 3))
                    lvItem.SubItems.Add(sDecPercent)
                    lvItem.SubItems.Add(tabData(RowIndex, 4))
                    lvItem.SubItems.Add(sUnchPercent)
                    tabData(ArraySize + 2, 1) = tabData(ArraySize + 2, 1) + tabData(RowIndex, 1)
                    tabData(ArraySize + 2, 2) = tabData(ArraySize + 2, 2) + tabData(RowIndex, 2)
                    tabData(ArraySize + 2, 3) = tabData(ArraySize + 2, 3) + tabData(RowIndex, 3)
                    tabData(ArraySize + 2, 4) = tabData(ArraySize + 2, 4) + tabData(RowIndex, 4)
                End If
            Next RowIndex
            sAdPercent = Format(clsShared.cMath.RealPercent(tabData(ArraySize + 2, 1), tabData(ArraySize + 2, 2)), "0.00")
            sDecPercent = Format(clsShared.cMath.RealPercent(tabData(ArraySize + 2, 1), tabData(ArraySize + 2, 3)), "0.00")
            sUnchPercent = Format(clsShared.cMath.RealPercent(tabData(ArraySize + 2, 1), tabData(ArraySize + 2, 4)), "0.00")

            low = aTotals(1)
            high = aTotals(2)
            ' officially, this is the percentage of issues advancing / percentage of issues declining divided
            ' by the ratio of traded volume
            Dim armsIndex As Double = (tabData(ArraySize + 2, 2) / tabData(ArraySize + 2, 3)) / (low / high)

            RowIndex = ArraySize + 2

            lvItem = ListView1.Items.Add("Totals")
            lvItem.SubItems.Add(tabData(RowIndex, 1))
            lvItem.SubItems.Add(tabData(RowIndex, 2))
            lvItem.SubItems.Add(sAdPercent)
            lvItem.SubItems.Add(tabData(RowIndex, 3))
            lvItem.SubItems.Add(sDecPercent)
            lvItem.SubItems.Add(tabData(RowIndex, 4))
            lvItem.SubItems.Add(sUnchPercent)

            lvItem = ListView1.Items.Add("ARMS index:")
            lvItem.SubItems.Add(Format(armsIndex, "0.000"))

            clsShared.cSubs.NormalMouse()
            ' Releases the grid. The ListView now holds everything needed for display and export.
            tabData = Nothing
        Catch ex As Exception
            clsShared.cSubs.NormalMouse()
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod())
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub frmAdvanceDecline_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stores under the same "AdvDec" key that Load reads back.
        cProgramSettings.StoreWindowSettings("AdvDec", Me)
        clsShared.cSettings.StoreColumnSettings("AdvDec", ListView1)
    End Sub
    Private Sub frmAdvanceDecline_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Try
            ' The default range is the last 30 days up to today.
            lblDateFrom.Text = clsShared.cDateSubs.ShortFormatDate(Now.Date.Subtract(New System.TimeSpan(30, 0, 0, 0)))
            ' The label takes the default date string, not ShortFormatDate. Both labels must still
            ' parse with DateValue, because GetDate and Recalc read them that way.
            lblDateTo.Text = Now.Date
            tssProgress.Visible = False
            tssStatus.Visible = True
            tssStatus.Text = WarningText
            ' Saved layout is read before SetupGrid empties the list, so the restored columns are
            ' in place before any rows are added.
            cProgramSettings.ReadWindowSettings("AdvDec", Me, True)
            clsShared.cSettings.ReadColumnSettings("AdvDec", ListView1)
            SetupGrid()
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod())
        End Try
    End Sub
    ''' <summary>
    ''' Index 0 edits the From label and 1 edits the To label. A choice that breaks From ≤ To is
    ''' refused with a message, and equal dates are allowed.
    ''' </summary>
    Private Sub GetDate(ByRef lblDate As Label, ByVal Index As Integer)
        Try
            Dim myDate As Date
            myDate = DateValue(lblDate.Text)
            myDate = clsShared.cGetDate.GetDate("Choose date", myDate)
            ' A result whose OLE Automation date rounds to zero counts as no choice, and the label
            ' is left unchanged.
            If CLng(myDate.ToOADate) = 0 Then
                Exit Sub
            End If
            If Index = 0 And myDate > DateValue(lblDateTo.Text) Then
                MsgBox("First date must be less than or equal to last date")
                Exit Sub
            End If
            If Index = 1 And myDate < DateValue(lblDateFrom.Text) Then
                MsgBox("Last date must be greater than or equal to first date")
                Exit Sub
            End If
            ' The new date is written only after both order checks pass, so the labels never hold
            ' a From date later than the To date.
            lblDate.Text = clsShared.cDateSubs.ShortFormatDate(myDate)
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod())
        End Try
    End Sub
    Private Sub SetupGrid()
        ' Only the rows are removed. The columns come from the designer and the restored settings.
        ListView1.Items.Clear()
    End Sub
    Private Sub cAdvDec_Finished() Handles cAdvDec.Finished
        tssStatus.Text = WarningText
        tssProgress.Visible = False
    End Sub
    Private Sub cAdvDec_Progress(ByVal CurrentRecord As Integer, ByVal TotalRecords As Integer) Handles cAdvDec.Progress
        Try
            tssStatus.Text = "Calculating " & CurrentRecord & " of " & TotalRecords
            ' Minimum is set before Value. A CurrentRecord outside 1 to TotalRecords, such as 0,
            ' makes the Value assignment throw, and the error is logged.
            tssProgress.Minimum = 1
            tssProgress.Maximum = TotalRecords
            tssProgress.Value = CurrentRecord
            ' Pumps messages so the label and bar repaint while CalcAD runs on the UI thread.
            My.Application.DoEvents()
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod())
        End Try
    End Sub
    Private Sub cAdvDec_Started() Handles cAdvDec.Started
        ' The bar stays hidden until a calculation starts, and Finished hides it again.
        tssProgress.Visible = True
        tssStatus.Text = ""
    End Sub
    Private Sub lblDateFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDateFrom.Click
        GetDate(lblDateFrom, 0)
    End Sub
    Private Sub lblDateTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDateTo.Click
        GetDate(lblDateTo, 1)
    End Sub
End Class
