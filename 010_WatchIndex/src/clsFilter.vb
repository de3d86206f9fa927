' Builds a list of tickers from the shared company database that match a rating, watchlist and
' sector, then moves through it with a 1-based cursor that wraps at both ends. CreateFilter must
' run first. The navigation methods take the caller's current ticker and re-sync the cursor to it
' before stepping. While filtering, it also tallies per-rating and per-watchlist counts over every
' non-deleted company, whether or not that company passed the filter. These counts appear in the
' watchlist combo as TitleWithCount.
Option Explicit On
Imports CompanyDB2
Imports Spacejock
Imports System.Windows.Forms
Public Class clsFilter

	Private cTickers As New CompanyDB2.clsTickers
	' - the full list of tickers, rating, watchlist or index
  Private Current As Integer
	''' <summary>
	''' Slot 0 counts all non-deleted companies; slots 1 to 20 count companies with that rating.
	''' </summary>
	Private RatingCount(20) As Integer

	Public ReadOnly Property TickersSortedList() As String
		Get
			Return cTickers.TickersSortedList
		End Get
	End Property
	Public ReadOnly Property TickersSorted() As Collection
		Get
			Return cTickers.TickersSorted
		End Get
	End Property
	Public ReadOnly Property TickersUnsorted() As Collection
		Get
			Return cTickers.TickersUnsorted
		End Get
	End Property
	Public ReadOnly Property StocksInCurrentFilter() As Integer
		Get
			Return cTickers.TickerCount
		End Get
	End Property
	Public Sub MoveFirst()
		Current = 1
	End Sub
	Public Sub MoveLast()
		Current = cTickers.TickerCount
	End Sub
	''' <summary>
	''' Example: with 5 tickers and the given ticker at position 5, the cursor goes to 6 and wraps
	''' to 1.
	''' </summary>
	Public Sub MoveNext(ByVal sCurrentTicker As String)
		ChangeCurrentTo(sCurrentTicker)
    Current += 1
    If Current > cTickers.TickerCount Then Current = 1
  End Sub
  Public Sub MovePrevious(ByVal sCurrentTicker As String)
    ChangeCurrentTo(sCurrentTicker)
    Current -= 1
    If Current <= 0 Then Current = cTickers.TickerCount
  End Sub
	''' <summary>
	''' A ticker not in the list resets the cursor to the first entry instead of failing.
	''' </summary>
	Public Sub ChangeCurrentTo(ByVal Ticker As String)
		If cTickers.InList(Ticker) = True Then
			Current = cTickers.IndexOfTicker(Ticker)
		Else
			Current = 1
		End If
	End Sub
	Public Sub CreateFilter(ByVal cFilterParam As clsFilterParam)
    Dim cc As clsCompany, bPass As Boolean
    Dim bSimple As Boolean
    ' Simplified ratings is on unless the setting says otherwise.
    bSimple = SJVars.clsShared.cSettings.sGet("SimplifiedRatings", True)
    ClearTickerList()
    ResetStoredCount()
    If CompanyDB2.clsShared.cCo.Count = 0 Then Exit Sub
    Try
      ' The sector is normalised once here and not on each company.
      cFilterParam.SectorCode = cFilterParam.SectorCode.ToLower.Trim
      ' In simplified mode, a rating above 5 cannot match, so it is turned into 0, meaning no
      ' rating constraint.
      If bSimple And cFilterParam.Rating > 5 Then cFilterParam.Rating = 0
      For Each cc In CompanyDB2.clsShared.cCo
        bPass = True
        If Not cc.Deleted Then
          ' Each test runs only while the company still passes. A rating of 0, a watch ID of 0 or
          ' an empty sector skips that test.
          If bPass And cFilterParam.Rating <> 0 Then
            If cc.Rating <> cFilterParam.Rating Then
              bPass = False
            End If
          End If
          If bPass And cFilterParam.WatchID > 0 Then
            If Not cc.InWatchByID(cFilterParam.WatchID) Then
              bPass = False
            End If
          End If
          If bPass And cFilterParam.SectorCode <> "" Then
            If Not SJVars.clsShared.cText.StringsEqual(cc.Sector, cFilterParam.SectorCode) Then
              bPass = False
            End If
          End If
          If bPass Then cTickers.AddToList(cc.Ticker)

          ' if we add the count to the watchlist, then whenever we delete a stock, we call
          ' deduct to combo the count down. But if the stock is already deleted, it won't have called the
          ' Deduct, so this stock will already have gone. It only gets called once when the stock
          ' is first deleted BY THIS clsFilter CLASS.
          ' Therefore, if we add the new count here, it gets counted twice, so don't count
          ' it twice. Add it to a filter count before the delete part of this code
          ' and it won't get added again!
          AddToCount(cc)
        End If
      Next cc
      ' Reached only when the loop completes; if an exception is logged, the cursor stays at 0.
      Current = 1
    Catch ex As Exception
      SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
    End Try
	End Sub
	Public Function FirstTicker() As String
		Current = 1
		Return cTickers.TickerByIndex(Current)
	End Function
  ''' <summary>
  ''' If the list lookup raises an error, the handler sets the result to "" and Resume Next
  ''' continues to Exit Function.
  ''' </summary>
  Public Function NextTicker(ByVal sCurrentTicker As String) As String
    On Error GoTo EH
    ChangeCurrentTo(sCurrentTicker)
    Current += 1
    If Current > cTickers.TickerCount Then
      Current = 1
    ElseIf Current <= 0 Then
      Current = 1
    End If
    Return cTickers.TickerByIndex(Current)
    Exit Function
