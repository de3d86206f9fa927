''' <summary>
''' A company's place for prices kept in memory, end-of-day or intraday.
''' </summary>
Public Class clsPriceCache
    Private mvarIntraday As Boolean

    Public Sub New(ByVal Intraday As Boolean)
        mvarIntraday = Intraday
    End Sub
End Class
