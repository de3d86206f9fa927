Partial Class frmWindow
    Inherits System.Windows.Forms.Form

    Private WithEvents mnuWatchLists As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuAddToWatch As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _mnuAddToWatch_1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuMoveToWatch As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents _mnuMoveToWatch_1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuRemoveFromWatch As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuRemoveFromAllWatch As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuAddToIndex As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuPrices As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuAddPrice As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuViewPrice As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuRemovePriceBar As System.Windows.Forms.ToolStripMenuItem

    Private WithEvents mnuStockSplit As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents pbar444 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuErasePriceData As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuDeleteThisStock As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents pbarmain4 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuAddNews As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMyNotes As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuResetFloat As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuAddChart As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuRemoveChart As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ctxFloatWin As System.Windows.Forms.ContextMenuStrip
    Private WithEvents tsmSetFloatWinHeight As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmSetFloatWinWidth As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tsmSetFloatWinBold As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuLogScale As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuShowVolume As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuShowColourVolume As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuShowMAVolume As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuGridLinesOverlay As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ViewCompanyDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuExport As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuExportEOD As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuExportUDI As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents pbbar1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuMainSave As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents pbbar2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuBackfill As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuImportIntraday As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ctxFormulaMenu As System.Windows.Forms.ContextMenuStrip
    Private WithEvents mnuChooseFormula As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuBuildFormula As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuEditFunctions As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSaveFormula As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSaveFormulaAs As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PanelPickDates As System.Windows.Forms.Panel
    Private WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Private WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Private WithEvents cmdHideDatePicker As System.Windows.Forms.Button
    Private WithEvents TableLayout1And2 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents cmdHide1and2 As System.Windows.Forms.Button
    Private WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents TextBox1 As System.Windows.Forms.TextBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents TableLayout3And4 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents txtFormula4 As System.Windows.Forms.TextBox
    Private WithEvents lblFormula3 As System.Windows.Forms.Label
    Private WithEvents txtFormula3 As System.Windows.Forms.TextBox
    Private WithEvents lblFormula4 As System.Windows.Forms.Label

    Private WithEvents NewsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
