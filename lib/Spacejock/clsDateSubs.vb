''' <summary>
''' Date helpers.
''' </summary>
Public Class clsDateSubs
    ''' <summary>
    ''' The date in the short form of the user's settings.
    ''' </summary>
    Public Shared Function ShortFormatDate(ByVal D As Date) As String
        Return D.ToShortDateString
    End Function

    ''' <summary>
    ''' The separator between day, month and year in the user's short dates.
    ''' </summary>
    Public Function DateSeparator() As String
        Return Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DateSeparator
    End Function

    ''' <summary>
    ''' The date and time with the seconds (and anything smaller) dropped.
    ''' </summary>
    Public Function RemoveSeconds(ByVal D As Date) As Date
        Return New Date(D.Year, D.Month, D.Day, D.Hour, D.Minute, 0)
    End Function

    ''' <summary>
    ''' True when the user's month names are not the English ones, so month names in dates
    ''' written in English must be translated before they are read.
    ''' </summary>
    Public Function TranslateMonthNames() As Boolean
        Dim Names() As String = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.AbbreviatedMonthNames
        Return Not Names.SequenceEqual(Globalization.CultureInfo.InvariantCulture.DateTimeFormat.AbbreviatedMonthNames)
    End Function
End Class
