''' <summary>
''' Date helpers.
''' </summary>
Public Class clsDateSubs
    ''' <summary>
    ''' The date in the short form of the user's settings.
    ''' </summary>
    Public Function ShortFormatDate(ByVal D As Date) As String
        Return D.ToShortDateString
    End Function
End Class