EH:
    NextTicker = ""
     SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
    Resume Next
  End Function
  ''' <summary>
  ''' Stepping back from position 1 wraps to the last ticker.
  ''' </summary>
  Public Function PreviousTicker(ByVal sCurrentTicker As String) As String
    On Error GoTo EH
    ChangeCurrentTo(sCurrentTicker)
    Current -= 1
    If Current <= 0 Then Current = cTickers.TickerCount
    Return cTickers.TickerByIndex(Current)
    Exit Function
EH:
     SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
    Resume Next
  End Function
	Public Function LastTicker() As String
		On Error GoTo EH
		' On an empty list this sets the cursor to 0 and the lookup error is handled by returning
		' "".
		Current = cTickers.TickerCount
		Return cTickers.TickerByIndex(Current)
		Exit Function
EH:
		LastTicker = ""
     SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
		Resume Next
	End Function
  Public Function CurrentTicker() As String
    On Error GoTo EH
    ' On an empty list this returns "" without touching the cursor.
    If cTickers.TickerCount = 0 Then Return ""
    Return cTickers.TickerByIndex(Current)
    Exit Function
EH:
    CurrentTicker = ""
     SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
    Resume Next
  End Function
  Private Function SpecificTicker(ByVal Index As Integer) As String
		Return cTickers.TickerByIndex(Index)
	End Function
	Private Sub ClearTickerList()
		cTickers.Clear()
		Current = 0
	End Sub
	''' <summary>
	''' Valid range is 0 to 20; 0 returns the total from the last CreateFilter.
	''' </summary>
	Public Function StocksInRating(ByVal RatingNumber As Integer) As Integer
		Return RatingCount(RatingNumber)
	End Function
  Public Function StocksInWatchByID(ByVal WatchID As Integer) As Integer
    If clsGlobals.cWLs.Contains(WatchID) Then Return clsGlobals.cWLs.WLByID(WatchID).Count
    Return 0
  End Function
  ''' <summary>
  ''' Watchlist ID 0 is given the full company count up front, because AddToCount only increments
  ''' IDs above 0; all other watchlists restart at 0.
  ''' </summary>
  Public Sub ResetStoredCount()
    Dim i As Integer
    For i = 0 To 20
      RatingCount(i) = 0
    Next i

    Dim wli As clsWatchListItem
    For Each wli In clsGlobals.cWLs
      If wli.ID = 0 Then
        wli.Count = CompanyDB2.clsShared.cCo.Count
      Else
        wli.Count = 0
      End If
    Next wli
  End Sub
  ''' <summary>
  ''' Each tally is in its own Try, so a failure in one still lets the others run. A rating outside
  ''' 0 to 20 or an unknown watch ID is logged. An unknown watch ID also ends that company's
  ''' remaining watchlist increments.
  ''' </summary>
  Private Sub AddToCount(ByVal cCompany As CompanyDB2.clsCompany)
    Dim i As Integer
    Dim lWatchID As Integer
    Try
      RatingCount(0) += 1
    Catch ex As Exception
      SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
    End Try
    Try
      i = cCompany.Rating
      If i > 0 Then
        RatingCount(i) += 1
      End If
    Catch ex As Exception
      SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
    End Try
    Try
      For i = 1 To cCompany.WatchCount()
        lWatchID = cCompany.WatchID(i)
        If lWatchID > 0 Then
          clsGlobals.cWLs.WLByID(lWatchID).Count += 1
        End If
      Next i
    Catch ex As Exception
      SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
    End Try
  End Sub
  ''' <summary>
  ''' Items are clsComboItem pairs of ticker and company title in unsorted list order, displayed by
  ''' their Title.
  ''' </summary>
  Public Sub FillTitles(ByRef ComboList As ComboBox)
    Dim s As String, sTicker As String, sTitle As String
    Dim cci As clsComboItem
    ComboList.SuspendLayout()
    ComboList.Items.Clear()
    Try
      ComboList.DisplayMember = "Title"
      For Each s In cTickers.TickersUnsorted
        sTicker = s
        sTitle = CompanyDB2.clsShared.cCo.CompanyTitle(s)
        cci = New clsComboItem(sTicker, sTitle)
        ComboList.Items.Add(cci)
      Next
    Catch ex As Exception
      SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
    End Try
    ComboList.ResumeLayout()
  End Sub
  ''' <summary>
  ''' The selected watchlist is remembered by ID across the rebuild of the items, so refreshed
  ''' counts appear without losing the selection. If that ID is gone, the first item is selected.
  ''' </summary>
  Public Sub FillWatchListCombo(ByRef cmbWatchList As ComboBox)
    Dim lSelectedWatchListID As Integer
    Dim wli As clsWatchListItem
    Dim lLoop As Integer
    Dim wliTemp As clsWatchListItem
    Try
      If cmbWatchList.SelectedIndex <> -1 Then
        wli = CType(cmbWatchList.SelectedItem, clsWatchListItem)
        lSelectedWatchListID = wli.ID
      Else
        lSelectedWatchListID = 0
      End If
      cmbWatchList.SuspendLayout()
      cmbWatchList.Items.Clear()
      cmbWatchList.DisplayMember = "TitleWithCount"
      For Each wli In clsGlobals.cWLs
        cmbWatchList.Items.Add(wli)
      Next
      For lLoop = 0 To cmbWatchList.Items.Count - 1
        wliTemp = CType(cmbWatchList.Items(lLoop), clsWatchListItem)
        If wliTemp.ID = lSelectedWatchListID Then
          cmbWatchList.SelectedIndex = lLoop
          Exit For
        End If
      Next lLoop
      If cmbWatchList.SelectedIndex = -1 Then cmbWatchList.SelectedIndex = 0
    Catch ex As Exception
      SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
    End Try
    cmbWatchList.ResumeLayout()
  End Sub
  ''' <summary>
  ''' These adjust one watchlist's count directly between CreateFilter runs; an unknown ID is not
  ''' caught here.
  ''' </summary>
  Public Sub AddToWatchCount(ByVal WLID As Integer)
    clsGlobals.cWLs.WLByID(WLID).Count += 1
  End Sub
  Public Sub DeductFromWatchCount(ByVal WLID As Integer)
    clsGlobals.cWLs.WLByID(WLID).Count -= 1
  End Sub
End Class
