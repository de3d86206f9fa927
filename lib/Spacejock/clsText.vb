''' <summary>
''' Text helpers.
''' </summary>
Public Class clsText
    ''' <summary>
    ''' True when Find is in Text, case ignored.
    ''' </summary>
    Public Function StringContains(ByVal Text As String, ByVal Find As String) As Boolean
        Return InStr(1, Text, Find, CompareMethod.Text) > 0
    End Function

    ''' <summary>
    ''' True when the two are the same, case ignored.
    ''' </summary>
    Public Function StringsEqual(ByVal Text1 As String, ByVal Text2 As String) As Boolean
        Return String.Compare(Text1, Text2, True) = 0
    End Function

    ''' <summary>
    ''' Selects all the text in the box, so that typing replaces it.
    ''' </summary>
    Public Sub HighlightText(ByVal Box As TextBoxBase)
        Box.SelectionStart = 0
        Box.SelectionLength = Len(Box.Text)
    End Sub

    ''' <summary>
    ''' The text in double quotes, its own double quotes doubled.
    ''' </summary>
    Public Function AddQuotes(ByVal Text As String) As String
        Return """" & Replace(Text, """", """""") & """"
    End Function

    ''' <summary>
    ''' The text without surrounding spaces and without the control characters and nulls that
    ''' fixed-length fields leave.
    ''' </summary>
    Public Function TrimcTrim(ByVal Text As String) As String
        If Text Is Nothing Then Return ""
        Return New String(Text.Where(Function(c) Not Char.IsControl(c)).ToArray).Trim
    End Function
    ''' <summary>
    ''' Text with every run of spaces cut to one: "a   b" gives "a b".
    ''' </summary>
    Public Function RemoveDblSpaces(ByVal Text As String) As String
        Do While Text.Contains("  ")
            Text = Text.Replace("  ", " ")
        Loop
        Return Text
    End Function

    ''' <summary>
    ''' The text with its first letter in capitals and the rest in small letters: "EPS GROWTH"
    ''' gives "Eps growth".
    ''' </summary>
    Public Function SentenceCase(ByVal Text As String) As String
        If Text = "" Then Return Text
        Return UCase(Text.Substring(0, 1)) & LCase(Text.Substring(1))
    End Function
End Class
