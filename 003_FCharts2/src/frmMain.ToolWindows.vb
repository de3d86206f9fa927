' Keeps the main form's references to its tool windows, declared WithEvents so the form can handle
' the events those windows raise.
Imports System.Math

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Private WithEvents Updater As Spacejock.frmUpdater

    ''' <summary>
    ''' Assigning a new window to one of these fields moves its Handles wiring to that window.
    ''' </summary>
    Private WithEvents fImporter As Importer.frmImportPrices
    Private WithEvents fCoImporter As Importer.frmImportCoData
    Private WithEvents fExporter As Export.frmExport
    Private WithEvents fBackfill As Downloader.frmBackfill
    Private WithEvents fDownloader As Downloader.frmDownload

    Private WithEvents IndicatorSettings As Indicators.frmSetupIndicators

End Class
