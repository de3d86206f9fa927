Imports SJVars.clsShared
Imports FCGlobals

''' <summary>
''' What both scanners share: the formula and watchlist lists, the tickers to scan and the test of
''' one ticker's last bar against a formula through the Parser.
''' </summary>
Friend Module modScan

    Friend Const ALL_COMPANIES As String = "(All companies)"

    Friend Sub FillFormulaCombo(ByVal cmb As ComboBox)
        cmb.Items.Clear()
        cmb.DisplayMember = "Name"
        For Each F As Formulae.clsFormula In Formulae.clsShared.FormulaDB
            cmb.Items.Add(F)
        Next
        If cmb.Items.Count > 0 Then cmb.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The first entry scans every company; the others are the watchlists.
    ''' </summary>
    Friend Sub FillWatchlistCombo(ByVal cmb As ComboBox)
        cmb.Items.Clear()
        cmb.Items.Add(ALL_COMPANIES)
        If WatchIndex.clsGlobals.cWLs IsNot Nothing Then
            For Each WL As WatchIndex.clsWatchListItem In WatchIndex.clsGlobals.cWLs
                cmb.Items.Add(WL)
            Next
        End If
        cmb.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The tickers of every company, or of those in the watchlist when one is chosen.
    ''' </summary>
    Friend Function TickersToScan(ByVal WatchList As Object) As List(Of String)
        Dim Tickers As New List(Of String)
        Dim WL As WatchIndex.clsWatchListItem = TryCast(WatchList, WatchIndex.clsWatchListItem)
        For Each Co As CompanyDB2.clsCompany In CompanyDB2.clsShared.cCo
            If WL Is Nothing OrElse Co.InWatchByID(WL.ID) Then Tickers.Add(Co.Ticker)
        Next
        Return Tickers
    End Function

    ''' <summary>
    ''' True when the formula holds on the ticker's last bar at this frequency. A ticker without
    ''' prices, or one the formula fails on, does not pass.
    ''' </summary>
    Friend Function PassesFormula(ByVal cParser As Parser.clsParser, ByVal cPriceData As Parser.clsPriceData, ByVal Ticker As String, ByVal Frequency As eFrequency, ByVal Span As eSpan) As Boolean
        Try
            ' Forced, so that a rescan of the same ticker reads the bars stored since.
            cPriceData.ForceRefresh()
            cPriceData.LoadPrices(Ticker, Frequency, Span)
            If cPriceData.RecCount <= 0 Then Return False
            cParser.ResetVariables()
            Return CBool(cParser.Evaluate(cPriceData, cPriceData.AbsoluteLastRecord))
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sounds alert Number as the Audio Alerts settings choose: 0 none, 1 the system bell, 2 a wav
    ''' file (default.wav in the program folder when the chosen one is missing).
    ''' </summary>
    Friend Sub SoundAlert(ByVal Number As Integer)
        Try
            Select Case CInt(cSettings.sGet("Sound" & Number & "Opt", 0))
                Case 1
                    Beep()
                Case 2
                    Dim WavFile As String = cSettings.sGet("Sound" & Number & "Wav", "")
                    If Not cFile.FileExists(WavFile) Then WavFile = IO.Path.Combine(Application.StartupPath, "default.wav")
                    cSounds.PlayWav(WavFile)
            End Select
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
End Module
