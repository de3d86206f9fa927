Imports System.Globalization

''' <summary>
''' Writes values between an opening and a closing tag, and reads them back.
''' </summary>
Public Class clsHtml
    Private cLog As clsLog

    Public Sub New(ByVal LoggingClass As clsLog)
        cLog = LoggingClass
    End Sub

    ''' <summary>
    ''' Value goes in exactly as given, with no escaping; EncloseString is the variant that escapes
    ''' markup characters first.
    ''' </summary>
    Public Function Enclose(ByVal Value As String, ByVal OpenTag As String, ByVal CloseTag As String) As String
        Return OpenTag & Value & CloseTag
    End Function

    Public Function EncloseString(ByVal Value As String, ByVal OpenTag As String, ByVal CloseTag As String) As String
        Return Enclose(HtmlEncode(Value), OpenTag, CloseTag)
    End Function

    ''' <summary>
    ''' The invariant culture keeps the text free of regional group separators, so -1234 is written
    ''' as "-1234" and ExtractInt reads it back the same on any machine.
    ''' </summary>
    Public Function EncloseInt(ByVal Value As Long, ByVal OpenTag As String, ByVal CloseTag As String) As String
        Return Enclose(Value.ToString(CultureInfo.InvariantCulture), OpenTag, CloseTag)
    End Function

    ''' <summary>
    ''' The "R" round-trip format writes enough digits for ExtractFloat to recover the same Double,
    ''' always with a dot as the decimal separator, so 0.1 is written as "0.1".
    ''' </summary>
    Public Function EncloseFloat(ByVal Value As Double, ByVal OpenTag As String, ByVal CloseTag As String) As String
        Return Enclose(Value.ToString("R", CultureInfo.InvariantCulture), OpenTag, CloseTag)
    End Function

    ''' <summary>
    ''' Boolean.ToString gives "True" or "False", which Boolean.TryParse in ExtractBool reads back.
    ''' </summary>
    Public Function EncloseBool(ByVal Value As Boolean, ByVal OpenTag As String, ByVal CloseTag As String) As String
        Return Enclose(Value.ToString, OpenTag, CloseTag)
    End Function

    ''' <summary>
    ''' Precision stops at minutes, so a value read back through ExtractDate has its seconds set to
    ''' zero; EncloseDateWithSeconds keeps them.
    ''' </summary>
    Public Function EncloseDate(ByVal Value As Date, ByVal OpenTag As String, ByVal CloseTag As String) As String
        Return Enclose(Value.ToString("yyyy-MM-dd HH:mm", CultureInfo.InvariantCulture), OpenTag, CloseTag)
    End Function

    Public Function EncloseDateWithSeconds(ByVal Value As Date, ByVal OpenTag As String, ByVal CloseTag As String) As String
        Return Enclose(Value.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture), OpenTag, CloseTag)
    End Function

    ''' <summary>
    ''' The colour is stored as its signed 32-bit ARGB value, so opaque red becomes -65536;
    ''' ExtractColour turns it back with Color.FromArgb.
    ''' </summary>
    Public Function EncloseColour(ByVal Value As Color, ByVal OpenTag As String, ByVal CloseTag As String) As String
        Return EncloseInt(Value.ToArgb, OpenTag, CloseTag)
    End Function

    ''' <summary>
    ''' The text between the first OpenTag and the CloseTag after it, or "" when either is missing.
    ''' </summary>
    Public Function ExtractBetweenTags(ByVal Data As String, ByVal OpenTag As String, ByVal CloseTag As String) As String
        If Data Is Nothing Then Return ""
        ' Tags are matched ignoring case, so an OpenTag of "<Name>" also finds "<name>".
        Dim startPos As Integer = Data.IndexOf(OpenTag, StringComparison.OrdinalIgnoreCase)
        If startPos < 0 Then Return ""
        ' The close tag is searched for only after the open tag. For "<a>5</a>", startPos becomes
        ' 3, "</a>" is found at 4, and the result is "5".
        startPos += OpenTag.Length
        Dim endPos As Integer = Data.IndexOf(CloseTag, startPos, StringComparison.OrdinalIgnoreCase)
        If endPos < 0 Then Return ""
        Return Data.Substring(startPos, endPos - startPos)
    End Function

    ''' <summary>
    ''' As ExtractBetweenTags, with the two tags kept around the text.
    ''' </summary>
    Public Function ExtractWithTags(ByVal Data As String, ByVal OpenTag As String, ByVal CloseTag As String) As String
        ' The caller's own tags are returned, not the data's casing. When the close tag is
        ' missing, the result is just OpenTag followed by CloseTag.
        If Data Is Nothing OrElse Data.IndexOf(OpenTag, StringComparison.OrdinalIgnoreCase) < 0 Then Return ""
        Return OpenTag & ExtractBetweenTags(Data, OpenTag, CloseTag) & CloseTag
    End Function

    Public Function ExtractString(ByVal Data As String, ByVal OpenTag As String, ByVal CloseTag As String) As String
        Return HtmlDecode(ExtractBetweenTags(Data, OpenTag, CloseTag))
    End Function

    Public Function ExtractInt(ByVal Data As String, ByVal OpenTag As String, ByVal CloseTag As String) As Long
        Dim value As Long
        ' A failed TryParse leaves value at 0, so a missing tag or unreadable text gives 0; the
        ' float, bool and date readers below behave the same way with 0, False and Date's default
        ' value.
        Long.TryParse(ExtractBetweenTags(Data, OpenTag, CloseTag).Trim, NumberStyles.Integer, CultureInfo.InvariantCulture, value)
        Return value
    End Function

    Public Function ExtractFloat(ByVal Data As String, ByVal OpenTag As String, ByVal CloseTag As String) As Double
        Dim value As Double
        Double.TryParse(ExtractBetweenTags(Data, OpenTag, CloseTag).Trim, NumberStyles.Float, CultureInfo.InvariantCulture, value)
        Return value
    End Function

    Public Function ExtractBool(ByVal Data As String, ByVal OpenTag As String, ByVal CloseTag As String) As Boolean
        Dim value As Boolean
        Boolean.TryParse(ExtractBetweenTags(Data, OpenTag, CloseTag).Trim, value)
        Return value
    End Function

    Public Function ExtractDate(ByVal Data As String, ByVal OpenTag As String, ByVal CloseTag As String) As Date
        Dim value As Date
        ' The invariant culture reads the "yyyy-MM-dd HH:mm" form that EncloseDate writes; when
        ' parsing fails, the result is midnight on 1 January of year 1.
        Date.TryParse(ExtractBetweenTags(Data, OpenTag, CloseTag).Trim, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        Return value
    End Function

    Public Function ExtractColour(ByVal Data As String, ByVal OpenTag As String, ByVal CloseTag As String) As Color
        ' A stored number outside the Integer range makes CInt throw an OverflowException; a
        ' missing tag gives 0, which is transparent black.
        Return Color.FromArgb(CInt(ExtractInt(Data, OpenTag, CloseTag)))
    End Function

    ''' <summary>
    ''' Splits the section between OpenTag and CloseTag into its items, each running up to and
    ''' including ItemEndTag, and returns how many there are.
    ''' </summary>
    Public Function ExtractXMLArray(ByVal Data As String, ByVal OpenTag As String, ByVal CloseTag As String, ByVal ItemEndTag As String, ByRef Items() As String) As Integer
        Dim section As String = ExtractBetweenTags(Data, OpenTag, CloseTag)
        Dim found As New List(Of String)
        Dim startPos As Integer = 0
        Do
            ' Each item runs from the end of the previous one through ItemEndTag, and text after
            ' the last ItemEndTag is dropped. For the section "<i>1</i> <i>2</i>" with an
            ' ItemEndTag of "</i>", the items are "<i>1</i>" and "<i>2</i>", because Trim removes
            ' the space between them.
            Dim endPos As Integer = section.IndexOf(ItemEndTag, startPos, StringComparison.OrdinalIgnoreCase)
            If endPos < 0 Then Exit Do
            endPos += ItemEndTag.Length
            found.Add(section.Substring(startPos, endPos - startPos).Trim)
            startPos = endPos
        Loop
        ' An empty or missing section leaves Items as an empty array and returns 0.
        Items = found.ToArray
        Return found.Count
    End Function

    ''' <summary>
    ''' Removes every tag from the text, in place, and returns what is left.
    ''' </summary>
    Public Function StripHTML(ByRef Text As String) As String
        ' Everything from a "<" to the next ">" is removed, while a "<" with no later ">" is left
        ' in place; a Nothing Text becomes "".
        Text = System.Text.RegularExpressions.Regex.Replace(If(Text, ""), "<[^>]*>", "")
        Return Text
    End Function

    Public Function HtmlEncode(ByVal Text As String) As String
        ' Escaping the characters <, >, & and quotes stops a value from ending its section early;
        ' ExtractString undoes this with HtmlDecode.
        Return System.Net.WebUtility.HtmlEncode(Text)
    End Function

    Public Function HtmlDecode(ByVal Text As String) As String
        Return System.Net.WebUtility.HtmlDecode(Text)
    End Function
    Public ReadOnly Property XMLHeader() As String
        Get
            Return "<?xml version=""1.0"" encoding=""utf-8""?>"
        End Get
    End Property

    Public Function Extract(ByVal Data As String, ByVal OpenTag As String, ByVal CloseTag As String) As String
        Return ExtractBetweenTags(Data, OpenTag, CloseTag)
    End Function

    Public Function EncloseCData(ByVal Value As String, ByVal OpenTag As String, ByVal CloseTag As String) As String
        ' Value is kept as it is inside the CDATA wrapper, and ExtractCData removes the wrapper
        ' again.
        Return Enclose("<![CDATA[" & Value & "]]>", OpenTag, CloseTag)
    End Function

    ''' <summary>
    ''' The text between the tags, without the CDATA wrapper when it has one.
    ''' </summary>
    Public Function ExtractCData(ByVal Data As String, ByVal OpenTag As String, ByVal CloseTag As String) As String
        Dim Value As String = ExtractBetweenTags(Data, OpenTag, CloseTag)
        ' 9 is the length of "<![CDATA[" and 12 adds the 3 characters of "]]>". For example,
        ' "<![CDATA[ab]]>" has 14 characters and gives Substring(9, 2), which is "ab". Whitespace
        ' outside the wrapper is not trimmed, so the wrapper is then left in place.
        If Value.StartsWith("<![CDATA[") AndAlso Value.EndsWith("]]>") Then Value = Value.Substring(9, Value.Length - 12)
        Return Value
    End Function
End Class
