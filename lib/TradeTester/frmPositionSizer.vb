Imports SJVars.clsShared

''' <summary>
''' Works out how many shares to buy: the amount risked (the account size times the risk per
''' trade) over the loss per share between the price and the stop, no more than the account buys.
''' The price starts at the ticker's last close.
''' </summary>
Public Class frmPositionSizer
    Inherits Form

    Private WithEvents txtAccount As New TextBox With {.Location = New Point(150, 12), .Width = 100}
    Private WithEvents txtRisk As New TextBox With {.Location = New Point(150, 40), .Width = 100}
    Private WithEvents txtPrice As New TextBox With {.Location = New Point(150, 68), .Width = 100}
    Private WithEvents txtStop As New TextBox With {.Location = New Point(150, 96), .Width = 100}
    Private lblResult As New Label With {.Location = New Point(10, 130), .Size = New Size(260, 40)}

    Public Sub New()
        Text = "Position Sizer"
        ClientSize = New Size(280, 180)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Dim n As Integer = 0
        For Each Caption As String In New String() {"Account size", "Risk per trade (%)", "Price", "Stop"}
            Controls.Add(New Label With {.Text = Caption, .Location = New Point(10, 15 + n * 28), .AutoSize = True})
            n += 1
        Next
        Controls.AddRange(New Control() {txtAccount, txtRisk, txtPrice, txtStop, lblResult})
        txtAccount.Text = "10000"
        txtRisk.Text = "2"
    End Sub

    Public Sub SetTicker(ByVal Ticker As String)
        Try
            Text = "Position Sizer - " & Ticker
            Dim LastPrice As PriceDB2.clsPrice = New PriceDB2.clsEODDB().LatestPrice(Ticker)
            If LastPrice IsNot Nothing Then txtPrice.Text = CStr(LastPrice.Close)
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' The number of shares, or 0 when the stop is not below the price.
    ''' </summary>
    Public Shared Function PositionSize(ByVal Account As Double, ByVal RiskPercent As Double, ByVal Price As Double, ByVal StopPrice As Double) As Long
        If Price <= 0 OrElse StopPrice >= Price Then Return 0
        Return CLng(Math.Floor(Math.Round(Math.Min(Account * RiskPercent / 100 / (Price - StopPrice), Account / Price), 6)))
    End Function

    Private Sub Inputs_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtAccount.TextChanged, txtRisk.TextChanged, txtPrice.TextChanged, txtStop.TextChanged
        Dim Shares As Long = PositionSize(Val(txtAccount.Text), Val(txtRisk.Text), Val(txtPrice.Text), Val(txtStop.Text))
        If Shares = 0 Then
            lblResult.Text = "Enter a stop below the price."
        Else
            lblResult.Text = "Buy " & Shares & " shares, costing " & Format(Shares * Val(txtPrice.Text), "0.00") & vbCrLf & "Risking " & Format(Shares * (Val(txtPrice.Text) - Val(txtStop.Text)), "0.00")
        End If
    End Sub
End Class
