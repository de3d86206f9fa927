''' <summary>
''' The point-and-figure columns that the chart's point-and-figure drawing keeps for its data.
''' </summary>
Public Class clsPointAndFigure
End Class
