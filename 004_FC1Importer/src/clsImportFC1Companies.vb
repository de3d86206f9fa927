' Converts an FCharts 1.x Company2.dat file into the shared company collection and saves it to the
' XML company database. The Boolean overload of ConvertFC1Companies picks the file and raises
' Started and Finished around the String overload. The String overload clears
' CompanyDB2.clsShared.cCo, fills it through the private overload and writes it only if parsing
' succeeded. The private overload reads fixed-size binary records and, for each company, pulls in
' its stop-loss formula, note, lines and transactions from sibling folders, then imports news and
' watchlists. StopLossArray and StopLossLoaded carry the Stoploss.txt contents from
' LoadStopLossFormula to StopLossFormula during one import.
Imports FCGlobals
Imports FCGlobals.FCSubs
Imports SJVars.clsShared

Public Class clsImportFC1Companies

    ''' <summary>
    ''' Lines of Stoploss.txt from the prices folder, or Nothing when the file is absent.
    ''' StopLossLoaded is True only after a read, so StopLossFormula knows whether to try loading
    ''' again.
    ''' </summary>
    Private StopLossArray() As String
    Private StopLossLoaded As Boolean

#Region "Events"

    ''' <summary>
    ''' Raised once per company record, with the 1-based record number and the total record count.
    ''' </summary>
    Public Event Progress(Status As String, CurrentCount As Integer, TotalCount As Integer)
    Public Event Started()
    Public Event Finished(Cancelled As Boolean)

#End Region

