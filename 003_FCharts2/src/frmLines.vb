' Lists the chart lines of each company in the shared company collection, one list view row per
' line, and lets the user delete every line at once. The list is filled on load and rebuilt after
' a confirmed delete-all.
Imports FCGlobals.FCSubs
Imports Lines.modSubs

Public Class frmLines

    Private Sub frmLines_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillList()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Private Sub FillList()
        ' Clearing first keeps repeated calls from duplicating rows.
        ListView1.Items.Clear()

        For Each co As CompanyDB2.clsCompany In CompanyDB2.clsShared.cCo
            Dim ln As Lines.clsLine
            ' Line indices are 1-based; a company with zero lines adds no rows.
            For i As Integer = 1 To co.LineCount
                ln = co.Line(i)
                Dim lvi As ListViewItem
                ' The key joins ticker and index, e.g. "ABC:2", and the row text is the ticker
                ' alone.
                lvi = ListView1.Items.Add(co.Ticker & ":" & i, co.Ticker, "")
                ' Columns hold the Y values (rounded) and X values at index 0, then at index 1,
                ' then the mode's name.
                lvi.SubItems.Add(MyRound(ln.cY(0)))
                lvi.SubItems.Add(ln.cX(0))
                lvi.SubItems.Add(MyRound(ln.cY(1)))
                lvi.SubItems.Add(ln.cX(1))
                lvi.SubItems.Add(LineName(ln.Mode))
            Next i
        Next co

    End Sub

    Private Sub DeleteAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAlToolStripMenuItem.Click
        If MsgBox("Are you sure you want to delete all lines from all companies?", vbQuestion + vbYesNo) = vbYes Then
            For Each co As CompanyDB2.clsCompany In CompanyDB2.clsShared.cCo
                co.DeleteAllLines()
            Next co
            ' The list is rebuilt only after a Yes answer.
            FillList()

        End If
    End Sub
End Class
