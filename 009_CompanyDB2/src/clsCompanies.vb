' Keeps company records in a SortedList keyed by upper-cased ticker, and supports lookup by ticker
' or title, add-or-replace, deletion, bulk edits and stock-split adjustment. Every key is
' upper-cased on each access, so callers may pass tickers in any case. Most mutating methods set
' Dirty, whose setter stamps LastChange with the current time. Lookups that miss return either a
' fresh "Unknown company" record or Nothing, depending on the member. Deletion has two stages:
' MarkDeleted and the rating sweeps only flag records, while DeleteNow and RemoveDeletedStocks
' take them out of the list.
Option Explicit On

Imports SJVars
Imports System.Collections.Generic
Imports System.IO
Imports System.Reflection
Imports FCGlobals

Public Class clsCompanies
    Implements Collections.IEnumerable

    Private listCo As SortedList
    Private mvarDirty As Boolean
    Private mvarLastChange As Date

    Public Sub New()
        listCo = New SortedList
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return listCo.Count
        End Get
    End Property

    ''' <summary>
    ''' Returns the record with the lowest key in SortedList order, or a blank record when the list
    ''' is empty or reading it fails.
    ''' </summary>
    Public ReadOnly Property FirstCompany() As clsCompany
        Get
            Try
                If listCo.Count > 0 Then Return CType(listCo.GetByIndex(0), clsCompany)
            Catch ex As Exception
                Call clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod())
            End Try
            Return BlankCompany
        End Get
    End Property

    ''' <summary>
    ''' The SortedList indexer yields Nothing for an unknown key, so this returns Nothing rather
    ''' than throwing.
    ''' </summary>
    Default Public ReadOnly Property Company(ByVal Key As String) As clsCompany
        Get
            Return CType(listCo(Key.ToUpper), clsCompany)
        End Get
    End Property

    Public ReadOnly Property LastChange() As Date
        Get
            Return mvarLastChange
        End Get
    End Property

    Public Property CompanyByCode(ByVal Ticker As String) As clsCompany
        Get
            Ticker = Ticker.ToUpper
            If TickerUsed(Ticker) Then
                Return Me.Company(Ticker)
            Else
                Return BlankCompany
            End If
        End Get
        Set(ByVal Value As clsCompany)
            Ticker = Ticker.ToUpper
            If TickerUsed(Ticker) Then DeleteNow(Ticker)
            Me.Add(Value)
        End Set
    End Property

    Public ReadOnly Property CompanyOrNothing(ByVal Ticker As String) As clsCompany
        Get
            If TickerUsed(Ticker) Then
                Return Me.Company(Ticker)
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' Scans the records in key order and returns the first whose Title matches, or a blank record
    ''' if none does.
    ''' </summary>
    Public Function CompanyByTitleOrBlank(ByVal Title As String) As clsCompany
        Dim cComp As clsCompany
        Dim V As Object
        Dim found As Boolean

        Dim result As clsCompany = BlankCompany
        For Each V In listCo.Values
            cComp = CType(V, clsCompany)
            If clsShared.cText.StringsEqual(Title, cComp.Title) Then
                result = cComp
                found = True
                Exit For
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Builds a new instance on every call and never adds it to the list, so edits made to the
    ''' returned record are not kept.
    ''' </summary>
    Private ReadOnly Property BlankCompany() As clsCompany
        Get
            Dim cCo As New clsCompany
            cCo.Title = "Unknown company"
            Return cCo
        End Get
    End Property

    Public Property Dirty() As Boolean
        Get
            Return mvarDirty
        End Get
        Set(ByVal Value As Boolean)
            mvarDirty = Value
            If Value = True Then mvarLastChange = Now
        End Set
    End Property

    ''' <summary>
    ''' For Each over this collection yields clsCompany values in key order.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator _
            Implements System.Collections.IEnumerable.GetEnumerator
        Return listCo.Values.GetEnumerator
    End Function

    ''' <summary>
    ''' An unknown ticker makes Company return Nothing, so reading Title then throws.
    ''' </summary>
    Public Function CompanyTitle(ByVal Ticker As String) As String
        Return Me.Company(Ticker).Title
    End Function

    Public Sub ResetAllWatch()
        Dim cCo As clsCompany
        For Each cCo In listCo.Values
            cCo.ClearWatchLists()
        Next
        Dirty = True
    End Sub

    Public Sub ResetWatchByID(ByVal WLID As Integer)
        Dim cCo As clsCompany
        For Each cCo In listCo.Values
            cCo.RemoveFromWatchByID(WLID)
        Next
        Dirty = True
    End Sub

    Public Sub ResetAllRatings()
        Dim cCo As clsCompany

        For Each cCo In listCo.Values
            cCo.Rating = 0
        Next
        Dirty = True
    End Sub

    Public Function Update(ByRef cCompany As clsCompany) As Boolean
        If TickerUsed(cCompany.Ticker) Then DeleteNow(cCompany.Ticker)
        Add(cCompany)
        Dirty = True
    End Function

    ''' <summary>
    ''' The new record's title defaults to the ticker itself; returns False without changes when the
    ''' ticker is already present.
    ''' </summary>
    Public Function AddTicker(ByVal Ticker As String) As Boolean
        Dim cComp As clsCompany

        Ticker = Ticker.ToUpper
        If Not TickerUsed(Ticker) Then
            cComp = New clsCompany
            cComp.StockCode = Ticker
            cComp.Title = Ticker
            Return Add(cComp)
        Else
            Return False
        End If
    End Function

    Public Function AddNewCompany(ByVal Ticker As String, ByVal Title As String) As Boolean
        Dim cComp As clsCompany

        Ticker = Ticker.ToUpper
        If Not TickerUsed(Ticker) Then
            cComp = New clsCompany
            cComp.StockCode = Ticker
            cComp.Title = Title
            Return Add(cComp)
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Any existing record under the same ticker is replaced. If the record or its ticker is
    ''' Nothing, the exception is logged and False is returned, leaving Dirty untouched.
    ''' </summary>
    Public Function Add(ByRef cCompany As clsCompany) As Boolean
        Try
            Dim strTick As String = cCompany.Ticker.ToUpper
            If TickerUsed(strTick) Then DeleteNow(strTick)
            listCo.Add(strTick, cCompany)
            Add = True
            Dirty = True
        Catch ex As Exception
            Add = False
            Call clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod())
        End Try
    End Function

    ''' <summary>
    ''' Only flags the record; it stays in the list until RemoveDeletedStocks or DeleteNow removes
    ''' it.
    ''' </summary>
    Public Function MarkDeleted(ByVal Ticker As String) As Boolean
        Try
            If Me.TickerUsed(Ticker) Then
                Me.Company(Ticker).Deleted = True
                Me.Dirty = True
            End If
        Catch ex As Exception
            Call clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod())
        End Try
    End Function

    Public Function DeleteNow(ByVal Ticker As String) As Boolean
        Try
            If Me.TickerUsed(Ticker) Then
                listCo.Remove(Ticker.ToUpper)
                Me.Dirty = True
            End If
        Catch ex As Exception
            Call clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod())
        End Try
    End Function

    Public Function Contains(ByVal Ticker As String) As Boolean
        Return listCo.Contains(Ticker.ToUpper)
    End Function

    Public Function TickerUsed(ByVal Ticker As String) As Boolean
        Return listCo.Contains(Ticker.ToUpper)
    End Function

    Public Function TickerExists(ByVal Ticker As String) As Boolean
        Return listCo.Contains(Ticker.ToUpper)
    End Function

    ''' <summary>
    ''' Empties the list without setting Dirty or LastChange.
    ''' </summary>
    Public Sub Clear()
        listCo.Clear()
    End Sub

    ''' <summary>
    ''' Tickers already present are skipped by AddTicker. The caller's collection is emptied
    ''' afterwards, but an exception part-way leaves the earlier additions in place.
    ''' </summary>
    Private Function AddCompanies(ByRef NewTickers As Collection) As Boolean
        Dim strSC As String
        Try
            For Each strSC In NewTickers
                If AddTicker(strSC) Then
                End If
            Next
            NewTickers.Clear()
            AddCompanies = True
        Catch ex As Exception
            AddCompanies = False
            Call clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod())
        End Try
    End Function

    Public Sub AddNewCompaniesFromcTickers(ByVal cTickers As clsTickers)
        ' With Resume Next, any failure is logged and execution carries on at the following
        ' statement, so a file error does not undo the companies already added.
        On Error GoTo BadStuff
        Dim outFile As StreamWriter
        Dim V As Object

        If cTickers.TickerCount > 0 Then
            Me.AddCompanies(cTickers.TickersUnsorted)
            Me.Dirty = True
            ' The "@" in the file name template is replaced by a timestamp; "hh" is a 12-hour
            ' clock, so runs twelve hours apart at the same reading append to the same file.
            outFile = clsShared.cFile.OpenAppendFile(Replace(FCVar.NEW_TICKER_FILE, "@", Format(Now, "yyyy-MM-dd hh.mm")))
            For Each V In cTickers
                outFile.WriteLine(V)
            Next
            outFile.Close()
        End If

        ' Set even when no tickers were supplied, unlike the Dirty path above.
        mvarLastChange = Now
        Exit Sub
