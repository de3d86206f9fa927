' Holds the display settings of one chart in a layout and turns them into, and back from, a tagged
' text block in which each field sits between its own open and close tags. DataAsXML writes a
' <Chart> block with every scalar field, followed by the markup of the contained clsOverlays.
' CreateFromXML resets the object through clear, reads each tag back with the clsShared.cHtml
' extract helpers, and then hands the <Overlays> section to that same collection. The default
' indexer, Overlays and GetEnumerator all reach that one overlay collection. UDIID is neither
' written nor read.
Option Strict Off
Option Explicit On

Imports SJVars
Imports FCGlobals

''' <summary>
''' Implements IEnumerable only by passing enumeration on to the overlay collection, so iterating a
''' chart setting walks its overlays rather than its own fields.
''' </summary>
Public Class clsChartSettings
    Implements System.Collections.IEnumerable

    'created separate for 2.0 on 24 Feb 2008


    'class that holds the chart settings for a layout
    'collection holding all the overlays on a chart
    Private cOverlays As New clsOverlays
    'id of this chart
    Private mvarID As String = ""
    'id of the udi chart to display in the UDI panel
    Private mvarUDIID As String = ""
    'FC chart type
    Private mvarChartType As eChartTypes
    'whether this chart is on a log scale
    Private mvarLogScale As Boolean
    'the percentage of the available screen real estate this takes up
    Private mvarPercentageHeight As Single
    'whether this chart is using thick price bars
    Private mvarThickPriceBars As Boolean
    'whether this chart is using black price bars
    Private mvarBlackPriceBars As Boolean
    'whether this chart uses black and white candles
    Private mvarBWCandles As Boolean
    'whether the EMA indicators are offset ahead of the current date
    Private mvarOffsetEMA As Boolean
    'whether the SMA indicators are offset ahead of the current date
    Private mvarOffsetSMA As Boolean
    'the number of ticks ahead of the current date the EMAs are offset by
    Private mvarEMAOffsetAmt As Integer = 0
    'the number of ticks ahead of the current date the SMAs are offset by
    Private mvarSMAOffsetAmt As Integer = 0
    'whether drawing trendlines on the selected chart is allowed
    Private mvarShowTrendlines As Boolean
    'whether to show the center of each candle
    Private mvarCandleCenterLine As Boolean
    'whether to show the lines
    Private mvarShowTargetBuyLine As Boolean
    ''' <summary>
    ''' Each Show flag below is written and read under a tag matching its name, except
    ''' ShowTargetSellLine, whose tag is ShowSellAtLine.
    ''' </summary>
    Private mvarShowTargetSellLine As Boolean
    Private mvarShowPaidLine As Boolean
    Private mvarShowBreakevenLine As Boolean
    Private mvarShowStopLossLine As Boolean
    ''' <summary>
    ''' HideAllLines is kept as a separate flag beside the individual line flags, and nothing in
    ''' this class changes those flags when it is set.
    ''' </summary>
    Private mvarHideAllLines As Boolean
    'whether to show the short profit lines
    Private mvarShowShortProfit As Boolean
    'reversal boxes for a Point and Figure chart
    Private mvarPFReversalBoxes As Int32

    ''' <summary>
    ''' Set to the current local time when the object is constructed, and only ever written out,
    ''' never loaded.
    ''' </summary>
    Public CreateTime As Date = Now

    Public Property ShowTargetBuyLine() As Boolean
        Get
            Return mvarShowTargetBuyLine
        End Get
        Set(ByVal Value As Boolean)
            mvarShowTargetBuyLine = Value
        End Set
    End Property

    ''' <summary>
    ''' Serialized under the tag ShowSellAtLine in both DataAsXML and CreateFromXML, so renaming the
    ''' tag string in only one of them would stop saved values from being found.
    ''' </summary>
    Public Property ShowTargetSellLine() As Boolean
        Get
            Return mvarShowTargetSellLine
        End Get
        Set(ByVal Value As Boolean)
            mvarShowTargetSellLine = Value
        End Set
    End Property

    Public Property ShowPaidLine() As Boolean
        Get
            Return mvarShowPaidLine
        End Get
        Set(ByVal Value As Boolean)
            mvarShowPaidLine = Value
        End Set
    End Property

    Public Property ShowBreakevenLine() As Boolean
        Get
            Return mvarShowBreakevenLine
        End Get
        Set(ByVal Value As Boolean)
            mvarShowBreakevenLine = Value
        End Set
    End Property

    Public Property ShowStopLossLine() As Boolean
        Get
            Return mvarShowStopLossLine
        End Get
        Set(ByVal Value As Boolean)
            mvarShowStopLossLine = Value
        End Set
    End Property

    Public Property HideAllLines() As Boolean
        Get
            Return mvarHideAllLines
        End Get
        Set(ByVal Value As Boolean)
            mvarHideAllLines = Value
        End Set
    End Property
    Public Property ShowShortProfit() As Boolean
        Get
            Return mvarShowShortProfit
        End Get
        Set(ByVal Value As Boolean)
            mvarShowShortProfit = Value
        End Set
    End Property

    Public Property ID() As String
        Get
            Return mvarID
        End Get
        Set(ByVal Value As String)
            mvarID = Value
        End Set
    End Property

    ''' <summary>
    ''' Left out of DataAsXML and CreateFromXML, so this value lasts only as long as the object and
    ''' is not touched by clear.
    ''' </summary>
    Public Property UDIID() As String
        Get
            Return mvarUDIID
        End Get
        Set(ByVal Value As String)
            mvarUDIID = Value
        End Set
    End Property

    ''' <summary>
    ''' Written with EncloseInt and read with ExtractInt, so the enum travels as its integer value.
    ''' </summary>
    Public Property ChartType() As eChartTypes
        Get
            Return mvarChartType
        End Get
        Set(ByVal Value As eChartTypes)
            mvarChartType = Value
        End Set
    End Property

    Public Property ThickPriceBars() As Boolean
        Get
            Return mvarThickPriceBars
        End Get
        Set(ByVal Value As Boolean)
            mvarThickPriceBars = Value
        End Set
    End Property

    Public Property CandleCenterLine() As Boolean
        Get
            Return mvarCandleCenterLine
        End Get
        Set(ByVal Value As Boolean)
            mvarCandleCenterLine = Value
        End Set
    End Property

    Public Property BlackPriceBars() As Boolean
        Get
            Return mvarBlackPriceBars
        End Get
        Set(ByVal Value As Boolean)
            mvarBlackPriceBars = Value
        End Set
    End Property

    Public Property BWCandles() As Boolean
        Get
            Return mvarBWCandles
        End Get
        Set(ByVal Value As Boolean)
            mvarBWCandles = Value
        End Set
    End Property

    Public Property OffsetEMA() As Boolean
        Get
            Return mvarOffsetEMA
        End Get
        Set(ByVal Value As Boolean)
            mvarOffsetEMA = Value
        End Set
    End Property

    Public Property OffsetSMA() As Boolean
        Get
            Return mvarOffsetSMA
        End Get
        Set(ByVal Value As Boolean)
            mvarOffsetSMA = Value
        End Set
    End Property

    ''' <summary>
    ''' The offset amounts start at 0 and are plain integers, and nothing here ties them to
    ''' OffsetEMA or OffsetSMA being switched on.
    ''' </summary>
    Public Property EMAOffsetAmt() As Integer
        Get
            Return mvarEMAOffsetAmt
        End Get
        Set(ByVal Value As Integer)
            mvarEMAOffsetAmt = Value
        End Set
    End Property

    ''' <summary>
    ''' Stays 0 until set or loaded; the Int32 field and the Integer property are the same type.
    ''' </summary>
    Public Property PFReversalBoxes() As Integer
        Get
            Return mvarPFReversalBoxes
        End Get
        Set(ByVal Value As Integer)
            mvarPFReversalBoxes = Value
        End Set
    End Property

    Public Property SMAOffsetAmt() As Integer
        Get
            Return mvarSMAOffsetAmt
        End Get
        Set(ByVal Value As Integer)
            mvarSMAOffsetAmt = Value
        End Set
    End Property

    Public Property ShowTrendlines() As Boolean
        Get
            Return mvarShowTrendlines
        End Get
        Set(ByVal Value As Boolean)
            mvarShowTrendlines = Value
        End Set
    End Property

    Public Property LogScale() As Boolean
        Get
            Return mvarLogScale
        End Get
        Set(ByVal Value As Boolean)
            mvarLogScale = Value
        End Set
    End Property

    ''' <summary>
    ''' Written with EncloseFloat and read with ExtractFloat, and no range is enforced here.
    ''' </summary>
    Public Property PercentageHeight() As Single
        Get
            Return mvarPercentageHeight
        End Get
        Set(ByVal Value As Single)
            mvarPercentageHeight = Value
        End Set
    End Property

    ''' <summary>
    ''' Default indexer, so settings(i) returns the overlay at index i of the contained clsOverlays,
    ''' and index checking is left to that collection.
    ''' </summary>
    Default Public ReadOnly Property Overlay(ByVal Index As Integer) As clsOverlaySettings
        Get
            Return cOverlays(Index)
        End Get
    End Property

    ''' <summary>
    ''' Exposes the contained overlay collection so callers can work with it directly instead of
    ''' through this class.
    ''' </summary>
    Public ReadOnly Property Overlays() As clsOverlays
        Get
            Return cOverlays
        End Get
    End Property

    ''' <summary>
    ''' Passes TotalWipe straight to the overlay collection, whereas clear always passes True.
    ''' </summary>
    Public Sub ClearAllOverlays(ByVal TotalWipe As Boolean)
        Call cOverlays.ClearAllOverlays(TotalWipe)
    End Sub

    ''' <summary>
    ''' Wipes the overlays completely, but among the scalar fields it only resets ChartType and
    ''' LogScale. The other flags, amounts, ID and UDIID keep their values until CreateFromXML
    ''' overwrites them.
    ''' </summary>
    Public Sub clear()
        'clear all values back to defaults
        Call cOverlays.ClearAllOverlays(True)

        ' Assigning Nothing to an enum gives it its zero value.
        mvarChartType = Nothing
        mvarLogScale = False
    End Sub

    ''' <summary>
    ''' Returns True once every tag has been read. There is no Try here, so an exception from an
    ''' extract helper or from the overlay load reaches the caller instead of producing False.
    ''' </summary>
    Public Function CreateFromXML(ByVal XMLData As String) As Boolean
        'created 1/11/04
        Dim rVal As Boolean = False
        Dim tStr As String

        'restores this object from serialized data
        Call clear()

        ' Reads the same set of fields that DataAsXML writes, except CTM, so any new setting needs
        ' a matching line in both methods.
        mvarID = clsShared.cHtml.ExtractBetweenTags(XMLData, "<ID>", "</ID>")
        ' Option Strict Off lets the integer from ExtractInt be stored in the enum field without
        ' an explicit conversion.
        mvarChartType = clsShared.cHtml.ExtractInt(XMLData, "<ChartType>", "</ChartType>")
        mvarLogScale = clsShared.cHtml.ExtractBool(XMLData, "<LogScale>", "</LogScale>")
        mvarThickPriceBars = clsShared.cHtml.ExtractBool(XMLData, "<ThickPriceBars>", "</ThickPriceBars>")
        mvarBlackPriceBars = clsShared.cHtml.ExtractBool(XMLData, "<BlackPriceBars>", "</BlackPriceBars>")
        mvarBWCandles = clsShared.cHtml.ExtractBool(XMLData, "<BWCandles>", "</BWCandles>")
        mvarOffsetEMA = clsShared.cHtml.ExtractBool(XMLData, "<OffsetEMA>", "</OffsetEMA>")
        mvarOffsetSMA = clsShared.cHtml.ExtractBool(XMLData, "<OffsetSMA>", "</OffsetSMA>")
        mvarShowTrendlines = clsShared.cHtml.ExtractBool(XMLData, "<ShowTrendlines>", "</ShowTrendlines>")
        mvarCandleCenterLine = clsShared.cHtml.ExtractBool(XMLData, "<CandleCenterLine>", "</CandleCenterLine>")
        mvarShowTargetBuyLine = clsShared.cHtml.ExtractBool(XMLData, "<ShowTargetBuyLine>", "</ShowTargetBuyLine>")
        mvarShowTargetSellLine = clsShared.cHtml.ExtractBool(XMLData, "<ShowSellAtLine>", "</ShowSellAtLine>")
        mvarShowPaidLine = clsShared.cHtml.ExtractBool(XMLData, "<ShowPaidLine>", "</ShowPaidLine>")
        mvarShowBreakevenLine = clsShared.cHtml.ExtractBool(XMLData, "<ShowBreakevenLine>", "</ShowBreakevenLine>")
        mvarShowStopLossLine = clsShared.cHtml.ExtractBool(XMLData, "<ShowStopLossLine>", "</ShowStopLossLine>")
        mvarHideAllLines = clsShared.cHtml.ExtractBool(XMLData, "<HideAllLines>", "</HideAllLines>")
        mvarShowShortProfit = clsShared.cHtml.ExtractBool(XMLData, "<ShowShortProfit>", "</ShowShortProfit>")
        mvarEMAOffsetAmt = clsShared.cHtml.ExtractInt(XMLData, "<EMAOffsetAmt>", "</EMAOffsetAmt>")
        mvarSMAOffsetAmt = clsShared.cHtml.ExtractInt(XMLData, "<SMAOffsetAmt>", "</SMAOffsetAmt>")
        mvarPFReversalBoxes = clsShared.cHtml.ExtractInt(XMLData, "<PFReversalBoxes>", "</PFReversalBoxes>")
        mvarPercentageHeight = clsShared.cHtml.ExtractFloat(XMLData, "<PercentageHeight>", "</PercentageHeight>")

        'now retrieve all the overlays
        tStr = clsShared.cHtml.ExtractWithTags(XMLData, "<Overlays>", "</Overlays>")
        Call cOverlays.CreateFromXML(tStr)


        rVal = True

        Return rVal
    End Function

    ''' <summary>
    ''' Builds one block: a tab and &lt;Chart&gt;, each setting on its own line indented by two
    ''' tabs, the overlay markup, and then a tab and &lt;/Chart&gt; with no newline after it. This
    ''' lets clsCharts AppendLine the block without leaving blank lines.
    ''' </summary>
    Public Function DataAsXML() As String
        'created 1/11/04
        'serializes the object as XML data
        Dim sb As New System.Text.StringBuilder

        sb.AppendLine(vbTab & "<Chart>")
        With clsShared.cHtml
            sb.AppendLine(vbTab & vbTab & .Enclose(mvarID, "<ID>", "</ID>"))
            ' CreateTime is stored with seconds under CTM, but CreateFromXML does not read this
            ' tag, so a reloaded object carries its own construction time rather than the saved
            ' one.
            sb.AppendLine(vbTab & vbTab & .EncloseDateWithSeconds(CreateTime, "<CTM>", "</CTM>"))
            sb.AppendLine(vbTab & vbTab & .EncloseInt(mvarChartType, "<ChartType>", "</ChartType>"))
            sb.AppendLine(vbTab & vbTab & .EncloseBool(mvarLogScale, "<LogScale>", "</LogScale>"))
            sb.AppendLine(vbTab & vbTab & .EncloseBool(mvarThickPriceBars, "<ThickPriceBars>", "</ThickPriceBars>"))
            sb.AppendLine(vbTab & vbTab & .EncloseBool(mvarBlackPriceBars, "<BlackPriceBars>", "</BlackPriceBars>"))
            sb.AppendLine(vbTab & vbTab & .EncloseBool(mvarBWCandles, "<BWCandles>", "</BWCandles>"))
            sb.AppendLine(vbTab & vbTab & .EncloseBool(mvarOffsetEMA, "<OffsetEMA>", "</OffsetEMA>"))
            sb.AppendLine(vbTab & vbTab & .EncloseBool(mvarOffsetSMA, "<OffsetSMA>", "</OffsetSMA>"))
            sb.AppendLine(vbTab & vbTab & .EncloseBool(mvarShowTrendlines, "<ShowTrendlines>", "</ShowTrendlines>"))
            sb.AppendLine(vbTab & vbTab & .EncloseBool(mvarCandleCenterLine, "<CandleCenterLine>", "</CandleCenterLine>"))
            sb.AppendLine(vbTab & vbTab & .EncloseBool(mvarShowTargetBuyLine, "<ShowTargetBuyLine>", "</ShowTargetBuyLine>"))
            sb.AppendLine(vbTab & vbTab & .EncloseBool(mvarShowTargetSellLine, "<ShowSellAtLine>", "</ShowSellAtLine>"))
            sb.AppendLine(vbTab & vbTab & .EncloseBool(mvarShowPaidLine, "<ShowPaidLine>", "</ShowPaidLine>"))
            sb.AppendLine(vbTab & vbTab & .EncloseBool(mvarShowBreakevenLine, "<ShowBreakevenLine>", "</ShowBreakevenLine>"))
            sb.AppendLine(vbTab & vbTab & .EncloseBool(mvarShowStopLossLine, "<ShowStopLossLine>", "</ShowStopLossLine>"))
            sb.AppendLine(vbTab & vbTab & .EncloseBool(mvarHideAllLines, "<HideAllLines>", "</HideAllLines>"))
            sb.AppendLine(vbTab & vbTab & .EncloseBool(mvarShowShortProfit, "<ShowShortProfit>", "</ShowShortProfit>"))
            sb.AppendLine(vbTab & vbTab & .EncloseInt(mvarEMAOffsetAmt, "<EMAOffsetAmt>", "</EMAOffsetAmt>"))
            sb.AppendLine(vbTab & vbTab & .EncloseInt(mvarSMAOffsetAmt, "<SMAOffsetAmt>", "</SMAOffsetAmt>"))
            sb.AppendLine(vbTab & vbTab & .EncloseInt(mvarPFReversalBoxes, "<PFReversalBoxes>", "</PFReversalBoxes>"))
            ' Reads the property rather than the field, and both give the same value.
            sb.AppendLine(vbTab & vbTab & .EncloseFloat(PercentageHeight, "<PercentageHeight>", "</PercentageHeight>"))
        End With 'clsShared.cHtml

        ' The overlay collection supplies its own markup, placed on its own line just before the
        ' closing tag.
        sb.AppendLine(cOverlays.DataAsXML)

        sb.Append(vbTab & "</Chart>")

        Return sb.ToString
    End Function

    ''' <summary>
    ''' Because enumeration is delegated, For Each over a clsChartSettings yields the same items as
    ''' For Each over its Overlays.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return cOverlays.GetEnumerator
    End Function


End Class
