' Writes stock prices from the price databases to text and CSV files, walking the shared company
' collection cCo and skipping companies marked Deleted. ExportToEod and ExportToIntraday write one
' file per company into OUTPUT_PATH and then open that folder with cFile.RunFile. CreateEodFile
' writes a single CSV of all chosen companies for one date, and ExportIntradayToEod rolls today's
' intraday prices into one daily row per company. ExportPrice writes the rows for ExportToEod and
' CreateEodFile, while the other two methods format their rows inline. Each public method reports
' through the Progress event, brackets its work with cSubs.BusyMouse and cSubs.NormalMouse, and
' logs errors to cLog instead of passing them to the caller.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Text
Imports SJVars.clsShared
Imports FCGlobals.FCSubs
Imports FCGlobals.FCVar
Imports CompanyDB2.clsShared

''' <summary>
''' Holds no state beyond the Progress event; every method reads companies from the shared cCo and
''' does file work through the shared cFile helper.
''' </summary>
Public Class clsExportPrices

#Region "Events"
    ''' <summary>
    ''' Raised inside the loops with CurrentCount counting non-deleted companies and TotalCount set
    ''' to cCo.Count, then once at the end with 1 of 1 as the final status. An empty Status marks a
    ''' company that was skipped.
    ''' </summary>
    Public Event Progress(ByVal Status As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
#End Region

    ''' <summary>
    ''' Writes one &lt;cleaned stock code&gt;.txt file per chosen company into OUTPUT_PATH, with no
    ''' header row. A company is chosen when LimitToWatchID is zero or less or it is in that
    ''' watchlist; a non-empty Ticker then replaces that choice, so only the company whose Ticker
    ''' matches exactly is chosen, whether or not it is in the watchlist.
    ''' </summary>
    Public Sub ExportToEod(ByVal LastDayOnly As Boolean, ByVal StartDate As Date, ByVal IncludeTickerCol As Boolean, ByVal LimitToWatchID As Integer, Optional ByVal Ticker As String = "")
        ' On any error the failing statement is logged and execution resumes at the statement
        ' after it, so the loop carries on with later companies.
        On Error GoTo PROC_ERR

        Dim oCo As CompanyDB2.clsCompany
        Dim cEOD As New PriceDB2.clsEODDB
        Dim bExport As Boolean
        Dim strFile As String
        Dim outfile As StreamWriter
        Dim lTotalCount As Integer
        Dim lCurrentCount As Integer
        Dim strStkCode As String
        Dim cPrice As New PriceDB2.clsPrice

        cSubs.BusyMouse()

        lTotalCount = cCo.Count
        For Each oCo In cCo
            If oCo.Deleted = False Then
                lCurrentCount = lCurrentCount + 1

                'Limit to people on watchlist first
                bExport = False
                If LimitToWatchID <= 0 Then
                    bExport = True
                Else
                    If oCo.InWatchByID(LimitToWatchID) Then
                        bExport = True
                    End If
                End If

                If Ticker <> "" Then
                    If oCo.Ticker = Ticker Then
                        bExport = True
                    Else
                        bExport = False
                    End If
                End If

                If bExport = True Then
                    strStkCode = oCo.StockCode
                    ' The cleaned code only names the file; LoadPriceFile below still gets the raw
                    ' StockCode.
                    strStkCode = cleanstockcode(strStkCode)
                    strFile = Path.Combine(OUTPUT_PATH, strStkCode & ".txt")
                    ' When CreateOutputFile returns Nothing, no prices are written for this
                    ' company.
                    outfile = cFile.CreateOutputFile(strFile)

                    If Not outfile Is Nothing Then
                        cEOD.LoadPriceFile(oCo.StockCode)

                        For Each cPrice In cEOD
                            ' Is compares object identity, so with LastDayOnly only the instance
                            ' returned as LatestPrice passes, and only if it is on or after
                            ' StartDate. And does not short-circuit, so both sides are always
                            ' evaluated.
                            If cPrice.DateOfTrade >= StartDate And (Not LastDayOnly Or cPrice Is cEOD.LatestPrice) Then
                                ' Intraday is False here, so the row has no time column;
                                ' IncludeTickerCol decides whether the ticker comes first.
                                ExportPrice(cPrice, outfile, IncludeTickerCol, False)
                            End If
                        Next

                        'Dispose of the objects so that things close correctly.
                        outfile.Close()
                    End If

                    ' A company with no prices would leave an empty file, so the file is erased
                    ' and the company is reported with an empty status instead of as exported.
                    If cEOD.Count = 0 Then
                        bExport = False
                        cFile.EraseFile(strFile)
                    End If
                End If

                If bExport = True Then
                    RaiseEvent Progress("Exported " & oCo.Title, lCurrentCount, lTotalCount)
                Else
                    RaiseEvent Progress("", lCurrentCount, lTotalCount)
                End If
            End If
        Next

        cSubs.NormalMouse()

        ' The 1 of 1 event marks completion before the output folder is opened.
        RaiseEvent Progress("Exported to folder 'Output'", 1, 1)
        cFile.RunFile(OUTPUT_PATH)

' Reached only by falling through on the normal path, since the error handler resumes rather than
' jumping here.
PROC_EXIT:
        Exit Sub

PROC_ERR:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Writes one CSV named yyyyMMdd.csv, or I_yyyyMMdd.csv when Intraday, into OutputPath, holding
    ''' at most one row per chosen company: its price on FileDate. Intraday selects clsIntradayDB
    ''' and adds the time column; both databases are used through the clsPriceDB type. InWatchID of
    ''' zero or less chooses every non-deleted company.
    ''' </summary>
    Public Sub CreateEodFile(ByVal OutputPath As String, ByVal FileDate As Date, ByVal Intraday As Boolean, ByVal InWatchID As Integer)
        On Error GoTo PROC_ERR

        Dim oCo As CompanyDB2.clsCompany
        Dim bAllWatch As Boolean
        Dim bExport As Boolean
        Dim bNoRecords As Boolean
        Dim strFile As String
        Dim outfile As StreamWriter
        Dim cDB As PriceDB2.clsPriceDB

        If Intraday = True Then
            cDB = New PriceDB2.clsIntradayDB
        Else
            cDB = New PriceDB2.clsEODDB
        End If

        If InWatchID <= 0 Then
            bAllWatch = True
        Else
            bAllWatch = False
        End If

        cSubs.BusyMouse()

        If Intraday = True Then
            strFile = Path.Combine(OutputPath, "I_" & Format(FileDate, "yyyyMMdd") & ".csv")
        Else
            strFile = Path.Combine(OutputPath, Format(FileDate, "yyyyMMdd") & ".csv")
        End If
        outfile = cFile.CreateOutputFile(strFile)

        If Not outfile Is Nothing Then
            ' The header matches what ExportPrice writes with IncludeTickerCol True, and TIME
            ' appears only when Intraday passes the time column through.
            If Intraday = True Then
                outfile.WriteLine("<TICKER>,<DATE>,<TIME>,<OPEN>,<HIGH>,<LOW>,<CLOSE>,<VOLUME>")
            Else
                outfile.WriteLine("<TICKER>,<DATE>,<OPEN>,<HIGH>,<LOW>,<CLOSE>,<VOLUME>")
            End If

            Dim lTotalCount As Integer
            Dim lCurrentCount As Integer
            Dim strStkCode As String
            Dim cPrice As PriceDB2.clsPrice

            bNoRecords = True
            lTotalCount = cCo.Count
            For Each oCo In cCo
                If oCo.Deleted = False Then
                    bExport = False
                    lCurrentCount = lCurrentCount + 1
                    strStkCode = oCo.StockCode
                    strStkCode = cleanstockcode(strStkCode)

                    ' Or does not short-circuit, so InWatchByID is still called even when every
                    ' company is chosen.
                    If bAllWatch = True Or oCo.InWatchByID(InWatchID) Then
                        cDB.LoadPriceFile(oCo.StockCode)

                        ' At most one row is written per company: the first price on FileDate. The
                        ' loop stops at the first later price, as prices run oldest first.
                        For Each cPrice In cDB
                            If cPrice.DateOfTrade.Date = FileDate.Date Then
                                ExportPrice(cPrice, outfile, True, Intraday)
                                bExport = True
                                Exit For
                            ElseIf cPrice.DateOfTrade.Date > FileDate.Date Then
                                Exit For
                            End If
                        Next

                        ' Companies outside the watchlist raise no Progress event, though
                        ' CurrentCount still counts them, so the listener hears only about chosen
                        ' companies.
                        If bExport = True Then
                            RaiseEvent Progress("Exported " & oCo.Title, lCurrentCount, lTotalCount)
                            bNoRecords = False
                        Else
                            RaiseEvent Progress("Passed " & oCo.Title, lCurrentCount, lTotalCount)
                        End If

                    End If
                End If
            Next

            'Dispose of the objects so that things close correctly. 
            outfile.Close()
        End If

        cSubs.NormalMouse()

        ' bNoRecords stays True until a chosen company has a price on FileDate; with none, the
        ' file holds only the header and is erased.
        If bNoRecords = True Then
            cFile.EraseFile(strFile)
            RaiseEvent Progress("No records exported", 1, 1)
        Else
            RaiseEvent Progress("Exported to " & strFile, 1, 1)
        End If

PROC_EXIT:
        Exit Sub

PROC_ERR:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Sub


    ''' <summary>
    ''' Writes one comma-separated row for a price and skips any price whose Close is zero. Columns
    ''' run: optional ticker, date as yyyyMMdd, optional HH:mm time, then open, high, low, close and
    ''' volume in Format's default text. Each field is written straight to the stream, so an
    ''' exception part way through leaves a partial row behind after it is logged.
    ''' </summary>
    Private Sub ExportPrice(ByVal cPrice As PriceDB2.clsPrice, ByRef Outfile As StreamWriter, ByVal IncludeTickerCol As Boolean, ByVal Intraday As Boolean)
        Try
            If cPrice.Close <> 0 Then
                If IncludeTickerCol = True Then
                    Outfile.Write(cPrice.Ticker & ",")
                End If
                Outfile.Write(Format(cPrice.DateOfTrade, "yyyyMMdd") & ",")
                If Intraday = True Then
                    Outfile.Write(Format(cPrice.TimeOfTrade, "HH:mm") & ",")
                End If
                Outfile.Write(Format(cPrice.Open) & ",")
                Outfile.Write(Format(cPrice.High) & ",")
                Outfile.Write(Format(cPrice.Low) & ",")
                Outfile.Write(Format(cPrice.Close) & ",")
                Outfile.WriteLine(Format(cPrice.Volume))
            End If
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one I_&lt;cleaned ticker&gt;.txt file per chosen company into OUTPUT_PATH: a header
    ''' row, then the company's intraday prices dated on or after StartDate, in descending index
    ''' order. Watchlist choice works as in ExportToEod, but there is no single-ticker filter.
    ''' Prices are loaded by the upper-cased, trimmed Ticker rather than by StockCode, and that same
    ''' text fills the TICKER column.
    ''' </summary>
    Public Sub ExportToIntraday(ByVal LastPriceOnly As Boolean, ByVal StartDate As Date, ByVal LimitToWatchID As Integer)
        cSubs.BusyMouse()

        Try
            Dim cOC As CompanyDB2.clsCompany
            Dim cPrice As PriceDB2.clsPrice
            Dim bExport As Boolean
            Dim strFile As String
            Dim cIntraday As New PriceDB2.clsIntradayDB
            Dim lTotalCount As Integer
            Dim lCurrentCount As Integer
            Dim bExported As Boolean

            cSubs.BusyMouse()

            ' One StringBuilder serves every company: it is cleared and given the header before
            ' each file, and its whole text is saved in one call.
            With New System.Text.StringBuilder
                lTotalCount = cCo.Count

                RaiseEvent Progress("Exporting Intraday", 0, 0)

                For Each cOC In cCo
                    If cOC.Deleted = False Then
                        lCurrentCount = lCurrentCount + 1
                        bExport = False

                        'Limit to people on watchlist first
                        If LimitToWatchID <= 0 Then
                            bExport = True
                        Else
                            If cOC.InWatchByID(LimitToWatchID) Then
                                bExport = True
                            End If
                        End If

                        If bExport = False Then
                            RaiseEvent Progress("", lCurrentCount, lTotalCount)
                        Else
                            Dim strStkCode As String = UCase(Trim(cOC.Ticker))
                            strFile = Path.Combine(OUTPUT_PATH, "I_" & Trim(cleanstockcode(strStkCode)) & ".txt")

                            .Clear()
                            .AppendLine("<TICKER>,<PER>,<DATE>,<TIME>,<OPEN>,<HIGH>,<LOW>,<CLOSE>,<VOLUME>,<OPEN_INT>")

                            bExported = False
                            cIntraday.LoadPriceFile(strStkCode)
                            ' Indexes run from Count - 1 down to 0, so with LastPriceOnly the single
                            ' row written is the one at the highest index that passes both
                            ' filters.
                            For lCount As Integer = cIntraday.Count - 1 To 0 Step -1
                                cPrice = cIntraday.PriceByIndex(lCount)
                                ' Zero-close prices are skipped before the date test, as in
                                ' ExportPrice, and the PER column is always the literal I.
                                If cPrice.Close <> 0 Then
                                    If cPrice.DateOfTrade >= StartDate Then
                                        .Append(strStkCode & ",")
                                        .Append("I,")
                                        .Append(Format(cPrice.DateOfTrade, "yyyyMMdd") & ",")
                                        .Append(Format(cPrice.TimeOfTrade, "HH:mm") & ",")
                                        .Append(Format(cPrice.Open) & ",")
                                        .Append(Format(cPrice.High) & ",")
                                        .Append(Format(cPrice.Low) & ",")
                                        .Append(Format(cPrice.Close) & ",")
                                        .Append(Format(cPrice.Volume) & ",")
                                        .AppendLine(Format(cPrice.OpenInt))
                                        bExported = True
                                        If LastPriceOnly = True Then
                                            Exit For
                                        End If
                                    End If
                                End If
                            Next

                            ' The file is saved even when no price passed the filters, leaving
                            ' only the header row.
                            cFile.SaveTextFile(strFile, .ToString, False)
                            RaiseEvent Progress("Exported " & cOC.Title.Trim, lCurrentCount, lTotalCount)
                        End If
                    End If
                Next

                RaiseEvent Progress("Export complete", 1, 1)

            End With

            ' Sits inside the Try, so the folder is not opened after an error; NormalMouse comes
            ' after the Try so the cursor is restored either way.
            cFile.RunFile(OUTPUT_PATH)

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try

        cSubs.NormalMouse()
    End Sub


    ''' <summary>
    ''' Builds one daily row per company from today's intraday prices and writes them, with no
    ''' header, to a file named for today as yyyyMMdd.txt in OutputPath. A company is written only
    ''' when its LatestPrice is dated today. Close and Volume come from that latest price alone,
    ''' while Open, High and Low come from walking back through today's prices. The file is kept
    ''' even when no company had a price today.
    ''' </summary>
    Public Sub ExportIntradayToEod(ByVal OutputPath As String)
        Try


            Dim cOC As CompanyDB2.clsCompany
            Dim cPrice, DayPrice As PriceDB2.clsPrice
            Dim strFile As String
            Dim outfile As StreamWriter
            Dim count As Integer
            Dim bExported As Boolean
            Dim cIntraday As New PriceDB2.clsIntradayDB

            cSubs.BusyMouse()
            strFile = Path.Combine(OutputPath, Format(Now, "yyyyMMdd") & ".txt")
            outfile = cFile.CreateOutputFile(strFile)
            If Not outfile Is Nothing Then
                Dim total As Integer = cCo.Count

                For Each cOC In cCo
                    If cOC.Deleted = False Then
                        count += 1

                        cIntraday.LoadPriceFile(cOC.StockCode)
                        ' Companies with no intraday prices get an empty-status event, while those
                        ' whose latest price is from an earlier day get none.
                        If cIntraday.Count >= 1 Then
                            cPrice = cIntraday.LatestPrice
                            If cPrice.DateOfTrade.Date = Now.Date Then
                                bExported = True
                                DayPrice = New PriceDB2.clsPrice
                                ' High and Low start at zero, and a zero Low counts as unset, so
                                ' the first price visited always sets Low and any positive High
                                ' replaces zero.
                                DayPrice.Low = 0
                                DayPrice.High = 0
                                DayPrice.Open = cPrice.Open
                                DayPrice.Close = cPrice.Close
                                DayPrice.Volume = cPrice.Volume

                                ' Starts at the last index, so the walk first reads
                                ' PriceByIndex(Count - 1) and then moves to lower indexes.
                                Dim index As Integer = cIntraday.Count - 1
                                ' Walks back through today's prices, ending at the first price
                                ' from an earlier day or after index 0. Open is overwritten
                                ' at each step, so it ends as the Open of the earliest price
                                ' visited. For example, visited opens of 5.10 then 5.00, highs of
                                ' 5.40 and 5.60 and lows of 4.90 and 5.05 give Open 5.00, High
                                ' 5.60 and Low 4.90.
                                Do While cPrice.DateOfTrade.Date = Now.Date
                                    If index >= 0 Then
                                        cPrice = cIntraday.PriceByIndex(index)
                                    Else
                                        Exit Do
                                    End If

                                    ' When the price just read is from an earlier day, index is
                                    ' left unchanged and the loop test ends the walk.
                                    If cPrice.DateOfTrade.Date = Now.Date Then
                                        If cPrice.High > DayPrice.High Then
                                            DayPrice.High = cPrice.High
                                        End If

                                        If cPrice.Low < DayPrice.Low Or DayPrice.Low = 0 Then
                                            DayPrice.Low = cPrice.Low
                                        End If

                                        DayPrice.Open = cPrice.Open
                                        index -= 1
                                    End If

                                Loop

                                ' Unlike ExportPrice there is no zero-close check here; the
                                ' columns match ExportPrice's non-intraday layout with the ticker
                                ' first.
                                outfile.Write(cOC.Ticker & ",")
                                outfile.Write(Format(Now, "yyyyMMdd") & ",")
                                outfile.Write(Format(DayPrice.Open) & ",")
                                outfile.Write(Format(DayPrice.High) & ",")
                                outfile.Write(Format(DayPrice.Low) & ",")
                                outfile.Write(Format(DayPrice.Close) & ",")
                                outfile.WriteLine(Format(DayPrice.Volume))

                                RaiseEvent Progress("Exported " & cOC.Title, count, total)
                            End If
                        Else
                            RaiseEvent Progress("", count, total)
                        End If
                    End If
                Next

                'Dispose of the objects so that things close correctly.
                outfile.Close()
            End If

            DayPrice = Nothing
            cPrice = Nothing
            cSubs.NormalMouse()

            ' bExported becomes True once any company's latest price was dated today.
            If bExported Then
                RaiseEvent Progress("Exported to " & cFile.FileExPath(strFile), 1, 1)
            Else
                RaiseEvent Progress("No intraday prices found with today's date", 1, 1)
            End If

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
End Class