#Region "Convert all companies from FC1"

    ''' <summary>
    ''' Returns False without raising Started or Finished when the chosen path's file name is not
    ''' Company2.dat, such as after a cancelled dialog. With OnlyAskIfPrevBlank set and the saved
    ''' prices folder present, no dialog is shown and Company2.dat in that folder is used as is.
    ''' </summary>
    Public Function ConvertFC1Companies(OnlyAskIfPrevBlank As Boolean) As Boolean
        Dim Chosen As String
        Dim CompanyFilename As String
        Dim DefPricesFolder As String
        Dim FolderFiles As String()
        Dim GotFolder As Boolean
        Dim PricesFolder As String

        DefPricesFolder = IO.Path.Combine(IO.Path.Combine(cSpecialFolders.MyDocsFolder, "FCharts"), "Prices")
        PricesFolder = FCVar.cProgramSettings.sGet("FCharts1PricesFolder", DefPricesFolder)
        Chosen = ""
        If OnlyAskIfPrevBlank Then
            If PricesFolder = "" Then
                GotFolder = True
            Else
                If Not cFile.FolderExists(PricesFolder) Then
                    GotFolder = True
                Else

                    Chosen = IO.Path.Combine(PricesFolder, "Company2.dat")

                End If
            End If
        Else
            GotFolder = True
        End If

        If GotFolder Then
            Chosen = cFileSel.GetFileWithFilter(PricesFolder, "Company2.dat", "Select a company2.dat file", "*.dat", "FCharts 1.x Company file|Company2.dat")
        End If

        'Does our selected file exist?
        If cFile.FileOnly(Chosen).ToLower = "company2.dat" Then
            ' Only the file name is compared, case-insensitively. The folder is saved for next
            ' time before the conversion runs.
            FCVar.cProgramSettings.sSet("FCharts1PricesFolder", cFile.PathOnly(Chosen))
            RaiseEvent Started()

            ConvertFC1Companies = ConvertFC1Companies(Chosen)

            ' Finished reports False here whether or not the conversion returned True.
            RaiseEvent Finished(False)
        End If
    End Function

    ''' <summary>
    ''' Clearing the shared collection first drops companies from any earlier load. True needs both
    ''' the parse and the database write to succeed, and the write is skipped when the parse fails.
    ''' </summary>
    Public Function ConvertFC1Companies(CompanyFilename As String) As Boolean
        Dim Success As Boolean = False

        CompanyDB2.clsShared.cCo.Clear()
        If ConvertFC1Companies(CompanyFilename, CompanyDB2.clsShared.cCo) Then
            If CompanyDB2.clsShared.CoDB.WriteDatabase(CompanyDB2.clsShared.cCo, FCVar.XML_COMPANY_FILENAME) Then
                Success = True
            End If
        End If

        Return Success

    End Function

    ''' <summary>
    ''' cC receives one clsCompany per record, including records flagged Deleted. Returns False if
    ''' opening or reading the record file throws, and records added before the failure stay in cC.
    ''' </summary>
    Private Function ConvertFC1Companies(Filename As String, ByRef cC As CompanyDB2.clsCompanies) As Boolean

        Dim aBreakEven As Double
        Dim aBreakEvenMult As Double
        Dim acapsize As Short
        Dim aCGVI As Double
        Dim aDeleted As Boolean
        Dim aDividend As Double
        Dim aDividend2 As Double
        Dim aDownloadlink() As Byte
        Dim aEarnings As Double
        Dim aEPSgr As Double
        Dim aExDivDate As Date
        Dim aExDivDate2 As Date
        Dim aGrowthNext1 As Double
        Dim aGrowthNext2 As Double
        Dim aGrowthNext3 As Double
        Dim aGrowthPrev1 As Double
        Dim aGrowthPrev2 As Double
        Dim aGrowthPrev3 As Double
        Dim aHeld As Boolean
        Dim aInIndex() As Boolean
        Dim aIssuedShares As Double
        Dim aLastNTA As Double

        Dim aDebtEquity As Double
        Dim aNames() As Byte
        Dim aNTA As Double

        Dim aOptExp As Date
        Dim aOptExpp As Double
        Dim aOptions As Double
        Dim aOptt As Byte
        Dim aPE As Double
        Dim aPrevClose As Double
        Dim aQty As Integer
        Dim aRating As Short
        Dim aROE As Double
        Dim aSectors() As Byte
        Dim aSlet As Short
        Dim aTargBuy As Double
        Dim aTargSell As Double
        Dim aTicker() As Byte

        Dim aTotalpaid As Double
        Dim aWatchlist() As Boolean

        Dim aYield As Double
        Dim CD() As Short
        Dim FL As Integer
        Dim bDoAutoHolding As Boolean
        Dim bImportSuccess As Boolean
        Dim cfc1Lines As New clsImportFC1Lines()
        Dim cfc1News As clsImportFC1News
        Dim cfc1Trans As New clsImportFC1Trans()

        Dim cfWatch As clsImportFC1Watch
        cfc1News = New clsImportFC1News()
        cfWatch = New clsImportFC1Watch()
        Dim com As CompanyDB2.clsCompany
        Dim ConvFolder As String
        Dim iNewTotalHeld As Integer
        Dim FC1DataFolder As String

        Dim FileIdentity As String
        Dim RecordCount As Integer
        Dim I As Integer

        Dim trans As CompanyDB2.clsTran
        ' This setting decides whether Held and TotalPaid are recomputed from the imported
        ' transactions instead of kept from the record.
        If SJVars.clsShared.cSettings.sGet("AutoCopyTransToHolding", False) Then
            bDoAutoHolding = True
        Else
            bDoAutoHolding = False
        End If

        cLog.AddAction("Importing FC1 company data from " & Filename, "", "")
        FileIdentity = ""
        ' FreeFile supplies an unused file number for the FileOpen, FileGet and FileClose calls
        ' below.
        FL = FreeFile()

        'allow for multiple datafolders as per FC1.40
        ConvFolder = SJVars.clsShared.cFile.PathOnly(Filename)

        ' A folder such as C:\FC\Prices.ASX\ yields FileIdentity ".ASX": the text after "prices."
        ' is "ASX\", the separator is removed and a dot is prefixed. A plain Prices folder leaves
        ' it empty.
        If ConvFolder.ToLower.EndsWith("prices\") Then
            FileIdentity = ""
        ElseIf ConvFolder.ToLower.Contains("prices.") Then
            'Which bourse is this file for?
            FileIdentity = Mid(ConvFolder, InStr(ConvFolder, "prices.", CompareMethod.Text) + 7)
            FileIdentity = Replace(FileIdentity, System.IO.Path.DirectorySeparatorChar, "")
            FileIdentity = "." & FileIdentity
            cLog.AddAction("Bourse string = " & FileIdentity, "", "")
        End If
        'Same folder as company.dat, allowing for filenames with bourse markers at the end
        FC1DataFolder = cFile.RemoveLastFolder(ConvFolder)
        ' The Notes, Lines, Transactions and Prices folders, each suffixed with FileIdentity, are
        ' looked up under this folder.
        cLog.AddAction("FC1datafolder = " & FC1DataFolder, "", "")


        ' With ArrayIsDynamic False, FileGet reads no array descriptor, so each array read
        ' consumes exactly as many elements as these sizes give it. The sizes must match the
        ' record layout.
        ReDim aTicker(19)
        ReDim aSectors(19)
        ReDim aNames(39)
        ReDim aWatchlist(19)
        ReDim aInIndex(19)
        ReDim CD(1)
        ReDim aDownloadlink(383)

        'Reset stoploss formula
        Try
            ' Stoploss.txt is reloaded at the start of each import, replacing whatever an earlier
            ' import left in the fields.
            LoadStopLossFormula(ConvFolder)
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        Try
            FileOpen(FL, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared)
            ' Each record occupies 1178 bytes, so the count is the file length divided by that.
            ' For example, a 117800-byte file gives 100 records.
            RecordCount = LOF(FL) / 1178
            cLog.AddAction("Importing " & RecordCount & "FC1 company records", "", "")
            For RecCount = 1 To RecordCount
                ' Seek positions are 1-based, so record 3 starts at byte 2 * 1178 + 1 = 2357.
                ' Seeking per record keeps each record aligned, and the reads below use
                ' RecordNumber -1 to continue from the current position.
                Seek(FL, (RecCount - 1) * 1178 + 1)
                FileGet(FL, aDeleted, -1) 'could reconstruct this from other data but easier just to read the byte
                ' The order of these reads must follow the field order inside the record, since
                ' each read starts where the last one ended.
                FileGet(FL, aTicker, -1, False, False)
                FileGet(FL, aSectors, -1, False, False)
                FileGet(FL, aNames, -1, False, False)
                FileGet(FL, aRating, -1)
                FileGet(FL, aHeld, -1)
                FileGet(FL, aQty, -1)
                FileGet(FL, aTotalpaid, -1)
                FileGet(FL, aPrevClose, -1)
                FileGet(FL, aTargSell, -1)
                FileGet(FL, aTargBuy, -1)
                FileGet(FL, aBreakEven, -1)
                FileGet(FL, aWatchlist, -1, False, False)
                FileGet(FL, aInIndex, -1, False, False)
                FileGet(FL, aGrowthPrev1, -1)
                FileGet(FL, aGrowthPrev2, -1)
                FileGet(FL, aGrowthPrev3, -1)
                FileGet(FL, aGrowthNext1, -1)
                FileGet(FL, aGrowthNext2, -1)
                FileGet(FL, aGrowthNext3, -1)
                FileGet(FL, CD, -1, False, False)
                FileGet(FL, aPE, -1)
                FileGet(FL, acapsize, -1)
                FileGet(FL, aYield, -1)
                FileGet(FL, aDividend, -1)
                FileGet(FL, aExDivDate, -1)
                FileGet(FL, aEarnings, -1)
                FileGet(FL, aIssuedShares, -1)
                FileGet(FL, aNTA, -1)
                FileGet(FL, aOptions, -1)
                FileGet(FL, aOptExpp, -1)
                FileGet(FL, aOptExp, -1)
                FileGet(FL, aROE, -1)
                FileGet(FL, aEPSgr, -1)
                FileGet(FL, aSlet, -1)
                FileGet(FL, aLastNTA, -1)
                FileGet(FL, aDebtEquity, -1)
                FileGet(FL, aBreakEvenMult, -1)
                FileGet(FL, aDividend2, -1)
                FileGet(FL, aExDivDate2, -1)
                FileGet(FL, aCGVI, -1)
                FileGet(FL, aOptt, -1)
                FileGet(FL, aDownloadlink, -1, False, False)
                'Add company to the object
                com = New CompanyDB2.clsCompany()
                com.Deleted = aDeleted
                com.Ticker = cHtml.ByteArrayToString(aTicker)
                com.Sector = cHtml.ByteArrayToString(aSectors)
                com.Title = cHtml.ByteArrayToString(aNames)
                com.Rating = aRating
                com.Held = aHeld
                com.QtyHeld = aQty
                ' Most prices and ratios are rounded to three decimal places. EPSGrowth is rounded
                ' to two, while IssuedShares, the options fields, ROE and BreakEvenMultiplier are
                ' copied unrounded.
                com.TotalPaid = Math.Round(aTotalpaid, 3)
                com.StopLoss = Math.Round(aPrevClose, 3)
                com.TargetSell = Math.Round(aTargSell, 3)
                com.TargetBuy = Math.Round(aTargBuy, 3)
                com.BreakEven = Math.Round(aBreakEven, 3)

                ' To go into company lines file when implemented its own watchlists, but while stuck at 20 add to TickerDB
                For I = 0 To 19
                    If aWatchlist(I) Then
                        com.AddToWatchByID(I + 1)
                    End If
                    If aInIndex(I) Then
                        com.InIndex(I) = True
                    End If
                Next I


                com.PE = Math.Round(aPE, 3)
                com.CapSize = CInt(Math.Round(acapsize, 3))

                com.Yield = Math.Round(aYield, 3)
                com.Dividend = Math.Round(aDividend, 3)
                com.ExDivDate = aExDivDate
                com.Earnings = Math.Round(aEarnings, 3)
                com.IssuedShares = aIssuedShares
                com.NTA = Math.Round(aNTA, 3)
                com.OptionsIssued = aOptions
                com.OptionsExercise = aOptExpp
                com.OptionsExpiry = aOptExp


                ' The option type byte becomes its decimal text, so 2 gives "2".
                com.OptionsType = CStr(aOptt)

                com.ROE = aROE

                com.EPSGrowth = Math.Round(aEPSgr, 2)
                com.LastNTA = Math.Round(aLastNTA, 3)
                com.DebtEquity = Math.Round(aDebtEquity, 3)

                com.BreakEvenMultiplier = aBreakEvenMult
                com.Dividend2 = Math.Round(aDividend2, 3)
                com.ExDivDate2 = aExDivDate2
                com.CGVI = Math.Round(aCGVI, 3)
                ' Uses the per-ticker line from Stoploss.txt, or the STOPLOSSFORMULA setting when
                ' no line matches.
                com.StopLossFormula = StopLossFormula(ConvFolder, com.Ticker)
                ' The note is read from <cleaned ticker>.txt in Notes plus FileIdentity under
                ' FC1DataFolder, so a Prices.ASX folder reads from Notes.ASX.
                com.Comments = LoadNote(System.IO.Path.Combine(FC1DataFolder, "Notes" & FileIdentity), com.Ticker)


                cLog.AddAction("Importing lines files for " & com.Ticker, "", "")
                cfc1Lines.LoadLines(System.IO.Path.Combine(FC1DataFolder, "Lines" & FileIdentity), com)

                ' Transaction history is rebuilt from the Transactions folder, not kept from
                ' before; the holding read above stays.
                com.colTrans.Clear()

                cLog.AddAction("Importing transactions for " & com.Ticker, "", "")

                ' Transactions come from the Transactions folder carrying the same FileIdentity
                ' suffix, filtered by this company's ticker.
                cfc1Trans.LoadTransactionsWithTicker(System.IO.Path.Combine(FC1DataFolder, "Transactions" & FileIdentity), com.Ticker)


                ' The totals restart for every company, and aTotalpaid is reused here as the cost
                ' of shares still held. A transaction with Ea 2.5, QtyStillHeld 1000 and Costs 30
                ' adds 1000 to the held total and 2530 to total paid. Transactions with nothing
                ' still held add nothing, their costs included.
                aTotalpaid = 0 : iNewTotalHeld = 0
                For Each trans In cfc1Trans
                    com.AddTrans(trans, True)
                    If trans.QtyStillHeld > 0 Then
                        iNewTotalHeld += trans.QtyStillHeld
                        aTotalpaid += ((trans.Ea * trans.QtyStillHeld) + trans.Costs)
                    End If

                Next
                If com.TranCount > 0 Then
                    cLog.AddAction("Imported " & com.TranCount & " transactions for " & com.Ticker, "", "")
                End If

                cC.Add(com)
                ' Only with AutoCopyTransToHolding on are TotalPaid and Held overwritten from the
                ' transaction totals. QtyHeld still comes from the record.
                If bDoAutoHolding Then
                    com.TotalPaid = aTotalpaid
                    com.Held = (iNewTotalHeld <> 0)
                End If


                RaiseEvent Progress("Importing " & com.Ticker, RecCount, RecordCount)
            Next

            ' The record file is closed before news and watchlists are imported. Failures in those
            ' two steps are shown as minor errors and do not turn the result to False.
            FileClose(FL)
            Try


                cLog.AddAction("Importing news records", "", "")
                cfc1News.ImportNews(IO.Path.Combine(FC1DataFolder, "Prices" & FileIdentity))

            Catch ex As Exception
                cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod, False)

            End Try


            Try
                cLog.AddAction("Importing watchlists", "", "")
                cfWatch.ImportFC1Watch(FC1DataFolder)
            Catch ex As Exception
                cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod, False)
            End Try
            bImportSuccess = True
        Catch ex As Exception
            ' Any failure while opening or reading records lands here. The file is closed and
            ' False is returned, so the String overload skips writing the database.
            bImportSuccess = False
            FileClose(FL)
            cLog.ShowMinorError(ex, System.Reflection.MethodBase.GetCurrentMethod, False)
        End Try
        Return bImportSuccess

    End Function


    ''' <summary>
    ''' Resets both stop-loss fields before looking for Stoploss.txt in CompanyPath. A read error is
    ''' logged and leaves the fields in their reset state.
    ''' </summary>
    Private Function LoadStopLossFormula(CompanyPath As String) As Boolean
        Dim StopLossPath As String = IO.Path.Combine(CompanyPath, "Stoploss.txt")
        Dim StopLossData As String = ""

        Try
            StopLossArray = Nothing
            StopLossLoaded = False
            If cFile.FileExists(StopLossPath) Then
                cFile.LoadTextFile(StopLossPath, StopLossData, False)
                ' The text is split on CRLF only, so each element is one "code,formula" line.
                StopLossArray = Split(StopLossData, vbCrLf)
                StopLossLoaded = True
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' Returns the formula for Ticker from the loaded Stoploss.txt lines. If no line matches or the
    ''' file is absent, it returns the STOPLOSSFORMULA setting, whose default is "Close - (atr *
    ''' 2)".
    ''' </summary>
    Private Function StopLossFormula(CompanyPath As String, Ticker As String) As String
        Dim StopLoss As String = cSettings.sGet("STOPLOSSFORMULA", "Close - (atr * 2)")

        Dim lineArray() As String
        Dim SLLine As String = ""
        Dim StopLoCode As String = ""
        Dim StopLoFormula As String = ""


        ' If Stoploss.txt was absent, the flag stays False, so the file is checked for again for
        ' every company.
        If Not StopLossLoaded Then
            LoadStopLossFormula(CompanyPath)
        End If

        If StopLossArray Is Nothing Then
            Return StopLoss
        End If

        For Each SLLine In StopLossArray
            If SLLine.Contains(",") Then
                Try
                    ' Splitting at the first comma only lets the formula contain commas, so
                    ' "BHP,Max(Close, Open)" gives code "BHP" and formula "Max(Close, Open)".
                    ' Lines without a comma are skipped.
                    lineArray = Split(SLLine, ",", 2)
                    StopLoCode = lineArray(0)
                    StopLoFormula = lineArray(1)

                    ' Codes match case-insensitively, and the first matching line wins.
                    If Ticker.ToLower = StopLoCode.ToLower Then
                        StopLoss = StopLoFormula
                        Exit For
                    End If

                Catch ex As Exception
                    cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
                End Try
            End If
        Next

        Return StopLoss

    End Function

    ''' <summary>
    ''' Returns the note text, or an empty string when reading throws. Any error is logged rather
    ''' than passed to the importer.
    ''' </summary>
    Private Function LoadNote(NotesPath As String, StockCode As String) As String
        Dim notes As String = ""
        LoadNote = ""

        Try
            Dim NotesFilename As String = BuildNotesFilename(NotesPath, StockCode)

            cFile.LoadTextFile(NotesFilename, notes, False)
            ' The text is passed through cText.EatCrapFromEnd before the placeholder checks below.
            cText.EatCrapFromEnd(notes)

            ' A note that is only "0" or "-" is treated as a placeholder and imported as empty.
            If notes = "0" Then
                notes = ""
            End If

            'should be obsolete but let's keep the safeguard
            If notes = "-" Then
                notes = ""
            End If

            LoadNote = notes
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function


    ''' <summary>
    ''' StockCode goes through CleanStockCode before it becomes the file name, so the note file is
    ''' &lt;cleaned code&gt;.txt inside NotesPath.
    ''' </summary>
    Private Function BuildNotesFilename(NotesPath As String, StockCode As String) As String
        StockCode = CleanStockCode(StockCode)

        Dim FullFilename As String = IO.Path.Combine(NotesPath, StockCode & ".txt")

        Return FullFilename
    End Function


#End Region

End Class
