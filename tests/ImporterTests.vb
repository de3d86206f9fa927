Imports System.IO
Imports Xunit

Public Class ImporterTests
    ''' <summary>
    ''' Each test gets a new folder for EOD and intraday prices and for the new-ticker file, and the
    ''' shared company list is emptied.
    ''' </summary>
    Private Shared Function NewDatabase() As String
        Dim folder As String = TestEnv.NewFolder()
        FCGlobals.FCVar.EOD_PRICE_PATH = Path.Combine(folder, "EOD")
        FCGlobals.FCVar.INTRADAY_PRICE_PATH = Path.Combine(folder, "Intraday")
        FCGlobals.FCVar.NEW_TICKER_FILE = Path.Combine(folder, "NewTickers @.txt")
        CompanyDB2.clsShared.cCo.Clear()
        Return folder
    End Function

    <Fact>
    Public Sub CsvPriceFileImportedAndReadBack()
        Dim folder As String = NewDatabase()
        Dim file As String = Path.Combine(folder, "today.csv")
        ' Each line holds a ticker, a yyyyMMdd date, then open, high, low, close and volume: the
        ' second line gives close 11.75 and volume 2500.
        System.IO.File.WriteAllText(file, "BHP,20240301,10,11,9,10.5,1000" & vbCrLf & "BHP,20240304,10.5,12,10,11.75,2500" & vbCrLf)

        Assert.True(New Importer.clsImportPrices().SingleImport(file))

        Dim db As New PriceDB2.clsEODDB
        ' Reading BHP back proves the import created a price file for the ticker named in the
        ' lines.
        Assert.True(db.LoadPriceFile("BHP"))
        Assert.Equal(2, db.Count)
        ' The index is zero-based, so index 1 is the second line's bar, with the later date.
        Assert.Equal(#3/4/2024#, db.PriceByIndex(1).DateOfTrade)
        Assert.Equal(11.75, db.PriceByIndex(1).Close)
        Assert.Equal(2500, db.PriceByIndex(1).Volume)
    End Sub

    <Fact>
    Public Sub UnknownTickerAddedAsCompany()
        Dim folder As String = NewDatabase()
        Dim file As String = Path.Combine(folder, "NEWCO.txt")
        ' This file has a header, ISO dates and no ticker column, so the test expects the ticker
        ' NEWCO to come from the file name.
        System.IO.File.WriteAllText(file, "Date,Open,High,Low,Close,Volume,Adj Close" & vbLf & "2024-03-01,1,1.2,0.9,1.1,500,1.1" & vbLf)

        Call New Importer.clsImportPrices().SingleImport(file)

        Assert.True(CompanyDB2.clsShared.cCo.TickerExists("NEWCO"))
        ' LastClose matches the close 1.1 of the only price line, so the new company record was
        ' filled from the imported prices.
        Assert.Equal(1.1, CompanyDB2.clsShared.cCo.Company("NEWCO").LastClose)
    End Sub

    <Fact>
    Public Sub MalformedPriceLineSkippedAndCounted()
        Dim folder As String = NewDatabase()
        Dim file As String = Path.Combine(folder, "mixed.csv")
        ' The first line is good, the second has a letter in its date, and the third has a word
        ' for a price and too few fields.
        System.IO.File.WriteAllText(file, "BHP,20240301,10,11,9,10.5,1000" & vbLf & "BHP,2024X301,10,11,9,10.5,1000" & vbLf & "BHP,20240302,10,eleven" & vbLf)
        Dim imp As New Importer.clsImportPrices

        imp.SingleImport(file)

        ' Both bad lines are counted, and only the good line reaches the price file.
        Assert.Equal(2, imp.LinesSkipped)
        Dim db As New PriceDB2.clsEODDB
        db.LoadPriceFile("BHP")
        Assert.Equal(1, db.Count)
    End Sub

    <Fact>
    Public Sub FilePickedWithNoDefaultName()
        Dim folder As String = NewDatabase()
        Dim file As String = Path.Combine(folder, "today.csv")
        System.IO.File.WriteAllText(file, "BHP,20240301,10,11,9,10.5,1000" & vbLf)

        ' Import file... and Import company data's Browse... on first use, with nothing chosen yet.
        Dim frm As New Importer.frmImportPrices
        ' The file dialog is answered with the test file, and the import must still run when no
        ' file had been chosen before.
        PriceEnv.PressOnForm(frm, frm.Controls.OfType(Of Button).First(Function(b) b.Text = "Import file..."), DialogAnswers.ChooseFile(file))
        Assert.True(New PriceDB2.clsEODDB().LoadPriceFile("BHP"))
        Dim co As New Importer.frmImportCoData
        Dim txtFile As TextBox = co.Controls.OfType(Of TextBox).First
        PriceEnv.PressOnForm(co, co.Controls.OfType(Of Button).First(Function(b) b.Text = "Browse..."), DialogAnswers.ChooseFile(file))
        ' Browse writes the chosen path into the form's first text box.
        Assert.Equal(file, txtFile.Text)
    End Sub
End Class
