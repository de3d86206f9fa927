Imports SJVars.clsShared

''' <summary>
''' Works out each company's yield and PE from its dividends, earnings and latest close.
''' </summary>
Public Class clsRebuildYield
    ''' <summary>
    ''' Yield is the dividend (both dividends when UseBothDiv) as a percentage of the latest
    ''' close; PE is the close over the earnings. A company with no close, or no earnings for the
    ''' PE, keeps its old figure.
    ''' </summary>
    Public Sub RebuildPEYield(ByVal UseBothDiv As Boolean)
        Dim EOD As New PriceDB2.clsEODDB
        Dim Div As Double
        Dim LastClose As Double
        Try
            For Each Co As CompanyDB2.clsCompany In CompanyDB2.clsShared.cCo
                LastClose = EOD.LatestPrice(Co.Ticker).Close
                If LastClose <> 0 Then
                    Div = Co.Dividend
                    If UseBothDiv Then Div += Co.Dividend2
                    Co.Yield = Math.Round(Div / LastClose * 100, 3)
                    If Co.Earnings <> 0 Then Co.PE = Math.Round(LastClose / Co.Earnings, 3)
                End If
            Next
            CompanyDB2.clsShared.cCo.Dirty = True
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
End Class
