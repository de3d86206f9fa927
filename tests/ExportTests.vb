Imports System.IO
Imports Xunit

Public Class ExportTests
    <Fact>
    Public Sub PricesExportedToFileFromStartDate()
        PriceEnv.NewDatabase("BHP", "RIO")
        PriceEnv.WritePrices("BHP", "2024-03-01,9,10,8,9.5,50", "2024-03-04,10,11,9,10.5,100", "2024-03-05,0,0,0,0,0", "2024-03-06,11,12,10,11.5,300")
        PriceEnv.WritePrices("RIO", "2024-03-04,10,11,9,10.5,100")

        Dim exporter As New Export.clsExportPrices
        exporter.ExportToEod(False, #3/2/2024#, True, 0, "BHP")

        ' The price with no close is left out, and only the ticker asked for is written.
        Assert.Equal({"BHP,20240304,10,11,9,10.5,100", "BHP,20240306,11,12,10,11.5,300"}, File.ReadAllLines(Path.Combine(FCGlobals.FCVar.OUTPUT_PATH, "BHP.txt")))
        Assert.False(File.Exists(Path.Combine(FCGlobals.FCVar.OUTPUT_PATH, "RIO.txt")))
    End Sub

    <Fact>
    Public Sub ExcelReportCellsWritten()
        Dim book As String = Path.Combine(TestEnv.NewFolder(), "Report.csv")
        Dim report As Object = Activator.CreateInstance(GetType(Export.clsExportPrices).Assembly.GetType("Export.clsExcelReport"), True)

        ' Excel is reached through CreateObject("Excel.Application"); text with a "/" goes in as a date.
        report.CreateWorkbook(book, True)
        report.InsertRow("Ticker,Close,Date")
        report.InsertRow("BHP,10.5," & #1/3/2024#.ToShortDateString)
        report.CloseExcel()

        Assert.Equal({"Ticker,Close,Date", "BHP,10.5,2024-01-03"}, File.ReadAllLines(book))
    End Sub
End Class
