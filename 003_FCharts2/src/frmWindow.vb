' Declares the controls, public events and private state of a designer-generated Windows Forms
' class. The WithEvents control fields let methods attach to control events through Handles
' clauses. The Public Event declarations are how the form notifies whichever objects subscribe to
' it. The remaining fields hold per-window state, such as the chart array, price data, filter
' objects, the drawing mode, a colour palette and a set of Boolean flags. Option Strict Off allows
' late binding and implicit narrowing conversions throughout the class, while Option Explicit On
' still requires every variable to be declared.
Option Strict Off
Option Explicit On

Imports System.Math

Imports CompanyDB2.clsCompany
Imports PriceDB2.clsPriceDB
Imports WatchIndex.clsWatchIndex
Imports WatchIndex.clsFilter
Imports WatchIndex.clsFilterParam
Imports Layouts.clsLayout
Imports Indicators.clsIndicators
Imports Layouts.clsCharts
Imports Charting.clsChart
Imports Charting.clsAxis
Imports Charting.clsDisplayCollection
Imports Charting.clsGraph
Imports Charting.clsChartControl
Imports Charting.clsPriceLine
Imports Charting.clsHiLoInt
Imports Charting.clsVolumeGraph
Imports FCGlobals.clsFCGlobals
Imports Charting.clsAnnBoxWithClick
Imports Charting.clsIndicatorGraph
Imports Lines.clsLines
Imports System.Diagnostics.EventLog
Imports Formulae.clsFormula
Imports Formulae.clsFuncInnerString
Imports Parser.clsParsedString
Imports Parser.clsPriceData
Imports News.clsNews
Imports Parser.clsFormat
Imports WatchIndex.eWatchIndexMode

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWindow
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so methods in this class can bind to the control's events with Handles
    ''' clauses; assigning a new control to one of these fields detaches the handlers from the old
    ''' control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents tsbDrawParallel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDrawPitchfork As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDrawCircle As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDrawOval As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDrawFan As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDrawArc As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbFibSetup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditWatchlistsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutHolding As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdToggleHolding As System.Windows.Forms.Button
    Friend WithEvents cmdShowTrans As System.Windows.Forms.Button
    Friend WithEvents cmdCompany As System.Windows.Forms.Button
    Friend WithEvents ShowHoldingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HScroll1 As System.Windows.Forms.HScrollBar
    Friend WithEvents lblHolding As System.Windows.Forms.Label
    Friend WithEvents mnuUDIs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TransactionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbDrawLine As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintAllChartsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditPriceDataInSpreadsheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllDataToEODIntradayFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyChartToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyAllChartsToClipboadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyPriceDataToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PriceAndIndicatorDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbDrawParallelFixed As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDrawPeak As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDrawTrough As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDrawInfinite As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbDrawTargets As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuAroon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAroonOsc As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A CheckedListBox keeps a checked state for each item separately from its selection, so
    ''' ticked entries are read through CheckedItems or CheckedIndices, not SelectedItems.
    ''' </summary>
    Friend WithEvents chkboxWL As System.Windows.Forms.CheckedListBox
    Friend WithEvents ShowWatchlistsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Splitter resizes the control docked just before it on the same edge, so its position in
    ''' the docking order decides which control it drags.
    ''' </summary>
    Friend WithEvents SplitterWL As System.Windows.Forms.Splitter
    Friend WithEvents TableLayoutControls As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cmdShow As System.Windows.Forms.Button
    Friend WithEvents IndicatorSettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GannSwingnoTextLabelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmUDICharts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UDISettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NadaToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NadaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutFixedScale As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' TextBox.Text is always a string; with Option Strict Off, assigning it to a numeric variable
    ''' converts implicitly and throws InvalidCastException when the text is not a number.
    ''' </summary>
    Friend WithEvents txtFixedUpper As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtFixedLower As System.Windows.Forms.TextBox
    Friend WithEvents ShowFixedScaleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdApplyFixedScale As System.Windows.Forms.Button
    Friend WithEvents chkFixedScale As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' RaiseEvent with no subscribers does nothing, so raising any of these events is harmless when
    ''' no object has handled them.
    ''' </summary>
    Public Event ClosedForm As ClosedFormEventHandler
