''' <summary>
''' The chart types that charts, lines and layouts are drawn as.
''' </summary>
Public Enum eChartTypes
    Trend = 0
End Enum

''' <summary>
''' How much of a ticker's history a chart shows.
''' </summary>
Public Enum eSpan
    NotSet = 0
End Enum

''' <summary>
''' The length of one bar.
''' </summary>
Public Enum eFrequency
    NotSet = 0
End Enum
