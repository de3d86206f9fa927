''' <summary>
''' Answers the modal dialogs (message boxes, date and edit dialogs) that the code under test opens
''' on this thread: each one, as it comes up, goes to the next of the given answers; any more are
''' cancelled.
''' </summary>
Public Class DialogAnswers
    Implements IDisposable

    Private WithEvents Ticker As New Timer With {.Interval = 50}
    Private ReadOnly Answers As Queue(Of Action(Of Form))
    Private ReadOnly Seen As New HashSet(Of Form)

    Public Sub New(ByVal ParamArray Answers() As Action(Of Form))
        Me.Answers = New Queue(Of Action(Of Form))(Answers)
        Ticker.Start()
    End Sub

    ''' <summary>
    ''' Presses the button whose caption is Caption ("OK", "Yes", "No", ...).
    ''' </summary>
    Public Shared Function Press(ByVal Caption As String) As Action(Of Form)
        Return Sub(f) FindButton(f, Caption).PerformClick()
    End Function

    ''' <summary>
    ''' Sets the dialog's date pickers to Dates, in order, and presses OK.
    ''' </summary>
    Public Shared Function PickDates(ByVal ParamArray Dates() As Date) As Action(Of Form)
        Return Sub(f)
                   Dim pickers = f.Controls.OfType(Of DateTimePicker).ToList
                   For i As Integer = 0 To Dates.Length - 1
                       pickers(i).Value = Dates(i)
                   Next
                   FindButton(f, "OK").PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Types Filename into a file dialog's name box and presses Open (or Button).
    ''' </summary>
    Public Shared Function ChooseFile(ByVal Filename As String, Optional ByVal Button As String = "Open") As Action(Of Form)
        Return Sub(f)
                   For Each box As ComboBox In AllControls(f).OfType(Of ComboBox).Where(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                       box.Text = Filename
                   Next
                   FindButton(f, Button).PerformClick()
               End Sub
    End Function

    Private Shared Function AllControls(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Private Shared Function FindButton(ByVal Parent As Control, ByVal Caption As String) As Button
        For Each c As Control In Parent.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = Caption Then Return CType(c, Button)
            Dim inner As Button = FindButton(c, Caption)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f.Modal AndAlso f.Visible AndAlso Seen.Add(f) Then
                If Answers.Count > 0 Then
                    Answers.Dequeue()(f)
                Else
                    f.DialogResult = DialogResult.Cancel
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' True when every answer was used.
    ''' </summary>
    Public ReadOnly Property AllUsed() As Boolean
        Get
            Return Answers.Count = 0
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Stop()
        Ticker.Dispose()
    End Sub
End Class
