Imports CompanyDB2

''' <summary>
''' Pairs a portfolio number with its display title.
''' </summary>
Public Class clsPortfolioItem
    Public Index As Integer 'Each portfolio gets a number
    Public Title As String
End Class
