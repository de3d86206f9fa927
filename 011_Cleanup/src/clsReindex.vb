''' <summary>
''' Rewrites each company's EOD and intraday price files by loading and then saving them, and
''' refreshes the company's last close and last date from the final EOD record. Given a ticker, it
''' handles only that company; given none, it walks every company and raises Progress for each
''' ticker. Changes mark the shared company collection dirty, but the collection is not written
''' here.
''' </summary>
Public Class clsReindex
    Public Event Progress(ByVal ProgressString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)

    Public Sub Reindex(Optional ByVal Ticker As String = "")

        Dim Item As CompanyDB2.clsCompany
        Dim eodDB As New PriceDB2.clsEODDB
        Dim n As Integer, rec As Integer
        Dim intDB As New PriceDB2.clsIntradayDB

        ' Single-ticker path: an unknown ticker does nothing, and Dirty is set only when the EOD
        ' file loaded.
        If Ticker <> "" Then
            Item = CompanyDB2.clsShared.cCo.Company(Ticker)
            If Not Item Is Nothing Then
                RaiseEvent Progress("Reindexing " & Item.Title, 0, 1)
                If eodDB.LoadPriceFile(Item.Ticker) Then
                    eodDB.SavePriceFile()
                    If eodDB.Count > 0 Then
                        Item.LastClose = eodDB.PriceByIndex(eodDB.Count - 1).Close
                        Item.LastDate = eodDB.PriceByIndex(eodDB.Count - 1).DateOfTrade
                    Else
                        Item.LastClose = 0
                        ' An empty EOD file resets the last close to 0 and the last date to OLE
                        ' Automation date zero.
                        Item.LastDate = System.DateTime.FromOADate(0)
                    End If
                    CompanyDB2.clsShared.cCo.Dirty = True
                End If

                If intDB.LoadPriceFile(Item.Ticker) Then
                    intDB.SavePriceFile()
                End If
            End If
        Else

            n = 0
            rec = CompanyDB2.clsShared.cCo.Count
            For Each Item In CompanyDB2.clsShared.cCo
                n += 1
                ' Both stores are reused from one company to the next, so they are cleared first
                ' to stop one ticker's prices carrying into the next.
                intDB.Clear()
                eodDB.Clear()

                RaiseEvent Progress("Reindexing " & Item.Ticker, n, rec)
                If eodDB.LoadPriceFile(Item.Ticker) Then
                    eodDB.SavePriceFile()
                    If eodDB.Count > 0 Then
                        Item.LastClose = eodDB.PriceByIndex(eodDB.Count - 1).Close
                        Item.LastDate = eodDB.PriceByIndex(eodDB.Count - 1).DateOfTrade
                    Else
                        Item.LastClose = 0
                        Item.LastDate = System.DateTime.FromOADate(0)
                    End If

                End If

                If intDB.LoadPriceFile(Item.Ticker) Then
                    intDB.SavePriceFile()
                End If
            Next
            CompanyDB2.clsShared.cCo.Dirty = True
        End If

    End Sub
End Class