#Region "EVENTS"
    Public Event ChartActivated As ChartActivatedEventHandler
    Public Event QuickQuote As QuickQuoteEventHandler
    Public Event BackFill As BackFillEventHandler

    Public Event BackFill2 As BackFill2EventHandler
    Public Event ChangeTicker As ChangeTickerEventHandler
    Public Event ShowCompany As ShowCompanyEventHandler

    Public Event KeyDownEvent As KeyDownEventEventHandler
    Public Event ChangeAllWindows As ChangeAllWindowsEventHandler

    Public Event NewChart As NewChartEventHandler
    Public Event StopRefreshTimer As StopRefreshTimerEventHandler
    Public Event StartRefreshTimer As StartRefreshTimerEventHandler
    Public Event ShowIndicatorSettings As ShowIndicatorSettingsEventHandler
    ''' <summary>
    ''' A plain private field placed inside the EVENTS region, not an event; it starts as Nothing.
    ''' </summary>
    Private CurrentCompany As CompanyDB2.clsCompany
    Public Event AddedLayout As AddedLayoutEventHandler
    Public Event DeletedLayout As DeletedLayoutEventHandler

#End Region


    Private mvarID As String

    ''' <summary>
    ''' Like every Boolean field here without an initialiser, this starts as False.
    ''' </summary>
    Private HasBeenSetup As Boolean

    Private mvarCurrentCodeHidden As String
    Private mvarWindowTitle As String

    Private PrevEODSpanIdx As Integer
    Private PrevIntradaySpanIdx As Integer
    Private ShowingIntradayCombo As Boolean

    Private LayoutName As String

    ''' <summary>
    ''' Created with New when the form is constructed, so this is not Nothing until something
    ''' reassigns it; the same holds for PriceData, WL and WLP.
    ''' </summary>
    Private mvarLayout As New Layouts.clsLayout

    ''' <summary>
    ''' Public and not initialised, so the array is Nothing until it is dimensioned; indexing it or
    ''' reading its Length before then throws NullReferenceException, and growing it without losing
    ''' existing charts needs ReDim Preserve.
    ''' </summary>
    Public cCharts() As Charting.clsChart
    Public PriceData As New Parser.clsPriceData

    'MEMORY LEAKS
    Private mvarCannotClose As Boolean
    'MEMORY LEAKS
    Private txtFormula() As TextBox
    ''' <summary>
    ''' Like txtFormula, this array starts as Nothing and must be dimensioned before any control is
    ''' stored in it.
    ''' </summary>
    Private lblFormula() As Label

    Private cCh As Charting.clsChart
    Public WL As New WatchIndex.clsFilter
    Public WLP As New WatchIndex.clsFilterParam
    ''' <summary>
    ''' The only flag initialised to True at construction; every other Boolean field here starts as
    ''' False.
    ''' </summary>
    Private Initialising As Boolean = True

    Private mvarTicker As String

    ''' <summary>
    ''' Public, so other objects can read and set these flags directly.
    ''' </summary>
    Public EndDateSet As Boolean
    Public FixedDateSet As Boolean
    ''' <summary>
    ''' Defaults to 0, which is the first index of cCharts once that array exists.
    ''' </summary>
    Private ActiveChart As Integer

    Private Redrawing As Boolean

    Private LayoutID As String
    Private LayoutLoaded As Boolean

    ''' <summary>
    ''' Each Suppress flag starts as False, so it takes effect only after being set to True and
    ''' stays in effect until it is set back to False.
    ''' </summary>
    Private SuppressNews As Boolean
    Private SuppressRedraw As Boolean
    Private SuppressScroll As Boolean
    Private SuppressLayoutChange As Boolean
    Public UsingIntradayCombo As Boolean
    Private SuppressWLClick As Boolean
    Private LabelIndex As Integer

    ''' <summary>
    ''' MovingStatus starts as False and both offsets start at 0; Single allows the offsets to hold
    ''' fractional values.
    ''' </summary>
    Private MovingStatus As Boolean
    Private xOffset As Single
    Private YOffset As Single

    'For use when status label is changed to store existing chart status values
    '--------------------------------------------------------------------------
    Public CodeBoxBackColour As Color
    ''' <summary>
    ''' Color is a structure, so these fields default to Color.Empty rather than Nothing, and
    ''' assigning one copies the value.
    ''' </summary>
    Public CodeBoxForeColour As Color
    '--------------------------------------------------------------------------

    Private mvarZoomed As Boolean

    ''' <summary>
    ''' An enum field defaults to the underlying value 0, whichever Lines.eLineModes member that is.
    ''' </summary>
    Private eDrawmode As Lines.eLineModes

    ''' <summary>
    ''' Starts as Nothing; nothing in these declarations ties its length to DrawingColours.
    ''' </summary>
    Private tsbColours() As ToolStripButton
    ''' <summary>
    ''' Holds twelve colours, indexed 0 to 11, and the array is built each time a form instance is
    ''' constructed.
    ''' </summary>
    Private DrawingColours() As Color = {Color.Black, Color.Red, Color.DarkRed, Color.Green, Color.DarkGreen, Color.Blue,
                                         Color.Navy, Color.Orange, Color.Purple, Color.Magenta, Color.Teal, Color.Gray}
    ''' <summary>
    ''' Defaults to Color.Empty, which does not equal any entry in DrawingColours, until a colour is
    ''' assigned.
    ''' </summary>
    Private SelectedColour As Color
End Class
