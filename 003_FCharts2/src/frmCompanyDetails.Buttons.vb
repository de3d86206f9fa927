' Handles the company details window's buttons and its load and close. Save buttons call
' SaveDetails and then raise ApplyChanges. The stop loss button evaluates a formula with a parser
' over the company's daily prices. Load disables several menu items, hides the sizing controls,
' removes three tabs and fills the held and all ticker lists used for navigation. Most handlers
' catch exceptions and log them with the current method instead of showing them.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Reflection
Imports Spacejock
Imports FCGlobals
Imports ReportColumn

Partial Friend Class frmCompanyDetails
    Inherits System.Windows.Forms.Form

    Public WithEvents cmdEditWatchlists As System.Windows.Forms.Button
    Public WithEvents ListNews As System.Windows.Forms.ListView
    Public WithEvents cmdPrevTicker As System.Windows.Forms.Button
    Public WithEvents cmdNextTicker As System.Windows.Forms.Button

    Dim cTranImpExp As New Portfolio.clsTranImportExport

    ' Creates a new import class
    Dim WithEvents NewImp As Importer.clsImportPrices

    ''' <summary>
    ''' Filled with held tickers when the form loads, for the holding navigation.
    ''' </summary>
    Dim cHeldTickers As New CompanyDB2.clsTickers
    ''' <summary>
    ''' Filled with every ticker when the form loads, for navigation.
    ''' </summary>
    Dim cAllTickers As New CompanyDB2.clsTickers
    ''' <summary>
    ''' Starts True. UpdateFromSizer raises it while writing the target buy and stop loss boxes,
    ''' then clears it.
    ''' </summary>
    Dim SuppressChange As Boolean = True

    Public Sub New()
        'This is required by the Windows Form Designer.
        InitializeComponent()
        ' Puts the designer's ten index checkboxes into one array. The select all and clear all
        ' loops go through it by position 0 to 9, so it must hold exactly ten boxes.
        chkIndex = New CheckBox() {_chkIndex_0, _chkIndex_1, _chkIndex_2, _chkIndex_3, _chkIndex_4, _chkIndex_5, _chkIndex_6, _chkIndex_7, _chkIndex_8, _chkIndex_9}
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ExitForm()
    End Sub

    Private Sub cmdClearAllIndex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearAllIndex.Click
        Try
            For iIndex As Integer = 0 To 9
                chkIndex(iIndex).Checked = False
            Next
        Catch e As Exception
            ' Failures are logged, not shown, so some boxes may be left changed if one fails.
            SJVars.clsShared.cLog.AddAction(e, MethodInfo.GetCurrentMethod())
        End Try
    End Sub

    Private Sub cmdCompanyAnnounce_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCompanyAnnounce.Click
        Try
            ' The empty default means no announcements URL has been set up, which leads to the
            ' prompt below.
            Dim strURL As String = SJVars.clsShared.cSettings.sGet("AnnounceURL", "")
            If strURL = "" Then
                MsgBox("Please put a suitable URL in the company announcements box on the settings screen (The easiest way is to visit your favourite announcements site and copy the URL, replacing the stock code with @@@)")
            Else
                ' Each @@@ in the stored URL becomes the current code, so "site/quote?c=@@@" with
                ' code ABC opens "site/quote?c=ABC".
                SJVars.clsShared.cWWW.WebSiteVisit(Replace(strURL, "@@@", CurrentCode))
            End If
        Catch e As Exception
            SJVars.clsShared.cLog.AddAction(e, MethodInfo.GetCurrentMethod())
        End Try
    End Sub

    Private Sub cmdIndexHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdIndexHelp.Click
        SJVars.clsShared.cHelp.ShowHelp("IndexUsing")
    End Sub

    Private Sub cmdNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNextHolding.Click
        ' True moves forward through the holdings; the previous button passes False.
        FindHolding(True)
    End Sub

    Private Sub cmdPrev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrevHolding.Click
        FindHolding(False)
    End Sub

    Private Sub cmdPrintPS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SJVars.clsShared.cLog.AddAction("Stub", System.Reflection.MethodInfo.GetCurrentMethod())
    End Sub

    Private Sub cmdRebuildIndexes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRebuildIndexes.Click
        Try
            Dim RIND As New WatchIndex.clsCustomIndexRebuild
            RIND.RebuildCustomIndexes()
        Catch e As Exception
            SJVars.clsShared.cLog.AddAction(e, MethodInfo.GetCurrentMethod())
        End Try
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Try
            SaveDetails()
            ' Details are saved before ApplyChanges is raised, so handlers see the saved state.
            ' Unlike Save and Exit, the form stays open and is brought back to the front.
            RaiseEvent ApplyChanges()
            Me.BringToFront()
        Catch e As Exception
            SJVars.clsShared.cLog.AddAction(e, MethodInfo.GetCurrentMethod())
        End Try
    End Sub

    Private Sub cmdSaveandExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveandExit.Click
        Try
            SaveDetails()
            RaiseEvent ApplyChanges()
            ExitForm()
        Catch e As Exception
            SJVars.clsShared.cLog.AddAction(e, MethodInfo.GetCurrentMethod())
        End Try
    End Sub

    ' (Puts company data in the form when it's shown
    Public Sub ShowCompany(ByVal StockCode As String)
        Try
            ' CurrentCode is set even when the ticker is not found. In that case nothing is loaded
            ' and the form is not shown.
            CurrentCode = Trim(StockCode)
            If CompanyDB2.clsShared.cCo.TickerExists(StockCode) Then
                CompanyRecordToForm()
                RecalcFields()
                Me.Show()
                ' Processes pending messages so the newly shown form can paint before this
                ' returns.
                cDelay.DoEvents()
            End If
        Catch e As Exception
            SJVars.clsShared.cLog.AddAction(e, MethodInfo.GetCurrentMethod())
        End Try
    End Sub

    Private Sub cmdSaveAsDefaultStoploss_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveAsDefaultStoploss.Click
        Try
            ' Stores the formula as the saved default and also keeps it in
            ' ChangedDefaultStoplossFormula for the running session.
            SJVars.clsShared.cSettings.sSet("STOPLOSSFORMULA", txtStoplossformula.Text)
            ChangedDefaultStoplossFormula = txtStoplossformula.Text
        Catch e As Exception
            SJVars.clsShared.cLog.AddAction(e, MethodInfo.GetCurrentMethod())
        End Try
    End Sub

    Private Sub cmdSelectAllIndex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectAllIndex.Click
        Try
            For iIndex As Integer = 0 To 9
                chkIndex(iIndex).Checked = True
            Next
        Catch e As Exception
            SJVars.clsShared.cLog.AddAction(e, MethodInfo.GetCurrentMethod())
        End Try
    End Sub

    'This recieves updated details after the user presses the sizing button
    Public Sub UpdateFromSizer(ByVal Ticker As String, ByVal NumberToBuy As Double, ByVal Positionvalue As Double, ByVal TargetBuyValue As Double, ByVal StopLossValue As Double)
        Try
            SuppressChange = True
            ' Only the target buy and stop loss values are written here; RecalcFields then works
            ' from the boxes.
            txtTargetBuy.Text = TargetBuyValue
            txtStopLoss.Text = StopLossValue
            SuppressChange = False
            RecalcFields()
        Catch e As Exception
            SJVars.clsShared.cLog.AddAction(e, MethodInfo.GetCurrentMethod())
        End Try
    End Sub

    Private Sub cmdSizerHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SJVars.clsShared.cHelp.ShowHelp("Index.html")
    End Sub

    Private Sub cmdUseDefaultStoplossFormula_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUseDefaultStoplossFormula.Click
        ' Falls back to "Close - (atr * 2)" when no default formula has been saved.
        txtStoplossformula.Text = SJVars.clsShared.cSettings.sGet("STOPLOSSFORMULA", "Close - (atr * 2)")
    End Sub

    Private Sub cmdUseStoplossFormula_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUseStoplossFormula.Click
        Try
            ' The busy cursor is reset both at the end and in the error handler.
            SJVars.clsShared.cSubs.BusyMouse()
            Dim lParser As New Parser.clsParser("StopLossCalc")
            Dim lPriceData As New Parser.clsPriceData
            ' A blank formula resets the stop loss to 0 rather than evaluating anything.
            If Trim(txtStoplossformula.Text) = "" Then
                MsgBox("No stoploss formula defined")
                txtStopLoss.Text = "0"
            Else
                'Set the parser to run our formula for a specific company
                lPriceData.LoadPrices(CurrentCode, eFrequency.Daily, eSpan.All)
                lParser.SetFormula(txtStoplossformula.Text)
                Dim StopLossValue As Double
                ' Evaluates the formula at the last record, which gives a stop loss for the latest
                ' bar only.
                StopLossValue = lParser.Evaluate(lPriceData, lPriceData.AbsoluteLastRecord)
                ' A lower rounded value needs confirmation, with No as the default answer. With
                ' 10.50 in the box, 10.20 prompts and 10.80 is applied at once.
                If MyRound(StopLossValue) < SJVars.clsShared.cMath.fCur(txtStopLoss.Text) Then
                    If MsgBox("The new stop loss value is lower than the old one. Are you sure you want to use it?", vbYesNo + vbDefaultButton2) = vbYes Then
                        txtStopLoss.Text = MyRound(StopLossValue)
                    End If
                Else
                    txtStopLoss.Text = MyRound(StopLossValue)
                End If
                lPriceData.ClearAll()
                lPriceData = Nothing
                lParser = Nothing
            End If
            SJVars.clsShared.cSubs.NormalMouse()
            cDelay.DoEvents()
        Catch e As Exception
            SJVars.clsShared.cSubs.NormalMouse()
            ' Error 23500 shows only its description. Other errors go to the full error dialog
            ' with a help page.
            If Err.Number = 23500 Then
                MsgBox(Err.Description)
            Else
                SJVars.clsShared.cShowError.ShowErrObj(Err, MethodInfo.GetCurrentMethod, "index.htm")
            End If
        End Try
    End Sub

