''' <summary>
''' Returns a company's last close, loading it first when the stored value is zero. An empty ticker
''' returns 0.
''' </summary>
Public Class clsReadLastClose
    Public Function ReadLastClose(ByVal Ticker As String) As Double
        If Ticker = "" Then Return 0
        If CompanyDB2.clsShared.cCo.CompanyByCode(Ticker).LastClose = 0 Then Cleanup.modSubs.ReadLastPriceIntoCompany(Ticker)
        Return CompanyDB2.clsShared.cCo.CompanyByCode(Ticker).LastClose
    End Function
End Class
