' For each of ten index slots, rebuilds that index's price file by adding together the open, high,
' low, close and volume of every non-deleted company flagged in the slot, date by date. One
' clsEODDB (pdb2) holds the running index series and a second (pdb2Index) is reloaded with each
' member's prices in turn. Index companies missing from the shared company list are registered
' first. Started, Progress and Finished events bracket the run, and the mouse shows busy while it
' runs.
Option Explicit On
Imports PriceDB2
Imports CompanyDB2
Public Class clsCustomIndexRebuild

  Public Event Started()
  Public Event Progress(Status As String, CurrentCount As Integer, TotalCount As Integer)
  Public Event Finished(Cancelled As Boolean)

  Public Sub RebuildCustomIndexes()
    Dim cc As clsCompany, lCount As Integer
    Dim pdb2 As clsEODDB, pdb2Index As clsEODDB
    Dim lRecordCount As Integer, lTotalRecords As Integer
    Dim p As clsPrice, pi As clsPrice
    Dim cIndex As clsCompany
    Dim pLoop As Integer
    Dim lLoop As Integer

    RaiseEvent Started()
    SJVars.clsShared.cSubs.BusyMouse()

    pdb2 = New clsEODDB
    pdb2Index = New clsEODDB

    lTotalRecords = CompanyDB2.clsShared.cCo.Count

    For lLoop = 1 To 10
      ' Slots 1 to 10 of the shared IndexCode and IndexTitle arrays are used; entries 0 and 11 are
      ' not read here.
      cIndex = CompanyDB2.clsShared.cCo.CompanyOrNothing(clsGlobals.IndexCode(lLoop))

      ' The local clsCompany exists only to give the progress messages a title; AddNewCompany is
      ' what registers the index in the shared list.
      If cIndex Is Nothing Then
        cIndex = New clsCompany
        cIndex.Title = clsGlobals.IndexTitle(lLoop)
        cIndex.Ticker = clsGlobals.IndexCode(lLoop)
        CompanyDB2.clsShared.cCo.AddNewCompany(clsGlobals.IndexCode(lLoop), clsGlobals.IndexTitle(lLoop))
      End If

      ' The stored index file is deleted before loading, so the totals are rebuilt from members'
      ' prices rather than added onto the previous rebuild's figures.
      pdb2.DeleteDB(clsGlobals.IndexCode(lLoop))
      pdb2.LoadPriceFile(clsGlobals.IndexCode(lLoop), True)
      RaiseEvent Progress("Initialising: " & cIndex.Title, lLoop, 10)
      lCount = 0
      For Each cc In CompanyDB2.clsShared.cCo
        lRecordCount += 1
        If Not cc.Deleted And cc.InIndex(lLoop) Then
          lCount += 1
          pdb2Index.LoadPriceFile(cc.Ticker)
          If pdb2Index.Count > 0 Then
            For pLoop = 0 To pdb2Index.Count - 1
              p = pdb2Index.PriceByIndex(pLoop)
              ' The member's price record is relabelled with the index code before being stored in
              ' the index series.
              p.Ticker = clsGlobals.IndexCode(lLoop)
              ' On the first member with a given date, its prices start the index row. Later
              ' members add the stored row onto their own and store the sum: two members closing
              ' at 10 and 15 on one day give an index close of 25.
              If Not pdb2.PriceExistsInRam(p.DateOfTrade) Then
                pdb2.AddPriceToRam(p, True)
              Else
                pi = pdb2.PriceByDate(p.DateOfTrade)
                p.Open = p.Open + pi.Open
                p.High = p.High + pi.High
                p.Low = p.Low + pi.Low
                p.Close = p.Close + pi.Close
                p.Volume = p.Volume + pi.Volume
                pdb2.AddPriceToRam(p, True)
              End If
            Next pLoop
            ' Lets the UI process messages after each member, so long rebuilds stay responsive and
            ' the progress text updates.
            Spacejock.cDelay.DoEvents()
            RaiseEvent Progress("Added: " & Trim(cc.Ticker) & " to " & cIndex.Title, lLoop, 10)
          End If
        End If
      Next cc
      ' An index with no members is deleted instead of being saved as an empty file.
      If lCount > 0 Then
        RaiseEvent Progress("Saving figures for " & cIndex.Title, lLoop, 10)
        pdb2.SavePriceFile(clsGlobals.IndexCode(lLoop))
      Else
        pdb2.DeleteDB(clsGlobals.IndexCode(lLoop))
      End If
    Next lLoop

    RaiseEvent Progress("Index rebuild complete", 10, 10)

    SJVars.clsShared.cSubs.NormalMouse()

    RaiseEvent Finished(False)

  End Sub

End Class
