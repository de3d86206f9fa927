''' <summary>
''' Asks the user for a date or a range of dates in a small dialog.
''' </summary>
Public Class clsGetDate
    ''' <summary>
    ''' The date picked, starting at DefaultDate; the zero date (FromOADate(0)) when cancelled.
    ''' </summary>
    Public Shared Function GetDate(ByVal Prompt As String, ByVal DefaultDate As Date) As Date
        Dim Picked() As Date = AskDates(Prompt, DefaultDate)
        If Picked Is Nothing Then Return Date.FromOADate(0)
        Return Picked(0)
    End Function

    ''' <summary>
    ''' Asks for a start and an end date (a year back to today when none are given); False when
    ''' cancelled.
    ''' </summary>
    Public Function GetRange(ByRef StartDate As Date, ByRef EndDate As Date) As Boolean
        If EndDate.ToOADate <= 0 Then EndDate = Now.Date
        If StartDate.ToOADate <= 0 Then StartDate = EndDate.AddYears(-1)
        Dim Picked() As Date = AskDates("Enter the range of dates", StartDate, EndDate)
        If Picked Is Nothing Then Return False
        StartDate = Picked(0)
        EndDate = Picked(1)
        Return True
    End Function

    Private Shared Function AskDates(ByVal Prompt As String, ByVal ParamArray Defaults() As Date) As Date()
        Using frm As New Form
            frm.Text = Prompt
            frm.FormBorderStyle = FormBorderStyle.FixedDialog
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.MinimizeBox = False
            frm.MaximizeBox = False
            frm.ClientSize = New Size(260, 50 + 30 * Defaults.Length)
            Dim Pickers As New List(Of DateTimePicker)
            For i As Integer = 0 To Defaults.Length - 1
                Dim dtp As New DateTimePicker
                dtp.Format = DateTimePickerFormat.Short
                dtp.SetBounds(10, 10 + 30 * i, 240, 24)
                dtp.Value = Defaults(i)
                frm.Controls.Add(dtp)
                Pickers.Add(dtp)
            Next
            Dim cmdOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
            Dim cmdCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
            cmdOK.SetBounds(90, 15 + 30 * Defaults.Length, 75, 25)
            cmdCancel.SetBounds(175, 15 + 30 * Defaults.Length, 75, 25)
            frm.Controls.Add(cmdOK)
            frm.Controls.Add(cmdCancel)
            frm.AcceptButton = cmdOK
            frm.CancelButton = cmdCancel
            If frm.ShowDialog <> DialogResult.OK Then Return Nothing
            Return Pickers.Select(Function(p) p.Value.Date).ToArray
        End Using
    End Function
End Class
