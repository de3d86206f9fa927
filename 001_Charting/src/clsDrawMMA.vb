''' <summary>
''' Holds the shared chart variables passed to its constructor and draws nothing.
''' </summary>
Public Class clsDrawMMA
    Inherits clsCommon
    Private cVar As clsChartVariables
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

End Class
