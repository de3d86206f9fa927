''' <summary>
''' Imports the text files exported from MetaStock (Ticker,Period,Date,Open,High,Low,Close,Volume).
''' </summary>
Public Class frmImportMS
    Inherits frmImportFolder

    Public Sub New()
        MyBase.New("MetaStockFolder", "Import MetaStock text files")
    End Sub
End Class
