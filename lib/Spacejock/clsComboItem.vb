''' <summary>
''' One entry of a combo box: shown by its Title, known by its ID (a ticker, for example).
''' </summary>
Public Class clsComboItem
    Public Property ID As String
    Public Property Title As String

    Public Sub New(ByVal NewID As String, ByVal NewTitle As String)
        ID = NewID
        Title = NewTitle
    End Sub

    Public Overrides Function ToString() As String
        Return Title
    End Function
End Class
