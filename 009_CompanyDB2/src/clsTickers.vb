' Keeps a de-duplicated list of uppercase stock codes in a keyed VB Collection and can fill it
' from the shared company list, optionally filtered by index membership or holdings. The
' mvarSorted flag records whether the collection is already in ordinal order. Positional reads,
' the comma list and the binary search call SortTickers first when the flag is False. AddToList
' clears the flag, and LocalFillTickers sets it from the order in which codes arrived. Positions
' are 1-based as in Collection, and IndexOfTicker returns -1 when a code is absent.
Imports FCGlobals
Imports Spacejock
Imports SJVars.clsShared

Public Class clsTickers
    Implements IEnumerable

    ''' <summary>
    ''' Values are uppercase codes; keys are the code as passed to AddToList, or the uppercase value
    ''' once SortTickers has rebuilt the collection.
    ''' </summary>
    Private mCol As New Collection
    Private mvarSorted As Boolean
    ''' <summary>
    ''' Re-entry guard so a sort already in progress is not started again.
    ''' </summary>
    Dim DoingSort As Boolean

    Public ReadOnly Property TickersSorted() As Collection
        Get
            If mvarSorted = False Then SortTickers()
            TickersSorted = mCol
        End Get
    End Property

    ''' <summary>
    ''' Joins the sorted codes with commas and no trailing comma: BHP, CBA, WES gives "BHP,CBA,WES",
    ''' and an empty list gives an empty string.
    ''' </summary>
    Public ReadOnly Property TickersSortedList() As String
        Get
            Dim X As Integer
            If mvarSorted = False Then SortTickers()
            TickersSortedList = ""
            If mCol.Count > 0 Then
                For X = 1 To mCol.Count - 1
                    TickersSortedList &= mCol(X) & ","
                Next
                TickersSortedList &= mCol(mCol.Count)
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the live collection in its current order, which is sorted only if a sort has already
    ''' run; no sort is triggered here.
    ''' </summary>
    Public ReadOnly Property TickersUnsorted() As Collection
        Get
            TickersUnsorted = mCol
        End Get
    End Property

    Public ReadOnly Property TickerCount() As Integer
        Get
            TickerCount = mCol.Count
        End Get
    End Property

    Default Public ReadOnly Property TickerByIndex(ByVal Index As Integer) As String
        Get
            ' Out-of-range indexes, including 0 since positions start at 1, return an empty string
            ' without sorting.
            If Index <= 0 Or Index > mCol.Count Then
                TickerByIndex = ""
                Exit Property
            End If

            If mvarSorted = False Then SortTickers()
            TickerByIndex = mCol(Index)
        End Get
    End Property

    Public Function InList(ByVal Ticker As String) As Boolean
        If mCol.Count = 0 Then
            InList = False
        ElseIf mCol.Contains(Ticker) Then
            InList = True
        Else
            InList = False
        End If
    End Function

    Public Function AddToList(ByVal Ticker As String) As Boolean
        ' Duplicates are rejected through the key, so a repeated code leaves the list unchanged
        ' and returns False.
        If Not mCol.Contains(Ticker) Then
            mCol.Add(Ticker.ToUpper, Ticker)
            AddToList = True
            ' A new item may break the order, so the next positional read sorts again.
            mvarSorted = False
        Else
            AddToList = False
        End If
    End Function

    Public Function DeleteFromList(ByVal Ticker As String) As Boolean
        ' Removing an item keeps the remaining order, so the sorted flag is left as is; a missing
        ' code returns the default False.
        If mCol.Contains(Ticker) Then
            mCol.Remove(Ticker)
            DeleteFromList = True
        End If
    End Function

    Public Sub Clear()
        mCol.Clear()
    End Sub

    Public Function FillAllTickers() As Boolean
        'fill all tickers in the database
        FillAllTickers = LocalFillTickers(0, 0, False)
    End Function

    Public Function FillTickersInIndex(ByVal IndexNumber As Integer) As Boolean
        FillTickersInIndex = LocalFillTickers(0, IndexNumber, False)
    End Function

    Public Function FillHeldTickers() As Boolean
        'get company codes of all held securities
        FillHeldTickers = LocalFillTickers(0, 0, True)
    End Function

    ''' <summary>
    ''' Binary search over the sorted values after trimming and uppercasing the input, also testing
    ''' both ends on each pass. With ABC, BHP, CBA, WES and "cba ": Middle 2 holds BHP, neither end
    ''' matches, and BHP is less, so Lower becomes 3; Middle 3 then holds CBA and 3 is returned.
    ''' </summary>
    Public Function IndexOfTicker(ByVal Ticker As String) As Integer
        Dim Lower As Integer
        Dim Upper As Integer
        Dim Middle As Integer
        Dim FoundIndex As Boolean

        Dim ItemCount As Integer
        Dim Index As Integer = -1

        If mvarSorted = False Then SortTickers()

        Ticker = UCase$(Trim$(Ticker))

        Lower = 1
        Upper = mCol.Count
        ItemCount = Upper

        If ItemCount = 0 Then Return Index
        Do While Lower <= Upper And FoundIndex = False
            'check middle
            Middle = (Lower + Upper) \ 2
            If mCol(Middle) = Ticker Then
                FoundIndex = True
            ElseIf mCol(Upper) = Ticker Then
                Middle = Upper
                FoundIndex = True
            ElseIf mCol(Lower) = Ticker Then
                Middle = Lower
                FoundIndex = True
            ElseIf mCol(Middle) > Ticker Then
                Upper = Middle - 1
            ElseIf mCol(Middle) < Ticker Then
                Lower = Middle + 1
            End If
        Loop

        If FoundIndex Then Index = Middle

        IndexOfTicker = Index

    End Function

    ''' <summary>
    ''' Rebuilds the list from clsShared.cCo, skipping deleted companies. With no filter every
    ''' company is taken. Otherwise held quantity, then watch membership, then index membership
    ''' decide Look, each later test overriding the earlier one. For example, FillTickersInIndex(3)
    ''' takes only companies for which InIndex(3) is true.
    ''' </summary>
    Private Function LocalFillTickers(ByVal WatchID As Integer, ByVal IndexNumber As Integer, ByVal HeldOnly As Boolean) As Boolean
        On Error GoTo Error_Handler
        Dim Look As Boolean
        Dim CurrentCompany As clsCompany
        Dim Filtered As Boolean
        LocalFillTickers = True

        If WatchID <= 0 And IndexNumber <= 0 And HeldOnly = False Then
            Filtered = False
        Else
            Filtered = True
        End If

        Clear()

        Dim NotSorted As Boolean
        Dim PreviousTicker As String
        Dim CurrentTicker As String = ""
        PreviousTicker = ""
        NotSorted = False

        For Each CurrentCompany In clsShared.cCo
            If Not CurrentCompany.Deleted Then
                Look = False
                If Not Filtered Then
                    Look = True
                Else
                    If HeldOnly Then
                        If CurrentCompany.QtyHeld <> 0 Then
                            Look = True
                        End If
                    End If
                    If WatchID > 0 Then
                        If CurrentCompany.InWatchByID(WatchID) Then
                            Look = True
                        Else
                            Look = False
                        End If
                    End If
                    If IndexNumber > 0 Then
                        If CurrentCompany.InIndex(IndexNumber) Then
                            Look = True
                        Else
                            Look = False
                        End If
                    End If
                End If
                If Look Then
                    PreviousTicker = CurrentTicker
                    CurrentTicker = CurrentCompany.StockCode
                    ' Tracks whether codes arrived in nondecreasing order, so a later SortTickers
                    ' can skip the rebuild.
                    If CurrentTicker < PreviousTicker Then
                        NotSorted = True
                    End If
                    AddToList(CurrentTicker)
                End If
            End If
        Next

        If NotSorted = False Then
            mvarSorted = True
        Else
            mvarSorted = False
        End If

        Exit Function

