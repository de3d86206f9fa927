Imports Formulae
Imports PriceDB2

''' <summary>
''' Runs the entry and exit formulas bar by bar and records, for each bar, entry, exit, hold and
''' wait flags plus the most recent entry and exit bar.
''' </summary>
Public Class clsCalcEntryExit

    Public Interpreter As clsInterpreter

    'arrays to record which bars (days) entries and exits occur
    Private mvarEntries As Boolean()
    Private mvarExits As Boolean()

    'arrays to record previous entry point and exit point
    Private mvarPrevEntry As Integer()
    Private mvarPrevExit As Integer()

    ' wait array
    Private mvarWait As Boolean()

    'arrays to record which bars to hold
    Private mvarHold As Boolean()

    'profit on each trade
    Private mvarProfit As Double()

    Private mvarTotalOfTrades As Double

    Private mvarEntryMatches As Integer
    Private mvarExitMatches As Integer
    Private colEntries As New Collection
    Private colExits As New Collection
    ''' <summary>
    ''' These hold bar indexes of the most recent entry and exit, not price values.
    ''' </summary>
    Private mvarLastEntryPrice As Integer
    Private mvarLastExitPrice As Integer
    Private Myname As String = ""

    Public Sub New(ByVal Description As String)
        MyBase.New()
        Myname = Description
        Interpreter = New clsInterpreter(Myname)
    End Sub
    ''' <summary>
    ''' FirstPrice and LastPrice are bar indexes and must lie within 0 to Close.Length. On an empty
    ''' ticker or no closes, the method leaves early and the arrays keep the previous run's results.
    ''' </summary>
    Public Function Calc(ByRef PriceData As clsPriceData, ByVal BSet As clsEntryExitSettings, ByVal FirstPrice As Integer, ByVal LastPrice As Integer) As Boolean
        On Error GoTo ErrHandler
        Dim StartCalc As Boolean
        Dim NumberOfRecords As Integer
        Dim Price As Integer
        Dim Ticker As String
        Dim ShortTrading As Boolean

        Ticker = PriceData.Ticker
        ShortTrading = BSet.ShortTrading

        'reset continuation variables
        Interpreter.ResetVariables()

        If Ticker = "" Then Exit Function

        'get latest information from price data array
        NumberOfRecords = PriceData.Close.Length

        If NumberOfRecords = 0 Then Exit Function

        'redefine arrays according to size of data array
        ReDim mvarEntries(NumberOfRecords)
        ReDim mvarExits(NumberOfRecords)
        ReDim mvarPrevEntry(NumberOfRecords)
        ReDim mvarPrevExit(NumberOfRecords)
        ReDim mvarWait(NumberOfRecords)
        ReDim mvarHold(NumberOfRecords)
        ReDim mvarProfit(NumberOfRecords)

        'reset hold and wait flags
        mvarHold(0) = False
        mvarWait(0) = False

        StartCalc = True

        mvarEntryMatches = 0
        mvarExitMatches = 0
        mvarLastEntryPrice = 0
        mvarLastExitPrice = 0

        ' The collections are cleared so they list only this run's signal bars.
        colEntries.Clear()
        colExits.Clear()

        'scan through price array matching formulae with prices
        If BSet.LastBarOnly = True Then
            ' In last-bar mode only the entry formula is tested, on LastPrice alone. Exits, match
            ' counts and hold/wait flags are not updated.
            mvarEntries(LastPrice) = False
            mvarExits(LastPrice) = False
            'get last price
            If Interpreter.EntryTrue(PriceData, LastPrice) Then
                mvarEntries(LastPrice) = True
                colEntries.Add(LastPrice)
            Else
                'no entry
            End If
            Exit Function
        End If

        For Price = FirstPrice To LastPrice
            mvarEntries(Price) = False
            mvarExits(Price) = False

            If Price > 0 Then
                ' PrevEntry and PrevExit carry the latest entry and exit bar forward. Bar 0 starts
                ' at 0, so 0 also means none yet.
                mvarPrevEntry(Price) = mvarPrevEntry(Price - 1)
                mvarPrevExit(Price) = mvarPrevExit(Price - 1)
            Else
                mvarPrevEntry(Price) = 0
                mvarPrevExit(Price) = 0
            End If

            'scan thro prices and match to formulae
            If Price > 0 Then
                'find entries on bars unless exit yet to take place

                If mvarHold(Price - 1) = False Or BSet.Alternating = False Then
                    ' Bar 0 is never tested because the tests read the previous bar's hold flag.
                    ' In alternating mode, entry is tested only when the previous bar was not
                    ' holding.
                    If Interpreter.EntryTrue(PriceData, Price) = True Then
                        mvarLastEntryPrice = Price
                        mvarEntryMatches = mvarEntryMatches + 1
                        colEntries.Add(LastEntryPrice)
                        mvarEntries(Price) = True
                        mvarHold(Price) = True
                        mvarWait(Price) = False
                        mvarPrevEntry(Price) = Price
                        StartCalc = False
                    Else
                        'NOTE: move hold to next day, but only set if start
                        ' has taken place, do not move hold on weekend
                        mvarHold(Price) = False
                        If StartCalc = False Then mvarWait(Price) = True
                    End If
                End If

                'find exits on bars count unless entry yet to take place
                If mvarHold(Price - 1) = True Or BSet.Alternating = False Then
                    ' In alternating mode the entry and exit tests need opposite previous-bar hold
                    ' states, so only one of them runs per bar. Otherwise both run, and an exit
                    ' overwrites the hold and wait flags the entry just set.
                    If Interpreter.ExitTrue(PriceData, Price) = True Then
                        mvarLastExitPrice = Price
                        mvarExitMatches = mvarExitMatches + 1
                        colExits.Add(mvarLastExitPrice)
                        mvarExits(Price) = True
                        mvarHold(Price) = False
                        mvarWait(Price) = True
                        mvarPrevExit(Price) = Price
                        StartCalc = False
                    Else
                        'NOTE: move hold to next day, but only set if start
                        ' has taken place, do not move hold on weekend
                        If StartCalc = False Then mvarHold(Price) = True
                        mvarWait(Price) = False
                    End If
                End If
            End If
        Next Price

        'returning false means calculation went well
        Exit Function

ErrHandler:

        ' Error 23500 is passed up unchanged. Error 52 is logged and execution resumes after the
        ' failing statement. Other errors are logged and rethrown with this calculation's name
        ' appended.
        If Err.Number = 23500 Then
            'formula error, throw it to next up
            Err.Raise(23500, Err.Source, Err.Description)
        ElseIf Err.Number = 52 Then
            SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
            Resume Next
        Else
            SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
            Err.Raise(Err.Number, System.Reflection.MethodBase.GetCurrentMethod.Name, Err.Description & " in " & Myname)
        End If
        Resume Next

    End Function

    ''' <summary>
    ''' Keeps the error number and appends the calculation name to the description.
    ''' </summary>
    Public Function EntryIsTrue(ByRef PriceData As clsPriceData, ByVal PriceIndex As Integer) As Boolean
        Try
            EntryIsTrue = Interpreter.EntryTrue(PriceData, PriceIndex)
        Catch ex As Exception
            'pass error up the chain
            Err.Raise(Err.Number, "Entry", Err.Description & " in " & Myname)
        End Try
    End Function
    Public Function ExitIsTrue(ByRef PriceData As clsPriceData, ByVal PriceIndex As Integer) As Boolean
        Try
            ExitIsTrue = Interpreter.ExitTrue(PriceData, PriceIndex)
        Catch ex As Exception
            'pass error up the chain
            Err.Raise(Err.Number, "Exit", Err.Description & " in " & Myname)
        End Try
    End Function

    Public ReadOnly Property LastEntryPrice() As Double
        Get
            Return mvarLastEntryPrice
        End Get
    End Property

    Public ReadOnly Property LastExitPrice() As Double
        Get
            Return mvarLastExitPrice
        End Get
    End Property

    Public ReadOnly Property EntryMatches() As Integer
        Get
            Return mvarEntryMatches
        End Get

    End Property

    Public ReadOnly Property ExitMatches() As Integer
        Get
            Return mvarExitMatches
        End Get
    End Property

    ''' <summary>
    ''' These getters return the live arrays. The next Calc replaces them through ReDim, so
    ''' references taken earlier keep the older results.
    ''' </summary>
    Public ReadOnly Property Entries() As Boolean()
        Get
            Return mvarEntries
        End Get
    End Property

    Public ReadOnly Property Exits() As Boolean()
        Get
            Return mvarExits
        End Get
    End Property

    Public ReadOnly Property Holds() As Boolean()
        Get
            Return mvarHold
        End Get
    End Property

    Public ReadOnly Property Waits() As Boolean()
        Get
            Return mvarWait
        End Get
    End Property

End Class
