' Holds one chart line: its mode, dash style, text, value and colour, up to five chart coordinates
' (date and price) with matching drawing coordinates, and an optional set of percentage and colour
' entries, and round-trips them through tag-delimited XML text. The cX/cY setters raise NeedConv,
' while the DX/DY setters and CreateFromXML leave it as it was. HighestPair records the last
' coordinate slot in use, and DataAsXML writes only the slots up to it. Count must be set before
' Colours or Percent are indexed, because it sizes both arrays and Clear erases them.
Imports System.Drawing
Imports FCGlobals

Public Class clsLine
    ''' <summary>
    ''' Fixes the size of both coordinate arrays; any Index of 5 or more passed to cX, cY, DX or DY
    ''' throws IndexOutOfRangeException.
    ''' </summary>
    Private Const MaxPairs As Integer = 5
    Private mvarMode As eLineModes
    Private mvarDashStyle As Drawing2D.DashStyle
    Private mvarLabelText As String = ""
    Private mvarDesc As String = ""
    Private mvarTickercode As String = ""
    Private mvarValue As Double
    Private mvarColour As Drawing.Color
    Private mvarChartType As eChartTypes
    Private mvarNumberLines As Integer
    Private mvarPercentages() As Single
    Private mvarColours() As Drawing.Color
    Private mvarC(MaxPairs - 1) As clsChartCoord
    Private mvarD(MaxPairs - 1) As clsDrawingCoord
    ''' <summary>
    ''' Set by the constructor and by the cX/cY setters; nothing in this class clears it, only the
    ''' NeedConv setter does.
    ''' </summary>
    Private mvarNeedConv As Boolean
    ''' <summary>
    ''' Highest coordinate index written so far; the setters only raise it through Math.Max, so it
    ''' never falls except when CreateFromXML assigns it.
    ''' </summary>
    Private mvarHighestPair As Integer = 0
    Private mvarDeleted As Boolean
    Public ReadOnly Property HighestPair() As Integer
        Get
            Return mvarHighestPair
        End Get
    End Property
    Public Property NeedConv() As Boolean
        Get
            Return mvarNeedConv
        End Get
        Set(ByVal Value As Boolean)
            mvarNeedConv = Value
        End Set
    End Property
    ''' <summary>
    ''' Being Default, line(2) means DX(2); like DY, it updates HighestPair but not NeedConv.
    ''' </summary>
    Default Public Property DX(ByVal Index As Integer) As Single
        Get
            Return mvarD(Index).dX
        End Get
        Set(ByVal Value As Single)
            mvarD(Index).dX = Value
            mvarHighestPair = Math.Max(Index, mvarHighestPair)
        End Set
    End Property
    Public Property DY(ByVal Index As Integer) As Single
        Get
            Return mvarD(Index).dY
        End Get
        Set(ByVal Value As Single)
            mvarD(Index).dY = Value
            mvarHighestPair = Math.Max(Index, mvarHighestPair)
        End Set
    End Property
    Public Property Deleted() As Boolean
        Get
            Return mvarDeleted
        End Get
        Set(ByVal Value As Boolean)
            mvarDeleted = Value
        End Set
    End Property
    ''' <summary>
    ''' Fills every coordinate slot up front so the indexed properties never see Nothing.
    ''' </summary>
    Public Sub New()
        Dim i As Integer
        For i = 0 To MaxPairs - 1
            mvarC(i) = New clsChartCoord
            mvarD(i) = New clsDrawingCoord
        Next i
        mvarNeedConv = True
    End Sub

    Public Property Mode() As eLineModes
        Get
            Mode = mvarMode
        End Get
        Set(ByVal Value As eLineModes)
            mvarMode = Value
        End Set
    End Property
    Public Property DashStyle() As Drawing2D.DashStyle
        Get
            DashStyle = mvarDashStyle
        End Get
        Set(ByVal Value As Drawing2D.DashStyle)
            mvarDashStyle = Value
        End Set
    End Property
    Public Property LabelText() As String
        Get
            LabelText = mvarLabelText
        End Get
        Set(ByVal Value As String)
            mvarLabelText = Value
        End Set
    End Property
    Public Property Desc() As String
        Get
            Desc = mvarDesc
        End Get
        Set(ByVal Value As String)
            mvarDesc = Value
        End Set
    End Property
    Public Property Tickercode() As String
        Get
            Tickercode = mvarTickercode
        End Get
        Set(ByVal Value As String)
            mvarTickercode = Value
        End Set
    End Property
    Public Property Value() As Double
        Get
            Value = mvarValue
        End Get
        Set(ByVal Value As Double)
            mvarValue = Value
        End Set
    End Property
    Public Property Count() As Integer
        Get
            Return mvarNumberLines
        End Get
        Set(ByVal Value As Integer)
            mvarNumberLines = Value
            ' ReDim without Preserve discards all existing colours and percentages; a Count of 0
            ' gives zero-length arrays, and a negative Count below -1 throws.
            ReDim mvarColours(mvarNumberLines - 1)
            ReDim mvarPercentages(mvarNumberLines - 1)
        End Set
    End Property
    ''' <summary>
    ''' Throws a NullReferenceException after Clear until Count is set again, because Erase leaves
    ''' the array as Nothing.
    ''' </summary>
    Public Property Colours(ByVal Index As Integer) As Drawing.Color
        Get
            Colours = mvarColours(Index)
        End Get
        Set(ByVal Value As Drawing.Color)
            mvarColours(Index) = Value
        End Set
    End Property
    Public Property Percent(ByVal Index As Integer) As Single
        Get
            Percent = mvarPercentages(Index)
        End Get
        Set(ByVal Value As Single)
            mvarPercentages(Index) = Value
        End Set
    End Property
    Public Property Colour() As Drawing.Color
        Get
            Colour = mvarColour
        End Get
        Set(ByVal Value As Drawing.Color)
            mvarColour = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting either chart coordinate marks the drawing coordinates as stale through NeedConv.
    ''' </summary>
    Public Property cX(ByVal Index As Integer) As Date
        Get
            Return mvarC(Index).cX
        End Get
        Set(ByVal Value As Date)
            mvarC(Index).cX = Value
            mvarHighestPair = Math.Max(Index, mvarHighestPair)
            mvarNeedConv = True
        End Set
    End Property
    Public Property cY(ByVal Index As Integer) As Double
        Get
            Return mvarC(Index).cY
        End Get
        Set(ByVal Value As Double)
            mvarC(Index).cY = Value
            mvarHighestPair = Math.Max(Index, mvarHighestPair)
            mvarNeedConv = True
        End Set
    End Property
    Public Property ChartType() As eChartTypes
        Get
            ChartType = mvarChartType
        End Get
        Set(ByVal Value As eChartTypes)
            mvarChartType = Value
        End Set
    End Property
    Public Function CreateFromXML(ByVal XMLData As String) As Boolean
        Dim i As Integer
        Try
            ' Resets only the count arrays and chart type; coordinate slots, HighestPair and
            ' NeedConv keep their earlier values.
            Clear()

            ' Renaming legacy Style tags to Mode lets older stored XML load into the same field.
            XMLData = Replace(XMLData, "<Style>", "<Mode>")
            XMLData = Replace(XMLData, "</Style>", "</Mode>")
            mvarMode = SJVars.clsShared.cHtml.ExtractInt(XMLData, "<Mode>", "</Mode>")
            mvarDashStyle = SJVars.clsShared.cHtml.ExtractInt(XMLData, "<DashStyle>", "</DashStyle>")
            mvarLabelText = SJVars.clsShared.cHtml.ExtractString(XMLData, "<LabelText>", "</LabelText>")
            mvarDesc = SJVars.clsShared.cHtml.ExtractString(XMLData, "<Desc>", "</Desc>")
            mvarTickercode = SJVars.clsShared.cHtml.ExtractString(XMLData, "<Tickercode>", "</Tickercode>")
            mvarValue = SJVars.clsShared.cHtml.ExtractFloat(XMLData, "<Value>", "</Value>")
            mvarColour = SJVars.clsShared.cHtml.ExtractColour(XMLData, "<Colour>", "</Colour>")
            'bug fix - existing baseline demos use colours without alpha (and without changes to demos)
            If mvarColour.A = 0 Then mvarColour = Drawing.Color.FromArgb(255, mvarColour)

            For i = 0 To MaxPairs - 1
                ' Coordinate tags are numbered from 1, so slot 0 reads cX1/cY1; a missing tag
                ' leaves that slot's earlier value untouched.
                If XMLData.Contains("<cX" & (i + 1) & ">") Then
                    mvarC(i).cX = SJVars.clsShared.cHtml.ExtractDate(XMLData, "<cX" & (i + 1) & ">", "</cX" & (i + 1) & ">")
                    mvarC(i).cY = SJVars.clsShared.cHtml.ExtractFloat(XMLData, "<cY" & (i + 1) & ">", "</cY" & (i + 1) & ">")
                    ' With cX1 to cX3 present and cX4/cX5 absent, HighestPair ends at 2; if no tag
                    ' is present it keeps its prior value.
                    mvarHighestPair = i 'Prevents MaxPairs coordinates begin stored when only three or four are required.
                End If
            Next
            mvarChartType = SJVars.clsShared.cHtml.ExtractInt(XMLData, "<ChartType>", "</ChartType>")
            ' Assigning through the Count property rather than the field resizes both arrays
            ' before the loop below fills them.
            Count = SJVars.clsShared.cHtml.ExtractInt(XMLData, "<NumberLines>", "</NumberLines>")
            If Count > 0 Then
                For i = 0 To mvarNumberLines - 1
                    ' Percentage and colour tags are numbered from 0 (Percent0, Colour0), unlike
                    ' the 1-based coordinate tags; Colour0 is distinct from the plain Colour tag.
                    mvarPercentages(i) = SJVars.clsShared.cHtml.ExtractFloat(XMLData, "<Percent" & i & ">", "</Percent" & i & ">")
                    mvarColours(i) = SJVars.clsShared.cHtml.ExtractColour(XMLData, "<Colour" & i & ">", "</Colour" & i & ">")
                Next
            End If
            Return True
        Catch ex As Exception
            ' After logging, the function ends without a Return, so it yields False, the Boolean
            ' default.
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Function
    Public Function DataAsXML() As String
        Dim s As System.Text.StringBuilder
        Dim indent As String
        Dim i As Integer
        s = New System.Text.StringBuilder

        s.AppendLine(vbTab & vbTab & vbTab & "<Line>")
        indent = vbTab & vbTab & vbTab & vbTab
        s.AppendLine(indent & SJVars.clsShared.cHtml.EncloseInt(mvarMode, "<Mode>", "</Mode>"))
        s.AppendLine(indent & SJVars.clsShared.cHtml.EncloseInt(mvarDashStyle, "<DashStyle>", "</DashStyle>"))

        ' NumberLines and its entries are written only when there are entries.
        If mvarNumberLines > 0 Then
            s.AppendLine(indent & SJVars.clsShared.cHtml.EncloseInt(mvarNumberLines, "<NumberLines>", "</NumberLines>"))
            For i = 0 To mvarNumberLines - 1
                s.AppendLine(indent & SJVars.clsShared.cHtml.EncloseFloat(mvarPercentages(i), "<Percent" & i & ">", "</Percent" & i & ">"))
                s.AppendLine(indent & SJVars.clsShared.cHtml.EncloseColour(mvarColours(i), "<Colour" & i & ">", "</Colour" & i & ">"))
            Next i
        End If
        ' LabelText and Desc tags are emitted only when non-empty, while Tickercode is always
        ' written.
        If (mvarLabelText <> "") Then
            s.AppendLine(indent & SJVars.clsShared.cHtml.EncloseString(mvarLabelText, "<LabelText>", "</LabelText>"))
        End If
        If (mvarDesc <> "") Then
            s.AppendLine(indent & SJVars.clsShared.cHtml.EncloseString(mvarDesc, "<Desc>", "</Desc>"))
        End If
        s.AppendLine(indent & SJVars.clsShared.cHtml.EncloseString(mvarTickercode, "<Tickercode>", "</Tickercode>"))
        s.AppendLine(indent & SJVars.clsShared.cHtml.EncloseFloat(mvarValue, "<Value>", "</Value>"))

        s.AppendLine(indent & SJVars.clsShared.cHtml.EncloseColour(mvarColour, "<Colour>", "</Colour>"))
        ' Loops from 0 to HighestPair inclusive, writing tag numbers i + 1 so they match what
        ' CreateFromXML reads.
        For i = 0 To mvarHighestPair
            ' A slot whose price is exactly 0 is not written, so on reload that slot is absent and
            ' HighestPair can end lower than before the save.
            If mvarC(i).cY <> 0 Then
                s.AppendLine(indent & SJVars.clsShared.cHtml.EncloseDate(mvarC(i).cX, "<cX" & i + 1 & ">", "</cX" & i + 1 & ">"))
                s.AppendLine(indent & SJVars.clsShared.cHtml.EncloseFloat(mvarC(i).cY, "<cY" & i + 1 & ">", "</cY" & i + 1 & ">"))
            End If
        Next i
        s.AppendLine(indent & SJVars.clsShared.cHtml.EncloseInt(mvarChartType, "<ChartType>", "</ChartType>"))
        ' Append rather than AppendLine leaves no newline after the closing tag.
        s.Append(vbTab & vbTab & vbTab & "</Line>")
        Return s.ToString
    End Function
    Public Sub Clear()
        mvarNumberLines = 0
        Erase mvarPercentages
        Erase mvarColours
        ' After Clear the chart type is Trend whatever it was before.
        mvarChartType = eChartTypes.Trend
    End Sub
    ''' <summary>
    ''' Private holder for one chart-space point: a date on the X axis and a double value on the Y
    ''' axis.
    ''' </summary>
    Private Class clsChartCoord
        Public cX As Date
        Public cY As Double
    End Class
    ''' <summary>
    ''' Private holder for one drawing-space point in single-precision units, set only through
    ''' DX/DY.
    ''' </summary>
    Private Class clsDrawingCoord
        Public dX As Single
        Public dY As Single
    End Class
End Class
