' Declares the main window's menu items, buttons, check boxes, combo box and labels as WithEvents
' fields, followed by private form-level fields that keep their values for the life of the form.
' Nothing here runs on its own. Each Boolean starts False, each Integer starts at zero, and each
' object reference starts as Nothing until some code assigns it, so the first reader of any of
' these fields sees those defaults.
Option Explicit On
Imports System.ComponentModel
Imports Microsoft.VisualBasic.FileIO
Imports Spacejock
Imports System.Math

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Because these controls are declared WithEvents, any method in the class can attach to their
    ''' events with a Handles clause. Assigning a different control to one of these fields moves
    ''' those handlers to the new instance automatically.
    ''' </summary>
    Friend WithEvents LargeIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowToolbarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditWatchlistsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateEditIndexesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CleanupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteAllCompaniesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteAllTransactionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AutoShowSettings As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents RepeatToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveImagesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportUDIsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportScanFormulaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatabaseTitleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelMainControls As System.Windows.Forms.Panel
    Friend WithEvents cmbCode As System.Windows.Forms.ComboBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents cmdImportExport As System.Windows.Forms.Button
    Friend WithEvents cmdPortfolio As System.Windows.Forms.Button
    Friend WithEvents cmdEditCompany As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdShow As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' This is a TextBox, so any delay typed here arrives as text. It has to be parsed into a
    ''' number before it can be used in timing arithmetic, and empty or non-numeric input has to be
    ''' allowed for.
    ''' </summary>
    Friend WithEvents txtDelayNew As System.Windows.Forms.TextBox
    Friend WithEvents chkExportCharts As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintCharts As System.Windows.Forms.CheckBox
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdPrev As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdTradeTester As System.Windows.Forms.Button
    Friend WithEvents cmdListView As System.Windows.Forms.Button
    Friend WithEvents cmdIntraday As System.Windows.Forms.Button
    Friend WithEvents cmdScanner As System.Windows.Forms.Button
    Friend WithEvents cmdAutoNext As System.Windows.Forms.Button
    Friend WithEvents cmdAutoPrev As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDrawing As System.Windows.Forms.CheckBox
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents NewsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PriceAdjustmentsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PriceCleanupToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents lblVersion As System.Windows.Forms.Label
#End Region

    '=================================================================================
    Private RegHidden As Boolean
    Private SuppressRedraw As Boolean 'if TRUE don't keep calling draw sub
    ''' <summary>
    ''' This reference starts as Nothing, so reading a member through it before it has been assigned
    ''' raises a NullReferenceException.
    ''' </summary>
    Private CurrentWindow As frmWindow
    Private RefreshTimerInterval As Integer
    Private PrinterSelected As Boolean
    ''' <summary>
    ''' This also starts as Nothing. It is a separate field from the PrinterSelected flag above, so
    ''' the two agree only while the code that changes one also updates the other.
    ''' </summary>
    Private AutoPrinterSettings As Printing.PrinterSettings
    Private Splash As frmSplashSE
    Private UnderMin As Boolean
    Private AutoNextOn As Boolean
    Private AutoPreviousOn As Boolean
    ''' <summary>
    ''' This counter and DelaySeconds below both start at zero. Any comparison between them holds
    ''' from the first read without explicit initialisation.
    ''' </summary>
    Private TimerCount As Integer
    Private DelaySeconds As Integer
    ''' <summary>
    ''' This is the only Public field among these form-level fields. Code outside the class can read
    ''' and set it directly, unlike the Private flags around it.
    ''' </summary>
    Public ShutDown As Boolean
    Private SuppressZoomMode As Boolean
    Private SuppressComboEvents As Boolean
    Private SuppressScroll As Boolean
    Private ShowingIntradayCombo As Boolean
    ''' <summary>
    ''' This field is typed to frmIntraday in the Intraday namespace and is Nothing until a form
    ''' instance is assigned. Check it before calling members through it.
    ''' </summary>
    Private IForm As Intraday.frmIntraday
    Private CurrentlyRefreshingData As Boolean
End Class
'=================================================================================