#Region "User interface code (Load and close, menus toolbar)"

    Private Sub frmCompanyDetails_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.SuspendLayout()
        Try
            ' These menu items are disabled and marked with the Pro image.
            tsmImportTransactions.Image = My.Resources.Pro
            tsmImportTransactions.Enabled = False
            tsmExportTransactions.Image = My.Resources.Pro
            tsmExportTransactions.Enabled = False
            tsmTransactions.Image = My.Resources.Pro
            tsmTransactions.Enabled = False
            tsmListView.Enabled = False
            tsmListView.Image = My.Resources.Pro
            tsmSectorList.Enabled = False
            tsmSectorList.Image = My.Resources.Pro

            'hide elements on the options sizing tab
            frameStoploss.Visible = False
            ' Hides the target buy, sell line and profit and loss fields so they cannot be used.
            lblSellLine.Visible = False
            lblTargetBuy.Visible = False
            txtTargetBuy.Visible = False
            txtSellLine.Visible = False
            lblPotLossLbl.Visible = False
            lbl1.Visible = False
            lblPotentialLoss.Visible = False
            lblPotentialProfit.Visible = False
            Frame4.Visible = False

            cmdCompanyAnnounce.Visible = False

            'remove mothballed tabs
            TabControl1.TabPages.RemoveByKey("tabOptions")

            'remove TabTrans until/unless needed
            TabControl1.TabPages.RemoveByKey("tabTrans")
            ' The options, transactions and indices tabs are removed, so any code that looks them
            ' up by key will not find them.
            TabControl1.TabPages.RemoveByKey("tabIndices")

            ' Keeps the tabs on one row and opens on the holdings tab.
            TabControl1.Multiline = False
            TabControl1.SelectedTab = TabHoldings

            'We want to get a list of holdings for the navigation
            cHeldTickers.FillHeldTickers()

            'Fill the list of all for the navigation
            cAllTickers.FillAllTickers()

            'and cope with window size
            FCVar.cProgramSettings.ReadWindowSettings("CompanyView", Me, True)
            ' Layout resumes only after the window settings have been read.
            Me.ResumeLayout()
        Catch e As Exception
            SJVars.clsShared.cLog.AddAction(e, MethodInfo.GetCurrentMethod)
        End Try
    End Sub

    Private Sub frmCompanyDetails_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only a close started by the user is cancelled and passed to ExitForm. Other close
        ' reasons go ahead normally.
        If eventArgs.CloseReason = CloseReason.UserClosing Then
            eventArgs.Cancel = True
            ExitForm()
        End If
    End Sub

#End Region

End Class
