''' <summary>
''' Keeps the chart variables passed to its constructor, alongside green brush and red pen fields.
''' </summary>
Public Class clsDrawSAR
    Inherits clsCommon

    Private cVar As clsChartVariables
    Private GreenBrush As SolidBrush
    Private RedPen As Pen

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub


End Class
