Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmIntraday
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	''' <summary>
	''' The WithEvents control fields are Nothing until InitializeComponent assigns them, so nothing
	''' in the constructor may touch a control before that call.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Disposing is False when called from the finalizer, and other managed objects may already
		' be gone then. For that reason the component list is released only on an explicit
		' Dispose, while the base call runs on both paths.
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' Windows Forms timers tick on the form's thread. A slow Tick handler freezes the window, and
	''' ticks from this timer and the other two never run at the same time.
	''' </summary>
	Public WithEvents TimerDDE As System.Windows.Forms.Timer
	Public WithEvents TimerImport As System.Windows.Forms.Timer
	Public WithEvents cmdStop As System.Windows.Forms.Button
	Public WithEvents cmdStart As System.Windows.Forms.Button
	Public WithEvents cmbFeed As System.Windows.Forms.ComboBox
	Public WithEvents TimerCollect As System.Windows.Forms.Timer
	Public WithEvents txtQTTicker As System.Windows.Forms.TextBox
	Public WithEvents cmdQTBackfillSingle As System.Windows.Forms.Button
	Public WithEvents cmbQTPortfolio As System.Windows.Forms.ComboBox
	Public WithEvents chkLogIncoming As System.Windows.Forms.CheckBox
	Public WithEvents cmdQTDefaults As System.Windows.Forms.Button
	Public WithEvents txtQTPort As System.Windows.Forms.TextBox
	Public WithEvents chkUpdateEOD As System.Windows.Forms.CheckBox
	Public WithEvents TabControl1 As System.Windows.Forms.TabControl
	Public WithEvents TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents TabPage3 As System.Windows.Forms.TabPage
	Public WithEvents TabPage4 As System.Windows.Forms.TabPage
	Public WithEvents TabQC As System.Windows.Forms.TabPage
	Public WithEvents TabIB As System.Windows.Forms.TabPage
	Public WithEvents TabMCast As System.Windows.Forms.TabPage
	Public WithEvents TabNetQuote As System.Windows.Forms.TabPage
	''' <summary>
	''' Unless SynchronizingObject is set, this component raises its events on a worker thread, so
	''' handlers that touch controls must marshal back to the form's thread.
	''' </summary>
	Public WithEvents FileSystemWatcher1 As System.IO.FileSystemWatcher
	Public WithEvents TabPage5 As System.Windows.Forms.TabPage
	Public WithEvents cmbYahooWL As System.Windows.Forms.ComboBox
	Public WithEvents Label34 As System.Windows.Forms.Label
	Public WithEvents Label33 As System.Windows.Forms.Label
	Public WithEvents Label32 As System.Windows.Forms.Label
	Public WithEvents txtSuffix As System.Windows.Forms.TextBox
	Public WithEvents txtYahooURL As System.Windows.Forms.TextBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents cmbWL As System.Windows.Forms.ComboBox
	Public WithEvents cmdCreateQTPFFrom As System.Windows.Forms.Button
	Public WithEvents cmdRescanQTPF As System.Windows.Forms.Button
	Public WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
	Public WithEvents tssStatus As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
	Public WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents IntradayHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents TimeAndDayFiltersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents AudioAlertsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents LiveScannerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents IntradaySettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
#End Region
#Region "Declarations"
	''' <summary>
	''' Declared without New, so it stays Nothing until a scanner form is assigned. Any use before
	''' then fails with a null reference.
	''' </summary>
	Private fLiveScan As Scanner.frmIntradayScanner
	
	' Debug mode logs and displays extra information
	Private DebugMode As Boolean
	
	' Intraday displays time according to current computer time, which is assumed to be
	' at a different timezone to the ASX. To get times to line up, an offset is added in.
	' This needs to be declared manually for each installation dependent on relative definition
	' between timezones
	Private HourOffset As Integer
	''' <summary>
	''' Both offsets default to 0 and are not bounded here. If they are added as described,
	''' HourOffset 2 and MinuteOffset 30 turn a computer time of 10:00 into 12:30.
	''' </summary>
	Private MinuteOffset As Integer
	
	' QT accepts connections on this range of port numbers (depending on which asset class is
	' configured on the terminal. Defined here is the number for share prices
	Const DefaultQTPort As Integer = 16239 'Medved
	''' <summary>
	''' Defaults to 0 until a feed is chosen.
	''' </summary>
	Private CurrentFeed As Integer
	
	''' <summary>
	''' Field initialisers run before the constructor body, so the shared log is read as it stands
	''' when the form object is created, before InitializeComponent and before the form loads. The
	''' same holds for cQT, cT and cDDET.
	''' </summary>
	Private BlankSettings As New Spacejock.clsSettings(SJVars.clsShared.cLog)
	
	' Set if the top line of the source file is #TICKER, rather than the standard
	' ASX format (acFrom Com software)
	Private SourceTickerCommandMode As Boolean
	
	' When an intraday file feed is active, and a file has been updated, is set to the
	' time of the last file read
	Private FILEFEEDLastReadTime As Date
	
	' Used for launching home page
	Const NQHome As String = "www.netquote.com.au"
	Const QTHome As String = "www.medved.net"
	Const XLHome As String = "www.microsoft.com"
	Const QCHome As String = "www.mechtrading.com"
	Const IBHome As String = "www.interactivebrokers.com"
	Const YHHome As String = "finance.yahoo.com"
	Const FileHome As String = ""
	
	' Used in ActivityIndicator
	Public NewData As Boolean
	
	' Local host name (used for IB)
	Private LocalHost As String
	
	''' <summary>
	''' Declared without New, so no QTImport events are handled until an instance is assigned.
	''' Assigning a new instance moves the Handles wiring to it and drops the old one.
	''' </summary>
	Public WithEvents QTImport As clsImportQT
	Private WithEvents cQT As New Spacejock.clsInternet(SJVars.clsShared.cLog)
	Private QTConnected As Boolean
	Private TotalMKTPending As Integer
	Private QTUpdateEOD As Boolean
	''' <summary>
	''' Declared without New, so it is Nothing until a Collection is created, and the same holds for
	''' QCQueue. Adding to either before then fails with a null reference.
	''' </summary>
	Private MKTColl As Collection
	
	' Excel
	Private XLFeedFile As String
	Private XLFeedSheet As String
	''' <summary>
	''' Typed as Object, so with Option Strict Off every member call on it is bound at run time. A
	''' misspelt member or a wrong argument shows up only when that line executes, not at compile
	''' time.
	''' </summary>
	Private m_objExcel As Object
	Private cT As New CompanyDB2.clsTickers
	
	' Netquote ticks
	Private NQPollCount As Integer
	
	' MKT update frequency
	Private MKTUpdateInterval As Integer
	
	' MKT process count
	Private MKTProcessQty As Integer
	
	' DDE
	Private cDDET As New CompanyDB2.clsTickers
	
	' QuoteCollector
	Private QCQueue As Collection
	
	' Feeds into the DDE import routine. Must match definition of clsImportDDE
	Private DDEHighs() As Double
	''' <summary>
	''' These arrays and DDEHighs have no bounds until ReDim, so each is Nothing before then. An
	''' index must name the same ticker in all six arrays, so resize them together with the same
	''' upper bound.
	''' </summary>
	Private DDELows() As Double
	Private DDEOpens() As Double
	Private DDECloses() As Double
	Private DDEVolumes() As Double
	Private DDEDates() As Date
	
	' Not sure where this is set
	Private SubtractIntradayVolume As Boolean
	
	' Used to intialise watchlist for Quote Collector and TimerCollect
	Dim WL As New WatchIndex.clsFilter
	
	' To fill missing intraday bars or rows
	Private IntradayPadding As Boolean
	''' <summary>
	''' Both lengths default to 0 until assigned.
	''' </summary>
	Private MaxCodeLen As Integer
	Private MinCodeLen As Integer
	
	' Used for DBSaving
	Private DoNotOverwritePrices As Boolean
	''' <summary>
	''' Until assigned, this holds the default Date, midnight on 1 January of year 1, so any
	''' comparison against it passes every real date.
	''' </summary>
	Private DateCutoff As Date
	Private DoNotAddNewCompanies As Boolean
#End Region
	
End Class
