Imports SJVars

''' <summary>
''' Shows one of a ticker's prices to be edited; Save writes it into the ticker's price file.
''' </summary>
Public Class frmViewEdit
    Inherits Form

    ''' <summary>
    ''' Set only from the result of AddPriceToDisk in cmdSave_Click. It stays False when the user
    ''' cancels or when parsing or saving throws.
    ''' </summary>
    Private mvarDetailsAltered As Boolean
    ''' <summary>
    ''' Kept from DisplayPrice. It decides whether the date box shows the time, and whether Save
    ''' writes to the intraday store or the end-of-day store.
    ''' </summary>
    Private mvarIntraday As Boolean
    Private mvarTicker As String = ""
    ''' <summary>
    ''' Seven boxes, indexed 0 to 6 in the order of Captions: box 0 holds the date and boxes 1 to 6
    ''' hold Open through Open interest. cmdSave_Click reads them back by these same indexes.
    ''' </summary>
    Private txtValue(6) As TextBox
    Private Shared ReadOnly Captions() As String = {"Date", "Open", "High", "Low", "Close", "Volume", "Open interest"}
    Private WithEvents cmdSave As New Button
    Private cmdCancel As New Button

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.ClientSize = New Size(260, 250)
        ' Rows are 27 pixels apart. Each label sits 3 pixels below its box so the text lines up,
        ' and the last row (I = 6) lands at y 172, clear of the buttons at 215.
        For I As Integer = 0 To 6
            Dim lbl As New Label
            lbl.Text = Captions(I)
            lbl.Location = New Point(10, 13 + I * 27)
            lbl.Size = New Size(90, 20)
            txtValue(I) = New TextBox
            txtValue(I).Location = New Point(105, 10 + I * 27)
            txtValue(I).Size = New Size(145, 20)
            Me.Controls.Add(lbl)
            Me.Controls.Add(txtValue(I))
        Next
        cmdSave.Text = "Save"
        cmdSave.Location = New Point(95, 215)
        cmdCancel.Text = "Cancel"
        cmdCancel.Location = New Point(175, 215)
        ' Setting DialogResult lets Cancel close the modal dialog without a click handler. Save
        ' has no DialogResult, so it closes only through Me.Close after a successful parse.
        cmdCancel.DialogResult = DialogResult.Cancel
        Me.Controls.Add(cmdSave)
        Me.Controls.Add(cmdCancel)
        Me.AcceptButton = cmdSave
        Me.CancelButton = cmdCancel
    End Sub

    ''' <summary>
    ''' True once an edited price has been saved.
    ''' </summary>
    Public ReadOnly Property DetailsAltered() As Boolean
        Get
            Return mvarDetailsAltered
        End Get
    End Property

    ''' <summary>
    ''' Shows the price for editing and waits until the form is closed.
    ''' </summary>
    Public Sub DisplayPrice(ByVal Open As Double, ByVal High As Double, ByVal Low As Double, ByVal Close As Double, ByVal Volume As Double, ByVal OpenInt As Double, ByVal DateOfTrade As Date, ByVal Intraday As Boolean, ByVal Ticker As String)
        mvarIntraday = Intraday
        mvarTicker = Ticker
        Me.Text = Ticker
        ' The "g" format keeps hours and minutes for intraday bars, while daily bars show only the
        ' date. Save reads this text back with CDate, so it must stay parseable in the current
        ' culture.
        txtValue(0).Text = If(Intraday, DateOfTrade.ToString("g"), DateOfTrade.ToShortDateString)
        Dim Values() As Double = {Open, High, Low, Close, Volume, OpenInt}
        For I As Integer = 0 To 5
            txtValue(I + 1).Text = CStr(Values(I))
        Next
        ' ShowDialog blocks until the form closes, so a caller can read DetailsAltered as soon as
        ' DisplayPrice returns.
        Me.ShowDialog()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSave.Click
        Try
            Dim cPrice As New clsPrice
            Dim DB As clsPriceDB
            cPrice.Ticker = mvarTicker
            ' CDate and CDbl throw on text they cannot read. The Catch below then reports it and
            ' the form stays open for correction.
            cPrice.DateOfTrade = CDate(txtValue(0).Text)
            cPrice.Open = CDbl(txtValue(1).Text)
            cPrice.High = CDbl(txtValue(2).Text)
            cPrice.Low = CDbl(txtValue(3).Text)
            cPrice.Close = CDbl(txtValue(4).Text)
            cPrice.Volume = CDbl(txtValue(5).Text)
            cPrice.OpenInt = CDbl(txtValue(6).Text)
            cPrice.Intraday = mvarIntraday
            If mvarIntraday Then
                DB = New clsIntradayDB
            Else
                DB = New clsEODDB
            End If
            ' Me.Close is reached only if every conversion and the write succeeded without
            ' throwing.
            mvarDetailsAltered = DB.AddPriceToDisk(cPrice, True)
            Me.Close()
        Catch ex As Exception
            clsShared.cLog.ShowMinorError(ex, Reflection.MethodBase.GetCurrentMethod, True)
        End Try
    End Sub
End Class
