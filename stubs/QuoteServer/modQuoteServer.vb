' Stands in for the web servers that the program reads prices from and that can't be had here: the
' local HTTP interface of the intraday quote program (/req?EnumSymbols, GetTimeSales, getLastQuote,
' enumports, enumportsymbols, AddStocksToPort, RemoveStocksFromPort) and the price download sites
' (a ticker's CSV file). It answers on 127.0.0.1 only, from a folder of CSV files, one per ticker
' (TICKER.csv, lines "yyyy-MM-dd,HH:mm[:ss],Open,High,Low,Close,Volume"; lines that don't start
' with a digit are skipped).
'   QuoteServer.exe PORT FOLDER
' getLastQuote replays a ticker's lines one per request, holding at the last; a download is
' GET /TICKER.csv (or any file in the folder) or GET /anything?s=TICKER; a quote is
' GET /anything?s=TICKER+TICKER&f=FIELDS.
Imports System.IO
Imports System.Net
Imports System.Globalization

Module modQuoteServer
    Private DataFolder As String
    Private Replay As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
    ' The quote program's portfolios: 1 holds every ticker in the folder at start.
    Private Portfolio As New List(Of String)

    Sub Main(ByVal Args() As String)
        If Args.Length < 2 Then
            Console.WriteLine("usage: QuoteServer PORT FOLDER")
            Environment.Exit(1)
        End If
        DataFolder = Args(1)
        Portfolio.AddRange(AllTickers())
        Dim Listener As New HttpListener
        Listener.Prefixes.Add("http://127.0.0.1:" & CInt(Args(0)) & "/")
        Listener.Start()
        Console.WriteLine("Quote server on 127.0.0.1:" & Args(0) & " serving " & DataFolder)
        Do
            Dim Context As HttpListenerContext = Listener.GetContext()
            Dim Status As Integer = 200
            Dim Reply As String
            Try
                Reply = Answer(Context.Request.Url)
                If Reply Is Nothing Then Status = 404 : Reply = "Not found"
            Catch ex As Exception
                Status = 500
                Reply = ex.Message
            End Try
            ' Latin-1 gives each character back as the one byte it was read from, so a served file
            ' (an update program, a zip) arrives byte for byte.
            Dim Bytes() As Byte = Text.Encoding.GetEncoding(28591).GetBytes(Reply)
            Context.Response.StatusCode = Status
            Context.Response.ContentLength64 = Bytes.Length
            Context.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
            Context.Response.Close()
        Loop
    End Sub

    Private Function Answer(ByVal Url As Uri) As String
        Dim Query As String = Uri.UnescapeDataString(Url.Query.TrimStart("?"c))
        If Url.AbsolutePath.ToLower = "/req" Then
            Dim Command As String = Query.Split("("c)(0).ToLower
            Dim Params() As String = Query.Substring(Command.Length).Trim("("c, ")"c).Split(","c)
            Select Case Command
                Case "enumsymbols"
                    Return "OK" & vbLf & String.Join(",", AllTickers())
                Case "enumports"
                    Return "OK" & vbCrLf & "1,All tickers"
                Case "enumportsymbols"
                    Return "OK" & vbCrLf & String.Join(",", Portfolio)
                Case "addstockstoport"
                    For i As Integer = 1 To Params.Length - 1
                        If Params(i).Trim <> "" AndAlso Not Portfolio.Contains(Params(i).Trim) Then Portfolio.Add(Params(i).Trim)
                    Next
                    Return "OK"
                Case "removestocksfromport"
                    For i As Integer = 1 To Params.Length - 1
                        Portfolio.Remove(Params(i).Trim)
                    Next
                    Return "OK"
                Case "gettimesales"
                    Return "OK" & vbLf & String.Join(vbCrLf, TimeSales(Params(0).Trim))
                Case "getlastquote"
                    Return "OK" & vbCrLf & String.Join(vbCrLf, LastQuotes(Query.Substring(Command.Length).Trim("("c, ")"c)))
            End Select
            Return "ERR unknown command " & Command
        End If
        Dim Ticker As String = ""
        Dim Fields As String = ""
        For Each Pair As String In Query.Split("&"c)
            If Pair.StartsWith("s=") Then Ticker = Pair.Substring(2)
            If Pair.StartsWith("f=") Then Fields = Pair.Substring(2)
        Next
        If Fields <> "" AndAlso Not IsNumeric(Fields) Then
            ' A quote request names its fields (f=sd1ohgl1v): each ticker's latest bar, one line
            ' with the fields in the order asked for.
            Dim Lines As New List(Of String)
            For Each Code As String In Ticker.Split("+"c, " "c)
                Dim All As List(Of String()) = Bars(Code)
                If All.Count = 0 Then Continue For
                Lines.Add(QuoteFields(Code, All(All.Count - 1), Fields))
            Next
            Return String.Join(vbCrLf, Lines)
        End If
        Dim FileName As String = If(Ticker <> "", Ticker & ".csv", Path.GetFileName(Uri.UnescapeDataString(Url.AbsolutePath)))
        If FileName = "" OrElse Not File.Exists(Path.Combine(DataFolder, FileName)) Then Return Nothing
        Return File.ReadAllText(Path.Combine(DataFolder, FileName), Text.Encoding.GetEncoding(28591))
    End Function

    Private Function AllTickers() As List(Of String)
        Dim Tickers As New List(Of String)
        For Each F As String In Directory.GetFiles(DataFolder, "*.csv")
            Tickers.Add(Path.GetFileNameWithoutExtension(F))
        Next
        Tickers.Sort()
        Return Tickers
    End Function

    ' A quote's fields as the download sites name them: s ticker, d1 date (M/d/yyyy), t1 time,
    ' o open, h high, g low, l1 last, v volume, m day's range ("low - high"); N/A for others.
    Private Function QuoteFields(ByVal Code As String, ByVal Bar() As String, ByVal Fields As String) As String
        Dim Values As New List(Of String)
        For Each Field As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(Fields, "[a-z][0-9]?")
            Select Case Field.Value
                Case "s" : Values.Add(Code)
                Case "d1" : Values.Add(BarTime(Bar).ToString("M/d/yyyy", CultureInfo.InvariantCulture))
                Case "t1" : Values.Add(BarTime(Bar).ToString("h:mmtt", CultureInfo.InvariantCulture).ToLower)
                Case "o" : Values.Add(Bar(2))
                Case "h" : Values.Add(Bar(3))
                Case "g" : Values.Add(Bar(4))
                Case "l1" : Values.Add(Bar(5))
                Case "v" : Values.Add(Bar(6))
                Case "m" : Values.Add(Bar(4) & " - " & Bar(3))
                Case Else : Values.Add("N/A")
            End Select
        Next
        Return String.Join(",", Values)
    End Function

    ' A ticker's bars: date and time, open, high, low, close, volume. A ticker with a market
    ' suffix (BHP.AX) is served from the file without it when there is none with it.
    Private Function Bars(ByVal Ticker As String) As List(Of String())
        Dim Result As New List(Of String())
        Dim FileName As String = Path.Combine(DataFolder, Ticker & ".csv")
        If Not File.Exists(FileName) Then FileName = Path.Combine(DataFolder, Ticker.Split("."c)(0) & ".csv")
        If Not File.Exists(FileName) Then Return Result
        For Each Line As String In File.ReadAllLines(FileName)
            If Line.Length > 0 AndAlso Char.IsDigit(Line(0)) Then Result.Add(Line.Split(","c))
        Next
        Return Result
    End Function

    Private Function BarTime(ByVal Bar() As String) As Date
        Return Date.Parse(Bar(0) & " " & Bar(1), CultureInfo.InvariantCulture)
    End Function

    ' Time and sales: "MM/dd/yyyy,HH:mm:ss,price,high,low,volume", one a bar.
    Private Function TimeSales(ByVal Ticker As String) As List(Of String)
        Dim Lines As New List(Of String)
        For Each Bar As String() In Bars(Ticker)
            Lines.Add(BarTime(Bar).ToString("MM/dd/yyyy,HH:mm:ss", CultureInfo.InvariantCulture) & "," & Bar(5) & "," & Bar(3) & "," & Bar(4) & "," & Bar(6))
        Next
        Return Lines
    End Function

    ' Last quotes: "TICKER,MM/dd/yyyy,HH:mm:ss,last,volume", the next bar of each
    ' ticker named (comma or space between names).
    Private Function LastQuotes(ByVal TickerList As String) As List(Of String)
        Dim Lines As New List(Of String)
        For Each Ticker As String In TickerList.Split(New Char() {","c, " "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim TickerBars As List(Of String()) = Bars(Ticker)
            If TickerBars.Count = 0 Then Continue For
            Dim Index As Integer = 0
            Replay.TryGetValue(Ticker, Index)
            Dim Bar() As String = TickerBars(Math.Min(Index, TickerBars.Count - 1))
            Replay(Ticker) = Index + 1
            Lines.Add(Ticker & "," & BarTime(Bar).ToString("MM/dd/yyyy,HH:mm:ss", CultureInfo.InvariantCulture) & "," & Bar(5) & "," & Bar(6))
        Next
        Return Lines
    End Function
End Module
