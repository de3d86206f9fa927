Partial Public Class frmWindow
    Inherits System.Windows.Forms.Form

#Region "Dims and setup"
    <DebuggerStepThrough()> Private Sub InitializeComponent()

        components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWindow))
        Me.PanelCharts = New System.Windows.Forms.Panel()
        Me.TableLayoutFixedScale = New System.Windows.Forms.TableLayoutPanel()
        Me.chkFixedScale = New System.Windows.Forms.CheckBox()
        Me.txtFixedUpper = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdToggleFixedScale = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFixedLower = New System.Windows.Forms.TextBox()
        Me.cmdApplyFixedScale = New System.Windows.Forms.Button()
        Me.SplitterWL = New System.Windows.Forms.Splitter()
        Me.chkboxWL = New System.Windows.Forms.CheckedListBox()
        Me.TableLayout1And2 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtFormula2 = New System.Windows.Forms.TextBox()
        Me.ctxFormulaMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuChooseFormula = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBuildFormula = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditFunctions = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveFormula = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveFormulaAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblFormula1 = New System.Windows.Forms.Label()
        Me.cmdHide1and2 = New System.Windows.Forms.Button()
        Me.txtFormula1 = New System.Windows.Forms.TextBox()
        Me.lblFormula2 = New System.Windows.Forms.Label()
        Me.chkSeq12 = New System.Windows.Forms.CheckBox()
        Me.TableLayout3And4 = New System.Windows.Forms.TableLayoutPanel()
        Me.chkSeq34 = New System.Windows.Forms.CheckBox()
        Me.cmdHide3and4 = New System.Windows.Forms.Button()
        Me.txtFormula4 = New System.Windows.Forms.TextBox()
        Me.lblFormula3 = New System.Windows.Forms.Label()
        Me.txtFormula3 = New System.Windows.Forms.TextBox()
        Me.lblFormula4 = New System.Windows.Forms.Label()
        Me.PanelDrawing = New System.Windows.Forms.Panel()
        Me.ToolStripDrawing = New System.Windows.Forms.ToolStrip()
        Me.tsbDrawInfinite = New System.Windows.Forms.ToolStripButton()
        Me.tsbDrawLine = New System.Windows.Forms.ToolStripButton()
        Me.tsbDrawLSQR = New System.Windows.Forms.ToolStripButton()
        Me.tsbDrawPitchfork = New System.Windows.Forms.ToolStripButton()
        Me.tsbDrawParallel = New System.Windows.Forms.ToolStripButton()
        Me.tsbDrawParallelFixed = New System.Windows.Forms.ToolStripButton()
        Me.tsbDrawFib = New System.Windows.Forms.ToolStripButton()
        Me.tsbDrawHFib = New System.Windows.Forms.ToolStripButton()
        Me.tsbDrawFan = New System.Windows.Forms.ToolStripButton()
        Me.tsbDrawBox = New System.Windows.Forms.ToolStripButton()
        Me.tsbDrawCircle = New System.Windows.Forms.ToolStripButton()
        Me.tsbDrawOval = New System.Windows.Forms.ToolStripButton()
        Me.tsbDrawArc = New System.Windows.Forms.ToolStripButton()
        Me.tsbDrawPeak = New System.Windows.Forms.ToolStripButton()
        Me.tsbDrawTrough = New System.Windows.Forms.ToolStripButton()
        Me.tsbDrawTargets = New System.Windows.Forms.ToolStripButton()
        Me.tsbDrawText = New System.Windows.Forms.ToolStripButton()
        Me.tsbFibSetup = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsbDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdToggleDrawing = New System.Windows.Forms.Button()
        Me.TableLayouts = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdHideLayoutsPanel = New System.Windows.Forms.Button()
        Me.cmbLayouts = New System.Windows.Forms.ComboBox()
        Me.cmdSaveLayout = New System.Windows.Forms.Button()
        Me.cmdNewLayout = New System.Windows.Forms.Button()
        Me.cmdDeleteLayout = New System.Windows.Forms.Button()
        Me.PanelPickDates = New System.Windows.Forms.Panel()
        Me.cmdHideDatePicker = New System.Windows.Forms.Button()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.HScroll1 = New System.Windows.Forms.HScrollBar()
        Me.TableLayoutHolding = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdShowTrans = New System.Windows.Forms.Button()
        Me.cmdToggleHolding = New System.Windows.Forms.Button()
        Me.cmdCompany = New System.Windows.Forms.Button()
        Me.lblHolding = New System.Windows.Forms.Label()
        Me.TableLayoutStatusbar = New System.Windows.Forms.TableLayoutPanel()
        Me.cmdToggleFormulae = New System.Windows.Forms.Button()
        Me.picTickDetails = New System.Windows.Forms.Panel()
        Me.picStatus = New System.Windows.Forms.PictureBox()
        Me.TableLayoutControls = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbCode = New System.Windows.Forms.ComboBox()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdShow = New System.Windows.Forms.Button()
        Me.cmdPrev = New System.Windows.Forms.Button()
        Me.cmbTitles = New System.Windows.Forms.ComboBox()
        Me.cmbFrequency = New System.Windows.Forms.ComboBox()
        Me.cmbSpan = New System.Windows.Forms.ComboBox()
        Me.chkZoomed = New System.Windows.Forms.CheckBox()
        Me.cmbRating = New System.Windows.Forms.ComboBox()
        Me.cmbWatchList = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.ctxMain = New System.Windows.Forms.ContextMenuStrip(components)
        Me.mnuMainChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLineChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOHLC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCandles = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuBlackAndWhite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHLC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuThickPriceBars = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHollowCandles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHeikinAshi = New System.Windows.Forms.ToolStripMenuItem()
        Me.UseBWCandlesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCandleCenter = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepProCharts = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPFInt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGannSwing = New System.Windows.Forms.ToolStripMenuItem()
        Me.GannSwingnoTextLabelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRenko = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKagi = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEstimateEMA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFlipChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndicatorCharts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAccDist = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAroon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAroonOsc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuATR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCandleStickMA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCHO = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoneyFlow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCCI = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCoppock = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDTChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBullBear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFI = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGuppyMMA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMACD = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuZMACD = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMACDColour = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMomentum = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu3WayMom = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoneyFlowIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOBV = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedVsGreenCandlesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRSI = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRSIVOL = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStochastics = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSlowSto = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVolume = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPercentR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPercentRReversed = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVolatilityChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmUDICharts = New System.Windows.Forms.ToolStripMenuItem()
        Me.NadaToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLogScale = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMovingAvg = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainEMA1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainEMA2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainEMA3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEMAALLOverlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDefineEMAOffset = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOffsetEMA = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepSMA = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMainSMA1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainSMA2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainSMA3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainAllSMA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOffsetSMA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDefineSMAOffset = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepWMA = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMainWMA1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainWMA2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainWMA3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainAllWMA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOffsetWMA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDefineWMAOffset = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndicatorOverlays = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTradingBands1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTradingBands2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTradingBands3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAccDistOverlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuATROverlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainBollinger = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDarvasOverlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSwingChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMMA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainHilo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLSQROverlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOBVOverlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOBVwithMA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParabolicSAR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRSIOverlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVolatility = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuShowVolume = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowColourVolume = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowMAVolume = New System.Windows.Forms.ToolStripMenuItem()
        Me.pbarCompare = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCompareWithSector = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCompareTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLineOverlays = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSupResLines = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCBL = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTrendLines = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTargetBuyLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTargetSellLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStopLossLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPaidLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBreakevenLine = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowPaidLines = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPivot = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowCountbackLines = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOtherOverlays = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu1and2Indicators = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu3and4indicators = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowShortOrLong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowGainUsingClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuShowGainUsingTypical = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExDivDate = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransactionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUDIs = New System.Windows.Forms.ToolStripMenuItem()
        Me.NadaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuickSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainPlain = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndicatorSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UDISettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sepLayouts = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLayoutMain = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveCurrentLayout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveLayoutAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRenameLayout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pbarx2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWatchLists = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddToWatch = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuAddToWatch_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMoveToWatch = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuMoveToWatch_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemoveFromWatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemoveFromAllWatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.EditWatchlistsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddToIndex = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrices = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddPrice = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewPrice = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemovePriceBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStockSplit = New System.Windows.Forms.ToolStripMenuItem()
        Me.pbar444 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuErasePriceData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeleteThisStock = New System.Windows.Forms.ToolStripMenuItem()
        Me.pbbar2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuBackfill = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuImportIntraday = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditPriceDataInSpreadsheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAnnouncements = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFundamentals = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuickQuote = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDataSheet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainRawData = New System.Windows.Forms.ToolStripMenuItem()
        Me.pbbar5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuDefineSector = New System.Windows.Forms.ToolStripMenuItem()
        Me.pbbar3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewCompanyDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportEOD = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllDataToEODIntradayFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExportUDI = New System.Windows.Forms.ToolStripMenuItem()
        Me.pbbar1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMainSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyChartToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyAllChartsToClipboadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CopyPriceDataToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PriceAndIndicatorDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.pbarmain4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAddNews = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMyNotes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuResetFloat = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowInfoBarsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Show12FormulaBoxesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Show34FormulaBoxesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowStatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowDatePickerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowLayoutsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowDrawingToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowHoldingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowWatchlistsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowFixedScaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGridLinesOverlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.DateAxisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DrawPriceAxisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllOfTheAboveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAddChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRemoveChart = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintAllChartsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxFloatWin = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmSetFloatWinHeight = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSetFloatWinWidth = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmSetFloatWinBold = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PanelCharts.SuspendLayout()
        Me.TableLayoutFixedScale.SuspendLayout()
        Me.TableLayout1And2.SuspendLayout()
        Me.ctxFormulaMenu.SuspendLayout()
        Me.TableLayout3And4.SuspendLayout()
        Me.PanelDrawing.SuspendLayout()
        Me.ToolStripDrawing.SuspendLayout()
        Me.TableLayouts.SuspendLayout()
        Me.PanelPickDates.SuspendLayout()
        Me.TableLayoutHolding.SuspendLayout()
        Me.TableLayoutStatusbar.SuspendLayout()
        Me.picTickDetails.SuspendLayout()
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutControls.SuspendLayout()
        Me.ctxMain.SuspendLayout()
        Me.ctxFloatWin.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelCharts
        '
        Me.PanelCharts.BackColor = System.Drawing.Color.Transparent
        Me.PanelCharts.Controls.Add(Me.TableLayoutFixedScale)
        Me.PanelCharts.Controls.Add(Me.SplitterWL)
        Me.PanelCharts.Controls.Add(Me.chkboxWL)
        Me.PanelCharts.Controls.Add(Me.TableLayout1And2)
        Me.PanelCharts.Controls.Add(Me.TableLayout3And4)
        Me.PanelCharts.Controls.Add(Me.PanelDrawing)
        Me.PanelCharts.Controls.Add(Me.TableLayouts)
        Me.PanelCharts.Controls.Add(Me.PanelPickDates)
        Me.PanelCharts.Controls.Add(Me.HScroll1)
        Me.PanelCharts.Controls.Add(Me.TableLayoutHolding)
        Me.PanelCharts.Controls.Add(Me.TableLayoutStatusbar)
        Me.PanelCharts.Controls.Add(Me.TableLayoutControls)
        Me.PanelCharts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelCharts.Location = New System.Drawing.Point(0, 0)
        Me.PanelCharts.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelCharts.Name = "PanelCharts"
        Me.PanelCharts.Padding = New System.Windows.Forms.Padding(2)
        Me.PanelCharts.Size = New System.Drawing.Size(958, 503)
        Me.PanelCharts.TabIndex = 58
        Me.PanelCharts.Visible = False
        '
        'TableLayoutFixedScale
        '
        Me.TableLayoutFixedScale.ColumnCount = 7
        Me.TableLayoutFixedScale.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutFixedScale.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutFixedScale.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutFixedScale.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutFixedScale.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutFixedScale.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutFixedScale.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 85.0!))
        Me.TableLayoutFixedScale.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutFixedScale.Controls.Add(Me.chkFixedScale, 5, 0)
        Me.TableLayoutFixedScale.Controls.Add(Me.txtFixedUpper, 4, 0)
        Me.TableLayoutFixedScale.Controls.Add(Me.Label3, 3, 0)
        Me.TableLayoutFixedScale.Controls.Add(Me.cmdToggleFixedScale, 0, 0)
        Me.TableLayoutFixedScale.Controls.Add(Me.Label2, 1, 0)
        Me.TableLayoutFixedScale.Controls.Add(Me.txtFixedLower, 2, 0)
        Me.TableLayoutFixedScale.Controls.Add(Me.cmdApplyFixedScale, 6, 0)
        Me.TableLayoutFixedScale.Location = New System.Drawing.Point(93, 392)
        Me.TableLayoutFixedScale.Name = "TableLayoutFixedScale"
        Me.TableLayoutFixedScale.RowCount = 1
        Me.TableLayoutFixedScale.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutFixedScale.Size = New System.Drawing.Size(790, 31)
        Me.TableLayoutFixedScale.TabIndex = 62
        '
        'chkFixedScale
        '
        Me.chkFixedScale.AutoSize = True
        Me.chkFixedScale.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkFixedScale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkFixedScale.Location = New System.Drawing.Point(558, 3)
        Me.chkFixedScale.Name = "chkFixedScale"
        Me.chkFixedScale.Size = New System.Drawing.Size(144, 25)
        Me.chkFixedScale.TabIndex = 64
        Me.chkFixedScale.Text = "Fix Price Scale"
        Me.chkFixedScale.UseVisualStyleBackColor = True
        '
        'txtFixedUpper
        '
        Me.txtFixedUpper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFixedUpper.Location = New System.Drawing.Point(373, 3)
        Me.txtFixedUpper.Name = "txtFixedUpper"
        Me.txtFixedUpper.Size = New System.Drawing.Size(179, 22)
        Me.txtFixedUpper.TabIndex = 40
        '
        'Label3
        '
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Location = New System.Drawing.Point(293, 3)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(3)
        Me.Label3.Size = New System.Drawing.Size(74, 25)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "Upper:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdToggleFixedScale
        '
        Me.cmdToggleFixedScale.AutoSize = True
        Me.cmdToggleFixedScale.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdToggleFixedScale.BackColor = System.Drawing.SystemColors.Control
        Me.cmdToggleFixedScale.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdToggleFixedScale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdToggleFixedScale.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdToggleFixedScale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdToggleFixedScale.Location = New System.Drawing.Point(1, 1)
        Me.cmdToggleFixedScale.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdToggleFixedScale.Name = "cmdToggleFixedScale"
        Me.cmdToggleFixedScale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdToggleFixedScale.Size = New System.Drawing.Size(23, 29)
        Me.cmdToggleFixedScale.TabIndex = 36
        Me.cmdToggleFixedScale.Text = "-"
        Me.cmdToggleFixedScale.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Location = New System.Drawing.Point(28, 3)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(3)
        Me.Label2.Size = New System.Drawing.Size(74, 25)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Lower:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFixedLower
        '
        Me.txtFixedLower.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFixedLower.Location = New System.Drawing.Point(108, 3)
        Me.txtFixedLower.Name = "txtFixedLower"
        Me.txtFixedLower.Size = New System.Drawing.Size(179, 22)
        Me.txtFixedLower.TabIndex = 38
        '
        'cmdApplyFixedScale
        '
        Me.cmdApplyFixedScale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdApplyFixedScale.Location = New System.Drawing.Point(708, 3)
        Me.cmdApplyFixedScale.Name = "cmdApplyFixedScale"
        Me.cmdApplyFixedScale.Size = New System.Drawing.Size(79, 25)
        Me.cmdApplyFixedScale.TabIndex = 41
        Me.cmdApplyFixedScale.Text = "Apply"
        Me.cmdApplyFixedScale.UseVisualStyleBackColor = True
        '
        'SplitterWL
        '
        Me.SplitterWL.Location = New System.Drawing.Point(2, 2)
        Me.SplitterWL.Name = "SplitterWL"
        Me.SplitterWL.Size = New System.Drawing.Size(3, 499)
        Me.SplitterWL.TabIndex = 60
        Me.SplitterWL.TabStop = False
        '
        'chkboxWL
        '
        Me.chkboxWL.CheckOnClick = True
        Me.chkboxWL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkboxWL.FormattingEnabled = True
        Me.chkboxWL.Location = New System.Drawing.Point(769, 113)
        Me.chkboxWL.Name = "chkboxWL"
        Me.chkboxWL.Size = New System.Drawing.Size(134, 137)
        Me.chkboxWL.Sorted = True
        Me.chkboxWL.TabIndex = 59
        Me.chkboxWL.ThreeDCheckBoxes = True
        '
        'TableLayout1And2
        '
        Me.TableLayout1And2.AutoSize = True
        Me.TableLayout1And2.ColumnCount = 6
        Me.TableLayout1And2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayout1And2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayout1And2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayout1And2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayout1And2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayout1And2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayout1And2.Controls.Add(Me.txtFormula2, 5, 0)
        Me.TableLayout1And2.Controls.Add(Me.lblFormula1, 2, 0)
        Me.TableLayout1And2.Controls.Add(Me.cmdHide1and2, 0, 0)
        Me.TableLayout1And2.Controls.Add(Me.txtFormula1, 3, 0)
        Me.TableLayout1And2.Controls.Add(Me.lblFormula2, 4, 0)
        Me.TableLayout1And2.Controls.Add(Me.chkSeq12, 1, 0)
        Me.TableLayout1And2.Location = New System.Drawing.Point(22, 64)
        Me.TableLayout1And2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayout1And2.Name = "TableLayout1And2"
        Me.TableLayout1And2.RowCount = 1
        Me.TableLayout1And2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayout1And2.Size = New System.Drawing.Size(678, 30)
        Me.TableLayout1And2.TabIndex = 56
        Me.TableLayout1And2.Visible = False
        '
        'txtFormula2
        '
        Me.txtFormula2.AcceptsReturn = True
        Me.txtFormula2.BackColor = System.Drawing.SystemColors.Window
        Me.txtFormula2.ContextMenuStrip = Me.ctxFormulaMenu
        Me.txtFormula2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFormula2.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtFormula2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFormula2.Location = New System.Drawing.Point(394, 2)
        Me.txtFormula2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtFormula2.MaxLength = 0
        Me.txtFormula2.Name = "txtFormula2"
        Me.txtFormula2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFormula2.Size = New System.Drawing.Size(281, 22)
        Me.txtFormula2.TabIndex = 34
        Me.txtFormula2.WordWrap = False
        '
        'ctxFormulaMenu
        '
        Me.ctxFormulaMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuChooseFormula, Me.mnuBuildFormula, Me.mnuEditFunctions, Me.ToolStripMenuItem2, Me.mnuSaveFormula, Me.mnuSaveFormulaAs})
        Me.ctxFormulaMenu.Name = "ctxFormulaMenu"
        Me.ctxFormulaMenu.Size = New System.Drawing.Size(264, 148)
        '
        'mnuChooseFormula
        '
        Me.mnuChooseFormula.Name = "mnuChooseFormula"
        Me.mnuChooseFormula.Size = New System.Drawing.Size(263, 24)
        Me.mnuChooseFormula.Text = "Choose Formula"
        '
        'mnuBuildFormula
        '
        Me.mnuBuildFormula.Name = "mnuBuildFormula"
        Me.mnuBuildFormula.Size = New System.Drawing.Size(263, 24)
        Me.mnuBuildFormula.Text = "Write Formula"
        '
        'mnuEditFunctions
        '
        Me.mnuEditFunctions.Name = "mnuEditFunctions"
        Me.mnuEditFunctions.Size = New System.Drawing.Size(263, 24)
        Me.mnuEditFunctions.Text = "Edit User-Defined Functions"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(263, 24)
        Me.ToolStripMenuItem2.Text = "Edit User Defined Indicators"
        '
        'mnuSaveFormula
        '
        Me.mnuSaveFormula.Name = "mnuSaveFormula"
        Me.mnuSaveFormula.Size = New System.Drawing.Size(263, 24)
        Me.mnuSaveFormula.Text = "Save Formula"
        '
        'mnuSaveFormulaAs
        '
        Me.mnuSaveFormulaAs.Name = "mnuSaveFormulaAs"
        Me.mnuSaveFormulaAs.Size = New System.Drawing.Size(263, 24)
        Me.mnuSaveFormulaAs.Text = "Save Formula As..."
        '
        'lblFormula1
        '
        Me.lblFormula1.BackColor = System.Drawing.Color.Transparent
        Me.lblFormula1.ContextMenuStrip = Me.ctxFormulaMenu
        Me.lblFormula1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFormula1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFormula1.Font = New System.Drawing.Font("Wingdings", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblFormula1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblFormula1.Image = My.Resources.Resources._1
        Me.lblFormula1.Location = New System.Drawing.Point(53, 0)
        Me.lblFormula1.MinimumSize = New System.Drawing.Size(21, 26)
        Me.lblFormula1.Name = "lblFormula1"
        Me.lblFormula1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormula1.Size = New System.Drawing.Size(21, 30)
        Me.lblFormula1.TabIndex = 38
        Me.lblFormula1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdHide1and2
        '
        Me.cmdHide1and2.AutoSize = True
        Me.cmdHide1and2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdHide1and2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdHide1and2.Location = New System.Drawing.Point(1, 1)
        Me.cmdHide1and2.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdHide1and2.MinimumSize = New System.Drawing.Size(23, 26)
        Me.cmdHide1and2.Name = "cmdHide1and2"
        Me.cmdHide1and2.Size = New System.Drawing.Size(23, 28)
        Me.cmdHide1and2.TabIndex = 39
        Me.cmdHide1and2.Text = "-"
        Me.cmdHide1and2.UseVisualStyleBackColor = True
        '
        'txtFormula1
        '
        Me.txtFormula1.AcceptsReturn = True
        Me.txtFormula1.BackColor = System.Drawing.SystemColors.Window
        Me.txtFormula1.ContextMenuStrip = Me.ctxFormulaMenu
        Me.txtFormula1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFormula1.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtFormula1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFormula1.Location = New System.Drawing.Point(80, 2)
        Me.txtFormula1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtFormula1.MaxLength = 0
        Me.txtFormula1.Name = "txtFormula1"
        Me.txtFormula1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFormula1.Size = New System.Drawing.Size(281, 22)
        Me.txtFormula1.TabIndex = 33
        Me.txtFormula1.WordWrap = False
        '
        'lblFormula2
        '
        Me.lblFormula2.BackColor = System.Drawing.Color.Transparent
        Me.lblFormula2.ContextMenuStrip = Me.ctxFormulaMenu
        Me.lblFormula2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFormula2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFormula2.Font = New System.Drawing.Font("Wingdings", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblFormula2.ForeColor = System.Drawing.Color.Red
        Me.lblFormula2.Image = My.Resources.Resources._2
        Me.lblFormula2.Location = New System.Drawing.Point(367, 0)
        Me.lblFormula2.MinimumSize = New System.Drawing.Size(21, 26)
        Me.lblFormula2.Name = "lblFormula2"
        Me.lblFormula2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormula2.Size = New System.Drawing.Size(21, 30)
        Me.lblFormula2.TabIndex = 37
        Me.lblFormula2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkSeq12
        '
        Me.chkSeq12.AutoSize = True
        Me.chkSeq12.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkSeq12.Checked = True
        Me.chkSeq12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSeq12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkSeq12.Location = New System.Drawing.Point(23, 3)
        Me.chkSeq12.Name = "chkSeq12"
        Me.chkSeq12.Padding = New System.Windows.Forms.Padding(5, 1, 1, 1)
        Me.chkSeq12.Size = New System.Drawing.Size(24, 24)
        Me.chkSeq12.TabIndex = 40
        Me.chkSeq12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.chkSeq12, "When checked, entries and exits alternate. When unticked, every one is shown.")
        Me.chkSeq12.UseVisualStyleBackColor = True
        '
        'TableLayout3And4
        '
        Me.TableLayout3And4.AutoSize = True
        Me.TableLayout3And4.ColumnCount = 6
        Me.TableLayout3And4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayout3And4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayout3And4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayout3And4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayout3And4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayout3And4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayout3And4.Controls.Add(Me.chkSeq34, 0, 0)
        Me.TableLayout3And4.Controls.Add(Me.cmdHide3and4, 0, 0)
        Me.TableLayout3And4.Controls.Add(Me.txtFormula4, 5, 0)
        Me.TableLayout3And4.Controls.Add(Me.lblFormula3, 2, 0)
        Me.TableLayout3And4.Controls.Add(Me.txtFormula3, 3, 0)
        Me.TableLayout3And4.Controls.Add(Me.lblFormula4, 4, 0)
        Me.TableLayout3And4.Location = New System.Drawing.Point(36, 113)
        Me.TableLayout3And4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayout3And4.Name = "TableLayout3And4"
        Me.TableLayout3And4.RowCount = 1
        Me.TableLayout3And4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayout3And4.Size = New System.Drawing.Size(538, 30)
        Me.TableLayout3And4.TabIndex = 57
        Me.TableLayout3And4.Visible = False
        '
        'chkSeq34
        '
        Me.chkSeq34.AutoSize = True
        Me.chkSeq34.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkSeq34.Checked = True
        Me.chkSeq34.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSeq34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkSeq34.Location = New System.Drawing.Point(23, 3)
        Me.chkSeq34.Name = "chkSeq34"
        Me.chkSeq34.Padding = New System.Windows.Forms.Padding(5, 1, 1, 1)
        Me.chkSeq34.Size = New System.Drawing.Size(24, 24)
        Me.chkSeq34.TabIndex = 44
        Me.chkSeq34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.chkSeq34, "When checked, entries and exits alternate. When unticked, every one is shown.")
        Me.chkSeq34.UseVisualStyleBackColor = True
        '
        'cmdHide3and4
        '
        Me.cmdHide3and4.AutoSize = True
        Me.cmdHide3and4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdHide3and4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdHide3and4.Location = New System.Drawing.Point(1, 1)
        Me.cmdHide3and4.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdHide3and4.MinimumSize = New System.Drawing.Size(23, 26)
        Me.cmdHide3and4.Name = "cmdHide3and4"
        Me.cmdHide3and4.Size = New System.Drawing.Size(23, 28)
        Me.cmdHide3and4.TabIndex = 43
        Me.cmdHide3and4.Text = "-"
        Me.cmdHide3and4.UseVisualStyleBackColor = True
        '
        'txtFormula4
        '
        Me.txtFormula4.AcceptsReturn = True
        Me.txtFormula4.BackColor = System.Drawing.SystemColors.Window
        Me.txtFormula4.ContextMenuStrip = Me.ctxFormulaMenu
        Me.txtFormula4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFormula4.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtFormula4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFormula4.Location = New System.Drawing.Point(324, 2)
        Me.txtFormula4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtFormula4.MaxLength = 0
        Me.txtFormula4.Name = "txtFormula4"
        Me.txtFormula4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFormula4.Size = New System.Drawing.Size(211, 22)
        Me.txtFormula4.TabIndex = 34
        Me.txtFormula4.WordWrap = False
        '
        'lblFormula3
        '
        Me.lblFormula3.BackColor = System.Drawing.Color.Transparent
        Me.lblFormula3.ContextMenuStrip = Me.ctxFormulaMenu
        Me.lblFormula3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFormula3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFormula3.Font = New System.Drawing.Font("Wingdings", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblFormula3.ForeColor = System.Drawing.Color.Blue
        Me.lblFormula3.Image = My.Resources.Resources._3
        Me.lblFormula3.Location = New System.Drawing.Point(53, 0)
        Me.lblFormula3.MinimumSize = New System.Drawing.Size(21, 26)
        Me.lblFormula3.Name = "lblFormula3"
        Me.lblFormula3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormula3.Size = New System.Drawing.Size(21, 30)
        Me.lblFormula3.TabIndex = 38
        Me.lblFormula3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtFormula3
        '
        Me.txtFormula3.AcceptsReturn = True
        Me.txtFormula3.BackColor = System.Drawing.SystemColors.Window
        Me.txtFormula3.ContextMenuStrip = Me.ctxFormulaMenu
        Me.txtFormula3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFormula3.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtFormula3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFormula3.Location = New System.Drawing.Point(80, 2)
        Me.txtFormula3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtFormula3.MaxLength = 0
        Me.txtFormula3.Name = "txtFormula3"
        Me.txtFormula3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFormula3.Size = New System.Drawing.Size(211, 22)
        Me.txtFormula3.TabIndex = 33
        Me.txtFormula3.WordWrap = False
        '
        'lblFormula4
        '
        Me.lblFormula4.BackColor = System.Drawing.Color.Transparent
        Me.lblFormula4.ContextMenuStrip = Me.ctxFormulaMenu
        Me.lblFormula4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFormula4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblFormula4.Font = New System.Drawing.Font("Wingdings", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lblFormula4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblFormula4.Image = My.Resources.Resources._4
        Me.lblFormula4.Location = New System.Drawing.Point(297, 0)
        Me.lblFormula4.MinimumSize = New System.Drawing.Size(21, 26)
        Me.lblFormula4.Name = "lblFormula4"
        Me.lblFormula4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFormula4.Size = New System.Drawing.Size(21, 30)
        Me.lblFormula4.TabIndex = 37
        Me.lblFormula4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelDrawing
        '
        Me.PanelDrawing.AutoSize = True
        Me.PanelDrawing.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelDrawing.Controls.Add(Me.ToolStripDrawing)
        Me.PanelDrawing.Controls.Add(Me.cmdToggleDrawing)
        Me.PanelDrawing.Location = New System.Drawing.Point(113, 342)
        Me.PanelDrawing.Name = "PanelDrawing"
        Me.PanelDrawing.Size = New System.Drawing.Size(577, 31)
        Me.PanelDrawing.TabIndex = 59
        Me.PanelDrawing.Visible = False
        '
        'ToolStripDrawing
        '
        Me.ToolStripDrawing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripDrawing.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStripDrawing.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStripDrawing.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStripDrawing.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbDrawInfinite, Me.tsbDrawLine, Me.tsbDrawLSQR, Me.tsbDrawPitchfork, Me.tsbDrawParallel, Me.tsbDrawParallelFixed, Me.tsbDrawFib, Me.tsbDrawHFib, Me.tsbDrawFan, Me.tsbDrawBox, Me.tsbDrawCircle, Me.tsbDrawOval, Me.tsbDrawArc, Me.tsbDrawPeak, Me.tsbDrawTrough, Me.tsbDrawTargets, Me.tsbDrawText, Me.tsbFibSetup, Me.ToolStripSeparator18, Me.tsbDelete, Me.ToolStripSeparator19})
        Me.ToolStripDrawing.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStripDrawing.Location = New System.Drawing.Point(23, 0)
        Me.ToolStripDrawing.Name = "ToolStripDrawing"
        Me.ToolStripDrawing.Padding = New System.Windows.Forms.Padding(0)
        Me.ToolStripDrawing.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStripDrawing.Size = New System.Drawing.Size(554, 31)
        Me.ToolStripDrawing.TabIndex = 0
        Me.ToolStripDrawing.Text = "ToolStrip1"
        '
        'tsbDrawInfinite
        '
        Me.tsbDrawInfinite.BackColor = System.Drawing.Color.White
        Me.tsbDrawInfinite.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.tsbDrawInfinite.CheckOnClick = True
        Me.tsbDrawInfinite.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDrawInfinite.Image = My.Resources.Resources.LineInf
        Me.tsbDrawInfinite.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDrawInfinite.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDrawInfinite.Name = "tsbDrawInfinite"
        Me.tsbDrawInfinite.Size = New System.Drawing.Size(28, 28)
        Me.tsbDrawInfinite.Text = "Straight Line"
        '
        'tsbDrawLine
        '
        Me.tsbDrawLine.BackColor = System.Drawing.Color.White
        Me.tsbDrawLine.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.tsbDrawLine.CheckOnClick = True
        Me.tsbDrawLine.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDrawLine.Image = My.Resources.Resources.LineStandard
        Me.tsbDrawLine.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDrawLine.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDrawLine.Name = "tsbDrawLine"
        Me.tsbDrawLine.Size = New System.Drawing.Size(28, 28)
        Me.tsbDrawLine.Text = "Straight Line"
        '
        'tsbDrawLSQR
        '
        Me.tsbDrawLSQR.BackColor = System.Drawing.Color.White
        Me.tsbDrawLSQR.CheckOnClick = True
        Me.tsbDrawLSQR.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDrawLSQR.Image = My.Resources.Resources.LineLSQR
        Me.tsbDrawLSQR.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDrawLSQR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDrawLSQR.Name = "tsbDrawLSQR"
        Me.tsbDrawLSQR.Size = New System.Drawing.Size(28, 28)
        Me.tsbDrawLSQR.Text = "LSQR Lines"
        '
        'tsbDrawPitchfork
        '
        Me.tsbDrawPitchfork.BackColor = System.Drawing.Color.White
        Me.tsbDrawPitchfork.CheckOnClick = True
        Me.tsbDrawPitchfork.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDrawPitchfork.Image = My.Resources.Resources.LineAPF
        Me.tsbDrawPitchfork.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDrawPitchfork.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDrawPitchfork.Name = "tsbDrawPitchfork"
        Me.tsbDrawPitchfork.Size = New System.Drawing.Size(28, 28)
        Me.tsbDrawPitchfork.Text = "Pitchfork"
        '
        'tsbDrawParallel
        '
        Me.tsbDrawParallel.BackColor = System.Drawing.Color.White
        Me.tsbDrawParallel.CheckOnClick = True
        Me.tsbDrawParallel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDrawParallel.Image = My.Resources.Resources.LineParallel
        Me.tsbDrawParallel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDrawParallel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDrawParallel.Name = "tsbDrawParallel"
        Me.tsbDrawParallel.Size = New System.Drawing.Size(28, 28)
        Me.tsbDrawParallel.Text = "Parallel lines"
        Me.tsbDrawParallel.ToolTipText = "Spears lines"
        '
        'tsbDrawParallelFixed
        '
        Me.tsbDrawParallelFixed.BackColor = System.Drawing.Color.White
        Me.tsbDrawParallelFixed.CheckOnClick = True
        Me.tsbDrawParallelFixed.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDrawParallelFixed.Image = My.Resources.Resources.LineParallelF
        Me.tsbDrawParallelFixed.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDrawParallelFixed.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDrawParallelFixed.Name = "tsbDrawParallelFixed"
        Me.tsbDrawParallelFixed.Size = New System.Drawing.Size(28, 28)
        Me.tsbDrawParallelFixed.Text = "Parallel lines"
        '
        'tsbDrawFib
        '
        Me.tsbDrawFib.BackColor = System.Drawing.Color.White
        Me.tsbDrawFib.CheckOnClick = True
        Me.tsbDrawFib.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDrawFib.Image = My.Resources.Resources.LineVFib
        Me.tsbDrawFib.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDrawFib.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDrawFib.Name = "tsbDrawFib"
        Me.tsbDrawFib.Size = New System.Drawing.Size(28, 28)
        Me.tsbDrawFib.Text = "Fibonacci Lines"
        '
        'tsbDrawHFib
        '
        Me.tsbDrawHFib.BackColor = System.Drawing.Color.White
        Me.tsbDrawHFib.CheckOnClick = True
        Me.tsbDrawHFib.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDrawHFib.Image = My.Resources.Resources.LineHFib
        Me.tsbDrawHFib.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDrawHFib.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDrawHFib.Name = "tsbDrawHFib"
        Me.tsbDrawHFib.Size = New System.Drawing.Size(28, 28)
        Me.tsbDrawHFib.Text = "Fibonacci Time Lines"
        '
        'tsbDrawFan
        '
        Me.tsbDrawFan.BackColor = System.Drawing.Color.White
        Me.tsbDrawFan.CheckOnClick = True
        Me.tsbDrawFan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDrawFan.Image = My.Resources.Resources.LineFan
        Me.tsbDrawFan.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDrawFan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDrawFan.Name = "tsbDrawFan"
        Me.tsbDrawFan.Size = New System.Drawing.Size(28, 28)
        Me.tsbDrawFan.Text = "Fans"
        '
        'tsbDrawBox
        '
        Me.tsbDrawBox.BackColor = System.Drawing.Color.White
        Me.tsbDrawBox.CheckOnClick = True
        Me.tsbDrawBox.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDrawBox.Image = My.Resources.Resources.LineSquare
        Me.tsbDrawBox.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDrawBox.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDrawBox.Name = "tsbDrawBox"
        Me.tsbDrawBox.Size = New System.Drawing.Size(28, 28)
        Me.tsbDrawBox.Text = "Box"
        '
        'tsbDrawCircle
        '
        Me.tsbDrawCircle.BackColor = System.Drawing.Color.White
        Me.tsbDrawCircle.CheckOnClick = True
        Me.tsbDrawCircle.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDrawCircle.Image = My.Resources.Resources.LineCircle
        Me.tsbDrawCircle.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDrawCircle.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDrawCircle.Name = "tsbDrawCircle"
        Me.tsbDrawCircle.Size = New System.Drawing.Size(28, 28)
        Me.tsbDrawCircle.Text = "Circle"
        '
        'tsbDrawOval
        '
        Me.tsbDrawOval.BackColor = System.Drawing.Color.White
        Me.tsbDrawOval.CheckOnClick = True
        Me.tsbDrawOval.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDrawOval.Image = My.Resources.Resources.LineEllipse
        Me.tsbDrawOval.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDrawOval.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDrawOval.Name = "tsbDrawOval"
        Me.tsbDrawOval.Size = New System.Drawing.Size(28, 28)
        Me.tsbDrawOval.Text = "Oval"
        '
        'tsbDrawArc
        '
        Me.tsbDrawArc.BackColor = System.Drawing.Color.White
        Me.tsbDrawArc.CheckOnClick = True
        Me.tsbDrawArc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDrawArc.Image = My.Resources.Resources.LineArc
        Me.tsbDrawArc.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDrawArc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDrawArc.Name = "tsbDrawArc"
        Me.tsbDrawArc.Size = New System.Drawing.Size(28, 28)
        Me.tsbDrawArc.Text = "Arc"
        '
        'tsbDrawPeak
        '
        Me.tsbDrawPeak.BackColor = System.Drawing.Color.White
        Me.tsbDrawPeak.CheckOnClick = True
        Me.tsbDrawPeak.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDrawPeak.Image = My.Resources.Resources.LinePeak
        Me.tsbDrawPeak.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDrawPeak.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDrawPeak.Name = "tsbDrawPeak"
        Me.tsbDrawPeak.Size = New System.Drawing.Size(28, 28)
        Me.tsbDrawPeak.Text = "Peak (One per chart)"
        '
        'tsbDrawTrough
        '
        Me.tsbDrawTrough.BackColor = System.Drawing.Color.White
        Me.tsbDrawTrough.CheckOnClick = True
        Me.tsbDrawTrough.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDrawTrough.Image = My.Resources.Resources.LineTrough
        Me.tsbDrawTrough.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDrawTrough.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDrawTrough.Name = "tsbDrawTrough"
        Me.tsbDrawTrough.Size = New System.Drawing.Size(28, 28)
        Me.tsbDrawTrough.Text = "Trough (One per chart)"
        '
        'tsbDrawTargets
        '
        Me.tsbDrawTargets.BackColor = System.Drawing.Color.White
        Me.tsbDrawTargets.CheckOnClick = True
        Me.tsbDrawTargets.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDrawTargets.Image = My.Resources.Resources.LineTargets
        Me.tsbDrawTargets.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDrawTargets.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDrawTargets.Name = "tsbDrawTargets"
        Me.tsbDrawTargets.Size = New System.Drawing.Size(28, 28)
        Me.tsbDrawTargets.Text = "Target Buy/Sell lines (One per chart)"
        '
        'tsbDrawText
        '
        Me.tsbDrawText.BackColor = System.Drawing.Color.White
        Me.tsbDrawText.CheckOnClick = True
        Me.tsbDrawText.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDrawText.Image = My.Resources.Resources.LineText
        Me.tsbDrawText.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDrawText.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDrawText.Name = "tsbDrawText"
        Me.tsbDrawText.Size = New System.Drawing.Size(28, 28)
        '
        'tsbFibSetup
        '
        Me.tsbFibSetup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbFibSetup.Image = CType(resources.GetObject("tsbFibSetup.Image"), System.Drawing.Image)
        Me.tsbFibSetup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbFibSetup.Margin = New System.Windows.Forms.Padding(5, 4, 0, 0)
        Me.tsbFibSetup.Name = "tsbFibSetup"
        Me.tsbFibSetup.Size = New System.Drawing.Size(33, 24)
        Me.tsbFibSetup.Text = "Fib"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.AutoSize = False
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Padding = New System.Windows.Forms.Padding(0, 4, 0, 0)
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 28)
        '
        'tsbDelete
        '
        Me.tsbDelete.BackColor = System.Drawing.Color.White
        Me.tsbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsbDelete.Image = My.Resources.Resources.LineDelete
        Me.tsbDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbDelete.Name = "tsbDelete"
        Me.tsbDelete.Size = New System.Drawing.Size(28, 28)
        Me.tsbDelete.ToolTipText = "Click to remove last line, Ctrl+Click to remove all"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.AutoSize = False
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 28)
        '
        'cmdToggleDrawing
        '
        Me.cmdToggleDrawing.BackColor = System.Drawing.SystemColors.Control
        Me.cmdToggleDrawing.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdToggleDrawing.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdToggleDrawing.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdToggleDrawing.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdToggleDrawing.Location = New System.Drawing.Point(0, 0)
        Me.cmdToggleDrawing.Name = "cmdToggleDrawing"
        Me.cmdToggleDrawing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdToggleDrawing.Size = New System.Drawing.Size(23, 31)
        Me.cmdToggleDrawing.TabIndex = 26
        Me.cmdToggleDrawing.Text = "-"
        Me.cmdToggleDrawing.UseVisualStyleBackColor = True
        '
        'TableLayouts
        '
        Me.TableLayouts.ColumnCount = 5
        Me.TableLayouts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayouts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayouts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayouts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayouts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayouts.Controls.Add(Me.cmdHideLayoutsPanel, 0, 0)
        Me.TableLayouts.Controls.Add(Me.cmbLayouts, 1, 0)
        Me.TableLayouts.Controls.Add(Me.cmdSaveLayout, 2, 0)
        Me.TableLayouts.Controls.Add(Me.cmdNewLayout, 3, 0)
        Me.TableLayouts.Controls.Add(Me.cmdDeleteLayout, 4, 0)
        Me.TableLayouts.Location = New System.Drawing.Point(19, 148)
        Me.TableLayouts.Name = "TableLayouts"
        Me.TableLayouts.RowCount = 1
        Me.TableLayouts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayouts.Size = New System.Drawing.Size(574, 30)
        Me.TableLayouts.TabIndex = 58
        Me.TableLayouts.Visible = False
        '
        'cmdHideLayoutsPanel
        '
        Me.cmdHideLayoutsPanel.AutoSize = True
        Me.cmdHideLayoutsPanel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdHideLayoutsPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdHideLayoutsPanel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdHideLayoutsPanel.Location = New System.Drawing.Point(1, 1)
        Me.cmdHideLayoutsPanel.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdHideLayoutsPanel.MinimumSize = New System.Drawing.Size(23, 26)
        Me.cmdHideLayoutsPanel.Name = "cmdHideLayoutsPanel"
        Me.cmdHideLayoutsPanel.Size = New System.Drawing.Size(23, 28)
        Me.cmdHideLayoutsPanel.TabIndex = 44
        Me.cmdHideLayoutsPanel.Text = "-"
        Me.cmdHideLayoutsPanel.UseVisualStyleBackColor = True
        '
        'cmbLayouts
        '
        Me.cmbLayouts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbLayouts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLayouts.FormattingEnabled = True
        Me.cmbLayouts.Location = New System.Drawing.Point(28, 3)
        Me.cmbLayouts.Name = "cmbLayouts"
        Me.cmbLayouts.Size = New System.Drawing.Size(371, 24)
        Me.cmbLayouts.TabIndex = 45
        Me.ToolTip1.SetToolTip(Me.cmbLayouts, "Current Layout Name")
        '
        'cmdSaveLayout
        '
        Me.cmdSaveLayout.AutoSize = True
        Me.cmdSaveLayout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdSaveLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdSaveLayout.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSaveLayout.Location = New System.Drawing.Point(403, 1)
        Me.cmdSaveLayout.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdSaveLayout.MinimumSize = New System.Drawing.Size(30, 23)
        Me.cmdSaveLayout.Name = "cmdSaveLayout"
        Me.cmdSaveLayout.Size = New System.Drawing.Size(54, 28)
        Me.cmdSaveLayout.TabIndex = 46
        Me.cmdSaveLayout.Text = "Save"
        Me.cmdSaveLayout.UseVisualStyleBackColor = True
        '
        'cmdNewLayout
        '
        Me.cmdNewLayout.AutoSize = True
        Me.cmdNewLayout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdNewLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdNewLayout.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNewLayout.Location = New System.Drawing.Point(459, 1)
        Me.cmdNewLayout.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdNewLayout.MinimumSize = New System.Drawing.Size(30, 23)
        Me.cmdNewLayout.Name = "cmdNewLayout"
        Me.cmdNewLayout.Size = New System.Drawing.Size(49, 28)
        Me.cmdNewLayout.TabIndex = 47
        Me.cmdNewLayout.Text = "New"
        Me.cmdNewLayout.UseVisualStyleBackColor = True
        '
        'cmdDeleteLayout
        '
        Me.cmdDeleteLayout.AutoSize = True
        Me.cmdDeleteLayout.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdDeleteLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdDeleteLayout.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdDeleteLayout.Location = New System.Drawing.Point(510, 1)
        Me.cmdDeleteLayout.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdDeleteLayout.MinimumSize = New System.Drawing.Size(30, 23)
        Me.cmdDeleteLayout.Name = "cmdDeleteLayout"
        Me.cmdDeleteLayout.Size = New System.Drawing.Size(63, 28)
        Me.cmdDeleteLayout.TabIndex = 48
        Me.cmdDeleteLayout.Text = "Delete"
        Me.cmdDeleteLayout.UseVisualStyleBackColor = True
        '
        'PanelPickDates
        '
        Me.PanelPickDates.AutoSize = True
        Me.PanelPickDates.Controls.Add(Me.cmdHideDatePicker)
        Me.PanelPickDates.Controls.Add(Me.DateTimePicker2)
        Me.PanelPickDates.Controls.Add(Me.DateTimePicker1)
        Me.PanelPickDates.Location = New System.Drawing.Point(20, 236)
        Me.PanelPickDates.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelPickDates.Name = "PanelPickDates"
        Me.PanelPickDates.Size = New System.Drawing.Size(519, 31)
        Me.PanelPickDates.TabIndex = 55
        Me.PanelPickDates.Visible = False
        '
        'cmdHideDatePicker
        '
        Me.cmdHideDatePicker.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHideDatePicker.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHideDatePicker.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdHideDatePicker.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHideDatePicker.Location = New System.Drawing.Point(1, 1)
        Me.cmdHideDatePicker.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdHideDatePicker.Name = "cmdHideDatePicker"
        Me.cmdHideDatePicker.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHideDatePicker.Size = New System.Drawing.Size(23, 28)
        Me.cmdHideDatePicker.TabIndex = 36
        Me.cmdHideDatePicker.Text = "-"
        Me.cmdHideDatePicker.UseVisualStyleBackColor = True
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker2.Location = New System.Drawing.Point(287, 4)
        Me.DateTimePicker2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(229, 22)
        Me.DateTimePicker2.TabIndex = 1
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(28, 4)
        Me.DateTimePicker1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(237, 22)
        Me.DateTimePicker1.TabIndex = 0
        '
        'HScroll1
        '
        Me.HScroll1.Cursor = System.Windows.Forms.Cursors.Default
        Me.HScroll1.Enabled = False
        Me.HScroll1.LargeChange = 1
        Me.HScroll1.Location = New System.Drawing.Point(20, 192)
        Me.HScroll1.Minimum = 1
        Me.HScroll1.Name = "HScroll1"
        Me.HScroll1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HScroll1.Size = New System.Drawing.Size(567, 21)
        Me.HScroll1.TabIndex = 51
        Me.HScroll1.Value = 100
        Me.HScroll1.Visible = False
        '
        'TableLayoutHolding
        '
        Me.TableLayoutHolding.AutoSize = True
        Me.TableLayoutHolding.ColumnCount = 4
        Me.TableLayoutHolding.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutHolding.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutHolding.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutHolding.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutHolding.Controls.Add(Me.cmdShowTrans, 2, 0)
        Me.TableLayoutHolding.Controls.Add(Me.cmdToggleHolding, 0, 0)
        Me.TableLayoutHolding.Controls.Add(Me.cmdCompany, 3, 0)
        Me.TableLayoutHolding.Controls.Add(Me.lblHolding, 1, 0)
        Me.TableLayoutHolding.Location = New System.Drawing.Point(45, 447)
        Me.TableLayoutHolding.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutHolding.Name = "TableLayoutHolding"
        Me.TableLayoutHolding.RowCount = 1
        Me.TableLayoutHolding.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutHolding.Size = New System.Drawing.Size(629, 31)
        Me.TableLayoutHolding.TabIndex = 54
        Me.TableLayoutHolding.Visible = False
        '
        'cmdShowTrans
        '
        Me.cmdShowTrans.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdShowTrans.FlatAppearance.BorderSize = 0
        Me.cmdShowTrans.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdShowTrans.Image = My.Resources.Resources.Holding24
        Me.cmdShowTrans.Location = New System.Drawing.Point(555, 3)
        Me.cmdShowTrans.Name = "cmdShowTrans"
        Me.cmdShowTrans.Size = New System.Drawing.Size(31, 25)
        Me.cmdShowTrans.TabIndex = 39
        Me.cmdShowTrans.UseVisualStyleBackColor = True
        '
        'cmdToggleHolding
        '
        Me.cmdToggleHolding.AutoSize = True
        Me.cmdToggleHolding.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdToggleHolding.BackColor = System.Drawing.SystemColors.Control
        Me.cmdToggleHolding.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdToggleHolding.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdToggleHolding.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdToggleHolding.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdToggleHolding.Location = New System.Drawing.Point(1, 1)
        Me.cmdToggleHolding.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdToggleHolding.Name = "cmdToggleHolding"
        Me.cmdToggleHolding.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdToggleHolding.Size = New System.Drawing.Size(23, 29)
        Me.cmdToggleHolding.TabIndex = 35
        Me.cmdToggleHolding.Text = "-"
        Me.cmdToggleHolding.UseVisualStyleBackColor = True
        '
        'cmdCompany
        '
        Me.cmdCompany.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdCompany.FlatAppearance.BorderSize = 0
        Me.cmdCompany.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCompany.Image = My.Resources.Resources.CompanyDetails24
        Me.cmdCompany.Location = New System.Drawing.Point(592, 3)
        Me.cmdCompany.Name = "cmdCompany"
        Me.cmdCompany.Size = New System.Drawing.Size(34, 25)
        Me.cmdCompany.TabIndex = 38
        Me.cmdCompany.UseVisualStyleBackColor = True
        '
        'lblHolding
        '
        Me.lblHolding.AutoSize = True
        Me.lblHolding.BackColor = System.Drawing.SystemColors.Window
        Me.lblHolding.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHolding.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblHolding.Location = New System.Drawing.Point(29, 4)
        Me.lblHolding.Margin = New System.Windows.Forms.Padding(4)
        Me.lblHolding.Name = "lblHolding"
        Me.lblHolding.Padding = New System.Windows.Forms.Padding(2)
        Me.lblHolding.Size = New System.Drawing.Size(519, 23)
        Me.lblHolding.TabIndex = 40
        Me.lblHolding.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutStatusbar
        '
        Me.TableLayoutStatusbar.AutoSize = True
        Me.TableLayoutStatusbar.ColumnCount = 2
        Me.TableLayoutStatusbar.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutStatusbar.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutStatusbar.Controls.Add(Me.cmdToggleFormulae, 0, 0)
        Me.TableLayoutStatusbar.Controls.Add(Me.picTickDetails, 1, 0)
        Me.TableLayoutStatusbar.Location = New System.Drawing.Point(21, 287)
        Me.TableLayoutStatusbar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutStatusbar.Name = "TableLayoutStatusbar"
        Me.TableLayoutStatusbar.RowCount = 1
        Me.TableLayoutStatusbar.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutStatusbar.Size = New System.Drawing.Size(587, 28)
        Me.TableLayoutStatusbar.TabIndex = 54
        Me.TableLayoutStatusbar.Visible = False
        '
        'cmdToggleFormulae
        '
        Me.cmdToggleFormulae.AutoSize = True
        Me.cmdToggleFormulae.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdToggleFormulae.BackColor = System.Drawing.SystemColors.Control
        Me.cmdToggleFormulae.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdToggleFormulae.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmdToggleFormulae.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdToggleFormulae.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdToggleFormulae.Location = New System.Drawing.Point(1, 1)
        Me.cmdToggleFormulae.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdToggleFormulae.Name = "cmdToggleFormulae"
        Me.cmdToggleFormulae.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdToggleFormulae.Size = New System.Drawing.Size(23, 26)
        Me.cmdToggleFormulae.TabIndex = 35
        Me.cmdToggleFormulae.Text = "-"
        Me.cmdToggleFormulae.UseVisualStyleBackColor = True
        '
        'picTickDetails
        '
        Me.picTickDetails.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.picTickDetails.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picTickDetails.Controls.Add(Me.picStatus)
        Me.picTickDetails.Cursor = System.Windows.Forms.Cursors.Default
        Me.picTickDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picTickDetails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picTickDetails.Location = New System.Drawing.Point(28, 2)
        Me.picTickDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.picTickDetails.Name = "picTickDetails"
        Me.picTickDetails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picTickDetails.Size = New System.Drawing.Size(556, 24)
        Me.picTickDetails.TabIndex = 41
        Me.picTickDetails.TabStop = True
        '
        'picStatus
        '
        Me.picStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.picStatus.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.picStatus.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picStatus.Location = New System.Drawing.Point(24, -3)
        Me.picStatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.picStatus.Name = "picStatus"
        Me.picStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picStatus.Size = New System.Drawing.Size(499, 25)
        Me.picStatus.TabIndex = 42
        Me.picStatus.TabStop = False
        '
        'TableLayoutControls
        '
        Me.TableLayoutControls.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutControls.ColumnCount = 10
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.27071!))
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 38.75082!))
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.63915!))
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.09664!))
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.62134!))
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.62134!))
        Me.TableLayoutControls.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutControls.Controls.Add(Me.cmbCode, 0, 0)
        Me.TableLayoutControls.Controls.Add(Me.cmdNext, 1, 0)
        Me.TableLayoutControls.Controls.Add(Me.cmdShow, 1, 0)
        Me.TableLayoutControls.Controls.Add(Me.cmdPrev, 1, 0)
        Me.TableLayoutControls.Controls.Add(Me.cmbTitles, 4, 0)
        Me.TableLayoutControls.Controls.Add(Me.cmbFrequency, 9, 0)
        Me.TableLayoutControls.Controls.Add(Me.cmbSpan, 7, 0)
        Me.TableLayoutControls.Controls.Add(Me.chkZoomed, 8, 0)
        Me.TableLayoutControls.Controls.Add(Me.cmbRating, 5, 0)
        Me.TableLayoutControls.Controls.Add(Me.cmbWatchList, 6, 0)
        Me.TableLayoutControls.Location = New System.Drawing.Point(20, 11)
        Me.TableLayoutControls.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TableLayoutControls.Name = "TableLayoutControls"
        Me.TableLayoutControls.RowCount = 1
        Me.TableLayoutControls.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutControls.Size = New System.Drawing.Size(926, 30)
        Me.TableLayoutControls.TabIndex = 61
        '
        'cmbCode
        '
        Me.cmbCode.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbCode.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbCode.ItemHeight = 16
        Me.cmbCode.Location = New System.Drawing.Point(1, 2)
        Me.cmbCode.Margin = New System.Windows.Forms.Padding(1, 2, 1, 1)
        Me.cmbCode.MaxDropDownItems = 12
        Me.cmbCode.Name = "cmbCode"
        Me.cmbCode.Size = New System.Drawing.Size(112, 24)
        Me.cmbCode.TabIndex = 0
        '
        'cmdNext
        '
        Me.cmdNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdNext.Location = New System.Drawing.Point(205, 1)
        Me.cmdNext.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdNext.MaximumSize = New System.Drawing.Size(30, 26)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(30, 26)
        Me.cmdNext.TabIndex = 62
        Me.cmdNext.Text = ">"
        Me.ToolTip1.SetToolTip(Me.cmdNext, "Hold ALT to update all windows")
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdShow
        '
        Me.cmdShow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdShow.Location = New System.Drawing.Point(147, 1)
        Me.cmdShow.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdShow.MaximumSize = New System.Drawing.Size(56, 26)
        Me.cmdShow.Name = "cmdShow"
        Me.cmdShow.Size = New System.Drawing.Size(56, 26)
        Me.cmdShow.TabIndex = 61
        Me.cmdShow.Text = "Show"
        Me.ToolTip1.SetToolTip(Me.cmdShow, "Hold SHIFT to open a new window, ALT to set all to current ticker, SHIFT+ALT to o" & _
                "pen charts for all tickers in current watchlist")
        Me.cmdShow.UseVisualStyleBackColor = True
        '
        'cmdPrev
        '
        Me.cmdPrev.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdPrev.Location = New System.Drawing.Point(115, 1)
        Me.cmdPrev.Margin = New System.Windows.Forms.Padding(1)
        Me.cmdPrev.MaximumSize = New System.Drawing.Size(30, 26)
        Me.cmdPrev.Name = "cmdPrev"
        Me.cmdPrev.Size = New System.Drawing.Size(30, 26)
        Me.cmdPrev.TabIndex = 60
        Me.cmdPrev.Text = "<"
        Me.ToolTip1.SetToolTip(Me.cmdPrev, "Hold ALT to update all windows")
        Me.cmdPrev.UseVisualStyleBackColor = True
        '
        'cmbTitles
        '
        Me.cmbTitles.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTitles.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbTitles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbTitles.DropDownHeight = 250
        Me.cmbTitles.DropDownWidth = 250
        Me.cmbTitles.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTitles.IntegralHeight = False
        Me.cmbTitles.Location = New System.Drawing.Point(237, 2)
        Me.cmbTitles.Margin = New System.Windows.Forms.Padding(1, 2, 1, 1)
        Me.cmbTitles.MaxDropDownItems = 20
        Me.cmbTitles.Name = "cmbTitles"
        Me.cmbTitles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbTitles.Size = New System.Drawing.Size(287, 24)
        Me.cmbTitles.Sorted = True
        Me.cmbTitles.TabIndex = 59
        Me.ToolTip1.SetToolTip(Me.cmbTitles, "A list of all stocks in the current watchlist. Import a titles file to get the fu" & _
                "ll names. Hold ALT while changing to alter all zoomed windows.")
        '
        'cmbFrequency
        '
        Me.cmbFrequency.BackColor = System.Drawing.SystemColors.Window
        Me.cmbFrequency.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbFrequency.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbFrequency.DropDownHeight = 280
        Me.cmbFrequency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFrequency.DropDownWidth = 200
        Me.cmbFrequency.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbFrequency.IntegralHeight = False
        Me.cmbFrequency.Location = New System.Drawing.Point(847, 2)
        Me.cmbFrequency.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbFrequency.MaxDropDownItems = 20
        Me.cmbFrequency.Name = "cmbFrequency"
        Me.cmbFrequency.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbFrequency.Size = New System.Drawing.Size(76, 24)
        Me.cmbFrequency.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.cmbFrequency, "Sets the frequency of the price bars")
        '
        'cmbSpan
        '
        Me.cmbSpan.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSpan.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbSpan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbSpan.DropDownHeight = 280
        Me.cmbSpan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpan.DropDownWidth = 140
        Me.cmbSpan.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSpan.IntegralHeight = False
        Me.cmbSpan.Location = New System.Drawing.Point(712, 2)
        Me.cmbSpan.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbSpan.MaxDropDownItems = 20
        Me.cmbSpan.Name = "cmbSpan"
        Me.cmbSpan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbSpan.Size = New System.Drawing.Size(73, 24)
        Me.cmbSpan.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.cmbSpan, "Sets the length of time visible in the main chart.")
        '
        'chkZoomed
        '
        Me.chkZoomed.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkZoomed.BackColor = System.Drawing.SystemColors.Control
        Me.chkZoomed.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkZoomed.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkZoomed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkZoomed.Location = New System.Drawing.Point(789, 1)
        Me.chkZoomed.Margin = New System.Windows.Forms.Padding(1)
        Me.chkZoomed.MaximumSize = New System.Drawing.Size(54, 26)
        Me.chkZoomed.Name = "chkZoomed"
        Me.chkZoomed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkZoomed.Size = New System.Drawing.Size(54, 25)
        Me.chkZoomed.TabIndex = 49
        Me.chkZoomed.Text = "Zoom"
        Me.chkZoomed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.chkZoomed, "Tick for Zoomed view")
        Me.chkZoomed.UseVisualStyleBackColor = True
        '
        'cmbRating
        '
        Me.cmbRating.BackColor = System.Drawing.SystemColors.Window
        Me.cmbRating.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbRating.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbRating.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRating.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbRating.Location = New System.Drawing.Point(528, 2)
        Me.cmbRating.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbRating.MaxDropDownItems = 20
        Me.cmbRating.Name = "cmbRating"
        Me.cmbRating.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbRating.Size = New System.Drawing.Size(88, 24)
        Me.cmbRating.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.cmbRating, "This list shows the results of your scans.")
        '
        'cmbWatchList
        '
        Me.cmbWatchList.BackColor = System.Drawing.SystemColors.Window
        Me.cmbWatchList.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbWatchList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbWatchList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbWatchList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbWatchList.Location = New System.Drawing.Point(622, 2)
        Me.cmbWatchList.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbWatchList.MaxDropDownItems = 20
        Me.cmbWatchList.MinimumSize = New System.Drawing.Size(45, 0)
        Me.cmbWatchList.Name = "cmbWatchList"
        Me.cmbWatchList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbWatchList.Size = New System.Drawing.Size(84, 24)
        Me.cmbWatchList.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.cmbWatchList, "This list shows the contents of your watchlists")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 1000
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 1000
        Me.ToolTip1.ReshowDelay = 1000
        '
        'ctxMain
        '
        Me.ctxMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMainChart, Me.mnuIndicatorCharts, Me.tsmUDICharts, Me.mnuLogScale, Me.ToolStripSeparator13, Me.mnuMovingAvg, Me.mnuIndicatorOverlays, Me.mnuLineOverlays, Me.mnuOtherOverlays, Me.mnuUDIs, Me.mnuQuickSelect, Me.mnuMainPlain, Me.IndicatorSettingsToolStripMenuItem, Me.UDISettingsToolStripMenuItem, Me.sepLayouts, Me.mnuLayoutMain, Me.pbarx2, Me.mnuWatchLists, Me.mnuAddToIndex, Me.mnuPrices, Me.mnuData, Me.ExportToolStripMenuItem, Me.CopyToClipboardToolStripMenuItem, Me.pbarmain4, Me.mnuAddNews, Me.mnuMyNotes, Me.ToolStripSeparator2, Me.mnuResetFloat, Me.ShowToolStripMenuItem, Me.ChartToolStripMenuItem, Me.mnuAddChart, Me.mnuRemoveChart, Me.PrintToolStripMenuItem, Me.PrintAllChartsToolStripMenuItem})
        Me.ctxMain.Name = "ctxMain"
        Me.ctxMain.Size = New System.Drawing.Size(411, 730)
        '
        'mnuMainChart
        '
        Me.mnuMainChart.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLineChart, Me.mnuOHLC, Me.mnuCandles, Me.ToolStripSeparator5, Me.mnuBlackAndWhite, Me.mnuHLC, Me.mnuThickPriceBars, Me.ToolStripSeparator3, Me.mnuHollowCandles, Me.mnuHeikinAshi, Me.UseBWCandlesToolStripMenuItem, Me.mnuCandleCenter, Me.sepProCharts, Me.mnuPFInt, Me.mnuGannSwing, Me.GannSwingnoTextLabelsToolStripMenuItem, Me.mnuRenko, Me.mnuKagi, Me.ToolStripSeparator15, Me.mnuEstimateEMA, Me.mnuFlipChart})
        Me.mnuMainChart.Name = "mnuMainChart"
        Me.mnuMainChart.Size = New System.Drawing.Size(410, 24)
        Me.mnuMainChart.Text = "Price Charts"
        '
        'mnuLineChart
        '
        Me.mnuLineChart.Name = "mnuLineChart"
        Me.mnuLineChart.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuLineChart.Size = New System.Drawing.Size(300, 24)
        Me.mnuLineChart.Text = "Line Chart of Closing Price"
        '
        'mnuOHLC
        '
        Me.mnuOHLC.Name = "mnuOHLC"
        Me.mnuOHLC.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuOHLC.Size = New System.Drawing.Size(300, 24)
        Me.mnuOHLC.Text = "OHLC Bar Chart"
        '
        'mnuCandles
        '
        Me.mnuCandles.Name = "mnuCandles"
        Me.mnuCandles.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.mnuCandles.Size = New System.Drawing.Size(300, 24)
        Me.mnuCandles.Text = "Candlestick Chart"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(297, 6)
        '
        'mnuBlackAndWhite
        '
        Me.mnuBlackAndWhite.Name = "mnuBlackAndWhite"
        Me.mnuBlackAndWhite.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.mnuBlackAndWhite.Size = New System.Drawing.Size(300, 24)
        Me.mnuBlackAndWhite.Text = "Use B/W price bars"
        '
        'mnuHLC
        '
        Me.mnuHLC.Name = "mnuHLC"
        Me.mnuHLC.Size = New System.Drawing.Size(300, 24)
        Me.mnuHLC.Text = "HLC Bar Chart"
        '
        'mnuThickPriceBars
        '
        Me.mnuThickPriceBars.Name = "mnuThickPriceBars"
        Me.mnuThickPriceBars.Size = New System.Drawing.Size(300, 24)
        Me.mnuThickPriceBars.Text = "Use Thick OHLC bars"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(297, 6)
        '
        'mnuHollowCandles
        '
        Me.mnuHollowCandles.Name = "mnuHollowCandles"
        Me.mnuHollowCandles.Size = New System.Drawing.Size(300, 24)
        Me.mnuHollowCandles.Text = "Hollow Candlestick Chart"
        '
        'mnuHeikinAshi
        '
        Me.mnuHeikinAshi.Name = "mnuHeikinAshi"
        Me.mnuHeikinAshi.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.mnuHeikinAshi.Size = New System.Drawing.Size(300, 24)
        Me.mnuHeikinAshi.Text = "Heikin-Ashi Candlesticks"
        '
        'UseBWCandlesToolStripMenuItem
        '
        Me.UseBWCandlesToolStripMenuItem.Name = "UseBWCandlesToolStripMenuItem"
        Me.UseBWCandlesToolStripMenuItem.Size = New System.Drawing.Size(300, 24)
        Me.UseBWCandlesToolStripMenuItem.Text = "Use B/W candles"
        '
        'mnuCandleCenter
        '
        Me.mnuCandleCenter.Name = "mnuCandleCenter"
        Me.mnuCandleCenter.Size = New System.Drawing.Size(300, 24)
        Me.mnuCandleCenter.Text = "Display candle centerline"
        '
        'sepProCharts
        '
        Me.sepProCharts.Name = "sepProCharts"
        Me.sepProCharts.Size = New System.Drawing.Size(297, 6)
        '
        'mnuPFInt
        '
        Me.mnuPFInt.Name = "mnuPFInt"
        Me.mnuPFInt.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mnuPFInt.Size = New System.Drawing.Size(300, 24)
        Me.mnuPFInt.Text = "Point and Figure"
        '
        'mnuGannSwing
        '
        Me.mnuGannSwing.Name = "mnuGannSwing"
        Me.mnuGannSwing.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuGannSwing.Size = New System.Drawing.Size(300, 24)
        Me.mnuGannSwing.Text = "Gann Swing Chart"
        '
        'GannSwingnoTextLabelsToolStripMenuItem
        '
        Me.GannSwingnoTextLabelsToolStripMenuItem.Name = "GannSwingnoTextLabelsToolStripMenuItem"
        Me.GannSwingnoTextLabelsToolStripMenuItem.Size = New System.Drawing.Size(300, 24)
        Me.GannSwingnoTextLabelsToolStripMenuItem.Text = "Gann Swing (no text labels)"
        '
        'mnuRenko
        '
        Me.mnuRenko.Name = "mnuRenko"
        Me.mnuRenko.Size = New System.Drawing.Size(300, 24)
        Me.mnuRenko.Text = "Renko"
        Me.mnuRenko.Visible = False
        '
        'mnuKagi
        '
        Me.mnuKagi.Name = "mnuKagi"
        Me.mnuKagi.Size = New System.Drawing.Size(300, 24)
        Me.mnuKagi.Text = "Kagi"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(297, 6)
        '
        'mnuEstimateEMA
        '
        Me.mnuEstimateEMA.Name = "mnuEstimateEMA"
        Me.mnuEstimateEMA.Size = New System.Drawing.Size(300, 24)
        Me.mnuEstimateEMA.Text = "Show EMA crossovers"
        '
        'mnuFlipChart
        '
        Me.mnuFlipChart.Name = "mnuFlipChart"
        Me.mnuFlipChart.Size = New System.Drawing.Size(300, 24)
        Me.mnuFlipChart.Text = "Display chart upside-down"
        Me.mnuFlipChart.Visible = False
        '
        'mnuIndicatorCharts
        '
        Me.mnuIndicatorCharts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAccDist, Me.mnuAroon, Me.mnuAroonOsc, Me.mnuATR, Me.mnuCandleStickMA, Me.mnuCHO, Me.mnuMoneyFlow, Me.mnuCCI, Me.mnuCoppock, Me.mnuDTChart, Me.mnuBullBear, Me.mnuFI, Me.mnuGuppyMMA, Me.mnuMACD, Me.mnuZMACD, Me.mnuMACDColour, Me.mnuMomentum, Me.mnu3WayMom, Me.mnuMoneyFlowIndex, Me.mnuOBV, Me.RedVsGreenCandlesToolStripMenuItem, Me.mnuRSI, Me.mnuRSIVOL, Me.mnuStochastics, Me.mnuSlowSto, Me.mnuVolume, Me.mnuDMI, Me.mnuPercentR, Me.mnuPercentRReversed, Me.mnuVolatilityChart, Me.ToolStripSeparator17})
        Me.mnuIndicatorCharts.Name = "mnuIndicatorCharts"
        Me.mnuIndicatorCharts.Size = New System.Drawing.Size(410, 24)
        Me.mnuIndicatorCharts.Text = "Indicator Charts"
        '
        'mnuAccDist
        '
        Me.mnuAccDist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuAccDist.Name = "mnuAccDist"
        Me.mnuAccDist.Size = New System.Drawing.Size(300, 24)
        Me.mnuAccDist.Text = "AD (Accumulation/Distribution)"
        '
        'mnuAroon
        '
        Me.mnuAroon.Name = "mnuAroon"
        Me.mnuAroon.Size = New System.Drawing.Size(300, 24)
        Me.mnuAroon.Text = "Aroon"
        '
        'mnuAroonOsc
        '
        Me.mnuAroonOsc.Name = "mnuAroonOsc"
        Me.mnuAroonOsc.Size = New System.Drawing.Size(300, 24)
        Me.mnuAroonOsc.Text = "Aroon Oscillator"
        '
        'mnuATR
        '
        Me.mnuATR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuATR.Name = "mnuATR"
        Me.mnuATR.Size = New System.Drawing.Size(300, 24)
        Me.mnuATR.Text = "ATR (Average True Range)"
        '
        'mnuCandleStickMA
        '
        Me.mnuCandleStickMA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuCandleStickMA.Name = "mnuCandleStickMA"
        Me.mnuCandleStickMA.Size = New System.Drawing.Size(300, 24)
        Me.mnuCandleStickMA.Text = "CandleStick Shadow MA"
        '
        'mnuCHO
        '
        Me.mnuCHO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuCHO.Name = "mnuCHO"
        Me.mnuCHO.Size = New System.Drawing.Size(300, 24)
        Me.mnuCHO.Text = "CHO (Chaikin Oscillator)"
        '
        'mnuMoneyFlow
        '
        Me.mnuMoneyFlow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuMoneyFlow.Name = "mnuMoneyFlow"
        Me.mnuMoneyFlow.Size = New System.Drawing.Size(300, 24)
        Me.mnuMoneyFlow.Text = "CMFO (Chaikin Money Flow)"
        '
        'mnuCCI
        '
        Me.mnuCCI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuCCI.Name = "mnuCCI"
        Me.mnuCCI.Size = New System.Drawing.Size(300, 24)
        Me.mnuCCI.Text = "CCI (Commodity Channel Index)"
        '
        'mnuCoppock
        '
        Me.mnuCoppock.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuCoppock.Name = "mnuCoppock"
        Me.mnuCoppock.Size = New System.Drawing.Size(300, 24)
        Me.mnuCoppock.Text = "Coppock Guide"
        '
        'mnuDTChart
        '
        Me.mnuDTChart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuDTChart.Name = "mnuDTChart"
        Me.mnuDTChart.Size = New System.Drawing.Size(300, 24)
        Me.mnuDTChart.Text = "DT Oscillator"
        '
        'mnuBullBear
        '
        Me.mnuBullBear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuBullBear.Name = "mnuBullBear"
        Me.mnuBullBear.Size = New System.Drawing.Size(300, 24)
        Me.mnuBullBear.Text = "Elder Ray"
        '
        'mnuFI
        '
        Me.mnuFI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuFI.Name = "mnuFI"
        Me.mnuFI.Size = New System.Drawing.Size(300, 24)
        Me.mnuFI.Text = "Force Index"
        '
        'mnuGuppyMMA
        '
        Me.mnuGuppyMMA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuGuppyMMA.Name = "mnuGuppyMMA"
        Me.mnuGuppyMMA.Size = New System.Drawing.Size(300, 24)
        Me.mnuGuppyMMA.Text = "Guppy MMA"
        '
        'mnuMACD
        '
        Me.mnuMACD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuMACD.Name = "mnuMACD"
        Me.mnuMACD.Size = New System.Drawing.Size(300, 24)
        Me.mnuMACD.Text = "MACD"
        '
        'mnuZMACD
        '
        Me.mnuZMACD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuZMACD.Name = "mnuZMACD"
        Me.mnuZMACD.Size = New System.Drawing.Size(300, 24)
        Me.mnuZMACD.Text = "MACD (Zero Centre)"
        '
        'mnuMACDColour
        '
        Me.mnuMACDColour.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuMACDColour.Name = "mnuMACDColour"
        Me.mnuMACDColour.Size = New System.Drawing.Size(300, 24)
        Me.mnuMACDColour.Text = "... Show MACD Rise/Fall in colour"
        '
        'mnuMomentum
        '
        Me.mnuMomentum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuMomentum.Name = "mnuMomentum"
        Me.mnuMomentum.Size = New System.Drawing.Size(300, 24)
        Me.mnuMomentum.Text = "Momentum"
        '
        'mnu3WayMom
        '
        Me.mnu3WayMom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnu3WayMom.Name = "mnu3WayMom"
        Me.mnu3WayMom.Size = New System.Drawing.Size(300, 24)
        Me.mnu3WayMom.Text = "Momentum (3-Way)"
        '
        'mnuMoneyFlowIndex
        '
        Me.mnuMoneyFlowIndex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuMoneyFlowIndex.Name = "mnuMoneyFlowIndex"
        Me.mnuMoneyFlowIndex.Size = New System.Drawing.Size(300, 24)
        Me.mnuMoneyFlowIndex.Text = "MFI (Money Flow Index)"
        '
        'mnuOBV
        '
        Me.mnuOBV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuOBV.Name = "mnuOBV"
        Me.mnuOBV.Size = New System.Drawing.Size(300, 24)
        Me.mnuOBV.Text = "OBV (On Balance Volume)"
        '
        'RedVsGreenCandlesToolStripMenuItem
        '
        Me.RedVsGreenCandlesToolStripMenuItem.Name = "RedVsGreenCandlesToolStripMenuItem"
        Me.RedVsGreenCandlesToolStripMenuItem.Size = New System.Drawing.Size(300, 24)
        Me.RedVsGreenCandlesToolStripMenuItem.Text = "Red vs Green candles"
        '
        'mnuRSI
        '
        Me.mnuRSI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuRSI.Name = "mnuRSI"
        Me.mnuRSI.Size = New System.Drawing.Size(300, 24)
        Me.mnuRSI.Text = "RSI (Relative Strength Index)"
        '
        'mnuRSIVOL
        '
        Me.mnuRSIVOL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuRSIVOL.Name = "mnuRSIVOL"
        Me.mnuRSIVOL.Size = New System.Drawing.Size(300, 24)
        Me.mnuRSIVOL.Text = "RSI of Volume"
        '
        'mnuStochastics
        '
        Me.mnuStochastics.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuStochastics.Name = "mnuStochastics"
        Me.mnuStochastics.Size = New System.Drawing.Size(300, 24)
        Me.mnuStochastics.Text = "STO (Fast Stochastic)"
        '
        'mnuSlowSto
        '
        Me.mnuSlowSto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuSlowSto.Name = "mnuSlowSto"
        Me.mnuSlowSto.Size = New System.Drawing.Size(300, 24)
        Me.mnuSlowSto.Text = "STO (Slow Stochastic)"
        '
        'mnuVolume
        '
        Me.mnuVolume.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuVolume.Name = "mnuVolume"
        Me.mnuVolume.Size = New System.Drawing.Size(300, 24)
        Me.mnuVolume.Text = "Volume"
        '
        'mnuDMI
        '
        Me.mnuDMI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuDMI.Name = "mnuDMI"
        Me.mnuDMI.Size = New System.Drawing.Size(300, 24)
        Me.mnuDMI.Text = "DMI (Wilder's DMI)"
        '
        'mnuPercentR
        '
        Me.mnuPercentR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuPercentR.Name = "mnuPercentR"
        Me.mnuPercentR.Size = New System.Drawing.Size(300, 24)
        Me.mnuPercentR.Text = "%R (Williams Percent R)"
        '
        'mnuPercentRReversed
        '
        Me.mnuPercentRReversed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mnuPercentRReversed.Name = "mnuPercentRReversed"
        Me.mnuPercentRReversed.Size = New System.Drawing.Size(300, 24)
        Me.mnuPercentRReversed.Text = "%R (Williams Percent R Reversed)"
        '
        'mnuVolatilityChart
        '
        Me.mnuVolatilityChart.Name = "mnuVolatilityChart"
        Me.mnuVolatilityChart.Size = New System.Drawing.Size(300, 24)
        Me.mnuVolatilityChart.Text = "Volatility"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(297, 6)
        '
        'tsmUDICharts
        '
        Me.tsmUDICharts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NadaToolStripMenuItem1})
        Me.tsmUDICharts.Name = "tsmUDICharts"
        Me.tsmUDICharts.Size = New System.Drawing.Size(410, 24)
        Me.tsmUDICharts.Text = "UDI Charts"
        '
        'NadaToolStripMenuItem1
        '
        Me.NadaToolStripMenuItem1.Name = "NadaToolStripMenuItem1"
        Me.NadaToolStripMenuItem1.Size = New System.Drawing.Size(114, 24)
        Me.NadaToolStripMenuItem1.Text = "Nada"
        '
        'mnuLogScale
        '
        Me.mnuLogScale.Name = "mnuLogScale"
        Me.mnuLogScale.Size = New System.Drawing.Size(410, 24)
        Me.mnuLogScale.Text = "Use Semi-log scale (if available for selected chart)"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(407, 6)
        '
        'mnuMovingAvg
        '
        Me.mnuMovingAvg.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMainEMA1, Me.mnuMainEMA2, Me.mnuMainEMA3, Me.mnuEMAALLOverlay, Me.mnuDefineEMAOffset, Me.mnuOffsetEMA, Me.sepSMA, Me.mnuMainSMA1, Me.mnuMainSMA2, Me.mnuMainSMA3, Me.mnuMainAllSMA, Me.mnuOffsetSMA, Me.mnuDefineSMAOffset, Me.sepWMA, Me.mnuMainWMA1, Me.mnuMainWMA2, Me.mnuMainWMA3, Me.mnuMainAllWMA, Me.mnuOffsetWMA, Me.mnuDefineWMAOffset})
        Me.mnuMovingAvg.Name = "mnuMovingAvg"
        Me.mnuMovingAvg.Size = New System.Drawing.Size(410, 24)
        Me.mnuMovingAvg.Text = "Overlays - Moving Averages"
        '
        'mnuMainEMA1
        '
        Me.mnuMainEMA1.Name = "mnuMainEMA1"
        Me.mnuMainEMA1.Size = New System.Drawing.Size(252, 24)
        Me.mnuMainEMA1.Tag = "1"
        Me.mnuMainEMA1.Text = "Exponential Moving Avg 1"
        '
        'mnuMainEMA2
        '
        Me.mnuMainEMA2.Name = "mnuMainEMA2"
        Me.mnuMainEMA2.Size = New System.Drawing.Size(252, 24)
        Me.mnuMainEMA2.Tag = "2"
        Me.mnuMainEMA2.Text = "Exponential Moving Avg 2"
        '
        'mnuMainEMA3
        '
        Me.mnuMainEMA3.Name = "mnuMainEMA3"
        Me.mnuMainEMA3.Size = New System.Drawing.Size(252, 24)
        Me.mnuMainEMA3.Tag = "3"
        Me.mnuMainEMA3.Text = "Exponential Moving Avg 3"
        '
        'mnuEMAALLOverlay
        '
        Me.mnuEMAALLOverlay.Name = "mnuEMAALLOverlay"
        Me.mnuEMAALLOverlay.Size = New System.Drawing.Size(252, 24)
        Me.mnuEMAALLOverlay.Text = ">> Show all 3 EMA"
        '
        'mnuDefineEMAOffset
        '
        Me.mnuDefineEMAOffset.Name = "mnuDefineEMAOffset"
        Me.mnuDefineEMAOffset.Size = New System.Drawing.Size(252, 24)
        Me.mnuDefineEMAOffset.Text = "Define EMA Offset"
        '
        'mnuOffsetEMA
        '
        Me.mnuOffsetEMA.Name = "mnuOffsetEMA"
        Me.mnuOffsetEMA.Size = New System.Drawing.Size(252, 24)
        Me.mnuOffsetEMA.Text = "Offset EMA"
        '
        'sepSMA
        '
        Me.sepSMA.Name = "sepSMA"
        Me.sepSMA.Size = New System.Drawing.Size(249, 6)
        '
        'mnuMainSMA1
        '
        Me.mnuMainSMA1.Name = "mnuMainSMA1"
        Me.mnuMainSMA1.Size = New System.Drawing.Size(252, 24)
        Me.mnuMainSMA1.Tag = "1"
        Me.mnuMainSMA1.Text = "Simple Moving Avg 1"
        '
        'mnuMainSMA2
        '
        Me.mnuMainSMA2.Name = "mnuMainSMA2"
        Me.mnuMainSMA2.Size = New System.Drawing.Size(252, 24)
        Me.mnuMainSMA2.Tag = "2"
        Me.mnuMainSMA2.Text = "Simple Moving Avg 2"
        '
        'mnuMainSMA3
        '
        Me.mnuMainSMA3.Name = "mnuMainSMA3"
        Me.mnuMainSMA3.Size = New System.Drawing.Size(252, 24)
        Me.mnuMainSMA3.Tag = "3"
        Me.mnuMainSMA3.Text = "Simple Moving Avg 3"
        '
        'mnuMainAllSMA
        '
        Me.mnuMainAllSMA.Name = "mnuMainAllSMA"
        Me.mnuMainAllSMA.Size = New System.Drawing.Size(252, 24)
        Me.mnuMainAllSMA.Text = ">> Show All SMA"
        '
        'mnuOffsetSMA
        '
        Me.mnuOffsetSMA.Name = "mnuOffsetSMA"
        Me.mnuOffsetSMA.Size = New System.Drawing.Size(252, 24)
        Me.mnuOffsetSMA.Text = "Offset SMA"
        '
        'mnuDefineSMAOffset
        '
        Me.mnuDefineSMAOffset.Name = "mnuDefineSMAOffset"
        Me.mnuDefineSMAOffset.Size = New System.Drawing.Size(252, 24)
        Me.mnuDefineSMAOffset.Text = "Define SMA Offset"
        '
        'sepWMA
        '
        Me.sepWMA.Name = "sepWMA"
        Me.sepWMA.Size = New System.Drawing.Size(249, 6)
        '
        'mnuMainWMA1
        '
        Me.mnuMainWMA1.Name = "mnuMainWMA1"
        Me.mnuMainWMA1.Size = New System.Drawing.Size(252, 24)
        Me.mnuMainWMA1.Tag = "1"
        Me.mnuMainWMA1.Text = "Weighted Moving Avg 1"
        '
        'mnuMainWMA2
        '
        Me.mnuMainWMA2.Name = "mnuMainWMA2"
        Me.mnuMainWMA2.Size = New System.Drawing.Size(252, 24)
        Me.mnuMainWMA2.Tag = "2"
        Me.mnuMainWMA2.Text = "Weighted Moving Avg 2"
        '
        'mnuMainWMA3
        '
        Me.mnuMainWMA3.Name = "mnuMainWMA3"
        Me.mnuMainWMA3.Size = New System.Drawing.Size(252, 24)
        Me.mnuMainWMA3.Tag = "3"
        Me.mnuMainWMA3.Text = "Weighted Moving Avg 3"
        '
        'mnuMainAllWMA
        '
        Me.mnuMainAllWMA.Name = "mnuMainAllWMA"
        Me.mnuMainAllWMA.Size = New System.Drawing.Size(252, 24)
        Me.mnuMainAllWMA.Text = ">> Show All WMA"
        '
        'mnuOffsetWMA
        '
        Me.mnuOffsetWMA.Name = "mnuOffsetWMA"
        Me.mnuOffsetWMA.Size = New System.Drawing.Size(252, 24)
        Me.mnuOffsetWMA.Text = "Offset WMA"
        '
        'mnuDefineWMAOffset
        '
        Me.mnuDefineWMAOffset.Name = "mnuDefineWMAOffset"
        Me.mnuDefineWMAOffset.Size = New System.Drawing.Size(252, 24)
        Me.mnuDefineWMAOffset.Text = "Define WMA Offset"
        '
        'mnuIndicatorOverlays
        '
        Me.mnuIndicatorOverlays.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTradingBands1, Me.mnuTradingBands2, Me.mnuTradingBands3, Me.mnuAccDistOverlay, Me.mnuATROverlay, Me.mnuMainBollinger, Me.mnuDarvasOverlay, Me.mnuSwingChart, Me.mnuMMA, Me.mnuMainHilo, Me.mnuLSQROverlay, Me.mnuOBVOverlay, Me.mnuOBVwithMA, Me.mnuParabolicSAR, Me.mnuRSIOverlay, Me.mnuVolatility, Me.ToolStripSeparator7, Me.mnuShowVolume, Me.mnuShowColourVolume, Me.mnuShowMAVolume, Me.pbarCompare, Me.mnuCompareWithSector, Me.mnuCompareTo})
        Me.mnuIndicatorOverlays.Name = "mnuIndicatorOverlays"
        Me.mnuIndicatorOverlays.Size = New System.Drawing.Size(410, 24)
        Me.mnuIndicatorOverlays.Text = "Overlays - Indicators"
        '
        'mnuTradingBands1
        '
        Me.mnuTradingBands1.Name = "mnuTradingBands1"
        Me.mnuTradingBands1.Size = New System.Drawing.Size(253, 24)
        Me.mnuTradingBands1.Tag = "1"
        Me.mnuTradingBands1.Text = "Trading Bands 1"
        '
        'mnuTradingBands2
        '
        Me.mnuTradingBands2.Name = "mnuTradingBands2"
        Me.mnuTradingBands2.Size = New System.Drawing.Size(253, 24)
        Me.mnuTradingBands2.Tag = "2"
        Me.mnuTradingBands2.Text = "Trading Bands 2"
        '
        'mnuTradingBands3
        '
        Me.mnuTradingBands3.Name = "mnuTradingBands3"
        Me.mnuTradingBands3.Size = New System.Drawing.Size(253, 24)
        Me.mnuTradingBands3.Tag = "3"
        Me.mnuTradingBands3.Text = "Trading Bands 3"
        '
        'mnuAccDistOverlay
        '
        Me.mnuAccDistOverlay.Name = "mnuAccDistOverlay"
        Me.mnuAccDistOverlay.Size = New System.Drawing.Size(253, 24)
        Me.mnuAccDistOverlay.Text = "Accumulation/Distribution"
        '
        'mnuATROverlay
        '
        Me.mnuATROverlay.Name = "mnuATROverlay"
        Me.mnuATROverlay.Size = New System.Drawing.Size(253, 24)
        Me.mnuATROverlay.Text = "Average True Range"
        '
        'mnuMainBollinger
        '
        Me.mnuMainBollinger.Name = "mnuMainBollinger"
        Me.mnuMainBollinger.Size = New System.Drawing.Size(253, 24)
        Me.mnuMainBollinger.Text = "Bollinger Bands"
        '
        'mnuDarvasOverlay
        '
        Me.mnuDarvasOverlay.Name = "mnuDarvasOverlay"
        Me.mnuDarvasOverlay.Size = New System.Drawing.Size(253, 24)
        Me.mnuDarvasOverlay.Text = "Darvas Box"
        '
        'mnuSwingChart
        '
        Me.mnuSwingChart.Name = "mnuSwingChart"
        Me.mnuSwingChart.Size = New System.Drawing.Size(253, 24)
        Me.mnuSwingChart.Text = "Gann Swing Overlay"
        '
        'mnuMMA
        '
        Me.mnuMMA.Name = "mnuMMA"
        Me.mnuMMA.Size = New System.Drawing.Size(253, 24)
        Me.mnuMMA.Text = "Guppy MMA"
        '
        'mnuMainHilo
        '
        Me.mnuMainHilo.Name = "mnuMainHilo"
        Me.mnuMainHilo.Size = New System.Drawing.Size(253, 24)
        Me.mnuMainHilo.Text = "HiLo Moving Avg"
        '
        'mnuLSQROverlay
        '
        Me.mnuLSQROverlay.Name = "mnuLSQROverlay"
        Me.mnuLSQROverlay.Size = New System.Drawing.Size(253, 24)
        Me.mnuLSQROverlay.Text = "Least Squares Regression"
        '
        'mnuOBVOverlay
        '
        Me.mnuOBVOverlay.Name = "mnuOBVOverlay"
        Me.mnuOBVOverlay.Size = New System.Drawing.Size(253, 24)
        Me.mnuOBVOverlay.Text = "On Balance Volume"
        '
        'mnuOBVwithMA
        '
        Me.mnuOBVwithMA.Name = "mnuOBVwithMA"
        Me.mnuOBVwithMA.Size = New System.Drawing.Size(253, 24)
        Me.mnuOBVwithMA.Text = "OBV with MA"
        '
        'mnuParabolicSAR
        '
        Me.mnuParabolicSAR.Name = "mnuParabolicSAR"
        Me.mnuParabolicSAR.Size = New System.Drawing.Size(253, 24)
        Me.mnuParabolicSAR.Text = "Parabolic SAR"
        '
        'mnuRSIOverlay
        '
        Me.mnuRSIOverlay.Name = "mnuRSIOverlay"
        Me.mnuRSIOverlay.Size = New System.Drawing.Size(253, 24)
        Me.mnuRSIOverlay.Text = "Relative Strength Index"
        '
        'mnuVolatility
        '
        Me.mnuVolatility.Name = "mnuVolatility"
        Me.mnuVolatility.Size = New System.Drawing.Size(253, 24)
        Me.mnuVolatility.Text = "Volatility"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(250, 6)
        '
        'mnuShowVolume
        '
        Me.mnuShowVolume.Name = "mnuShowVolume"
        Me.mnuShowVolume.Size = New System.Drawing.Size(253, 24)
        Me.mnuShowVolume.Text = "Volume Bars (B&&W)"
        '
        'mnuShowColourVolume
        '
        Me.mnuShowColourVolume.Name = "mnuShowColourVolume"
        Me.mnuShowColourVolume.Size = New System.Drawing.Size(253, 24)
        Me.mnuShowColourVolume.Text = "Volume Bars (Colour)"
        '
        'mnuShowMAVolume
        '
        Me.mnuShowMAVolume.Name = "mnuShowMAVolume"
        Me.mnuShowMAVolume.Size = New System.Drawing.Size(253, 24)
        Me.mnuShowMAVolume.Text = "Volume with MAVOL"
        '
        'pbarCompare
        '
        Me.pbarCompare.Name = "pbarCompare"
        Me.pbarCompare.Size = New System.Drawing.Size(250, 6)
        '
        'mnuCompareWithSector
        '
        Me.mnuCompareWithSector.Name = "mnuCompareWithSector"
        Me.mnuCompareWithSector.Size = New System.Drawing.Size(253, 24)
        Me.mnuCompareWithSector.Text = "Compare With Sector"
        '
        'mnuCompareTo
        '
        Me.mnuCompareTo.Name = "mnuCompareTo"
        Me.mnuCompareTo.Size = New System.Drawing.Size(253, 24)
        Me.mnuCompareTo.Text = "Compare to ..."
        '
        'mnuLineOverlays
        '
        Me.mnuLineOverlays.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSupResLines, Me.mnuCBL, Me.mnuTrendLines, Me.ToolStripSeparator11, Me.mnuTargetBuyLine, Me.mnuTargetSellLine, Me.mnuStopLossLine, Me.mnuPaidLine, Me.mnuBreakevenLine, Me.mnuShowPaidLines, Me.ToolStripSeparator12, Me.mnuPivot, Me.mnuShowCountbackLines})
        Me.mnuLineOverlays.Name = "mnuLineOverlays"
        Me.mnuLineOverlays.Size = New System.Drawing.Size(410, 24)
        Me.mnuLineOverlays.Text = "Overlays - Lines"
        '
        'mnuSupResLines
        '
        Me.mnuSupResLines.Name = "mnuSupResLines"
        Me.mnuSupResLines.Size = New System.Drawing.Size(342, 24)
        Me.mnuSupResLines.Text = "Auto Support/Resistance Lines"
        '
        'mnuCBL
        '
        Me.mnuCBL.Name = "mnuCBL"
        Me.mnuCBL.Size = New System.Drawing.Size(342, 24)
        Me.mnuCBL.Text = "Countback Line"
        '
        'mnuTrendLines
        '
        Me.mnuTrendLines.Name = "mnuTrendLines"
        Me.mnuTrendLines.Size = New System.Drawing.Size(342, 24)
        Me.mnuTrendLines.Text = "Trend Lines"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(339, 6)
        '
        'mnuTargetBuyLine
        '
        Me.mnuTargetBuyLine.Name = "mnuTargetBuyLine"
        Me.mnuTargetBuyLine.Size = New System.Drawing.Size(342, 24)
        Me.mnuTargetBuyLine.Text = "Target Buy Line"
        '
        'mnuTargetSellLine
        '
        Me.mnuTargetSellLine.Name = "mnuTargetSellLine"
        Me.mnuTargetSellLine.Size = New System.Drawing.Size(342, 24)
        Me.mnuTargetSellLine.Text = "Target Sell Line"
        '
        'mnuStopLossLine
        '
        Me.mnuStopLossLine.Name = "mnuStopLossLine"
        Me.mnuStopLossLine.Size = New System.Drawing.Size(342, 24)
        Me.mnuStopLossLine.Text = "Stop Loss Line"
        '
        'mnuPaidLine
        '
        Me.mnuPaidLine.Name = "mnuPaidLine"
        Me.mnuPaidLine.Size = New System.Drawing.Size(342, 24)
        Me.mnuPaidLine.Text = "Paid Line"
        '
        'mnuBreakevenLine
        '
        Me.mnuBreakevenLine.Name = "mnuBreakevenLine"
        Me.mnuBreakevenLine.Size = New System.Drawing.Size(342, 24)
        Me.mnuBreakevenLine.Text = "Breakeven"
        '
        'mnuShowPaidLines
        '
        Me.mnuShowPaidLines.Name = "mnuShowPaidLines"
        Me.mnuShowPaidLines.Size = New System.Drawing.Size(342, 24)
        Me.mnuShowPaidLines.Text = ">> Show Buy/Sell/Stop/Paid/Breakeven"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(339, 6)
        '
        'mnuPivot
        '
        Me.mnuPivot.Name = "mnuPivot"
        Me.mnuPivot.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuPivot.Size = New System.Drawing.Size(342, 24)
        Me.mnuPivot.Text = "Pivot Lines (Supp/Res)"
        '
        'mnuShowCountbackLines
        '
        Me.mnuShowCountbackLines.Name = "mnuShowCountbackLines"
        Me.mnuShowCountbackLines.Size = New System.Drawing.Size(342, 24)
        Me.mnuShowCountbackLines.Text = "Dual Countback (Unsupp)"
        Me.mnuShowCountbackLines.Visible = False
        '
        'mnuOtherOverlays
        '
        Me.mnuOtherOverlays.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu1and2Indicators, Me.mnu3and4indicators, Me.mnuShowShortOrLong, Me.mnuShowGainUsingClose, Me.mnuShowGainUsingTypical, Me.ToolStripSeparator8, Me.mnuExDivDate, Me.NewsToolStripMenuItem, Me.TransactionsToolStripMenuItem})
        Me.mnuOtherOverlays.Name = "mnuOtherOverlays"
        Me.mnuOtherOverlays.Size = New System.Drawing.Size(410, 24)
        Me.mnuOtherOverlays.Text = "Overlays - Other"
        '
        'mnu1and2Indicators
        '
        Me.mnu1and2Indicators.Name = "mnu1and2Indicators"
        Me.mnu1and2Indicators.Size = New System.Drawing.Size(336, 24)
        Me.mnu1and2Indicators.Text = "(1) and (2) indicators"
        '
        'mnu3and4indicators
        '
        Me.mnu3and4indicators.Name = "mnu3and4indicators"
        Me.mnu3and4indicators.Size = New System.Drawing.Size(336, 24)
        Me.mnu3and4indicators.Text = "(3) and (4) indicators"
        '
        'mnuShowShortOrLong
        '
        Me.mnuShowShortOrLong.Name = "mnuShowShortOrLong"
        Me.mnuShowShortOrLong.Size = New System.Drawing.Size(336, 24)
        Me.mnuShowShortOrLong.Text = "Show % Gain/Loss (For Shorting)"
        '
        'mnuShowGainUsingClose
        '
        Me.mnuShowGainUsingClose.Name = "mnuShowGainUsingClose"
        Me.mnuShowGainUsingClose.Size = New System.Drawing.Size(336, 24)
        Me.mnuShowGainUsingClose.Text = "Show % Gain/Loss (Using Close Price)"
        '
        'mnuShowGainUsingTypical
        '
        Me.mnuShowGainUsingTypical.Name = "mnuShowGainUsingTypical"
        Me.mnuShowGainUsingTypical.Size = New System.Drawing.Size(336, 24)
        Me.mnuShowGainUsingTypical.Text = "Show % Gain/Loss (Using Typical Price)"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(333, 6)
        '
        'mnuExDivDate
        '
        Me.mnuExDivDate.Name = "mnuExDivDate"
        Me.mnuExDivDate.Size = New System.Drawing.Size(336, 24)
        Me.mnuExDivDate.Text = "Ex-Dividend Marker"
        '
        'NewsToolStripMenuItem
        '
        Me.NewsToolStripMenuItem.Name = "NewsToolStripMenuItem"
        Me.NewsToolStripMenuItem.Size = New System.Drawing.Size(336, 24)
        Me.NewsToolStripMenuItem.Text = "News"
        '
        'TransactionsToolStripMenuItem
        '
        Me.TransactionsToolStripMenuItem.Name = "TransactionsToolStripMenuItem"
        Me.TransactionsToolStripMenuItem.Size = New System.Drawing.Size(336, 24)
        Me.TransactionsToolStripMenuItem.Text = "Transactions"
        '
        'mnuUDIs
        '
        Me.mnuUDIs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NadaToolStripMenuItem})
        Me.mnuUDIs.Name = "mnuUDIs"
        Me.mnuUDIs.Size = New System.Drawing.Size(410, 24)
        Me.mnuUDIs.Text = "Overlays - UDI"
        '
        'NadaToolStripMenuItem
        '
        Me.NadaToolStripMenuItem.Name = "NadaToolStripMenuItem"
        Me.NadaToolStripMenuItem.Size = New System.Drawing.Size(114, 24)
        Me.NadaToolStripMenuItem.Text = "Nada"
        '
        'mnuQuickSelect
        '
        Me.mnuQuickSelect.Name = "mnuQuickSelect"
        Me.mnuQuickSelect.Size = New System.Drawing.Size(410, 24)
        Me.mnuQuickSelect.Text = "Quick-Select Overlays"
        '
        'mnuMainPlain
        '
        Me.mnuMainPlain.Name = "mnuMainPlain"
        Me.mnuMainPlain.Size = New System.Drawing.Size(410, 24)
        Me.mnuMainPlain.Text = "Remove all Overlays"
        '
        'IndicatorSettingsToolStripMenuItem
        '
        Me.IndicatorSettingsToolStripMenuItem.Name = "IndicatorSettingsToolStripMenuItem"
        Me.IndicatorSettingsToolStripMenuItem.Size = New System.Drawing.Size(410, 24)
        Me.IndicatorSettingsToolStripMenuItem.Text = "Indicator Settings"
        '
        'UDISettingsToolStripMenuItem
        '
        Me.UDISettingsToolStripMenuItem.Name = "UDISettingsToolStripMenuItem"
        Me.UDISettingsToolStripMenuItem.Size = New System.Drawing.Size(410, 24)
        Me.UDISettingsToolStripMenuItem.Text = "UDI Settings"
        Me.UDISettingsToolStripMenuItem.ToolTipText = "Setup User-Defined Indicators"
        '
        'sepLayouts
        '
        Me.sepLayouts.Name = "sepLayouts"
        Me.sepLayouts.Size = New System.Drawing.Size(407, 6)
        '
        'mnuLayoutMain
        '
        Me.mnuLayoutMain.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSaveCurrentLayout, Me.mnuSaveLayoutAs, Me.mnuRenameLayout, Me.ToolStripSeparator6, Me.DeleteToolStripMenuItem})
        Me.mnuLayoutMain.Name = "mnuLayoutMain"
        Me.mnuLayoutMain.Size = New System.Drawing.Size(410, 24)
        Me.mnuLayoutMain.Text = "Layouts"
        '
        'mnuSaveCurrentLayout
        '
        Me.mnuSaveCurrentLayout.Name = "mnuSaveCurrentLayout"
        Me.mnuSaveCurrentLayout.Size = New System.Drawing.Size(132, 24)
        Me.mnuSaveCurrentLayout.Text = "Save"
        '
        'mnuSaveLayoutAs
        '
        Me.mnuSaveLayoutAs.Name = "mnuSaveLayoutAs"
        Me.mnuSaveLayoutAs.Size = New System.Drawing.Size(132, 24)
        Me.mnuSaveLayoutAs.Text = "New"
        '
        'mnuRenameLayout
        '
        Me.mnuRenameLayout.Name = "mnuRenameLayout"
        Me.mnuRenameLayout.Size = New System.Drawing.Size(132, 24)
        Me.mnuRenameLayout.Text = "Rename"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(129, 6)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(132, 24)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'pbarx2
        '
        Me.pbarx2.Name = "pbarx2"
        Me.pbarx2.Size = New System.Drawing.Size(407, 6)
        '
        'mnuWatchLists
        '
        Me.mnuWatchLists.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddToWatch, Me.mnuMoveToWatch, Me.mnuRemoveFromWatch, Me.mnuRemoveFromAllWatch, Me.ToolStripSeparator20, Me.EditWatchlistsToolStripMenuItem})
        Me.mnuWatchLists.Name = "mnuWatchLists"
        Me.mnuWatchLists.Size = New System.Drawing.Size(410, 24)
        Me.mnuWatchLists.Text = "Watch Lists"
        '
        'mnuAddToWatch
        '
        Me.mnuAddToWatch.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuAddToWatch_1})
        Me.mnuAddToWatch.Name = "mnuAddToWatch"
        Me.mnuAddToWatch.Size = New System.Drawing.Size(283, 24)
        Me.mnuAddToWatch.Text = "Add to..."
        '
        '_mnuAddToWatch_1
        '
        Me._mnuAddToWatch_1.Name = "_mnuAddToWatch_1"
        Me._mnuAddToWatch_1.Size = New System.Drawing.Size(128, 24)
        Me._mnuAddToWatch_1.Text = "Watch1"
        '
        'mnuMoveToWatch
        '
        Me.mnuMoveToWatch.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mnuMoveToWatch_1})
        Me.mnuMoveToWatch.Name = "mnuMoveToWatch"
        Me.mnuMoveToWatch.Size = New System.Drawing.Size(283, 24)
        Me.mnuMoveToWatch.Text = "Move from Current To ..."
        '
        '_mnuMoveToWatch_1
        '
        Me._mnuMoveToWatch_1.Name = "_mnuMoveToWatch_1"
        Me._mnuMoveToWatch_1.Size = New System.Drawing.Size(86, 24)
        Me._mnuMoveToWatch_1.Text = "1"
        '
        'mnuRemoveFromWatch
        '
        Me.mnuRemoveFromWatch.Name = "mnuRemoveFromWatch"
        Me.mnuRemoveFromWatch.Size = New System.Drawing.Size(283, 24)
        Me.mnuRemoveFromWatch.Text = "Remove from current Watchlist"
        '
        'mnuRemoveFromAllWatch
        '
        Me.mnuRemoveFromAllWatch.Name = "mnuRemoveFromAllWatch"
        Me.mnuRemoveFromAllWatch.Size = New System.Drawing.Size(283, 24)
        Me.mnuRemoveFromAllWatch.Text = "Remove from all Watchlists"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(280, 6)
        '
        'EditWatchlistsToolStripMenuItem
        '
        Me.EditWatchlistsToolStripMenuItem.Name = "EditWatchlistsToolStripMenuItem"
        Me.EditWatchlistsToolStripMenuItem.Size = New System.Drawing.Size(283, 24)
        Me.EditWatchlistsToolStripMenuItem.Text = "Edit Watchlists"
        '
        'mnuAddToIndex
        '
        Me.mnuAddToIndex.Name = "mnuAddToIndex"
        Me.mnuAddToIndex.Size = New System.Drawing.Size(410, 24)
        Me.mnuAddToIndex.Text = "Indexes"
        '
        'mnuPrices
        '
        Me.mnuPrices.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAddPrice, Me.mnuViewPrice, Me.mnuRemovePriceBar, Me.mnuStockSplit, Me.pbar444, Me.mnuErasePriceData, Me.mnuDeleteThisStock, Me.pbbar2, Me.mnuBackfill, Me.mnuImportIntraday, Me.EditPriceDataInSpreadsheetToolStripMenuItem})
        Me.mnuPrices.Name = "mnuPrices"
        Me.mnuPrices.Size = New System.Drawing.Size(410, 24)
        Me.mnuPrices.Text = "Prices"
        '
        'mnuAddPrice
        '
        Me.mnuAddPrice.Name = "mnuAddPrice"
        Me.mnuAddPrice.Size = New System.Drawing.Size(334, 24)
        Me.mnuAddPrice.Text = "Add New"
        '
        'mnuViewPrice
        '
        Me.mnuViewPrice.Name = "mnuViewPrice"
        Me.mnuViewPrice.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.mnuViewPrice.Size = New System.Drawing.Size(334, 24)
        Me.mnuViewPrice.Text = "View/Edit this bar"
        '
        'mnuRemovePriceBar
        '
        Me.mnuRemovePriceBar.Name = "mnuRemovePriceBar"
        Me.mnuRemovePriceBar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnuRemovePriceBar.Size = New System.Drawing.Size(334, 24)
        Me.mnuRemovePriceBar.Text = "Remove this price bar"
        '
        'mnuStockSplit
        '
        Me.mnuStockSplit.Name = "mnuStockSplit"
        Me.mnuStockSplit.Size = New System.Drawing.Size(334, 24)
        Me.mnuStockSplit.Text = "Stock Split"
        '
        'pbar444
        '
        Me.pbar444.Name = "pbar444"
        Me.pbar444.Size = New System.Drawing.Size(331, 6)
        '
        'mnuErasePriceData
        '
        Me.mnuErasePriceData.Name = "mnuErasePriceData"
        Me.mnuErasePriceData.Size = New System.Drawing.Size(334, 24)
        Me.mnuErasePriceData.Text = "Delete all prices for this ticker"
        '
        'mnuDeleteThisStock
        '
        Me.mnuDeleteThisStock.Name = "mnuDeleteThisStock"
        Me.mnuDeleteThisStock.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuDeleteThisStock.Size = New System.Drawing.Size(334, 24)
        Me.mnuDeleteThisStock.Text = "Delete this ticker and all prices"
        '
        'pbbar2
        '
        Me.pbbar2.Name = "pbbar2"
        Me.pbbar2.Size = New System.Drawing.Size(331, 6)
        '
        'mnuBackfill
        '
        Me.mnuBackfill.Name = "mnuBackfill"
        Me.mnuBackfill.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.mnuBackfill.Size = New System.Drawing.Size(334, 24)
        Me.mnuBackfill.Text = "Backfill 12 months data"
        '
        'mnuImportIntraday
        '
        Me.mnuImportIntraday.Name = "mnuImportIntraday"
        Me.mnuImportIntraday.Size = New System.Drawing.Size(334, 24)
        Me.mnuImportIntraday.Text = "Import Intraday (Trades)"
        Me.mnuImportIntraday.Visible = False
        '
        'EditPriceDataInSpreadsheetToolStripMenuItem
        '
        Me.EditPriceDataInSpreadsheetToolStripMenuItem.Name = "EditPriceDataInSpreadsheetToolStripMenuItem"
        Me.EditPriceDataInSpreadsheetToolStripMenuItem.Size = New System.Drawing.Size(334, 24)
        Me.EditPriceDataInSpreadsheetToolStripMenuItem.Text = "Edit price data in spreadsheet"
        '
        'mnuData
        '
        Me.mnuData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAnnouncements, Me.mnuFundamentals, Me.mnuQuickQuote, Me.mnuDataSheet, Me.mnuMainRawData, Me.pbbar5, Me.mnuDefineSector, Me.pbbar3, Me.ViewCompanyDataToolStripMenuItem})
        Me.mnuData.Name = "mnuData"
        Me.mnuData.Size = New System.Drawing.Size(410, 24)
        Me.mnuData.Text = "Fundamental Data"
        '
        'mnuAnnouncements
        '
        Me.mnuAnnouncements.Name = "mnuAnnouncements"
        Me.mnuAnnouncements.Size = New System.Drawing.Size(296, 24)
        Me.mnuAnnouncements.Text = "Announcements (In browser)"
        '
        'mnuFundamentals
        '
        Me.mnuFundamentals.Name = "mnuFundamentals"
        Me.mnuFundamentals.Size = New System.Drawing.Size(296, 24)
        Me.mnuFundamentals.Text = "Fundamentals (In browser)"
        '
        'mnuQuickQuote
        '
        Me.mnuQuickQuote.Name = "mnuQuickQuote"
        Me.mnuQuickQuote.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnuQuickQuote.Size = New System.Drawing.Size(296, 24)
        Me.mnuQuickQuote.Text = "Quick Quote (In browser)"
        '
        'mnuDataSheet
        '
        Me.mnuDataSheet.Name = "mnuDataSheet"
        Me.mnuDataSheet.Size = New System.Drawing.Size(296, 24)
        Me.mnuDataSheet.Text = "Data sheet"
        '
        'mnuMainRawData
        '
        Me.mnuMainRawData.Name = "mnuMainRawData"
        Me.mnuMainRawData.Size = New System.Drawing.Size(296, 24)
        Me.mnuMainRawData.Text = "Numerical Data"
        '
        'pbbar5
        '
        Me.pbbar5.Name = "pbbar5"
        Me.pbbar5.Size = New System.Drawing.Size(293, 6)
        '
        'mnuDefineSector
        '
        Me.mnuDefineSector.Name = "mnuDefineSector"
        Me.mnuDefineSector.Size = New System.Drawing.Size(296, 24)
        Me.mnuDefineSector.Text = "Define Sector"
        '
        'pbbar3
        '
        Me.pbbar3.Name = "pbbar3"
        Me.pbbar3.Size = New System.Drawing.Size(293, 6)
        '
        'ViewCompanyDataToolStripMenuItem
        '
        Me.ViewCompanyDataToolStripMenuItem.Name = "ViewCompanyDataToolStripMenuItem"
        Me.ViewCompanyDataToolStripMenuItem.Size = New System.Drawing.Size(296, 24)
        Me.ViewCompanyDataToolStripMenuItem.Text = "View Company Data"
        '
        'ExportToolStripMenuItem
        '
        Me.ExportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExportEOD, Me.AllDataToEODIntradayFileToolStripMenuItem, Me.mnuExport, Me.mnuExportUDI, Me.pbbar1, Me.mnuMainSave})
        Me.ExportToolStripMenuItem.Name = "ExportToolStripMenuItem"
        Me.ExportToolStripMenuItem.Size = New System.Drawing.Size(410, 24)
        Me.ExportToolStripMenuItem.Text = "Export"
        '
        'mnuExportEOD
        '
        Me.mnuExportEOD.Name = "mnuExportEOD"
        Me.mnuExportEOD.Size = New System.Drawing.Size(243, 24)
        Me.mnuExportEOD.Text = "Visible prices"
        '
        'AllDataToEODIntradayFileToolStripMenuItem
        '
        Me.AllDataToEODIntradayFileToolStripMenuItem.Name = "AllDataToEODIntradayFileToolStripMenuItem"
        Me.AllDataToEODIntradayFileToolStripMenuItem.Size = New System.Drawing.Size(243, 24)
        Me.AllDataToEODIntradayFileToolStripMenuItem.Text = "All prices"
        '
        'mnuExport
        '
        Me.mnuExport.Name = "mnuExport"
        Me.mnuExport.Size = New System.Drawing.Size(243, 24)
        Me.mnuExport.Text = "All prices and indicators"
        '
        'mnuExportUDI
        '
        Me.mnuExportUDI.Name = "mnuExportUDI"
        Me.mnuExportUDI.Size = New System.Drawing.Size(243, 24)
        Me.mnuExportUDI.Text = "All UDI data"
        '
        'pbbar1
        '
        Me.pbbar1.Name = "pbbar1"
        Me.pbbar1.Size = New System.Drawing.Size(240, 6)
        Me.pbbar1.Visible = False
        '
        'mnuMainSave
        '
        Me.mnuMainSave.Name = "mnuMainSave"
        Me.mnuMainSave.Size = New System.Drawing.Size(243, 24)
        Me.mnuMainSave.Text = "Save chart as PNG image"
        '
        'CopyToClipboardToolStripMenuItem
        '
        Me.CopyToClipboardToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyChartToClipboardToolStripMenuItem, Me.CopyAllChartsToClipboadToolStripMenuItem, Me.ToolStripSeparator4, Me.CopyPriceDataToClipboardToolStripMenuItem, Me.PriceAndIndicatorDataToolStripMenuItem})
        Me.CopyToClipboardToolStripMenuItem.Name = "CopyToClipboardToolStripMenuItem"
        Me.CopyToClipboardToolStripMenuItem.Size = New System.Drawing.Size(410, 24)
        Me.CopyToClipboardToolStripMenuItem.Text = "Copy to clipboard"
        '
        'CopyChartToClipboardToolStripMenuItem
        '
        Me.CopyChartToClipboardToolStripMenuItem.Name = "CopyChartToClipboardToolStripMenuItem"
        Me.CopyChartToClipboardToolStripMenuItem.Size = New System.Drawing.Size(236, 24)
        Me.CopyChartToClipboardToolStripMenuItem.Text = "This chart"
        '
        'CopyAllChartsToClipboadToolStripMenuItem
        '
        Me.CopyAllChartsToClipboadToolStripMenuItem.Name = "CopyAllChartsToClipboadToolStripMenuItem"
        Me.CopyAllChartsToClipboadToolStripMenuItem.Size = New System.Drawing.Size(236, 24)
        Me.CopyAllChartsToClipboadToolStripMenuItem.Text = "All charts"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(233, 6)
        '
        'CopyPriceDataToClipboardToolStripMenuItem
        '
        Me.CopyPriceDataToClipboardToolStripMenuItem.Name = "CopyPriceDataToClipboardToolStripMenuItem"
        Me.CopyPriceDataToClipboardToolStripMenuItem.Size = New System.Drawing.Size(236, 24)
        Me.CopyPriceDataToClipboardToolStripMenuItem.Text = "Price Data"
        '
        'PriceAndIndicatorDataToolStripMenuItem
        '
        Me.PriceAndIndicatorDataToolStripMenuItem.Name = "PriceAndIndicatorDataToolStripMenuItem"
        Me.PriceAndIndicatorDataToolStripMenuItem.Size = New System.Drawing.Size(236, 24)
        Me.PriceAndIndicatorDataToolStripMenuItem.Text = "Price and indicator data"
        '
        'pbarmain4
        '
        Me.pbarmain4.Name = "pbarmain4"
        Me.pbarmain4.Size = New System.Drawing.Size(407, 6)
        '
        'mnuAddNews
        '
        Me.mnuAddNews.Name = "mnuAddNews"
        Me.mnuAddNews.Size = New System.Drawing.Size(410, 24)
        Me.mnuAddNews.Text = "Add news item"
        '
        'mnuMyNotes
        '
        Me.mnuMyNotes.Name = "mnuMyNotes"
        Me.mnuMyNotes.Size = New System.Drawing.Size(410, 24)
        Me.mnuMyNotes.Text = "My Notes"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(407, 6)
        '
        'mnuResetFloat
        '
        Me.mnuResetFloat.Name = "mnuResetFloat"
        Me.mnuResetFloat.Size = New System.Drawing.Size(410, 24)
        Me.mnuResetFloat.Text = "Reset floating window"
        '
        'ShowToolStripMenuItem
        '
        Me.ShowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowInfoBarsToolStripMenuItem, Me.Show12FormulaBoxesToolStripMenuItem, Me.Show34FormulaBoxesToolStripMenuItem, Me.ShowStatusBarToolStripMenuItem, Me.ShowDatePickerToolStripMenuItem, Me.ShowLayoutsToolStripMenuItem, Me.ShowDrawingToolsToolStripMenuItem, Me.ShowHoldingsToolStripMenuItem, Me.ShowWatchlistsToolStripMenuItem, Me.ShowFixedScaleToolStripMenuItem, Me.ToolStripSeparator10, Me.AllToolStripMenuItem})
        Me.ShowToolStripMenuItem.Name = "ShowToolStripMenuItem"
        Me.ShowToolStripMenuItem.Size = New System.Drawing.Size(410, 24)
        Me.ShowToolStripMenuItem.Text = "Toolbars ..."
        '
        'ShowInfoBarsToolStripMenuItem
        '
        Me.ShowInfoBarsToolStripMenuItem.Checked = True
        Me.ShowInfoBarsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowInfoBarsToolStripMenuItem.Name = "ShowInfoBarsToolStripMenuItem"
        Me.ShowInfoBarsToolStripMenuItem.Size = New System.Drawing.Size(235, 24)
        Me.ShowInfoBarsToolStripMenuItem.Text = "Info panel (I)"
        '
        'Show12FormulaBoxesToolStripMenuItem
        '
        Me.Show12FormulaBoxesToolStripMenuItem.Checked = True
        Me.Show12FormulaBoxesToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Show12FormulaBoxesToolStripMenuItem.Name = "Show12FormulaBoxesToolStripMenuItem"
        Me.Show12FormulaBoxesToolStripMenuItem.Size = New System.Drawing.Size(235, 24)
        Me.Show12FormulaBoxesToolStripMenuItem.Text = "1 && 2 formula boxes (1)"
        '
        'Show34FormulaBoxesToolStripMenuItem
        '
        Me.Show34FormulaBoxesToolStripMenuItem.Name = "Show34FormulaBoxesToolStripMenuItem"
        Me.Show34FormulaBoxesToolStripMenuItem.Size = New System.Drawing.Size(235, 24)
        Me.Show34FormulaBoxesToolStripMenuItem.Text = "3 && 4 formula boxes (3)"
        '
        'ShowStatusBarToolStripMenuItem
        '
        Me.ShowStatusBarToolStripMenuItem.Checked = True
        Me.ShowStatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ShowStatusBarToolStripMenuItem.Name = "ShowStatusBarToolStripMenuItem"
        Me.ShowStatusBarToolStripMenuItem.Size = New System.Drawing.Size(235, 24)
        Me.ShowStatusBarToolStripMenuItem.Text = "Status bar (S)"
        '
        'ShowDatePickerToolStripMenuItem
        '
        Me.ShowDatePickerToolStripMenuItem.Name = "ShowDatePickerToolStripMenuItem"
        Me.ShowDatePickerToolStripMenuItem.Size = New System.Drawing.Size(235, 24)
        Me.ShowDatePickerToolStripMenuItem.Text = "Date picker (P)"
        '
        'ShowLayoutsToolStripMenuItem
        '
        Me.ShowLayoutsToolStripMenuItem.Name = "ShowLayoutsToolStripMenuItem"
        Me.ShowLayoutsToolStripMenuItem.Size = New System.Drawing.Size(235, 24)
        Me.ShowLayoutsToolStripMenuItem.Text = "Layouts (L)"
        '
        'ShowDrawingToolsToolStripMenuItem
        '
        Me.ShowDrawingToolsToolStripMenuItem.Name = "ShowDrawingToolsToolStripMenuItem"
        Me.ShowDrawingToolsToolStripMenuItem.Size = New System.Drawing.Size(235, 24)
        Me.ShowDrawingToolsToolStripMenuItem.Text = "Drawing Tools (D)"
        '
        'ShowHoldingsToolStripMenuItem
        '
        Me.ShowHoldingsToolStripMenuItem.Name = "ShowHoldingsToolStripMenuItem"
        Me.ShowHoldingsToolStripMenuItem.Size = New System.Drawing.Size(235, 24)
        Me.ShowHoldingsToolStripMenuItem.Text = "Holdings (H)"
        '
        'ShowWatchlistsToolStripMenuItem
        '
        Me.ShowWatchlistsToolStripMenuItem.Name = "ShowWatchlistsToolStripMenuItem"
        Me.ShowWatchlistsToolStripMenuItem.Size = New System.Drawing.Size(235, 24)
        Me.ShowWatchlistsToolStripMenuItem.Text = "Watchlists (W)"
        '
        'ShowFixedScaleToolStripMenuItem
        '
        Me.ShowFixedScaleToolStripMenuItem.Name = "ShowFixedScaleToolStripMenuItem"
        Me.ShowFixedScaleToolStripMenuItem.Size = New System.Drawing.Size(235, 24)
        Me.ShowFixedScaleToolStripMenuItem.Text = "Fixed Scale"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(232, 6)
        '
        'AllToolStripMenuItem
        '
        Me.AllToolStripMenuItem.Name = "AllToolStripMenuItem"
        Me.AllToolStripMenuItem.Size = New System.Drawing.Size(235, 24)
        Me.AllToolStripMenuItem.Text = "All of the above (A)"
        '
        'ChartToolStripMenuItem
        '
        Me.ChartToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGridLinesOverlay, Me.DateAxisToolStripMenuItem, Me.DrawPriceAxisToolStripMenuItem, Me.ToolStripSeparator14, Me.AllOfTheAboveToolStripMenuItem})
        Me.ChartToolStripMenuItem.Name = "ChartToolStripMenuItem"
        Me.ChartToolStripMenuItem.Size = New System.Drawing.Size(410, 24)
        Me.ChartToolStripMenuItem.Text = "Chart Axis ..."
        '
        'mnuGridLinesOverlay
        '
        Me.mnuGridLinesOverlay.Name = "mnuGridLinesOverlay"
        Me.mnuGridLinesOverlay.Size = New System.Drawing.Size(184, 24)
        Me.mnuGridLinesOverlay.Text = "Gridlines"
        '
        'DateAxisToolStripMenuItem
        '
        Me.DateAxisToolStripMenuItem.Name = "DateAxisToolStripMenuItem"
        Me.DateAxisToolStripMenuItem.Size = New System.Drawing.Size(184, 24)
        Me.DateAxisToolStripMenuItem.Text = "Date axis"
        '
        'DrawPriceAxisToolStripMenuItem
        '
        Me.DrawPriceAxisToolStripMenuItem.Name = "DrawPriceAxisToolStripMenuItem"
        Me.DrawPriceAxisToolStripMenuItem.Size = New System.Drawing.Size(184, 24)
        Me.DrawPriceAxisToolStripMenuItem.Text = "Price axis"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(181, 6)
        '
        'AllOfTheAboveToolStripMenuItem
        '
        Me.AllOfTheAboveToolStripMenuItem.Name = "AllOfTheAboveToolStripMenuItem"
        Me.AllOfTheAboveToolStripMenuItem.Size = New System.Drawing.Size(184, 24)
        Me.AllOfTheAboveToolStripMenuItem.Text = "All of the above"
        '
        'mnuAddChart
        '
        Me.mnuAddChart.Name = "mnuAddChart"
        Me.mnuAddChart.Size = New System.Drawing.Size(410, 24)
        Me.mnuAddChart.Text = "Add another chart window (Shift+F12)"
        '
        'mnuRemoveChart
        '
        Me.mnuRemoveChart.Name = "mnuRemoveChart"
        Me.mnuRemoveChart.Size = New System.Drawing.Size(410, 24)
        Me.mnuRemoveChart.Text = "Remove this chart window (Shift+F11)"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(410, 24)
        Me.PrintToolStripMenuItem.Text = "Print this chart"
        '
        'PrintAllChartsToolStripMenuItem
        '
        Me.PrintAllChartsToolStripMenuItem.Name = "PrintAllChartsToolStripMenuItem"
        Me.PrintAllChartsToolStripMenuItem.Size = New System.Drawing.Size(410, 24)
        Me.PrintAllChartsToolStripMenuItem.Text = "Print all charts"
        '
        'ctxFloatWin
        '
        Me.ctxFloatWin.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSetFloatWinHeight, Me.tsmSetFloatWinWidth, Me.tsmSetFloatWinBold})
        Me.ctxFloatWin.Name = "ContextMenuStrip1"
        Me.ctxFloatWin.Size = New System.Drawing.Size(149, 76)
        '
        'tsmSetFloatWinHeight
        '
        Me.tsmSetFloatWinHeight.Name = "tsmSetFloatWinHeight"
        Me.tsmSetFloatWinHeight.Size = New System.Drawing.Size(148, 24)
        Me.tsmSetFloatWinHeight.Text = "Set Height"
        '
        'tsmSetFloatWinWidth
        '
        Me.tsmSetFloatWinWidth.Name = "tsmSetFloatWinWidth"
        Me.tsmSetFloatWinWidth.Size = New System.Drawing.Size(148, 24)
        Me.tsmSetFloatWinWidth.Text = "Set Width"
        '
        'tsmSetFloatWinBold
        '
        Me.tsmSetFloatWinBold.Name = "tsmSetFloatWinBold"
        Me.tsmSetFloatWinBold.Size = New System.Drawing.Size(148, 24)
        Me.tsmSetFloatWinBold.Text = "Boldface"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox1, 4, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox1.ContextMenuStrip = Me.ctxFormulaMenu
        Me.TextBox1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox1.Location = New System.Drawing.Point(103, 3)
        Me.TextBox1.MaxLength = 0
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(94, 22)
        Me.TextBox1.TabIndex = 34
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ContextMenuStrip = Me.ctxFormulaMenu
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Wingdings", 13.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(160, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(32, 2)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(22, 27)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "O"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(958, 503)
        Me.Controls.Add(Me.PanelCharts)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmWindow"
        Me.ShowInTaskbar = False
        Me.Text = "Chart"
        Me.PanelCharts.ResumeLayout(False)
        Me.PanelCharts.PerformLayout()
        Me.TableLayoutFixedScale.ResumeLayout(False)
        Me.TableLayoutFixedScale.PerformLayout()
        Me.TableLayout1And2.ResumeLayout(False)
        Me.TableLayout1And2.PerformLayout()
        Me.ctxFormulaMenu.ResumeLayout(False)
        Me.TableLayout3And4.ResumeLayout(False)
        Me.TableLayout3And4.PerformLayout()
        Me.PanelDrawing.ResumeLayout(False)
        Me.PanelDrawing.PerformLayout()
        Me.ToolStripDrawing.ResumeLayout(False)
        Me.ToolStripDrawing.PerformLayout()
        Me.TableLayouts.ResumeLayout(False)
        Me.TableLayouts.PerformLayout()
        Me.PanelPickDates.ResumeLayout(False)
        Me.TableLayoutHolding.ResumeLayout(False)
        Me.TableLayoutHolding.PerformLayout()
        Me.TableLayoutStatusbar.ResumeLayout(False)
        Me.TableLayoutStatusbar.PerformLayout()
        Me.picTickDetails.ResumeLayout(False)
        CType(Me.picStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutControls.ResumeLayout(False)
        Me.ctxMain.ResumeLayout(False)
        Me.ctxFloatWin.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