Error_Handler:

        LocalFillTickers = False
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
        ' Resume Next continues after the failing statement, so the fill carries on but reports
        ' False.
        Resume Next

    End Function

    Private Sub SortTickers()
        Dim A As Integer
        Dim LastTicker As String
        Dim X As Integer
        Dim Array() As String
        Dim CurrentTicker As String
        Dim UpperX As Integer
        Dim NotSorted As Boolean

        If DoingSort = True Then Exit Sub

        If mCol.Count = 0 Then Exit Sub

        DoingSort = True

        Try

            A = 0
            LastTicker = ""
            UpperX = mCol.Count
            ReDim Array(UpperX - 1)

            ' Copies the values to an array while checking their order; the collection is rebuilt
            ' only when some pair is out of order.
            For Each CurrentTicker In mCol
                Array(A) = CurrentTicker
                If CurrentTicker < LastTicker Then
                    NotSorted = True
                End If
                LastTicker = CurrentTicker
                A += 1
            Next

            If NotSorted = True Then
                ' Ordinal comparison goes by character code, so digits sort before uppercase
                ' letters.
                System.Array.Sort(Array, System.StringComparer.Ordinal)
                mCol.Clear()

                For X = 0 To UpperX - 1
                    CurrentTicker = Array(X)
                    ' Each value is re-added with itself as key, so Contains still finds the
                    ' uppercase code.
                    mCol.Add(CurrentTicker, CurrentTicker)
                Next
            End If

            mvarSorted = True

        Catch ex As Exception
            ' If the sort fails, mvarSorted is not set, so the next read tries again; DoingSort is
            ' still reset below.
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

        DoingSort = False

    End Sub

    ''' <summary>
    ''' Enumerates in the current order without sorting first.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = mCol.GetEnumerator
    End Function

End Class
