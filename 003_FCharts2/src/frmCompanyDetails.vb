' Declares a Windows Forms dialog as a partial class: its Dispose override, fields for its
' buttons, text boxes, tab pages, menu and status bar, the events it exposes to listeners, and a
' few fields holding the current company code and selected tab. Controls declared WithEvents can
' have their events handled through Handles clauses. Dispose releases the designer's component
' container before the base form cleans up.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32
Imports Importer
Imports Portfolio
Imports CompanyDB2
Imports PriceDB2
Imports Formulae
Imports Parser
Imports WatchIndex
Imports Charting
Imports News

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmCompanyDetails
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Managed cleanup runs only when Disposing is True, meaning Dispose was called explicitly.
        ' A False value means the call came from finalization, where other managed objects must
        ' not be touched.
        If Disposing Then
            ' A Static local keeps its value between calls, so the flag stays True after the first
            ' explicit dispose of the same form.
            Static fTerminateCalled As Boolean
            If Not fTerminateCalled Then
                fTerminateCalled = True
            End If
            ' The container can be Nothing when the form holds no non-visual components, so it is
            ' checked before being disposed.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths, so the form's handle and child controls are released
        ' however Dispose is reached.
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' The tooltip is not declared WithEvents because nothing handles its events; it only supplies
    ''' hover text for other controls.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The buttons below are WithEvents, which lets their Click handlers bind by a Handles clause.
    ''' </summary>
    Public WithEvents cmdCancel As System.Windows.Forms.Button
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents txtCompanyTitle As System.Windows.Forms.TextBox
    Public WithEvents cmdNextHolding As System.Windows.Forms.Button
    Public WithEvents cmdPrevHolding As System.Windows.Forms.Button
    Public WithEvents cmdSaveandExit As System.Windows.Forms.Button
    Public WithEvents txtCalcBreakeven As System.Windows.Forms.TextBox
    Public WithEvents txtMultiplier As System.Windows.Forms.TextBox
    Public WithEvents txtBreakEven As System.Windows.Forms.TextBox
    Public WithEvents txtTargetBuy As System.Windows.Forms.TextBox
    Public WithEvents cmdSaveAsDefaultStoploss As System.Windows.Forms.Button
    Public WithEvents cmdUseDefaultStoplossFormula As System.Windows.Forms.Button
    Public WithEvents txtStopLoss As System.Windows.Forms.TextBox
    Public WithEvents cmdUseStoplossFormula As System.Windows.Forms.Button
    Public WithEvents txtStoplossformula As System.Windows.Forms.TextBox
    Public WithEvents lblstoploss As System.Windows.Forms.Label
    ''' <summary>
    ''' The stoploss controls above are grouped on this panel, so they can be shown, hidden or moved
    ''' together.
    ''' </summary>
    Public WithEvents frameStoploss As System.Windows.Forms.Panel
    Public WithEvents _Label3_0 As System.Windows.Forms.Label
    Public WithEvents lblPriceEa As System.Windows.Forms.Label
    Public WithEvents _Label3_1 As System.Windows.Forms.Label
    Public WithEvents lblLastClose As System.Windows.Forms.Label
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents txtSellLine As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The TabControl holds the pages declared below, and the page in front determines which set of
    ''' fields the user is editing.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabIndices As System.Windows.Forms.TabPage
    Friend WithEvents TabComments As System.Windows.Forms.TabPage
    Friend WithEvents tabOptions As System.Windows.Forms.TabPage
    Friend WithEvents TabFundamentals As System.Windows.Forms.TabPage
    Friend WithEvents TabHoldings As System.Windows.Forms.TabPage
    Friend WithEvents TabWatch As System.Windows.Forms.TabPage
    Friend WithEvents Label39 As System.Windows.Forms.Label
    ''' <summary>
    ''' In a CheckedListBox each item carries its own check state, so one list can show several
    ''' watch-list memberships at once.
    ''' </summary>
    Friend WithEvents ListWatch As System.Windows.Forms.CheckedListBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmImportFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmListView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmSectorList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsmImportTransactions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmExportTransactions As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The status strip hosts a text label and a progress bar for reporting progress during longer
    ''' operations.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tssStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tabNews As System.Windows.Forms.TabPage
    Friend WithEvents colDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents colNews As System.Windows.Forms.ColumnHeader
    Friend WithEvents tsmTransactions As System.Windows.Forms.ToolStripMenuItem
#End Region 

    'Event declaration
    Public Event ApplyChanges As ApplyChangesEventHandler
    ''' <summary>
    ''' Listeners subscribe with AddHandler or WithEvents, and the handler signature is fixed by
    ''' each event's delegate type.
    ''' </summary>
    Public Event ClosedForm As ClosedFormEventHandler
    Public Event ShowListView As ShowListViewEventHandler
    Public Event EditWatchLists As EditWatchListsEventHandler
    Public Event ShowTrans As ShowTransEventHandler

    'searchable databases

    Dim chkIndex() As CheckBox

    ''' <summary>
    ''' Holds the code of the company being shown, and starts as Nothing until assigned.
    ''' </summary>
    Public CurrentCode As String

    ''' <summary>
    ''' Stores the selected tab index as an Integer, which defaults to 0, the first page.
    ''' </summary>
    Private CurrentTab As Integer

    'record the defaultstoplossformula to see if has been changed
    Private ChangedDefaultStoplossFormula As String

End Class
