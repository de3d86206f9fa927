Imports SJVars.clsShared

''' <summary>
''' Edits the web addresses the program opens for a company: announcements, fundamentals and a
''' single quote (@@@ stands for the ticker).
''' </summary>
Public Class frmSetupOtherURLS
    Inherits Form

    ''' <summary>
    ''' Names, Defaults and txtURL are parallel by index 0 to 2, and Names serves as both the
    ''' settings keys and the label captions. Both loops hard-code 2, so adding an address means
    ''' changing all three arrays and both loops.
    ''' </summary>
    Private ReadOnly Names() As String = {"AnnounceURL", "FundamentalsURL", "YHSingleURL"}
    Private ReadOnly Defaults() As String = {"", "http://au.us.biz.yahoo.com/z/a/#/@@@.ax.html", "http://finance.yahoo.com/q?s=@@@.ax&d=v1"}
    Private txtURL(2) As TextBox
    Private WithEvents cmdOK As New Button
    Private WithEvents cmdCancel As New Button

    Public Sub New()
        Text = "Other URLs"
        ClientSize = New Size(520, 150)
        For I As Integer = 0 To 2
            Dim lbl As New Label
            ' Each row sits 30 pixels below the one before; the label is 2 pixels lower than its
            ' box so the text lines up.
            lbl.SetBounds(10, 12 + I * 30, 120, 22) : lbl.Text = Names(I)
            txtURL(I) = New TextBox
            txtURL(I).SetBounds(130, 10 + I * 30, 380, 22)
            txtURL(I).Text = cSettings.sGet(Names(I), Defaults(I))
            Controls.AddRange(New Control() {lbl, txtURL(I)})
        Next
        cmdOK.SetBounds(340, 110, 80, 26) : cmdOK.Text = "OK"
        cmdCancel.SetBounds(430, 110, 80, 26) : cmdCancel.Text = "Cancel"
        Controls.AddRange(New Control() {cmdOK, cmdCancel})
        ' AcceptButton and CancelButton let Enter and Esc act as OK and Cancel.
        AcceptButton = cmdOK
        CancelButton = cmdCancel
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
        For I As Integer = 0 To 2
            ' Every value is trimmed before it is saved.
            cSettings.sSet(Names(I), txtURL(I).Text.Trim)
        Next
        ' Setting DialogResult closes a modal dialog and hands OK back to the caller of
        ' ShowDialog.
        DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub
End Class
