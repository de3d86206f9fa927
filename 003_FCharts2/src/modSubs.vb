''' <summary>
''' The formula dialogs that the chart window opens.
''' </summary>
Module modSubs
    ''' <summary>
    ''' Shows the formula in an editor titled with its name; the edited text on OK, the text as it
    ''' was on Cancel.
    ''' </summary>
    Public Function FormulaEditor(ByVal FormulaText As String, ByVal FormulaName As String, ByVal Index As Integer) As String
        Using frm As New Form, txt As New TextBox, cmdOK As New Button, cmdCancel As New Button
            frm.Text = "Formula " & (Index + 1) & ": " & FormulaName
            frm.ClientSize = New Size(500, 200)
            frm.StartPosition = FormStartPosition.CenterParent
            txt.Multiline = True
            txt.ScrollBars = ScrollBars.Vertical
            txt.SetBounds(10, 10, 480, 145)
            txt.Text = FormulaText
            cmdOK.Text = "OK"
            cmdOK.DialogResult = DialogResult.OK
            cmdOK.SetBounds(330, 165, 75, 25)
            cmdCancel.Text = "Cancel"
            cmdCancel.DialogResult = DialogResult.Cancel
            cmdCancel.SetBounds(415, 165, 75, 25)
            frm.Controls.AddRange(New Control() {txt, cmdOK, cmdCancel})
            frm.CancelButton = cmdCancel
            If frm.ShowDialog = DialogResult.OK Then Return txt.Text
        End Using
        Return FormulaText
    End Function

    ''' <summary>
    ''' Opens the formula list, where formulas are picked, added, edited and deleted. Returns the
    ''' formula chosen, or Nothing when the list is closed without choosing.
    ''' </summary>
    Public Function FormulaPicker() As Formulae.clsFormula
        Using frm As New Formulae.frmFormulaList
            frm.cmdChoose.Visible = True
            If frm.ShowDialog() = DialogResult.OK Then Return frm.ChosenFormula
        End Using
        Return Nothing
    End Function
End Module
