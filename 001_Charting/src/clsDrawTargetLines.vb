' Looks up the company for a price series by its ticker before drawing, and logs and stops when
' none matches. It also keeps a small Arial font and a translucent brush in the background colour.
Option Explicit On
Imports Spacejock
Imports Parser
Imports Lines
Imports Layouts
Imports CompanyDB2
Imports SJVars
Imports System.Reflection

Public Class clsDrawTargetLines
    Inherits clsCommon
    Private cVar As clsChartVariables
    Private F As New Font("Arial", 7, FontStyle.Regular)
    ''' <summary>
    ''' An alpha of 180 out of 255 lets a little under a third of what lies beneath show through.
    ''' </summary>
    Private TransBrush As New SolidBrush(Color.FromArgb(180, BackgroundColour))
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        Me.cVar = VariablesClass
    End Sub
    ''' <summary>
    ''' No path sets a return value, so Draw returns False.
    ''' </summary>
    Public Function Draw(ByRef G As System.Drawing.Graphics, ByVal ChartSettings As clsChartSettings, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal cOverlays As clsOverlays, ByVal PriceData As clsPriceData) As Boolean
        Dim CO As clsCompany = CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker)

        If CO Is Nothing Then
            SJVars.clsShared.cLog.AddAction("Company is nothing (" & PriceData.Ticker & ") in DrawPaidSellLines", MethodBase.GetCurrentMethod)
            Exit Function
        End If
    End Function
End Class
