' Cleans the per-ticker price stores and the shared company collection, reporting through Started,
' Progress and Finished events for a caller's progress display. Most routines walk every company
' in clsShared.cCo and call an EOD or intraday price store for each ticker. WipeOrphanPrices
' instead walks the price folders letter by letter and passes each one to DeleteBDBOrphans, which
' erases files whose ticker has no company. Reindex hands its work to clsReindex on a background
' thread and relays that class's progress. Errors are mostly logged and skipped with Resume Next,
' so one bad ticker does not stop a pass.
Imports PriceDB2
Imports CompanyDB2

Class clsPriceCleanup
#Region " Properties "

    Event Started()
    Event Finished()
    Event Cancelled()
    Event Progress(ByVal Message As String, ByVal CurrentRecord As Integer, ByVal TotalRecords As Integer)

    Private WithEvents cReindex As New Cleanup.clsReindex


#End Region
#Region " Methods "

    ''' <summary>
    ''' Removes prices between StartTime and EndTime from every company's intraday store; progress
    ''' counts all companies, including deleted ones.
    ''' </summary>
    Public Sub DeleteBetweenTimes(ByVal StartTime As Date, ByVal EndTime As Date)
        On Error GoTo ErrorHandler

        Dim Item As clsCompany
        Dim intDB As New PriceDB2.clsIntradayDB
        Dim n As Integer, CurrentCount As Integer

        n = clsShared.cCo.Count
        RaiseEvent Started()
        For Each Item In clsShared.cCo

            CurrentCount += 1
            RaiseEvent Progress("Cleaning " & Item.StockCode, CurrentCount, n)
            intDB.DeleteBetweenTimes(Item.StockCode, StartTime, EndTime)

            Spacejock.cDelay.RegularDoEvents()

        Next
        RaiseEvent Finished()

        Exit Sub
ErrorHandler:
        SJVars.clsShared.cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Erases each .fcp file in DataPath whose ticker is not a known company. The ticker is the
    ''' file name without its folder, its extension or "Data_", so "Data_ABC.fcp" gives "ABC".
    ''' Progress fires only for erased files, so its count jumps. Any error ends the pass without
    ''' raising Finished.
    ''' </summary>
    Public Sub DeleteBDBOrphans(ByVal DataPath As String)

        On Error GoTo ErrorHandler

        Dim sCol As New Collection, s As String, tc As String
        Dim CurrentCount As Integer, TotalCount As Integer

        RaiseEvent Started()

        SJVars.clsShared.cFile.FillFiles(DataPath, "*.fcp", sCol)

        TotalCount = sCol.Count
        For Each s In sCol
            CurrentCount += 1
            s = System.IO.Path.Combine(DataPath, s)
            tc = Replace(SJVars.clsShared.cFile.FileOnly(SJVars.clsShared.cFile.FileWithoutExt(s)), "Data_", "")
            If Not clsShared.cCo.TickerExists(tc) Then
                SJVars.clsShared.cFile.EraseFile(s)
                RaiseEvent Progress("Clearing " & tc, CurrentCount, TotalCount)
            End If
        Next

        RaiseEvent Finished()
        Exit Sub

ErrorHandler:
        SJVars.clsShared.cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod)
    End Sub

    Public Sub DelCompWithoutPrices()
        On Error GoTo ErrorHandler

        Dim Item As clsCompany
        Dim DBi As New PriceDB2.clsIntradayDB, DBe As New PriceDB2.clsEODDB
        Dim Ticker As String
        Dim CurrentCount As Integer, TotalCount As Integer

        ' Nothing is flagged on Cancel, but the write below still runs if the collection was
        ' already dirty.
        If MsgBox("This will erase ALL companies without any EOD or Intraday prices.  Are you sure?", vbOKCancel) = vbOK Then

            RaiseEvent Started()

            TotalCount = clsShared.cCo.Count
            For Each Item In clsShared.cCo
                CurrentCount += 1
                Ticker = Item.Ticker
                ' The intraday file is loaded only when the EOD file is empty, so a company is
                ' flagged only when both stores are empty.
                DBe.LoadPriceFile(Ticker)
                If DBe.Count = 0 Then
                    DBi.LoadPriceFile(Ticker)
                    If DBi.Count = 0 Then
                        Item.Deleted = True
                        RaiseEvent Progress(Ticker, CurrentCount, TotalCount)
                    End If
                End If
            Next
            ' Companies are only flagged inside the loop, so the collection is not changed during
            ' the For Each. DeleteAllWithNegRating flags those rated -1 too and marks the collection
            ' dirty; the write below leaves every flagged company out of the file.
            clsShared.cCo.DeleteAllWithNegRating()
        End If

        If clsShared.cCo.Dirty = True Then
            RaiseEvent Progress("Writing database", 1, 1)
            clsShared.CoDB.WriteDatabase(clsShared.cCo, FCGlobals.FCVar.XML_COMPANY_FILENAME)
        End If

        RaiseEvent Finished()

        Exit Sub
