Public Class clsDrawPivotLines
    Public Sub Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByVal cOverlays As Layouts.clsOverlays, ByVal cCompany As CompanyDB2.clsCompany)
    End Sub
End Class
