Imports System.IO
Imports System.Text
Imports Xunit

''' <summary>
''' Files in the older program's formats, written here as its importers read them.
''' </summary>
Public Class FC1ImporterTests
    Private Shared Function Fixed(ByVal Text As String, ByVal Length As Integer) As Byte()
        ' PadRight fills with NUL characters up to Length and never shortens, so Text must already
        ' fit. For plain ASCII text every character is one byte, so the field is exactly Length
        ' bytes.
        Return Encoding.Default.GetBytes(Text.PadRight(Length, Chr(0)))
    End Function

    <Fact>
    Public Sub OldPriceRecordsImported()
        Dim folder As String = TestEnv.NewFolder()
        ' The import writes into the global EOD path, so the path points into this test's folder
        ' before the import runs.
        FCGlobals.FCVar.EOD_PRICE_PATH = Path.Combine(folder, "EOD")
        CompanyDB2.clsShared.cCo.Clear()
        Directory.CreateDirectory(Path.Combine(folder, "Prices"))
        ' 60-byte records: date, open, close, low, high (currency), volume, intraday, open interest, deleted.
        Using w As New BinaryWriter(File.Create(Path.Combine(folder, "Prices", "BHP")))
            For Each d As Date In {#3/1/2024#, #3/4/2024#}
                ' Each price is written as an OLE currency value, a 64-bit integer scaled by
                ' 10,000. 10.5 is stored as 105000, and the importer has to scale it back.
                w.Write(d.ToOADate) : w.Write(Decimal.ToOACurrency(10D)) : w.Write(Decimal.ToOACurrency(10.5D))
                w.Write(Decimal.ToOACurrency(9.25D)) : w.Write(Decimal.ToOACurrency(11D)) : w.Write(1000.0)
                ' One record is the 8-byte date, four 8-byte prices, the 8-byte volume, a 2-byte
                ' short, an 8-byte double and a closing 2-byte short: 60 bytes in all. The final 0
                ' marks the record as not deleted.
                w.Write(CShort(0)) : w.Write(0.0) : w.Write(CShort(0))
            Next
        End Using

        Assert.True(New FC1Importer.clsImportFC1Prices().ImportAllPriceData(Path.Combine(folder, "Prices")))

        Dim db As New PriceDB2.clsEODDB
        db.LoadPriceFile("BHP")
        Assert.Equal(2, db.Count)
        ' Record 1 is the 3/4 record. Its close of 10.5 and low of 9.25 confirm the field order
        ' open, close, low, high rather than open, high, low, close.
        Assert.Equal(10.5, db.PriceByIndex(1).Close)
        Assert.Equal(9.25, db.PriceByIndex(1).Low)
    End Sub

    <Fact>
    Public Sub OldCompanyFileImportedWithLinesNotesTransactionsAndNews()
        Dim folder As String = TestEnv.NewFolder()
        FCGlobals.FCVar.XML_COMPANY_FILENAME = Path.Combine(folder, "Companies.xml")
        FCGlobals.FCVar.NEWS_PATH_AND_FILE = Path.Combine(folder, "News.xml")
        FCGlobals.FCVar.WATCHLIST_FILE = Path.Combine(folder, "Watch.xml")
        ' The importer looks for the lines, notes and transactions beside the company file under
        ' these folder names.
        For Each sub_ As String In {"Prices", "Lines", "Notes", "Transactions"}
            Directory.CreateDirectory(Path.Combine(folder, sub_))
        Next
        ' A 1178-byte company record: deleted, ticker, sector, name, then the numbers.
        Using w As New BinaryWriter(File.Create(Path.Combine(folder, "Prices", "Company2.dat")))
            w.Write(CShort(0)) : w.Write(Fixed("BHP", 20)) : w.Write(Fixed("Mining", 20)) : w.Write(Fixed("BHP Group", 40))
            ' The numbers after the fixed text fields feed the holding figures checked below. The
            ' zero bytes that follow pad the record out to its full length.
            w.Write(CShort(5)) : w.Write(CShort(-1)) : w.Write(100) : w.Write(2500.0)
            w.Write(New Byte(1059) {})
        End Using
        File.WriteAllText(Path.Combine(folder, "Lines", "BHP.txt"), "45352,45360,10.5,12,BOX,255" & vbCrLf)
        ' Files prefixed CMT_ hold comment lines. The description's own comma has to survive,
        ' which the Desc assertion checks as "Results, good".
        File.WriteAllText(Path.Combine(folder, "Lines", "CMT_BHP.txt"), "45352,45352,11,11,0,Results, good" & vbCrLf)
        File.WriteAllText(Path.Combine(folder, "Notes", "BHP.txt"), "Watch the iron ore price" & vbCrLf)
        ' The first news line has a date but no headline, and the second has a headline on
        ' 3/1/2024. NewsOnDate checks that the dated item arrived.
        File.WriteAllText(Path.Combine(folder, "Prices", "News.dat"), "BHP,2024-02-01" & vbCrLf & "BHP,2024-03-01,Half year results" & vbCrLf)
        ' A 280-byte transaction: type, price, quantity, brokerage, code, duty, description, date, portfolio, held.
        Using w As New BinaryWriter(File.Create(Path.Combine(folder, "Transactions", "TRAN_BHP.DAT")))
            ' Type, price 25.0 and a quantity of 100 as a 4-byte integer, then brokerage, a short
            ' code and duty.
            w.Write(CShort(1)) : w.Write(25.0) : w.Write(100) : w.Write(19.95) : w.Write(CShort(0)) : w.Write(0.0)
            w.Write(Fixed("First buy", 40)) : w.Write(#3/1/2024#.ToOADate) : w.Write(Fixed("P1", 2)) : w.Write(100)
            ' 2 + 8 + 4 + 8 + 2 + 8 + 40 + 8 + 2 + 4 bytes come to 86, and 194 zero bytes bring
            ' the record to 280.
            w.Write(New Byte(193) {})
        End Using

        Assert.True(New FC1Importer.clsImportFC1Companies().ConvertFC1Companies(Path.Combine(folder, "Prices", "Company2.dat")))

        Dim co As CompanyDB2.clsCompany = CompanyDB2.clsShared.cCo.Company("BHP")
        Assert.Equal("BHP Group", co.Title)
        Assert.Equal("MINING", co.Sector.ToUpper)
        Assert.Equal("Watch the iron ore price", co.Comments)
        Assert.Equal(2, co.LineCount)
        Assert.Equal(Lines.eLineModes.eBox, co.Line(1).Mode)
        Assert.Equal("Results, good", co.Line(2).Desc)
        Assert.Equal(1, co.TranCount)
        ' A quantity of 100 with a total of 2500 matches both the company record's figures and 100
        ' shares at 25.0 in the transaction.
        Assert.Equal(100, co.QtyHeld) : Assert.Equal(2500, co.TotalPaid)
        Assert.True(New News.clsNews().NewsOnDate("BHP", #3/1/2024#))
    End Sub

    <Fact>
    Public Sub CustomChartLinesKeepTheirChartAndMode()
        Dim folder As String = TestEnv.NewFolder()
        Dim co As New CompanyDB2.clsCompany With {.StockCode = "BHP"}
        ' A line with no colour, then an APF line over two records, on chart type 5 (OHLC).
        File.WriteAllText(Path.Combine(folder, "BHP_5.txt"), "45352,45360,10,11,FALSE" & vbCrLf & "45352,45355,10,12,APF,255" & vbCrLf & "45356,45360,11,13,APF,255" & vbCrLf)
        ' Neither BHP_old.txt nor ABHP_5.txt adds a line. The count shows that only the file named
        ' with the code and a chart number is read.
        File.WriteAllText(Path.Combine(folder, "BHP_old.txt"), "45352,45360,10,11,BOX,255" & vbCrLf)
        File.WriteAllText(Path.Combine(folder, "ABHP_5.txt"), "45352,45360,10,11,BOX,255" & vbCrLf)

        Call New FC1Importer.clsImportFC1Lines().LoadLines(folder, co)

        Assert.Equal(2, co.LineCount)
        Assert.Equal(FCGlobals.eChartTypes.ctOHLC, co.Line(1).ChartType)
        Assert.Equal(Lines.eLineModes.eAPF, co.Line(2).Mode)
        Assert.Equal(FCGlobals.eChartTypes.ctOHLC, co.Line(2).ChartType)
    End Sub

    <Fact>
    Public Sub OldIniFormulaeAndUDIsImported()
        Dim folder As String = TestEnv.NewFolder()
        Dim ini As String = Path.Combine(folder, "FCharts.ini")
        ' FormulaText1 with FormulaName1, and FormulaText3 on its own, give two formulae.
        ' UV2Formula with UDI2Colour gives one UDI, whose ID is UDI2.
        File.WriteAllLines(ini, {"FormulaText1=Close > Open", "FormulaName1=Up day", "FormulaText3=Volume > 1000", "UV2Formula=Close - Open", "UDI2Colour=255"})
        Dim nFormulae As Integer = Formulae.clsShared.FormulaDB.Count
        ' UDI2 is deleted before counting, so the import adds exactly one UDI even if an earlier
        ' test left one under that ID.
        Formulae.clsShared.UDIDB.Delete("UDI2")
        Dim nUDIs As Integer = Formulae.clsShared.UDIDB.Count

        Assert.True(New FC1Importer.clsImportFC1Formulae().ImportFormulae(ini))
        Assert.True(New FC1Importer.clsImportFC1UDI().ImportUDI(ini))

        Assert.Equal(nFormulae + 2, Formulae.clsShared.FormulaDB.Count)
        Assert.Equal(nUDIs + 1, Formulae.clsShared.UDIDB.Count)
        Assert.Equal("Close - Open", Formulae.clsShared.UDIDB.UDI("UDI2").Text)
    End Sub
End Class
