' Holds one saved chart layout: which formulas, how many charts, what was last viewed, which
' panels show, and the span and frequency. It converts that layout to and from a tagged text
' block. CreateFromXML first clears the nested chart settings, then reads each field by its own
' tag and hands the <Charts> block to the chart collection. DataAsXML writes the fields back
' inside <Layout>, tab-indented, and appends the chart collection's own output last. Because each
' field is located by its tag, the order of elements in the text does not matter when reading.
Imports System.Text
Public Class clsLayout
    ''' <summary>
    ''' Owns the per-chart settings. ChartSettings(Index) reads straight from it, and Clear and both
    ''' XML methods delegate the chart part to it.
    ''' </summary>
    Private mvarChartSettings As New clsCharts
    Private mvarID As String = ""
    Private mvarName As String = ""
    ''' <summary>
    ''' A bound of 3 gives four slots, 0 to 3, which match the tags MainFormulaID1 to
    ''' MainFormulaID4.
    ''' </summary>
    Private mvarMainFormulaID(3) As String
    ''' <summary>
    ''' Only CreateFromXML limits this to 1 or 2; the ChartCount setter stores any value it is
    ''' given.
    ''' </summary>
    Private mvarChartCount As Integer
    Private mvarLastTickerViewed As String = ""
    Private mvarLastRatingViewed As Integer
    Private mvarLastWatchIDViewed As Integer
    Private mvarFormulae12Visible As Boolean
    Private mvarStatusVisible As Boolean
    Private mvarInfoBarsVisible As Boolean
    Private mvarSequential12 As Boolean
    Private mvarFormulae34Visible As Boolean
    Private mvarDatePickerVisible As Boolean
    Private mvarSequential34 As Boolean
    Private mvarFixedPriceScaleVisible As Boolean
    Private mvarSecondStockCode As String = ""

    Public Property ID() As String
        Get
            ID = mvarID
        End Get
        Set(ByVal Value As String)
            mvarID = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Name = mvarName
        End Get
        Set(ByVal Value As String)
            mvarName = Value
        End Set
    End Property
    Public Property SecondStockCode() As String
        Get
            SecondStockCode = mvarSecondStockCode
        End Get
        Set(ByVal Value As String)
            mvarSecondStockCode = Value
        End Set
    End Property
    ''' <summary>
    ''' This is the default property, so layout(0) returns the settings for chart 0. The index is
    ''' passed unchanged to the chart collection, which decides what range is valid.
    ''' </summary>
    Default Public ReadOnly Property ChartSettings(ByVal Index As Integer) As clsChartSettings
        Get
            ChartSettings = mvarChartSettings(Index)
        End Get
    End Property
    ''' <summary>
    ''' Index is zero-based, from 0 to 3; any other value raises IndexOutOfRangeException from the
    ''' array.
    ''' </summary>
    Public Property MainFormulaID(ByVal Index As Integer) As String
        Get
            MainFormulaID = mvarMainFormulaID(Index)
        End Get
        Set(ByVal Value As String)
            mvarMainFormulaID(Index) = Value
        End Set
    End Property
    Public Property ChartCount() As Integer
        Get
            ChartCount = mvarChartCount
        End Get
        Set(ByVal value As Integer)
            mvarChartCount = value
        End Set
    End Property
    Public Property LastTickerViewed() As String
        Get
            LastTickerViewed = mvarLastTickerViewed
        End Get
        Set(ByVal Value As String)
            mvarLastTickerViewed = Value
        End Set
    End Property
    Public Property LastRatingViewed() As Integer
        Get
            LastRatingViewed = mvarLastRatingViewed
        End Get
        Set(ByVal Value As Integer)
            mvarLastRatingViewed = Value
        End Set
    End Property
    Public Property LastWatchIDViewed() As Integer
        Get
            LastWatchIDViewed = mvarLastWatchIDViewed
        End Get
        Set(ByVal Value As Integer)
            mvarLastWatchIDViewed = Value
        End Set
    End Property
    Public Property Formulae12Visible() As Boolean
        Get
            Formulae12Visible = mvarFormulae12Visible
        End Get
        Set(ByVal Value As Boolean)
            mvarFormulae12Visible = Value
        End Set
    End Property
    Public Property StatusVisible() As Boolean
        Get
            StatusVisible = mvarStatusVisible
        End Get
        Set(ByVal Value As Boolean)
            mvarStatusVisible = Value
        End Set
    End Property
    Public Property FixedPriceScaleVisible() As Boolean
        Get
            Return mvarFixedPriceScaleVisible
        End Get
        Set(ByVal value As Boolean)
            mvarFixedPriceScaleVisible = value
        End Set
    End Property
    Public Property InfoBarsVisible() As Boolean
        Get
            InfoBarsVisible = mvarInfoBarsVisible
        End Get
        Set(ByVal Value As Boolean)
            mvarInfoBarsVisible = Value
        End Set
    End Property
    Public Property Sequential12() As Boolean
        Get
            Sequential12 = mvarSequential12
        End Get
        Set(ByVal Value As Boolean)
            mvarSequential12 = Value
        End Set
    End Property
    Public Property Formulae34Visible() As Boolean
        Get
            Formulae34Visible = mvarFormulae34Visible
        End Get
        Set(ByVal Value As Boolean)
            mvarFormulae34Visible = Value
        End Set
    End Property
    Public Property DatePickerVisible() As Boolean
        Get
            DatePickerVisible = mvarDatePickerVisible
        End Get
        Set(ByVal Value As Boolean)
            mvarDatePickerVisible = Value
        End Set
    End Property
    Public Property Sequential34() As Boolean
        Get
            Sequential34 = mvarSequential34
        End Get
        Set(ByVal Value As Boolean)
            mvarSequential34 = Value
        End Set
    End Property
    ''' <summary>
    ''' Held as the enum, but the XML methods write and read it as its integer value.
    ''' </summary>
    Public Property Span() As FCGlobals.eSpan
        Get
            Return mvarSpan
        End Get
        Set(ByVal value As FCGlobals.eSpan)
            mvarSpan = value
        End Set
    End Property
    Public Property Freq() As FCGlobals.eFrequency
        Get
            Return mvarFreq
        End Get
        Set(ByVal value As FCGlobals.eFrequency)
            mvarFreq = value
        End Set
    End Property
    Private mvarSpan As FCGlobals.eSpan
    Private mvarFreq As FCGlobals.eFrequency

    ''' <summary>
    ''' Only the chart settings are reset here. The scalar fields keep their values until
    ''' CreateFromXML overwrites them one by one.
    ''' </summary>
    Public Sub Clear()
        mvarChartSettings.Clear()
    End Sub

    ''' <summary>
    ''' Reads a layout from the text that DataAsXML produces. Clear runs first so that charts from
    ''' an earlier load are not mixed into the new ones.
    ''' </summary>
    Public Function CreateFromXML(ByVal XMLData As String) As Boolean
        Dim lRow As Integer
        CreateFromXML = False
        Clear()
        mvarID = SJVars.clsShared.cHtml.ExtractBetweenTags(XMLData, "<ID>", "</ID>") 'not being saved

        ' Tag numbers are one-based and the array is zero-based, so <MainFormulaID1> fills slot 0
        ' and <MainFormulaID4> fills slot 3.
        For lRow = 1 To 4
            mvarMainFormulaID(lRow - 1) = SJVars.clsShared.cHtml.ExtractBetweenTags(XMLData, "<MainFormulaID" & lRow & ">", "</MainFormulaID" & lRow & ">")
        Next
        mvarChartCount = SJVars.clsShared.cHtml.ExtractInt(XMLData, "<ChartCount>", "</ChartCount>")
        ' Clamps the count to the range 1 to 2: a missing or zero count becomes 1, and a stored 5
        ' becomes 2.
        If mvarChartCount < 1 Then mvarChartCount = 1
        If mvarChartCount > 2 Then mvarChartCount = 2
        ' The whole <Charts> element is passed on, and the chart collection parses its contents
        ' itself.
        Dim sCharts As String = SJVars.clsShared.cHtml.ExtractWithTags(XMLData, "<Charts>", "</Charts>")
        mvarChartSettings.CreateFromXML(sCharts)

        mvarName = SJVars.clsShared.cHtml.ExtractString(XMLData, "<Name>", "</Name>")
        mvarLastTickerViewed = SJVars.clsShared.cHtml.ExtractString(XMLData, "<LastTickerViewed>", "</LastTickerViewed>")
        mvarLastRatingViewed = SJVars.clsShared.cHtml.ExtractInt(XMLData, "<LastRatingViewed>", "</LastRatingViewed>")
        ' The stored integers are assigned straight to the enum fields, with no check that they
        ' name a defined member.
        mvarSpan = SJVars.clsShared.cHtml.ExtractInt(XMLData, "<Span>", "</Span>")
        mvarFreq = SJVars.clsShared.cHtml.ExtractInt(XMLData, "<Freq>", "</Freq>")
        mvarLastWatchIDViewed = SJVars.clsShared.cHtml.ExtractInt(XMLData, "<LastWatchIDViewed>", "</LastWatchIDViewed>")
        mvarFormulae12Visible = SJVars.clsShared.cHtml.ExtractBool(XMLData, "<Formulae12Visible>", "</Formulae12Visible>")
        mvarStatusVisible = SJVars.clsShared.cHtml.ExtractBool(XMLData, "<StatusVisible>", "</StatusVisible>")
        mvarInfoBarsVisible = SJVars.clsShared.cHtml.ExtractBool(XMLData, "<InfoBarsVisible>", "</InfoBarsVisible>")
        mvarSequential12 = SJVars.clsShared.cHtml.ExtractBool(XMLData, "<Sequential12>", "</Sequential12>")
        mvarFixedPriceScaleVisible = SJVars.clsShared.cHtml.ExtractBool(XMLData, "<FixedPriceScaleVisible>", "</FixedPriceScaleVisible>")
        mvarFormulae34Visible = SJVars.clsShared.cHtml.ExtractBool(XMLData, "<Formulae34Visible>", "</Formulae34Visible>")
        mvarDatePickerVisible = SJVars.clsShared.cHtml.ExtractBool(XMLData, "<DatePickerVisible>", "</DatePickerVisible>")
        mvarSequential34 = SJVars.clsShared.cHtml.ExtractBool(XMLData, "<Sequential34>", "</Sequential34>")
        mvarSecondStockCode = SJVars.clsShared.cHtml.ExtractBetweenTags(XMLData, "<SecondStockCode>", "</SecondStockCode>")

    End Function

    ''' <summary>
    ''' Builds the &lt;Layout&gt; element with one tab-indented line per field, then the chart
    ''' block, then the closing tag with no trailing line break.
    ''' </summary>
    Public Function DataAsXML() As String
        Dim sResults As New StringBuilder
        Dim sLine As String
        Dim lRow As Integer
        sResults.AppendLine("<Layout>")
        ' Slot lRow - 1 is written under tag number lRow, the inverse of the mapping in
        ' CreateFromXML.
        For lRow = 1 To 4
            sLine = vbTab & SJVars.clsShared.cHtml.EncloseString(mvarMainFormulaID(lRow - 1), "<MainFormulaID" & lRow & ">", "</MainFormulaID" & lRow & ">")
            sResults.AppendLine(sLine)
        Next
        ' Written as held, so a count set outside 1 to 2 through the property is only clamped on
        ' the next load.
        sLine = vbTab & SJVars.clsShared.cHtml.EncloseInt(mvarChartCount, "<ChartCount>", "</ChartCount>")
        sResults.AppendLine(sLine)

        sLine = vbTab & SJVars.clsShared.cHtml.EncloseString(mvarName, "<Name>", "</Name>")
        sResults.AppendLine(sLine)
        sLine = vbTab & SJVars.clsShared.cHtml.EncloseString(mvarLastTickerViewed, "<LastTickerViewed>", "</LastTickerViewed>")
        sResults.AppendLine(sLine)
        sLine = vbTab & SJVars.clsShared.cHtml.EncloseInt(mvarLastRatingViewed, "<LastRatingViewed>", "</LastRatingViewed>")
        sResults.AppendLine(sLine)
        sLine = vbTab & SJVars.clsShared.cHtml.EncloseInt(mvarSpan, "<Span>", "</Span>")
        sResults.AppendLine(sLine)
        sLine = vbTab & SJVars.clsShared.cHtml.EncloseInt(mvarFreq, "<Freq>", "</Freq>")
        sResults.AppendLine(sLine)
        sLine = vbTab & SJVars.clsShared.cHtml.EncloseInt(mvarLastWatchIDViewed, "<LastWatchIDViewed>", "</LastWatchIDViewed>")
        sResults.AppendLine(sLine)
        sLine = vbTab & SJVars.clsShared.cHtml.EncloseBool(mvarFormulae12Visible, "<Formulae12Visible>", "</Formulae12Visible>")
        sResults.AppendLine(sLine)
        sLine = vbTab & SJVars.clsShared.cHtml.EncloseBool(mvarStatusVisible, "<StatusVisible>", "</StatusVisible>")
        sResults.AppendLine(sLine)
        sLine = vbTab & SJVars.clsShared.cHtml.EncloseBool(mvarInfoBarsVisible, "<InfoBarsVisible>", "</InfoBarsVisible>")
        sResults.AppendLine(sLine)
        sLine = vbTab & SJVars.clsShared.cHtml.EncloseBool(mvarSequential12, "<Sequential12>", "</Sequential12>")
        sResults.AppendLine(sLine)
        sLine = vbTab & SJVars.clsShared.cHtml.EncloseBool(mvarFormulae34Visible, "<Formulae34Visible>", "</Formulae34Visible>")
        sResults.AppendLine(sLine)
        sLine = vbTab & SJVars.clsShared.cHtml.EncloseBool(mvarDatePickerVisible, "<DatePickerVisible>", "</DatePickerVisible>")
        sResults.AppendLine(sLine)
        sLine = vbTab & SJVars.clsShared.cHtml.EncloseBool(mvarFixedPriceScaleVisible, "<FixedPriceScaleVisible>", "</FixedPriceScaleVisible>")
        sResults.AppendLine(sLine)
        sLine = vbTab & SJVars.clsShared.cHtml.EncloseBool(mvarSequential34, "<Sequential34>", "</Sequential34>")
        sResults.AppendLine(sLine)
        sLine = vbTab & SJVars.clsShared.cHtml.EncloseBool(mvarSequential34, "<Sequential34>", "</Sequential34>")
        sResults.AppendLine(sLine)
        ' Skipped when empty, so the element appears only in layouts that have a second stock
        ' code.
        If mvarSecondStockCode <> "" Then
            sLine = vbTab & SJVars.clsShared.cHtml.Enclose(mvarSecondStockCode, "<SecondStockCode>", "</SecondStockCode>")
            sResults.AppendLine(sLine)
        End If
        ' The chart collection supplies its own markup, which goes after all scalar fields and
        ' before </Layout>.
        sLine = mvarChartSettings.DataAsXML
        sResults.AppendLine(sLine)
        sResults.Append("</Layout>")
        Return sResults.ToString
    End Function


    Public Sub New()

    End Sub
End Class
