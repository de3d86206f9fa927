''' <summary>
''' Asks the user for one line of text.
''' </summary>
Public Module modGetinput
    ''' <summary>
    ''' Shows Prompt with DefaultText in an edit box and returns what was typed, or "" when the box
    ''' is cancelled. MaxLength of 0 or less means no limit; SelectText selects the default text
    ''' so typing replaces it.
    ''' </summary>
    Public Function GetInput(ByVal Prompt As String, ByVal DefaultText As String, ByVal MaxLength As Integer, ByVal SelectText As Boolean) As String
        Using f As New Form, lbl As New Label, txt As New TextBox, cmdOK As New Button, cmdCancel As New Button
            f.Text = Prompt
            f.FormBorderStyle = FormBorderStyle.FixedDialog
            f.StartPosition = FormStartPosition.CenterScreen
            f.ClientSize = New Size(360, 100)
            lbl.SetBounds(10, 10, 340, 20) : lbl.Text = Prompt
            txt.SetBounds(10, 35, 340, 20) : txt.Text = DefaultText
            If MaxLength > 0 Then txt.MaxLength = MaxLength
            cmdOK.SetBounds(190, 65, 75, 25) : cmdOK.Text = "OK" : cmdOK.DialogResult = DialogResult.OK
            cmdCancel.SetBounds(275, 65, 75, 25) : cmdCancel.Text = "Cancel" : cmdCancel.DialogResult = DialogResult.Cancel
            f.Controls.AddRange(New Control() {lbl, txt, cmdOK, cmdCancel})
            f.AcceptButton = cmdOK
            f.CancelButton = cmdCancel
            If SelectText Then txt.SelectAll() Else txt.SelectionStart = txt.TextLength
            If f.ShowDialog() = DialogResult.OK Then Return txt.Text
            Return ""
        End Using
    End Function
End Module
