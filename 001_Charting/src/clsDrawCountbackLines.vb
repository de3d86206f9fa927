' Keeps the chart variables from its constructor and builds, per instance, a dark green pen, a
' 7-point Arial font and foreground and translucent background brushes; Draw takes graphics,
' borders, options and price data and returns a Boolean that defaults to False.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports SJVars
Imports SJVars.clsShared
Imports FCGlobals.FCSubs
Imports Parser
Imports Lines
Imports Spacejock

Public Class clsDrawCountbackLines : Inherits clsCommon

    Private cVar As clsChartVariables

#Region "Constructors"
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

#End Region

#Region "Private Data"
    Private CPen As New Pen(cColours.DarkGreenInk)
    Private F As New Font("Arial", 7, FontStyle.Regular)
    ''' <summary>
    ''' The background brush uses alpha 180 of 255, so anything filled with it stays partly
    ''' see-through.
    ''' </summary>
    Private TransBrush As New SolidBrush(Color.FromArgb(180, modColours.BackgroundColour))
    Private B As Brush = New SolidBrush(modColours.ForegroundColour)
#End Region

#Region "Draw"
    Public Function Draw(ByRef G As Graphics, _
                         ByRef chBorders As clsChartBorders, _
                         ByRef chOpt As clsChartOptions, _
                         ByRef PriceData As clsPriceData _
                         ) As Boolean

        Dim Result As Boolean

        Try

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

        Return Result

    End Function
#End Region

End Class
