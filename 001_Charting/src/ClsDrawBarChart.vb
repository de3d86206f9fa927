''' <summary>
''' Declares bar-chart drawing entry points that take the shared clsChartVariables; both bodies are
''' empty, so DrawChart and Draw return False without touching the PictureBox or bitmap.
''' </summary>
Public Class clsDrawBarChart
    Inherits clsCommon
    Dim cVar As clsChartVariables

#Region "Constructors and Destructors"
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub
#End Region

#Region "Draw Methods"

    Public Function DrawChart(ByRef pbChart As System.Windows.Forms.PictureBox, ByRef chBorders As clsChartBorders, ByRef chOpt As clsChartOptions, ByVal Values() As Double) As Boolean

    End Function

    Private Function Draw(ByRef B As System.Drawing.Bitmap, ByRef chBorders As clsChartBorders, ByVal Values() As Double) As Boolean

    End Function
#End Region

End Class
