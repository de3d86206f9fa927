' Converts binary price files from an older data folder into the program's own price databases.
' ConvertFC1Prices finds the source folder from saved settings or a folder picker, stores the
' choice, then calls ImportAllPriceData. That method walks the folder tree and sends each
' extensionless or ".idy" file to ImportPriceFile. Each file is read as fixed 60-byte records into
' an end-of-day or intraday database in memory, saved under the ticker, and refreshed into the
' company record when the ticker is known. The Started, Progress and Finished events report the
' run to the caller.
Imports FCGlobals.FCVar
Imports System.IO
Public Class clsImportFC1Prices
    Public Event Started()
    Public Event Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
    Public Event Finished(ByVal Cancelled As Boolean)


    ''' <summary>
    ''' Returns False only when no folder is chosen; otherwise it returns True once
    ''' ImportAllPriceData has run. With OnlyAskIfPrevBlank False, the picker always appears.
    ''' </summary>
    Public Function ConvertFC1Prices(ByVal OnlyAskIfPrevBlank As Boolean) As Boolean
        Dim bImported As Boolean
        Dim DefaultPricePath As String
        Dim bShowSelector As Boolean
        Dim PricePath As String

        bImported = False

        'ask(if no prev setting) where to find fcharts1 prices folder
        DefaultPricePath = Path.Combine(Path.Combine(SJVars.clsShared.cSpecialFolders.MyDocsFolder, "FCharts"), "Prices")

        bShowSelector = False

        PricePath = cProgramSettings.sGet("FCharts1PricesFolder", DefaultPricePath)
        ' The picker is skipped only when a saved folder is set and exists on disk.
        If OnlyAskIfPrevBlank Then
            If PricePath = "" Then
                bShowSelector = True
            ElseIf SJVars.clsShared.cFile.FolderExists(PricePath) = False Then
                bShowSelector = True
            Else
                'default remaains default
            End If
        Else
            bShowSelector = True
        End If
        If bShowSelector = True Then
            PricePath = SJVars.clsShared.cFileSel.GetPath(PricePath, "Please locate the Prices folder containing your FCharts 1.x data", True)
        End If

        If PricePath = "" Then
            Exit Function
        End If

        ' The folder is saved before importing so a later run can offer the same location.
        Call cProgramSettings.sSet("FCharts1PricesFolder", SJVars.clsShared.cFile.PathOnly(PricePath))

        Call ImportAllPriceData(PricePath)
        bImported = True
        Return bImported
    End Function

    ''' <summary>
    ''' Always returns True and raises Finished(False). Failures inside single files are logged by
    ''' ImportPriceFile and do not stop the walk.
    ''' </summary>
    Public Function ImportAllPriceData(ByVal PricePath As String) As Boolean
        Dim bImported As Boolean
        Dim Ticker As String
        Dim FileArray As Collection
        Dim I As Integer
        Dim File As [String]

        RaiseEvent Started()

        FileArray = New Collection
        SJVars.clsShared.cFile.FillFilesRecursed(PricePath, "*.*", FileArray)
        For Each File In FileArray
            I = I + 1
            File = Path.Combine(PricePath, File)
            If SJVars.clsShared.cFile.ExtOnly(File) = "" Or SJVars.clsShared.cFile.ExtOnly(File).ToLower = "idy" Then
                ' The file name without its extension becomes the ticker; for example, "ABC.idy"
                ' is imported as ticker "ABC" into the intraday database.
                Ticker = SJVars.clsShared.cFile.FileWithoutExt(SJVars.clsShared.cFile.FileOnly(File))
                Call ImportPriceFile(Ticker, File)
                RaiseEvent Progress("Importing " + SJVars.clsShared.cFile.FileOnly(File), I, FileArray.Count)
            End If
        Next


        bImported = True
        RaiseEvent Finished(False)
        Return bImported
    End Function

    ''' <summary>
    ''' The record layout follows the FileGet sizes: Date 8 bytes, four Long prices 32, Double
    ''' volume 8, Boolean 2, Double open interest 8 and Boolean 2, for a total of 60 bytes.
    ''' </summary>
    Private Function ImportPriceFile(ByVal Ticker As String, ByVal Filename As String) As Boolean
        Dim bImported As Boolean
        Dim FileNum As Integer
        Dim cPrice As PriceDB2.clsPrice
        Dim PriceDB As PriceDB2.clsPriceDB
        Dim dDate As Date
        Dim OpenParam As Long
        Dim CloseParam As Long
        Dim LowParam As Long
        Dim HighParam As Long
        Dim VolumeParam As Double
        Dim RecIntraday As Boolean
        Dim OpenInt As Double
        Dim Recs As Integer
        Dim I As Integer
        Dim Deleted As Boolean

        bImported = False

        FileNum = FreeFile()
        Dim Intraday As Boolean
        ' The ".idy" extension decides intraday for the whole file, and this flag, not the
        ' per-record one, is stored in each price.
        If SJVars.clsShared.cFile.ExtOnly(Filename).ToLower = "idy" Then
            Intraday = True
        End If
        If Intraday Then
            PriceDB = New PriceDB2.clsIntradayDB
        Else
            PriceDB = New PriceDB2.clsEODDB
        End If
        Try
            FileOpen(FileNum, Filename, OpenMode.Binary, OpenAccess.Read, OpenShare.Shared, -1)
            Recs = LOF(FileNum) / 60
            For I = 1 To Recs
                cPrice = New PriceDB2.clsPrice
                Seek(FileNum, ((I - 1) * 60) + 1)
                FileGet(FileNum, dDate, -1)
                FileGet(FileNum, OpenParam, -1)
                FileGet(FileNum, CloseParam, -1)
                FileGet(FileNum, LowParam, -1)
                FileGet(FileNum, HighParam, -1)
                FileGet(FileNum, VolumeParam, -1)
                FileGet(FileNum, RecIntraday, -1)
                FileGet(FileNum, OpenInt, -1)
                FileGet(FileNum, Deleted, -1)

                cPrice.DateOfTrade = dDate
                ' Prices are stored as Currency values, which are integers scaled by 10,000, so
                ' 12345 becomes 1.2345.
                cPrice.Open = CDbl(Decimal.FromOACurrency(OpenParam))
                cPrice.Close = CDbl(Decimal.FromOACurrency(CloseParam))
                cPrice.Low = CDbl(Decimal.FromOACurrency(LowParam))
                cPrice.High = CDbl(Decimal.FromOACurrency(HighParam))
                cPrice.Volume = VolumeParam
                cPrice.Intraday = Intraday
                cPrice.OpenInt = OpenInt
                cPrice.Deleted = Deleted
                cPrice.Ticker = Ticker

                PriceDB.AddPriceToRam(cPrice, True)
            Next
            FileClose(FileNum)

            ' A file with no records saves no price file for that ticker.
            If PriceDB.Count > 0 Then
                PriceDB.SavePriceFile(Ticker)
                If CompanyDB2.clsShared.cCo.TickerUsed(Ticker) = True Then
                    'MUST load prices to calc CurrentValue
                    Call Cleanup.modSubs.ReadLastPriceIntoCompany(Ticker)
                End If
            End If

            bImported = True
        Catch ex As Exception
            ' Closing here too releases the handle when a read fails mid-file; the function then
            ' returns False.
            FileClose(FileNum)
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
        Return bImported
    End Function
End Class