ErrorHandler:
        RaiseEvent Finished()
        SJVars.clsShared.cShowError.ShowErrObj(Err, Reflection.MethodInfo.GetCurrentMethod, "index.htm")
    End Sub

    ''' <summary>
    ''' Each letter gives one EOD folder and one intraday folder, starting at "0" and stopping when
    ''' NextLetter returns an empty string. DeleteBDBOrphans raises its own Started and Finished for
    ''' each folder, so listeners see nested pairs inside this pass.
    ''' </summary>
    Public Sub WipeOrphanPrices()
        On Error GoTo ErrorHandler

        Dim EDB As New PriceDB2.clsEODDB
        Dim IDB As New PriceDB2.clsIntradayDB
        Dim DataPath As String, Letter As String

        RaiseEvent Started()

        Letter = "0"
        While Letter <> ""
            DataPath = EDB.BuildPath(Letter)
            DeleteBDBOrphans(DataPath)

            DataPath = IDB.BuildPath(Letter)
            DeleteBDBOrphans(DataPath)

            Letter = EDB.NextLetter(Letter)
        End While

        RaiseEvent Finished()

        Exit Sub
ErrorHandler:
        SJVars.clsShared.cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Deletes the prices on sDate from each non-deleted company in the chosen store. Deleted
    ''' companies are skipped without being counted, so progress may end below TotalCount.
    ''' </summary>
    Public Function DeletePricesOn(ByVal sDate As Date, ByVal Intraday As Boolean) As Boolean
        On Error GoTo ErrorHandler

        Dim Killed As Boolean = False
        Dim Item As clsCompany, n As Integer, TotalCount As Integer
        Dim Killedprices As New Collection, Changedprices As New Collection
        Dim db As PriceDB2.clsPriceDB
        Dim Ticker As String


        If Intraday = True Then
            db = New PriceDB2.clsIntradayDB
        Else
            db = New PriceDB2.clsEODDB
        End If
        SJVars.clsShared.cSubs.BusyMouse()

        RaiseEvent Started()

        TotalCount = clsShared.cCo.Count
        For Each Item In clsShared.cCo
            If Item.Deleted = False Then
                Ticker = Item.Ticker.Trim
                n += 1
                RaiseEvent Progress("Cleaning data from " & Ticker, n, TotalCount)

                If db.DeletePriceOn(Ticker, sDate) = True Then Killedprices.Add(Ticker)

            End If
        Next

        Killed = True
        SJVars.clsShared.cSubs.NormalMouse()
        db = Nothing

        RaiseEvent Finished()

        Return Killed
ErrorHandler:
        Killed = False
        SJVars.clsShared.cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Function

    ''' <summary>
    ''' Killdate is parsed with DateValue, so it must be a date string that the current culture
    ''' accepts.
    ''' </summary>
    Public Sub DeletePricesBefore(ByVal Killdate As String, ByVal Intraday As Boolean)
        On Error GoTo ErrorHandler

        Dim Item As clsCompany, DB As PriceDB2.clsPriceDB
        Dim n As Integer, TotalCount As Integer
        Dim KillD As Date
        Dim Ticker As String

        If Intraday = True Then
            DB = New PriceDB2.clsIntradayDB
        Else
            DB = New PriceDB2.clsEODDB
        End If
        KillD = DateValue(Killdate)

        TotalCount = clsShared.cCo.Count

        RaiseEvent Started()

        For Each Item In clsShared.cCo
            ' Counted before the Deleted check, so progress reaches TotalCount even when some
            ' companies are skipped.
            n += 1
            If Item.Deleted = False Then
                Ticker = Trim(Item.Ticker)
                RaiseEvent Progress("Checking " & Ticker, n, TotalCount)
                DB.DeletePricesBefore(Ticker, KillD)
            End If
        Next

        RaiseEvent Finished()
        Exit Sub
ErrorHandler:
        SJVars.clsShared.cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    ''' <summary>
    ''' Runs the full reindex on a BackgroundWorker and returns at once. Started and Progress are
    ''' raised from the worker thread. Finished comes from RunWorkerCompleted, which the
    ''' BackgroundWorker raises on the starting thread's synchronisation context when one exists.
    ''' </summary>
    Public Sub Reindex()

        Dim bwReindex As New System.ComponentModel.BackgroundWorker

        AddHandler bwReindex.DoWork, AddressOf BGRun_DoWork
        AddHandler bwReindex.RunWorkerCompleted, AddressOf BGRun_RunWorkerCompleted

        bwReindex.WorkerReportsProgress = True
        bwReindex.RunWorkerAsync()

    End Sub

    ''' <summary>
    ''' Passes clsReindex progress on unchanged to this class's listeners.
    ''' </summary>
    Private Sub cReindex_Progress(ByVal ProgressString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer) Handles cReindex.Progress
        RaiseEvent Progress(ProgressString, CurrentCount, TotalCount)
    End Sub

    Private Sub BGRun_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        RaiseEvent Started()
        cReindex.Reindex()
    End Sub

    Private Sub BGRun_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
        RaiseEvent Finished()
    End Sub
#End Region
End Class
