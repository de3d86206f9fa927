' Provides bulk cleanup routines over the shared company collection and the intraday and
' end-of-day price stores kept per stock code. Two routines read ticker lists from files in the
' data path to delete listed tickers or keep only listed ones. The erase routines clear
' transactions, flag companies as deleted, or delete price stores. EraseAllTrans and
' EraseAllCompanies then write the company database to its XML file. ReadLastPriceIntoCompany
' copies the latest end-of-day close and date into company records and marks the collection dirty.
Imports CompanyDB2
Imports System.IO
Imports PriceDB2
Imports Spacejock
Imports FCGlobals

Public Module modSubs

    Sub ClearExcluded()

        ' Errors are logged and execution resumes at the next statement, so a failure while
        ' loading or deleting still reaches the NormalMouse call.
        On Error GoTo pClearExcl_Error

        ' Does nothing when autoexclude.txt is absent from the data path.
        If SJVars.clsShared.cFile.FileExists(IO.Path.Combine(FCVar.DATAPATH, "autoexclude.txt")) Then
            SJVars.clsShared.cLog.AddAction("Running Auto-Exclude", "", "")
            SJVars.clsShared.cSubs.BusyMouse()
            Dim codelist As clsCodeList = New clsCodeList
            codelist.LoadList(IO.Path.Combine(FCVar.DATAPATH, "autoexclude.txt"))
            codelist.DeleteAllInList()
            codelist = Nothing
            SJVars.clsShared.cSubs.NormalMouse()
        End If

        Exit Sub

pClearExcl_Error:
        SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next

    End Sub

    Sub KeepRequiredOnly()

        ' Unlike ClearExcluded, an error here abandons the remaining steps, and the handler
        ' restores the normal cursor itself.
        On Error GoTo PURGE_Error

        Dim inclfile As String = IO.Path.Combine(FCVar.DATAPATH, "autoinclude.txt")
        If SJVars.clsShared.cFile.FileExists(inclfile) Then
            SJVars.clsShared.cLog.AddAction("Deleting all tickers not in " & inclfile, "", "")
            SJVars.clsShared.cSubs.BusyMouse()
            Dim codelist As clsCodeList = New clsCodeList
            codelist.LoadList(inclfile)
            codelist.KeepAllInList()
            SJVars.clsShared.cSubs.NormalMouse()
        End If

        Exit Sub

PURGE_Error:
        SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
        SJVars.clsShared.cSubs.NormalMouse()
        Exit Sub

    End Sub

    Public Sub EraseAllTrans()
        ' Clear ALL transactions

        For Each co As clsCompany In CompanyDB2.clsShared.cCo
            co.colTrans.Clear()
            ' Holdings are recalculated as of today after the transaction list is emptied, so the
            ' stored holdings match the now empty history.
            co.RecalcHoldings(Now.Date)
        Next

        ' autosave
        CompanyDB2.clsShared.CoDB.WriteDatabase(CompanyDB2.clsShared.cCo, FCVar.XML_COMPANY_FILENAME)

    End Sub

    Public Sub EraseAllCompanies()
        ' remove all the companies from the database

        For Each co As CompanyDB2.clsCompany In CompanyDB2.clsShared.cCo
            ' Companies are only flagged as deleted here, not removed from the collection; the
            ' write that follows persists the flags.
            co.Deleted = True
        Next

        ' autosave
        CompanyDB2.clsShared.CoDB.WriteDatabase(CompanyDB2.clsShared.cCo, FCVar.XML_COMPANY_FILENAME)

    End Sub

    Public Sub EraseAllPrices()

        Dim intradaycleaner As New PriceDB2.clsIntradayDB
        Dim eodcleaner As New PriceDB2.clsEODDB
        For Each co As CompanyDB2.clsCompany In CompanyDB2.clsShared.cCo
            ' Both stores are deleted for every stock code still present in the collection.
            intradaycleaner.DeleteDB(co.StockCode)
            eodcleaner.DeleteDB(co.StockCode)
        Next

        Dim ncleaner As New clsPriceCleanup
        ncleaner.WipeOrphanPrices()

    End Sub

    Public Sub EraseCompanyAndPrices(ByVal StockCode As String)

        'delete all files associated with company

        On Error GoTo pCompanyDelete_Error

        ' A blank or whitespace-only code exits before any database is touched.
        If Trim(StockCode) = "" Then
            Exit Sub
        End If

        Dim intradaycleaner As New PriceDB2.clsIntradayDB
        Dim eodcleaner As New PriceDB2.clsEODDB

        ' The code is cleaned first so the in-memory delete and both price-store deletions use the
        ' same key.
        StockCode = FCSubs.CleanStockCode(StockCode)
        ' remove it from memory
        CompanyDB2.clsShared.cCo.DeleteNow(StockCode)
        intradaycleaner.DeleteDB(StockCode)
        eodcleaner.DeleteDB(StockCode)

        Exit Sub

pCompanyDelete_Error:
        SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
        Exit Sub

    End Sub

    Sub ReadLastPriceIntoCompany(Optional ByVal Ticker As String = "")

        ' Read all prices into the memory database
        Dim eod As New clsEODDB
        Dim prc As clsPrice
        Dim co As CompanyDB2.clsCompany

        ' An empty Ticker, the default, takes the branch that updates every company.
        If Ticker <> "" Then
            ' read single price
            co = CompanyDB2.clsShared.cCo.Company(Ticker)
            ' An unknown ticker is skipped silently and leaves the Dirty flag unchanged.
            If Not co Is Nothing Then
                prc = eod.LatestPrice(Ticker)
                co.LastClose = prc.Close
                co.LastDate = prc.DateOfTrade
                CompanyDB2.clsShared.cCo.Dirty = True
            End If
        Else
            ' read the latest price of every company
            For Each co In CompanyDB2.clsShared.cCo
                prc = eod.LatestPrice(co.StockCode)
                co.LastClose = prc.Close
                co.LastDate = prc.DateOfTrade
            Next
            ' Dirty is set once after the loop, even when the collection is empty.
            CompanyDB2.clsShared.cCo.Dirty = True
        End If

    End Sub

End Module
