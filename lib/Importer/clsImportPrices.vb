Imports System.IO
Imports System.Globalization
Imports SJVars.clsShared

''' <summary>
''' Imports text price files into the price database. A line a price, fields split on commas or
''' tabs: either Ticker,[Period,]Date,[Time,]Open,High,Low,Close[,Volume[,OpenInt]] or, in a file named
''' after its ticker, Date,[Time,]Open,High,Low,Close[,Volume...]. Dates are yyyymmdd, yyyy-mm-dd
''' or in the local format; a time (hh:mm) makes the price intraday. A first line with no digits
''' is a header. Tickers not in the company database are added to it.
''' </summary>
Public Class clsImportPrices
    Public Event Started()
    Public Event Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
    Public Event Finished(ByVal Cancelled As Boolean)

    Private mvarLinesSkipped As Integer

    ''' <summary>
    ''' Lines of the last import that could not be read as prices (headers not counted).
    ''' </summary>
    Public ReadOnly Property LinesSkipped() As Integer
        Get
            Return mvarLinesSkipped
        End Get
    End Property

    Public Function SingleImport(ByVal Filename As String) As Boolean
        Dim Files As New Collection
        Files.Add(Filename)
        Return BulkImportFiles(Files, False)
    End Function

    ''' <summary>
    ''' Imports every .txt and .csv file in FolderPath.
    ''' </summary>
    Public Function BulkImportFromPath(ByVal FolderPath As String, ByVal DeleteAfterImport As Boolean) As Boolean
        Dim Names As New Collection
        Dim Files As New Collection
        cFile.FillFiles(FolderPath, "*.txt", Names)
        cFile.FillFiles(FolderPath, "*.csv", Names)
        For Each Name As String In Names
            Files.Add(Path.Combine(FolderPath, Name))
        Next
        Return BulkImportFiles(Files, DeleteAfterImport)
    End Function

    ''' <summary>
    ''' Imports the files (full paths) and saves each ticker's prices once.
    ''' </summary>
    Public Function BulkImportFiles(ByVal Files As Collection, ByVal DeleteAfterImport As Boolean) As Boolean
        Dim EOD As New Dictionary(Of String, List(Of PriceDB2.clsPrice))
        Dim Intraday As New Dictionary(Of String, List(Of PriceDB2.clsPrice))
        Dim I As Integer
        Try
            RaiseEvent Started()
            mvarLinesSkipped = 0
            For Each Filename As String In Files
                I += 1
                RaiseEvent Progress("Reading " & cFile.FileOnly(Filename), I, Files.Count)
                ReadPriceFile(Filename, EOD, Intraday)
                If DeleteAfterImport Then cFile.EraseFile(Filename)
            Next
            AddNewTickers(EOD.Keys.Union(Intraday.Keys))
            StorePrices(EOD, New PriceDB2.clsEODDB)
            StorePrices(Intraday, New PriceDB2.clsIntradayDB)
            If mvarLinesSkipped > 0 Then cLog.AddAction("Import skipped " & mvarLinesSkipped & " lines", "", "")
            RaiseEvent Finished(False)
            Return True
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            RaiseEvent Finished(True)
            Return False
        End Try
    End Function

    Private Sub ReadPriceFile(ByVal Filename As String, ByVal EOD As Dictionary(Of String, List(Of PriceDB2.clsPrice)), ByVal Intraday As Dictionary(Of String, List(Of PriceDB2.clsPrice)))
        Dim Text As String = ""
        Dim FileTicker As String = cFile.FileWithoutExt(cFile.FileOnly(Filename)).ToUpper
        Dim MinLen As Integer = cSettings.sGet("MinCodeLen", 1)
        Dim MaxLen As Integer = cSettings.sGet("MaxCodeLen", 40)
        Dim LineNo As Integer

        If Not cFile.LoadTextFile(Filename, Text, False) Then Exit Sub
        For Each Line As String In Split(Replace(Text, vbCr, ""), vbLf)
            LineNo += 1
            If Line.Trim = "" Then Continue For
            If LineNo = 1 AndAlso Not Line.Any(Function(c) Char.IsDigit(c)) Then Continue For
            Dim cPrice As PriceDB2.clsPrice = ParseLine(Line, FileTicker)
            If cPrice Is Nothing Then
                mvarLinesSkipped += 1
                Continue For
            End If
            If cPrice.Ticker.Length < MinLen OrElse cPrice.Ticker.Length > MaxLen Then Continue For
            Dim Store As Dictionary(Of String, List(Of PriceDB2.clsPrice)) = If(cPrice.Intraday, Intraday, EOD)
            If Not Store.ContainsKey(cPrice.Ticker) Then Store(cPrice.Ticker) = New List(Of PriceDB2.clsPrice)
            Store(cPrice.Ticker).Add(cPrice)
        Next
    End Sub

    ''' <summary>
    ''' The price on the line, or Nothing when the line holds no date and four prices.
    ''' </summary>
    Private Function ParseLine(ByVal Line As String, ByVal FileTicker As String) As PriceDB2.clsPrice
        Dim F() As String = Line.Split(New Char() {","c, vbTab}).Select(Function(s) s.Trim).ToArray
        Dim cPrice As New PriceDB2.clsPrice
        Dim dDate As Date
        Dim P As Integer
        Dim Vals As New List(Of Double)
        Dim V As Double

        If F.Length > 0 AndAlso ParseDate(F(0), dDate) Then
            cPrice.Ticker = FileTicker
            P = 1
        ElseIf F.Length > 1 AndAlso F(0) <> "" AndAlso ParseDate(F(1), dDate) Then
            cPrice.Ticker = F(0).ToUpper
            P = 2
        ElseIf F.Length > 2 AndAlso F(0) <> "" AndAlso F(1).Length = 1 AndAlso ParseDate(F(2), dDate) Then
            ' Ticker,Period,Date,... as in exported MetaStock text files (period "D").
            cPrice.Ticker = F(0).ToUpper
            P = 3
        Else
            Return Nothing
        End If
        If P < F.Length AndAlso F(P).Contains(":") Then
            Dim tTime As Date
            If Not Date.TryParse(F(P), CultureInfo.InvariantCulture, DateTimeStyles.NoCurrentDateDefault, tTime) Then Return Nothing
            dDate = dDate.Add(tTime.TimeOfDay)
            cPrice.Intraday = True
            P += 1
        End If
        For I As Integer = P To F.Length - 1
            If Not Double.TryParse(F(I), NumberStyles.Float, CultureInfo.InvariantCulture, V) Then Exit For
            Vals.Add(V)
        Next
        If Vals.Count < 4 Then Return Nothing
        cPrice.DateOfTrade = dDate
        cPrice.Open = Vals(0)
        cPrice.High = Vals(1)
        cPrice.Low = Vals(2)
        cPrice.Close = Vals(3)
        If Vals.Count > 4 Then cPrice.Volume = Vals(4)
        ' A file named after its ticker may carry an adjusted close here, not an open interest.
        If Vals.Count > 5 AndAlso cPrice.Ticker <> FileTicker Then cPrice.OpenInt = Vals(5)
        Return cPrice
    End Function

    Private Function ParseDate(ByVal Text As String, ByRef Result As Date) As Boolean
        If Text.Length = 8 AndAlso Text.All(Function(c) Char.IsDigit(c)) Then
            Return Date.TryParseExact(Text, "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, Result)
        End If
        If Not Text.Contains("-") AndAlso Not Text.Contains("/") Then Return False
        If Date.TryParseExact(Text, "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, Result) Then Return True
        Return Date.TryParse(Text, CultureInfo.CurrentCulture, DateTimeStyles.None, Result)
    End Function

    Private Sub AddNewTickers(ByVal Tickers As IEnumerable(Of String))
        Dim cT As New CompanyDB2.clsTickers
        For Each Ticker As String In Tickers
            If Not CompanyDB2.clsShared.cCo.TickerExists(Ticker) Then cT.AddToList(Ticker)
        Next
        CompanyDB2.clsShared.cCo.AddNewCompaniesFromcTickers(cT)
    End Sub

    ''' <summary>
    ''' Adds each ticker's prices to its file (a price on a date already held replaces it) and
    ''' copies the latest end-of-day price into the company.
    ''' </summary>
    Private Sub StorePrices(ByVal Store As Dictionary(Of String, List(Of PriceDB2.clsPrice)), ByVal PriceDB As PriceDB2.clsPriceDB)
        Dim I As Integer
        For Each Ticker As String In Store.Keys
            I += 1
            RaiseEvent Progress("Importing " & Ticker, I, Store.Count)
            PriceDB.LoadPriceFile(Ticker, True)
            For Each cPrice As PriceDB2.clsPrice In Store(Ticker)
                PriceDB.AddPriceToRam(cPrice, True)
            Next
            PriceDB.SavePriceFile(Ticker)
            If TypeOf PriceDB Is PriceDB2.clsEODDB AndAlso CompanyDB2.clsShared.cCo.TickerExists(Ticker) Then
                Dim Latest As PriceDB2.clsPrice = PriceDB.LatestPrice
                CompanyDB2.clsShared.cCo.Company(Ticker).LastClose = Latest.Close
                CompanyDB2.clsShared.cCo.Company(Ticker).LastDate = Latest.DateOfTrade
                CompanyDB2.clsShared.cCo.Dirty = True
            End If
        Next
    End Sub
End Class
