Imports System.Globalization
Imports SJVars.clsShared

''' <summary>
''' Imports company data from a CSV file with a header line, such as
''' "Ticker,PE,Dividend,EPS,ExDivDate" from the downloader or "Company name,ASX code,GICS industry
''' group" from an exchange's list. Columns are known by their names; lines before the header
''' are passed over. Tickers not in the company database are added to it.
''' </summary>
Public Class clsImportFundamentals
    Public Event Started()
    Public Event Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
    Public Event Finished(ByVal Cancelled As Boolean)

    ''' <summary>
    ''' DivideDividends: the file gives dividends in cents, stored divided by 100.
    ''' </summary>
    Public Function NewImportFD(ByVal Filename As String, ByVal DivideDividends As Boolean) As Boolean
        Dim Text As String = ""
        Dim Lines() As String
        Dim Cols As Dictionary(Of String, Integer) = Nothing
        Dim I As Integer

        RaiseEvent Started()
        Try
            ' A file that cannot be loaded ends the import as cancelled, and the function returns
            ' False.
            If Not cFile.LoadTextFile(Filename, Text, False) Then
                RaiseEvent Finished(True)
                Return False
            End If
            ' Quote marks and carriage returns are dropped before splitting on line feeds, so
            ' files with CRLF and with LF endings both give one entry per line.
            Lines = Split(Replace(Replace(Text, """", ""), vbCr, ""), vbLf)
            For I = 0 To Lines.Length - 1
                Dim F() As String = Lines(I).Split(","c).Select(Function(s) s.Trim).ToArray
                ' Until a header naming a ticker column is found, ReadHeader returns Nothing and
                ' each line is tried as the header, so lines above it are passed over. A file with
                ' no such header imports nothing but still returns True.
                If Cols Is Nothing Then
                    Cols = ReadHeader(F)
                    Continue For
                End If
                ' Rows too short to reach the ticker column, or with a blank ticker, are skipped;
                ' blank lines fall here too.
                If F.Length <= Cols("Ticker") OrElse F(Cols("Ticker")) = "" Then Continue For
                StoreCompany(F, Cols, DivideDividends)
                ' The counts are line positions out of all lines, so the header and skipped lines
                ' are included.
                RaiseEvent Progress("Importing " & F(Cols("Ticker")), I + 1, Lines.Length)
            Next
            ' This is set once after the loop, even when no row was stored.
            CompanyDB2.clsShared.cCo.Dirty = True
            RaiseEvent Finished(False)
            Return True
        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            RaiseEvent Finished(True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The columns of a header line by field name, or Nothing when the line names no ticker column.
    ''' </summary>
    Private Function ReadHeader(ByVal F() As String) As Dictionary(Of String, Integer)
        Dim Cols As New Dictionary(Of String, Integer)
        ' Walking right to left means that when two columns match the same field, the leftmost is
        ' assigned last and wins. Within one column the first matching test decides: "Company
        ' name,ASX code,GICS industry group" gives Sector 2, Ticker 1 and Title 0, and "ExDivDate"
        ' becomes ExDivDate before the "div" test can take it as Dividend.
        For I As Integer = F.Length - 1 To 0 Step -1
            Dim Name As String = F(I).ToLower
            If Name.Contains("ticker") OrElse Name.Contains("code") OrElse Name.Contains("symbol") Then
                Cols("Ticker") = I
            ElseIf Name.Contains("name") OrElse Name.Contains("title") Then
                Cols("Title") = I
            ElseIf Name.Contains("sector") OrElse Name.Contains("industry") Then
                Cols("Sector") = I
            ElseIf Name = "pe" OrElse Name.Contains("p/e") Then
                Cols("PE") = I
            ElseIf Name.Contains("ex") AndAlso Name.Contains("date") Then
                Cols("ExDivDate") = I
            ElseIf Name.Contains("div") Then
                Cols("Dividend") = I
            ElseIf Name.Contains("eps") OrElse Name.Contains("earnings") Then
                Cols("EPS") = I
            End If
        Next
        If Not Cols.ContainsKey("Ticker") Then Return Nothing
        Return Cols
    End Function

    Private Sub StoreCompany(ByVal F() As String, ByVal Cols As Dictionary(Of String, Integer), ByVal DivideDividends As Boolean)
        Dim Ticker As String = F(Cols("Ticker")).ToUpper
        Dim Co As CompanyDB2.clsCompany
        Dim V As Double
        Dim D As Date

        ' A new company's title is the Title field, or the ticker when the row has no title.
        If Not CompanyDB2.clsShared.cCo.TickerExists(Ticker) Then
            CompanyDB2.clsShared.cCo.AddNewCompany(Ticker, Field(F, Cols, "Title", Ticker))
        End If
        Co = CompanyDB2.clsShared.cCo.Company(Ticker)
        ' Only non-empty text and numbers that parse overwrite stored values, so blank cells leave
        ' what the database held. Numbers use the invariant culture, with a point for decimals.
        If Field(F, Cols, "Title", "") <> "" Then Co.Title = Field(F, Cols, "Title", "")
        If Field(F, Cols, "Sector", "") <> "" Then Co.Sector = Field(F, Cols, "Sector", "")
        If Double.TryParse(Field(F, Cols, "PE", ""), NumberStyles.Float, CultureInfo.InvariantCulture, V) Then Co.PE = V
        If Double.TryParse(Field(F, Cols, "EPS", ""), NumberStyles.Float, CultureInfo.InvariantCulture, V) Then Co.Earnings = V
        If Double.TryParse(Field(F, Cols, "Dividend", ""), NumberStyles.Float, CultureInfo.InvariantCulture, V) Then
            ' With DivideDividends set, a cell of 25 is stored as 0.25.
            Co.Dividend = If(DivideDividends, V / 100, V)
        End If
        ' Dates are parsed in the current culture.
        If Date.TryParse(Field(F, Cols, "ExDivDate", ""), D) Then Co.ExDivDate = D
    End Sub

    Private Function Field(ByVal F() As String, ByVal Cols As Dictionary(Of String, Integer), ByVal Name As String, ByVal DefaultValue As String) As String
        ' The default covers a column the header did not name and a row shorter than the header.
        ' For example, with PE at column 1, the row "BHP" gives "".
        If Not Cols.ContainsKey(Name) OrElse Cols(Name) >= F.Length Then Return DefaultValue
        Return F(Cols(Name))
    End Function
End Class
