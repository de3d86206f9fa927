''' <summary>
''' Imports the daily price files of a Bodhi data folder (Ticker,Date,Open,High,Low,Close,Volume).
''' </summary>
Public Class frmImportBodhi
    Inherits frmImportFolder

    Public Sub New()
        MyBase.New("BodhiFolder", "Import Bodhi price files")
    End Sub
End Class