BadStuff:
        clsShared.cLog.AddAction(Err, MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

#Region "Mark as deleted"
    Public Sub DeleteAllWithNegRating()
        Dim cComp As clsCompany

        For Each cComp In listCo.Values
            ' Only a rating of exactly -1 is flagged; other negative ratings are left alone.
            If cComp.Rating = -1 Then cComp.Deleted = True
        Next
        Dirty = True
    End Sub

    Public Sub DeleteCompaniesWithSub500Rating()
        Dim cComp As clsCompany

        For Each cComp In listCo.Values
            ' Flags zero and negative ratings too; for example, 499 is flagged and 500 is kept.
            If cComp.Rating < 500 Then cComp.Deleted = True
        Next
        Dirty = True
    End Sub
#End Region

    Public Sub ChangeTicker(ByVal OriginalCode As String, ByVal NewCode As String)
        Dim cCo As clsCompany

        On Error GoTo BadStuff
        NewCode = NewCode.ToUpper
        OriginalCode = OriginalCode.ToUpper
        If Me.TickerUsed(OriginalCode) Then
            ' The record must be fetched before the deletions below, since DeleteNow drops the
            ' list's reference to it.
            cCo = Me.CompanyByCode(OriginalCode)
            ' Any record already held under NewCode is discarded, so the renamed record takes over
            ' that key.
            DeleteNow(NewCode)
            DeleteNow(OriginalCode)
            'Permanently delete any stocks that are already deleted
            RemoveDeletedStocks()
            cCo.StockCode = NewCode
            cCo.Deleted = False
            'If name hasn't been changed, use the new ticker
            If cCo.Title = OriginalCode Then cCo.Title = NewCode
            Add(cCo)
            Dirty = True
        End If
        Exit Sub
BadStuff:
        clsShared.cLog.AddAction(Err, MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    Private Sub RemoveDeletedStocks()
        Dim I As Integer
        Dim booDeleted As Boolean

        ' Walks backwards so that RemoveAt only shifts entries that have already been visited.
        For I = listCo.Count - 1 To 0 Step -1
            If listCo.GetByIndex(I).Deleted Then
                listCo.RemoveAt(I)
                booDeleted = True
            End If
        Next
        If booDeleted Then Dirty = True
    End Sub

    ''' <summary>
    ''' Same scan as CompanyByTitleOrBlank, but returns Nothing when no title matches.
    ''' </summary>
    Public Function CompanyByTitleOrNothing(ByVal Title As String) As clsCompany
        Dim cComp As clsCompany
        Dim V As Object

        Dim result As clsCompany = Nothing
        For Each V In listCo.Values
            cComp = CType(V, clsCompany)
            If clsShared.cText.StringsEqual(cComp.Title, Title) Then
                result = cComp
                Exit For
            End If
        Next
        Return result
    End Function

    Public Sub UpdateForSplit(ByVal Ticker As String, ByVal PreQty As Decimal, ByVal AfterQty As Decimal, ByVal OnOrBefore As Date)
        Dim cComp As clsCompany
        Dim cTran As clsTran
        Dim I As Integer

        Ticker = Ticker.ToUpper
        If TickerExists(Ticker) Then
            cComp = CType(listCo(Ticker), clsCompany)
            If cComp.Deleted Then Exit Sub
            ' Prices are multiplied by PreQty/AfterQty and quantities by AfterQty/PreQty; for a
            ' 1-to-2 split, a TargetBuy of 10 becomes 5 and a QtyHeld of 100 becomes 200.
            cComp.TargetBuy = cComp.TargetBuy * PreQty / AfterQty
            cComp.TargetSell = cComp.TargetSell * PreQty / AfterQty
            cComp.StopLoss = cComp.StopLoss * PreQty / AfterQty
            ' CInt uses banker's rounding, so 3 shares under a 2-to-3 split give 4.5, which
            ' becomes 4.
            cComp.QtyHeld = CInt(cComp.QtyHeld / PreQty * AfterQty)
            cComp.TotalPaid = cComp.TotalPaid * PreQty / AfterQty
            ' Transactions are read with indexes from 1 to TranCount.
            For I = 1 To cComp.TranCount
                cTran = cComp.TranByIndex(I)
                ' Only buys and opening balances dated on or before the split are rescaled; sells
                ' and later transactions keep their figures.
                If cTran.TranDate <= OnOrBefore Then
                    If cTran.TranType = eTranTypes.BuyShares Or _
                        cTran.TranType = eTranTypes.eTran_Opening_balance Then
                        cTran.Qty = CInt(cTran.Qty / PreQty * AfterQty)
                        cTran.Ea = cTran.Ea * PreQty / AfterQty
                    End If
                End If
            Next
            ' Holdings are recalculated as of today after the transactions have been rescaled.
            cComp.RecalcHoldings(Now.Date)
            Dirty = True
        End If
    End Sub

    ''' <summary>
    ''' Each record from cDB is added by reference, so both collections share the same clsCompany
    ''' objects, and incoming tickers replace matching ones here.
    ''' </summary>
    Public Sub CopyFrom(ByVal cDB As clsCompanies, ByVal ClearFirst As Boolean)
        Dim cComp As clsCompany
        Dim I As Integer
        Dim strMinTicker As String = ""

        If ClearFirst Then Me.Clear()
        For Each cComp In cDB
            If Me.Add(cComp) Then
                I += 1
                If cComp.Ticker < strMinTicker Then strMinTicker = cComp.Ticker
            End If
        Next
        Dirty = True
    End Sub

    Public Sub ClearSectors()
        Dim cComp As clsCompany

        ' The busy cursor is shown while every record's sector is cleared, then restored.
        clsShared.cSubs.BusyMouse()
        For Each cComp In listCo.Values
            cComp.Sector = ""
        Next
        Dirty = True
        clsShared.cSubs.NormalMouse()
    End Sub

    ''' <summary>
    ''' Each company drops its own transactions from TranDate onwards; the collection only fans the
    ''' call out and marks itself dirty.
    ''' </summary>
    Public Sub RemoveTranOnOrAfter(ByVal TranDate As Date)
        Dim cComp As clsCompany

        For Each cComp In listCo.Values
            cComp.RemoveTranOnOrAfter(TranDate)
        Next
        Dirty = True
    End Sub

End Class
