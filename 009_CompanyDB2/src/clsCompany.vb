' Holds one stock's record: identity text, fundamental and target figures, watch-list and index
' memberships, line objects, and a date-ordered list of buy, sell and dividend transactions keyed
' by ID. Transactions enter through AddTrans, which keeps colTrans sorted by date. Each change can
' trigger RecalcHoldings, which replays the list to give per-transaction profit and running
' counts, plus the class's held quantity, total paid and average cost. The SuppressRecalc flags
' let callers batch edits and recalculate once, as CreateFromXML does. DataAsXML and CreateFromXML
' write and read the whole record as a tag-based text block through clsShared.cHtml, and the main
' paths log errors through clsShared.cLog instead of throwing them.
Imports SJVars

Public Class clsCompany

    ''' <summary>
    ''' Transactions kept in ascending TranDate order by AddTrans, each keyed by its ID as a string;
    ''' RecalcHoldings and the index-based members rely on that order.
    ''' </summary>
    Public colTrans As New Collection
    ''' <summary>
    ''' Line objects in the order added; indexes are 1-based as with any VB Collection.
    ''' </summary>
    Public colLines As New Collection

    Public colEOD As New PriceDB2.clsPriceCache(False)
    Public colIntraday As New PriceDB2.clsPriceCache(True)
    Private mvarStockCode As String = ""
    Private mvarTitle As String = ""
    Private mvarComments As String = ""
    Private mvarSector As String = ""
    Private mvarImportFile As String = ""
    ''' <summary>
    ''' The mvarAuto* fields are written only by RecalcHoldings and exposed read-only; mvarQtyHeld
    ''' and mvarTotalPaid below have setters, but RecalcHoldings overwrites them from the Auto
    ''' values on every run.
    ''' </summary>
    Private mvarAutoQtyHeld As Integer = 0
    Private mvarAutoTotalPaid As Double = 0
    Private mvarActualCostOfSold As Double = 0
    Private mvarAutoPaidEach As Double = 0
    Private mvarAutoNetProfit As Double = 0
    Private mvarAutoTotalDivs As Double = 0
    Private mvarHeld As Boolean
    Private mvarQtyHeld As Integer = 0
    Private mvarTotalPaid As Double = 0
    ''' <summary>
    ''' Watch-list IDs stored as Integer items under their string form as key, so each ID appears at
    ''' most once.
    ''' </summary>
    Private colInWatch As New Collection
    ''' <summary>
    ''' Index numbers stored the same way: the Integer is the item and its string form is the key.
    ''' </summary>
    Private mvarInIndex As New Collection
    Private mvarCapSize As Integer = 0
    Private mvarRating As Integer = 0

    Private mvarPE As Double
    Private mvarYield As Double
    Private mvarEarnings As Double
    Private mvarDividend As Double
    Private mvarDividend2 As Double
    Private mvarNTA As Double
    Private mvarExDivDate As Date
    Private mvarExDivDate2 As Date
    Private mvarROE As Double
    Private mvarEPSGrowth As Double
    Private mvarCGVI As Double
    Private mvarDebtEquity As Double
    Private mvarLastNTA As Double
    Private mvarOptionsIssued As Double
    Private mvarOptionsExpiry As Date
    Private mvarOptionsExercise As Double
    Private mvarStopLoss As Double
    Private mvarTargetSell As Double
    Private mvarTargetBuy As Double
    Private mvarBreakEven As Double
    Private mvarLastImported As Date
    Private mvarSizerStopLoss As Double
    Private mvarSizerTargetBuy As Double
    Private mvarSizerPositionSize As Double
    Private mvarSizerPositionValue As Double
    Private mvarIssuedShares As Double
    Private mvarAnyNews As Boolean
    'Particular to GC explorer of today mode
    Public mvarOptionsType As String = "" 'call,put, CNAB, (F)?
    Private mvarBreakevenMultiplier As Double

    Private mvarDeleted As Boolean
    Private mvarStopLossFormula As String = ""
    ''' <summary>
    ''' Set by AddLine from the most recently added peak or trough line; removing or clearing lines
    ''' leaves these values as they were.
    ''' </summary>
    Private mvarPeakPrice As Double = 0
    Private mvarTroughPrice As Double = 0
    Private mvarFixedScale As Boolean
    Private mvarFixedLowerScale As Double = 0
    Private mvarFixedUpperScale As Double = 0

    Public isSector As Boolean


    Private mvarLastClose As Double
    Private mvarLastDate As Date

    ''' <summary>
    ''' Assigns a fresh ID to a transaction whose ID is zero or negative, then inserts it so
    ''' colTrans stays sorted by TranDate. A duplicate ID key makes Collection.Add throw; the Catch
    ''' logs it and the transaction is not added. Pass SuppressRecalc True when adding many
    ''' transactions, then call RecalcHoldings once afterwards.
    ''' </summary>
    Public Sub AddTrans(ByVal cTran As clsTran, ByVal SuppressRecalc As Boolean)
        Dim strID As String = ""

        Try
            If cTran.ID <= 0 Then cTran.ID = RandomID()
            strID = cTran.ID

            ' An empty list takes the transaction directly, because the ordered insert below needs
            ' at least one existing entry to compare with.
            If colTrans.Count = 0 Then
                colTrans.Add(cTran, strID)
            Else

                'Add it in date order

                Dim I As Integer
                Dim cLastTran As clsTran = Nothing
                ' Walks back from the newest entry to the first one dated on or before the new
                ' transaction. Example: with existing dates 1, 5 and 9 Jan and a new 6 Jan entry,
                ' index 3 (9 Jan) is later and index 2 (5 Jan) stops the loop, so the new entry
                ' goes after 5 Jan. An equal date also stops the loop, so same-day entries keep
                ' the order they were added in.
                For I = colTrans.Count To 1 Step -1
                    cLastTran = colTrans.Item(I)
                    If cLastTran.TranDate <= cTran.TranDate Then Exit For
                Next

                ' True only when the loop ran out without stopping, meaning every existing entry
                ' is later; the new one then goes to position 1.
                If cLastTran.TranDate > cTran.TranDate Then
                    colTrans.Add(cTran, strID, 1)
                Else
                    ' Inserts after the found entry, addressed by its key instead of its index.
                    colTrans.Add(cTran, strID, , CStr(cLastTran.ID))
                End If
            End If
            If Not SuppressRecalc Then RecalcHoldings() '2

        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' Empties the list and recalculates, which sets the held quantity, total paid, profit and
    ''' dividend figures back to zero.
    ''' </summary>
    Public Sub ClearTransactions()
        colTrans.Clear()
        RecalcHoldings()
    End Sub
    ''' <summary>
    ''' Same effect as ClearTransactions.
    ''' </summary>
    Public Sub DeleteAllTran()
        colTrans.Clear()
        RecalcHoldings()
    End Sub
    ''' <summary>
    ''' Removes every transaction whose full DateTime is on or after TranDate, then recalculates
    ''' against today whatever TranDate was.
    ''' </summary>
    Public Sub RemoveTranOnOrAfter(ByVal TranDate As Date)
        Dim cTran As clsTran

        Dim I As Integer
        ' Counts down so that a removal does not shift the indexes still to be visited.
        For I = colTrans.Count To 1 Step -1
            cTran = colTrans.Item(I)
            If cTran.TranDate >= TranDate Then colTrans.Remove(I)
        Next

        RecalcHoldings(Now.Date)
    End Sub
    ''' <summary>
    ''' Compares the full DateTime value, so any time of day must match as well; an empty list gives
    ''' False.
    ''' </summary>
    Public Function TransactionOnDate(ByVal TranDate As Date) As Boolean
        Dim cTran As clsTran
        Dim bReturn As Boolean = False

        For Each cTran In colTrans
            If cTran.TranDate = TranDate Then
                bReturn = True
                Exit For
            End If
        Next

        TransactionOnDate = bReturn
    End Function
    ''' <summary>
    ''' Builds one line per matching buy, sell or dividend, e.g. "Bought 100 @ 1.2", and a dividend
    ''' line shows Qty times DividendPerShare. Other transaction types on that date add nothing, and
    ''' no match at all gives an empty string.
    ''' </summary>
    Public Function TransactionsOnDate(ByVal TranDate As Date) As String
        Dim sReturn As New Text.StringBuilder
        Dim cTran As clsTran

        For Each cTran In colTrans
            If cTran.TranDate = TranDate Then
                If cTran.TranType = FCGlobals.eTranTypes.BuyShares Then
                    sReturn.AppendLine("Bought " & cTran.Qty & " @ " & cTran.Ea)
                ElseIf cTran.TranType = FCGlobals.eTranTypes.SellShares Then
                    sReturn.AppendLine("Sold " & cTran.Qty & " @ " & cTran.Ea)
                ElseIf cTran.TranType = FCGlobals.eTranTypes.DividendPaid Then
                    sReturn.AppendLine("Div " & cTran.Qty * cTran.DividendPerShare)
                End If
            End If
        Next

        TransactionsOnDate = sReturn.ToString
    End Function
    ''' <summary>
    ''' Index is 1-based; values outside 1..TranCount are ignored without error.
    ''' </summary>
    Public Sub DeleteTranByIndex(ByVal Index As Integer, ByVal SuppressRecalc As Boolean)
        If Index <= colTrans.Count And Index > 0 Then
            colTrans.Remove(Index)
            If Not SuppressRecalc Then RecalcHoldings() '4
        End If
    End Sub
    ''' <summary>
    ''' ID is the string key given in AddTrans; an unknown ID is ignored.
    ''' </summary>
    Public Sub DeleteTranByID(ByVal ID As String, ByVal SuppressRecalc As Boolean)
        If colTrans.Contains(ID) Then
            colTrans.Remove(ID)
            If Not SuppressRecalc Then RecalcHoldings() '5
        End If
    End Sub
    ''' <summary>
    ''' Removes at most one transaction: scanning from the end, it takes the latest entry that
    ''' matches date, quantity and type. Returns True if one was removed, and recalculation, when
    ''' not suppressed, runs only in that case.
    ''' </summary>
    Public Function DeleteTranByDateQty(ByVal TranDate As Date, ByVal Qty As Integer, ByVal TranType As FCGlobals.eTranTypes, ByVal SuppressRecalc As Boolean) As Boolean
        Dim cTran As clsTran
        Dim I As Integer
        Dim bAnswer As Boolean = False

        For I = colTrans.Count To 1 Step -1
            cTran = colTrans.Item(I)
            If cTran.TranDate = TranDate And cTran.Qty = Qty And cTran.TranType = TranType Then
                colTrans.Remove(I)
                bAnswer = True
                If Not SuppressRecalc Then RecalcHoldings() '6
                Exit For
            End If
        Next

        DeleteTranByDateQty = bAnswer
    End Function
    ''' <summary>
    ''' Default property, so company(i) returns the i-th transaction in date order, 1-based; an
    ''' out-of-range index throws from Collection.Item.
    ''' </summary>
    Default Public ReadOnly Property TranByIndex(ByVal Index As Integer) As clsTran
        Get
            TranByIndex = colTrans.Item(Index)
        End Get
    End Property
    ''' <summary>
    ''' Looks up by the string key set in AddTrans; an unknown ID throws from Collection.Item.
    ''' </summary>
    Public ReadOnly Property TranByID(ByVal ID As String) As clsTran
        Get
            TranByID = colTrans.Item(ID)
        End Get
    End Property
    Public ReadOnly Property TranCount() As Integer
        Get
            TranCount = colTrans.Count
        End Get
    End Property
    ''' <summary>
    ''' Uses today's date as cutoff, so transactions dated later than today are left out of the
    ''' totals.
    ''' </summary>
    Public Sub RecalcHoldings()
        RecalcHoldings(Now.Date)
    End Sub
    ''' <summary>
    ''' Replays transactions dated on or before Cutoff in list order and matches each sale against
    ''' earlier buys, first in, first out. Buys reset their QtyStillHeld to their full quantity,
    ''' sells draw it down, and the buys with shares left at the end give the held quantity and
    ''' cost. Results go to the mvarAuto* fields and are copied into QtyHeld and TotalPaid,
    ''' replacing any values set directly.
    ''' </summary>
    Public Sub RecalcHoldings(ByVal Cutoff As Date)
        Dim cTran As clsTran
        Dim cLastTran As clsTran

        Dim iAggregateQtyPurchased As Integer = 0
        Dim iAggregateQtySold As Integer = 0


        Dim dAggregateNetProfit As Double = 0
        Dim dAggregateDividends As Double = 0

        Dim dBuyValue As Double = 0

        ' Running average cost per share, used in the first pass only to give each buy its
        ' AvgPaid.
        Dim dAggregateCostOfHeldShares As Double = 0

        For Each cTran In colTrans

            ' Transactions after Cutoff are skipped entirely and keep whatever QtyStillHeld,
            ' NetProfit and ProgressiveCount an earlier run gave them.
            If cTran.TranDate <= Cutoff Then

                If cTran.TranType = FCGlobals.eTranTypes.BuyShares Then
                    ' This reset makes the replay repeatable: the sells that follow draw
                    ' QtyStillHeld down again from the full amount.
                    cTran.QtyStillHeld = cTran.Qty
                    iAggregateQtyPurchased = iAggregateQtyPurchased + cTran.Qty
                    dBuyValue = dBuyValue + (cTran.Ea * cTran.Qty) + cTran.Costs
                    ' Example: a buy of 100 @ 1.00 with 10 costs, then a buy of 100 @ 1.20 with 10
                    ' costs. dBuyValue goes 110 then 230, so AvgPaid is 1.10 on the first buy and
                    ' 1.15 on the second.
                    If iAggregateQtyPurchased > 0 Then dAggregateCostOfHeldShares = dBuyValue / iAggregateQtyPurchased
                    cTran.AvgPaid = dAggregateCostOfHeldShares
                ElseIf cTran.TranType = FCGlobals.eTranTypes.SellShares Then
                    Dim iSellQty As Integer = cTran.Qty
                    Dim dAllocatedCost As Double = 0
                    Dim iQtyAvailable As Integer

                    'Credit also selling down 'un-held' stock, because it would have reduced the
                    'held stock on-the-fly


                    For Each cLastTran In colTrans

                        ' Scans buys in list order, oldest first, taking shares from each until
                        ' the sale is covered. Continuing the example, a sale of 150 takes all 100
                        ' of the first buy (iQtyAvailable 100, with 50 left to place) and 50 of
                        ' the second, which is left with 50 still held.
                        If cLastTran.TranDate <= Cutoff Then
                            If cLastTran.TranType = FCGlobals.eTranTypes.BuyShares AndAlso cLastTran.QtyStillHeld > 0 Then
                                If cLastTran.QtyStillHeld >= iSellQty Then
                                    cLastTran.QtyStillHeld = cLastTran.QtyStillHeld - iSellQty
                                    iQtyAvailable = iSellQty
                                    iSellQty = 0
                                Else
                                    iQtyAvailable = cLastTran.QtyStillHeld
                                    iSellQty = iSellQty - cLastTran.QtyStillHeld
                                    cLastTran.QtyStillHeld = 0
                                End If

                                ' Marks the sale as over twelve months if any lot drawn for it was
                                ' bought 365 or more days before the sale date.
                                If cTran.TranDate.Subtract(cLastTran.TranDate).TotalDays >= 365 Then
                                    cTran.Over12Months = True
                                End If

                                ' Allocated cost is the buy price plus that buy's costs spread per
                                ' share. Example: 100 x 1.00 + (10/100) x 100 = 110 from the first
                                ' buy and 50 x 1.20 + (10/100) x 50 = 65 from the second, 175 in
                                ' all.
                                dAllocatedCost = dAllocatedCost + (cLastTran.Ea * iQtyAvailable)
                                dAllocatedCost = dAllocatedCost + ((cLastTran.Costs / cLastTran.Qty) * iQtyAvailable)
                            End If
                            ' Stops once the sale is fully placed, so later lots keep their
                            ' QtyStillHeld.
                            If iSellQty = 0 Then Exit For
                        End If
                    Next

                    'Any remaining quantity is presumed sold to non confirmed tran date (IMPORTANT
                    'to know when  you bought a non confirmed remainder of stock, but within the amalgamation
                    'we wont know when if shares are disallocated from tranaction to remain an allocation

                    If iSellQty > 0 Then
                        ' Shares that no held buy could cover are logged, but the sale's full
                        ' quantity still counts toward iAggregateQtySold, and only the allocated
                        ' cost is set against its proceeds.
                        clsShared.cLog.AddAction("Couldn't allocate sale to anything in " & Ticker & " (Tran date " & cTran.TranDate & ")", "", "")
                    End If


                    iAggregateQtySold = iAggregateQtySold + cTran.Qty
                    ' Proceeds are net of the sale's own costs. Example: 150 @ 1.50 with 10 costs
                    ' gives 215, and 215 - 175 gives a NetProfit of 40.
                    Dim dNetProceeds As Double = (cTran.Ea * cTran.Qty) - cTran.Costs
                    cTran.NetProfit = dNetProceeds - dAllocatedCost

                    dAggregateNetProfit = dAggregateNetProfit + cTran.NetProfit

                    ' Average cost per sold share; in the example 175 / 150 is about 1.1667.
                    cTran.AvgPaid = dAllocatedCost / cTran.Qty '
                ElseIf cTran.TranType = FCGlobals.eTranTypes.DividendPaid Then
                    ' Dividends add to the dividend total only; they change neither holdings nor
                    ' profit.
                    dAggregateDividends = dAggregateDividends + cTran.TotalDividendAmount
                End If

                ' Shares bought minus shares sold so far, including any unplaced sold amount; 200
                ' - 150 = 50 after the example sale. It is set for every type, dividends included.
                cTran.ProgressiveCount = iAggregateQtyPurchased - iAggregateQtySold

            End If


        Next


        ' Second pass: collects the buys still holding shares, which together make up the current
        ' holding.
        Dim alTransToProcess As New Collection
        For Each cLastTran In colTrans
            If cLastTran.TranDate <= Cutoff AndAlso cLastTran.TranType = FCGlobals.eTranTypes.BuyShares AndAlso cLastTran.QtyStillHeld > 0 Then
                alTransToProcess.Add(cLastTran)
            End If
        Next


        iAggregateQtyPurchased = 0
        dBuyValue = 0
        Dim iStockHeld As Integer = 0
        For Each cLastTran In alTransToProcess
            iAggregateQtyPurchased = iAggregateQtyPurchased + cLastTran.QtyStillHeld
            iStockHeld = iStockHeld + cLastTran.QtyStillHeld
            ' Held cost uses the price plus ProportionalCosts per remaining share, so the 50
            ' surviving shares of the example's second buy add 50 x (1.20 + its
            ' ProportionalCosts).
            dBuyValue = dBuyValue + (cLastTran.QtyStillHeld * (cLastTran.Ea + cLastTran.ProportionalCosts))
        Next

        ' Avoids dividing by zero when nothing is held.
        If iStockHeld = 0 Then
            dAggregateCostOfHeldShares = 0
        Else
            dAggregateCostOfHeldShares = dBuyValue / iStockHeld
        End If

        '*** Put working variables into class variables
        mvarAutoNetProfit = Math.Round(dAggregateNetProfit, 2)
        mvarAutoTotalDivs = dAggregateDividends
        mvarAutoQtyHeld = iStockHeld

        ' Held, total paid and paid-each come only from the remaining lots; with none left they
        ' are zeroed and Held is False. AutoPaidEach is rounded to 3 places, AutoNetProfit to 2,
        ' and AutoTotalDivs is not rounded.
        If iStockHeld > 0 Then

            mvarAutoTotalPaid = dBuyValue
            mvarAutoPaidEach = Math.Round(dAggregateCostOfHeldShares, 3)
            mvarHeld = True '2
        Else
            mvarHeld = False '3
            mvarAutoTotalPaid = 0
            mvarAutoPaidEach = 0
        End If

        ' Because of these copies, a QtyHeld or TotalPaid set by hand, or read by CreateFromXML,
        ' does not survive a recalculation.
        mvarQtyHeld = mvarAutoQtyHeld
        mvarTotalPaid = mvarAutoTotalPaid
    End Sub
    ''' <summary>
    ''' Average-cost holding calculation. Sales are not costed against particular buys; after each
    ''' sale the remaining shares are revalued at the pooled average cost per share, and the pool
    ''' starts over when holdings return to zero. It writes the same Auto fields, but sets QtyHeld,
    ''' TotalPaid and Held only when shares remain.
    ''' </summary>
    Private Sub OldRecalcHoldings(ByVal Cutoff As Date)
        Dim cTran As clsTran
        Dim cLastTran As clsTran

        Dim iAggregateQtyPurchased As Integer = 0
        Dim iAggregateQtySold As Integer = 0
        Dim dAggregateQtyPurchasedMonetaryValue As Double = 0
        Dim dAggregateQtySoldMonetaryValue As Double = 0

        Dim dAggregateNetProfit As Double = 0
        Dim dAggregateDividends As Double = 0

        Dim dAggregateProrataCost As Double
        Dim dAggregateCostOfHeldShares As Double = 0

        For Each cTran In colTrans

            If cTran.TranDate <= Cutoff Then

                If cTran.TranType = FCGlobals.eTranTypes.BuyShares Then
                    cTran.QtyStillHeld = cTran.Qty
                    iAggregateQtyPurchased = iAggregateQtyPurchased + cTran.Qty
                    dAggregateQtyPurchasedMonetaryValue = dAggregateQtyPurchasedMonetaryValue + (cTran.Ea * cTran.Qty) + cTran.Costs
                    If iAggregateQtyPurchased > 0 Then dAggregateCostOfHeldShares = dAggregateQtyPurchasedMonetaryValue / iAggregateQtyPurchased
                    cTran.AvgPaid = dAggregateCostOfHeldShares
                ElseIf cTran.TranType = FCGlobals.eTranTypes.SellShares Then
                    Dim iSellQty As Integer = cTran.Qty
                    'Credit also selling down 'un-held' stock, because it would have reduced the
                    'held stock on-the-fly
                    For Each cLastTran In colTrans

                        ' Draws QtyStillHeld down first in, first out as RecalcHoldings does, but
                        ' here only so that unplaced shares can be logged; the profit figures
                        ' below use the average cost.
                        If cLastTran.TranDate <= Cutoff Then
                            If cLastTran.TranType = FCGlobals.eTranTypes.BuyShares AndAlso cLastTran.QtyStillHeld > 0 Then
                                If cLastTran.QtyStillHeld >= iSellQty Then
                                    cLastTran.QtyStillHeld = cLastTran.QtyStillHeld - iSellQty
                                    iSellQty = 0
                                Else
                                    iSellQty = iSellQty - cLastTran.QtyStillHeld
                                    cLastTran.QtyStillHeld = 0
                                End If
                            End If
                            If iSellQty = 0 Then Exit For
                        End If
                    Next

                    If iSellQty > 0 Then
                        clsShared.cLog.AddAction("Couldn't allocate sale to anything in " & Ticker & " (Tran date " & cTran.TranDate & ")", "", "")
                    End If


                    iAggregateQtySold = iAggregateQtySold + cTran.Qty
                    dAggregateQtySoldMonetaryValue = dAggregateQtySoldMonetaryValue + ((cTran.Ea * cTran.Qty) - cTran.Costs)
                    ' Profit on this sale uses the running average. Example: a buy of 100 @ 1.00
                    ' with 10 costs gives a pool of 110 at an average of 1.10, then a sale of 40 @
                    ' 1.50 with 5 costs gives proceeds of 55 and a NetProfit of 55 - 1.10 x 40 =
                    ' 11.
                    cTran.NetProfit = dAggregateQtySoldMonetaryValue - (dAggregateCostOfHeldShares * cTran.Qty)

                    cTran.AvgPaid = dAggregateCostOfHeldShares '
                ElseIf cTran.TranType = FCGlobals.eTranTypes.DividendPaid Then
                    dAggregateDividends = dAggregateDividends + cTran.TotalDividendAmount
                End If

                cTran.ProgressiveCount = iAggregateQtyPurchased - iAggregateQtySold

                ' When everything bought has been sold, all profit is realised as proceeds minus
                ' purchases, and every accumulator starts over.
                If iAggregateQtyPurchased - iAggregateQtySold = 0 Then
                    'Sold all so reset
                    dAggregateNetProfit = dAggregateNetProfit + (dAggregateQtySoldMonetaryValue - dAggregateQtyPurchasedMonetaryValue)
                    iAggregateQtyPurchased = 0
                    iAggregateQtySold = 0
                    dAggregateQtyPurchasedMonetaryValue = 0
                    dAggregateQtySoldMonetaryValue = 0
                    dAggregateCostOfHeldShares = 0
                ElseIf iAggregateQtySold > 0 Then


                    ' After a partial sale the sold shares leave the pool at the average rounded
                    ' to 3 places. In the example the prorata cost is 1.10, profit rises by 55 -
                    ' 44 = 11, the pool drops to 66 for 60 shares, and the average stays 1.10.
                    If iAggregateQtyPurchased > 0 Then
                        dAggregateProrataCost = Math.Round(dAggregateQtyPurchasedMonetaryValue / iAggregateQtyPurchased, 3)
                    Else
                        dAggregateProrataCost = 0
                    End If

                    dAggregateNetProfit = dAggregateNetProfit + Math.Round(dAggregateQtySoldMonetaryValue - (iAggregateQtySold * dAggregateProrataCost), 3)
                    dAggregateQtyPurchasedMonetaryValue = dAggregateQtyPurchasedMonetaryValue - Math.Round((iAggregateQtySold * dAggregateProrataCost), 3)
                    dAggregateQtySoldMonetaryValue = 0

                    iAggregateQtyPurchased = iAggregateQtyPurchased - iAggregateQtySold
                    If iAggregateQtyPurchased > 0 Then
                        dAggregateCostOfHeldShares = dAggregateQtyPurchasedMonetaryValue / iAggregateQtyPurchased
                    Else
                        dAggregateCostOfHeldShares = 0
                    End If

                    iAggregateQtySold = 0
                End If

            End If


        Next

        '** Put aggregate totals into class variables
        mvarAutoNetProfit = Math.Round(dAggregateNetProfit, 2)
        mvarAutoTotalDivs = dAggregateDividends '
        ' The sold count is cleared after each sale, so this is just the pooled quantity.
        Dim iStockHeld As Integer = iAggregateQtyPurchased - iAggregateQtySold
        mvarAutoQtyHeld = iStockHeld '

        ' When nothing is held, the Auto totals are zeroed, but Held, QtyHeld and TotalPaid keep
        ' whatever values they had.
        If iAggregateQtyPurchased > 0 And iStockHeld > 0 Then


            mvarAutoTotalPaid = (dAggregateQtyPurchasedMonetaryValue / iAggregateQtyPurchased) * iStockHeld


            mvarAutoPaidEach = Math.Round(mvarAutoTotalPaid / iStockHeld, 3)

            mvarHeld = True '4


            mvarQtyHeld = mvarAutoQtyHeld
            mvarTotalPaid = mvarAutoTotalPaid
        Else
            mvarAutoTotalPaid = 0
            mvarAutoPaidEach = 0
        End If

    End Sub

    ''' <summary>
    ''' Clears lines only; PeakPrice and TroughPrice are not reset.
    ''' </summary>
    Public Sub ClearLines()
        colLines.Clear()
    End Sub
    ''' <summary>
    ''' Adds the line and, for peak or trough modes, records its cY(0) value, so the last such line
    ''' added sets the figure. If an exception occurs before the Add, it is logged and the line is
    ''' not added.
    ''' </summary>
    Public Sub AddLine(ByVal cLine As Lines.clsLine)
        Try

            If cLine.Mode = Global.Lines.eLineModes.ePeak Then
                mvarPeakPrice = cLine.cY(0)
            ElseIf cLine.Mode = Global.Lines.eLineModes.eTrough Then
                mvarTroughPrice = cLine.cY(0)
            End If

            colLines.Add(cLine)
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
    Public ReadOnly Property Line(ByVal Index As Integer) As Lines.clsLine
        Get
            Line = colLines.Item(Index)
        End Get
    End Property
    Public ReadOnly Property LineCount() As Integer
        Get
            LineCount = colLines.Count
        End Get
    End Property
    Public Property AnyNews() As Boolean
        Get
            AnyNews = mvarAnyNews
        End Get
        Set(ByVal Value As Boolean)
            mvarAnyNews = Value
        End Set
    End Property
    ''' <summary>
    ''' Returns the live collection, so callers that change it bypass AddLine and its peak and
    ''' trough tracking.
    ''' </summary>
    Public ReadOnly Property Lines() As Collection
        Get
            Lines = colLines
        End Get
    End Property
    Public Sub DeleteAllLines()
        colLines.Clear()
    End Sub
    ''' <summary>
    ''' Removes the most recently added line; does nothing on an empty list.
    ''' </summary>
    Public Sub DeleteLastLine()
        If colLines.Count > 0 Then colLines.Remove(colLines.Count)
    End Sub
    Public ReadOnly Property PeakPrice() As Double
        Get
            PeakPrice = mvarPeakPrice
        End Get
    End Property
    Public ReadOnly Property TroughPrice() As Double
        Get
            TroughPrice = mvarTroughPrice
        End Get
    End Property
    Public Function WatchCount() As Integer
        WatchCount = colInWatch.Count
    End Function
    ''' <summary>
    ''' Index is a 1-based position, not a watch-list ID.
    ''' </summary>
    Public Function WatchID(ByVal Index As Integer) As Integer
        WatchID = colInWatch.Item(Index)
    End Function
    Public Sub ClearWatchLists()
        colInWatch.Clear()
    End Sub
    ''' <summary>
    ''' Returns the live collection, so changes made through it bypass the duplicate check in
    ''' AddToWatchByID.
    ''' </summary>
    Public ReadOnly Property colWatchListIDS() As Collection
        Get
            colWatchListIDS = colInWatch
        End Get
    End Property
    Public Sub RemoveFromAllWatchlists()
        colInWatch.Clear()
    End Sub
    ''' <summary>
    ''' IDs are keyed by their string form, matching AddToWatchByID; an absent ID is ignored.
    ''' </summary>
    Public Sub RemoveFromWatchByID(ByVal ID As Integer)
        Dim strid As String = ID
        If colInWatch.Contains(strid) Then colInWatch.Remove(strid)
    End Sub
    ''' <summary>
    ''' Adding an ID that is already present does nothing.
    ''' </summary>
    Public Sub AddToWatchByID(ByVal ID As Integer)
        Dim strid As String = ID
        If colInWatch.Contains(strid) = False Then colInWatch.Add(ID, strid)
    End Sub
    ''' <summary>
    ''' The integer converts to the same string key that AddToWatchByID uses.
    ''' </summary>
    Public ReadOnly Property InWatchByID(ByVal ID As Integer) As Boolean
        Get
            InWatchByID = colInWatch.Contains(ID)
        End Get
    End Property
    Public Function IndexCount() As Integer
        IndexCount = mvarInIndex.Count
    End Function
    ''' <summary>
    ''' Index here is an index number used as its own string key, not a position. Setting True adds
    ''' it once; setting False removes it if present.
    ''' </summary>
    Public Property InIndex(ByVal Index As Integer) As Boolean
        Get
            If mvarInIndex.Contains(Index) Then
                InIndex = True
            Else
                InIndex = False
            End If
        End Get
        Set(ByVal Value As Boolean)
            If Value = False Then
                If mvarInIndex.Contains(Index) Then mvarInIndex.Remove(CStr(Index))
            Else
                If mvarInIndex.Contains(Index) = False Then mvarInIndex.Add(Index, Index)
            End If
        End Set
    End Property
    Public Property IssuedShares() As Double
        Get
            IssuedShares = mvarIssuedShares
        End Get
        Set(ByVal Value As Double)
            mvarIssuedShares = Value
        End Set
    End Property
    Public Property LastNTA() As Double
        Get
            LastNTA = mvarLastNTA
        End Get
        Set(ByVal Value As Double)
            mvarLastNTA = Value
        End Set
    End Property
    Public Property DebtEquity() As Double
        Get
            DebtEquity = mvarDebtEquity
        End Get
        Set(ByVal Value As Double)
            mvarDebtEquity = Value
        End Set
    End Property
    Public Property EPSGrowth() As Double
        Get
            EPSGrowth = mvarEPSGrowth
        End Get
        Set(ByVal Value As Double)
            mvarEPSGrowth = Value
        End Set
    End Property
    Public Property CGVI() As Double
        Get
            CGVI = mvarCGVI
        End Get
        Set(ByVal Value As Double)
            mvarCGVI = Value
        End Set
    End Property
    Public Property ROE() As Double
        Get
            ROE = mvarROE
        End Get
        Set(ByVal Value As Double)
            mvarROE = Value
        End Set
    End Property
    Public Property NTA() As Double
        Get
            NTA = mvarNTA
        End Get
        Set(ByVal Value As Double)
            mvarNTA = Value
        End Set
    End Property
    Public Property ExDivDate() As Date
        Get
            ExDivDate = mvarExDivDate
        End Get
        Set(ByVal Value As Date)
            mvarExDivDate = Value
        End Set
    End Property
    Public Property ExDivDate2() As Date
        Get
            ExDivDate2 = mvarExDivDate2
        End Get
        Set(ByVal Value As Date)
            mvarExDivDate2 = Value
        End Set
    End Property
    Public Property Dividend() As Double
        Get
            Dividend = mvarDividend
        End Get
        Set(ByVal Value As Double)
            mvarDividend = Value
        End Set
    End Property
    Public Property Dividend2() As Double
        Get
            Dividend2 = mvarDividend2
        End Get
        Set(ByVal Value As Double)
            mvarDividend2 = Value
        End Set
    End Property
    Public Property BreakEvenMultiplier() As Double
        Get
            BreakEvenMultiplier = mvarBreakevenMultiplier
        End Get
        Set(ByVal Value As Double)
            mvarBreakevenMultiplier = Value
        End Set
    End Property
    Public Property Earnings() As Double
        Get
            Earnings = mvarEarnings
        End Get
        Set(ByVal Value As Double)
            mvarEarnings = Value
        End Set
    End Property
    Public Property Yield() As Double
        Get
            Yield = mvarYield
        End Get
        Set(ByVal Value As Double)
            mvarYield = Value
        End Set
    End Property
    Public Property PE() As Double
        Get
            PE = mvarPE
        End Get
        Set(ByVal Value As Double)
            mvarPE = Value
        End Set
    End Property
    Public Property OptionsExercise() As Double
        Get
            OptionsExercise = mvarOptionsExercise
        End Get
        Set(ByVal Value As Double)
            mvarOptionsExercise = Value
        End Set
    End Property
    Public Property OptionsExpiry() As Date
        Get
            OptionsExpiry = mvarOptionsExpiry
        End Get
        Set(ByVal Value As Date)
            mvarOptionsExpiry = Value
        End Set
    End Property
    Public Property OptionsIssued() As Double
        Get
            OptionsIssued = mvarOptionsIssued
        End Get
        Set(ByVal Value As Double)
            mvarOptionsIssued = Value
        End Set
    End Property

    Public Property SizerPositionValue() As Double
        Get
            SizerPositionValue = mvarSizerPositionValue
        End Get
        Set(ByVal Value As Double)
            mvarSizerPositionValue = Value
        End Set
    End Property
    Public Property SizerPositionSize() As Double
        Get
            SizerPositionSize = mvarSizerPositionSize
        End Get
        Set(ByVal Value As Double)
            mvarSizerPositionSize = Value
        End Set
    End Property
    Public Property SizerTargetBuy() As Double
        Get
            SizerTargetBuy = mvarSizerTargetBuy
        End Get
        Set(ByVal Value As Double)
            mvarSizerTargetBuy = Value
        End Set
    End Property
    Public Property SizerStopLoss() As Double
        Get
            SizerStopLoss = mvarSizerStopLoss
        End Get
        Set(ByVal Value As Double)
            mvarSizerStopLoss = Value
        End Set
    End Property
    Public Property TargetBuy() As Double
        Get
            TargetBuy = mvarTargetBuy
        End Get
        Set(ByVal Value As Double)
            mvarTargetBuy = Value
        End Set
    End Property
    ''' <summary>
    ''' Percentage by which TargetSell exceeds TargetBuy, rounded to 2 places. Example: a TargetSell
    ''' of 1.20 and a TargetBuy of 1.00 give (1.2 - 1) x 100 = 20. If either value is zero the
    ''' result is 0, which also avoids dividing by zero.
    ''' </summary>
    Public ReadOnly Property TargetSellGapPercent() As Double
        Get
            If mvarTargetSell <> 0 And mvarTargetBuy <> 0 Then
                TargetSellGapPercent = ((mvarTargetSell / mvarTargetBuy) - 1) * 100
                TargetSellGapPercent = Math.Round(TargetSellGapPercent, 2)
            Else
                TargetSellGapPercent = 0
            End If
        End Get
    End Property
    Public Property BreakEven() As Double
        Get
            BreakEven = mvarBreakEven
        End Get
        Set(ByVal Value As Double)
            mvarBreakEven = Value
        End Set
    End Property
    Public Property StopLoss() As Double
        Get
            StopLoss = mvarStopLoss
        End Get
        Set(ByVal Value As Double)
            mvarStopLoss = Value
        End Set
    End Property
    ''' <summary>
    ''' RecalcHoldings overwrites this value.
    ''' </summary>
    Public Property QtyHeld() As Integer
        Get
            QtyHeld = mvarQtyHeld
        End Get
        Set(ByVal Value As Integer)
            mvarQtyHeld = Value
        End Set
    End Property
    ''' <summary>
    ''' RecalcHoldings sets this from whether any lots remain; DataAsXML also sets it True when
    ''' QtyHeld is non-zero.
    ''' </summary>
    Public Property Held() As Boolean
        Get
            Held = mvarHeld
        End Get
        Set(ByVal Value As Boolean)
            mvarHeld = Value
        End Set
    End Property
    Public Property TotalPaid() As Double
        Get
            TotalPaid = mvarTotalPaid
        End Get
        Set(ByVal Value As Double)
            mvarTotalPaid = Value
        End Set
    End Property
    Public ReadOnly Property AutoQtyHeld() As Integer
        Get
            AutoQtyHeld = mvarAutoQtyHeld
        End Get
    End Property
    Public ReadOnly Property AutoTotalPaid() As Double
        Get
            AutoTotalPaid = mvarAutoTotalPaid
        End Get
    End Property
    Public ReadOnly Property AutoTotalDivs() As Double
        Get
            AutoTotalDivs = mvarAutoTotalDivs
        End Get
    End Property
    Public ReadOnly Property AutoPaidEach() As Double
        Get
            AutoPaidEach = mvarAutoPaidEach
        End Get
    End Property
    Public ReadOnly Property ActualCostOfSold() As Double
        Get
            ActualCostOfSold = mvarActualCostOfSold
        End Get
    End Property
    Public ReadOnly Property AutoNetProfit() As Double
        Get
            AutoNetProfit = mvarAutoNetProfit
        End Get
    End Property
    ''' <summary>
    ''' Average paid per share from the stored totals, e.g. 230 / 200 = 1.15; 0 when nothing is
    ''' held.
    ''' </summary>
    Public ReadOnly Property Paid() As Double
        Get
            If QtyHeld = 0 Then
                Paid = 0
            Else
                Paid = TotalPaid / QtyHeld
            End If
        End Get
    End Property
    Public Property TargetSell() As Double
        Get
            TargetSell = mvarTargetSell
        End Get
        Set(ByVal Value As Double)
            mvarTargetSell = Value
        End Set
    End Property
    Public Property Rating() As Integer
        Get
            Rating = mvarRating
        End Get
        Set(ByVal Value As Integer)
            mvarRating = Value
        End Set
    End Property
    Public Property CapSize() As Integer
        Get
            CapSize = mvarCapSize
        End Get
        Set(ByVal Value As Integer)
            mvarCapSize = Value
        End Set
    End Property
    ''' <summary>
    ''' An empty value falls back to the current stock code, so set StockCode first; a later change
    ''' to the code does not update a title stored this way.
    ''' </summary>
    Public Property Title() As String
        Get
            Title = mvarTitle
        End Get
        Set(ByVal Value As String)
            If Value = "" Then
                mvarTitle = mvarStockCode
            Else
                mvarTitle = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stored trimmed and upper-cased; the value must not be Nothing, since Trim is called on it
    ''' directly. Shares its field with Ticker.
    ''' </summary>
    Public Property StockCode() As String
        Get
            StockCode = mvarStockCode
        End Get
        Set(ByVal Value As String)
            Value = UCase(Value.Trim)
            mvarStockCode = Value
        End Set
    End Property
    Public Property Deleted() As Boolean
        Get
            Deleted = mvarDeleted
        End Get
        Set(ByVal value As Boolean)
            mvarDeleted = value
        End Set
    End Property
    ''' <summary>
    ''' Same field and same normalisation as StockCode.
    ''' </summary>
    Public Property Ticker() As String
        Get
            Ticker = mvarStockCode
        End Get
        Set(ByVal Value As String)
            Value = UCase(Value.Trim)
            mvarStockCode = Value
        End Set
    End Property
    Public Property Comments() As String
        Get
            Comments = mvarComments
        End Get
        Set(ByVal Value As String)
            mvarComments = Value
        End Set
    End Property
    ''' <summary>
    ''' Stored upper-cased and trimmed, so " mining " is kept as "MINING".
    ''' </summary>
    Public Property Sector() As String
        Get
            Sector = mvarSector
        End Get
        Set(ByVal Value As String)
            Value = Trim(UCase(Value))
            mvarSector = Value
        End Set
    End Property
    Public Property StopLossFormula() As String
        Get
            StopLossFormula = mvarStopLossFormula
        End Get
        Set(ByVal Value As String)
            mvarStopLossFormula = Value
        End Set
    End Property
    Public Property OptionsType() As String
        Get
            OptionsType = mvarOptionsType
        End Get
        Set(ByVal Value As String)
            mvarOptionsType = Value
        End Set
    End Property
    ''' <summary>
    ''' Picks a number from 1 to 99999 (Random.Next excludes its upper bound) and tries again while
    ''' colTrans already has that number as a key. The integer converts to the string key form that
    ''' AddTrans uses.
    ''' </summary>
    Private Function RandomID() As Integer
        Dim NumberToTry As Integer

        Do
            NumberToTry = New System.Random().Next(1, 100000)
        Loop While colTrans.Contains(NumberToTry) = True

        RandomID = NumberToTry

    End Function
    Public Property LastClose() As Double
        Get
            LastClose = mvarLastClose
        End Get
        Set(ByVal Value As Double)
            mvarLastClose = Value
        End Set
    End Property
    Public Property LastDate() As Date
        Get
            LastDate = mvarLastDate
        End Get
        Set(ByVal Value As Date)
            mvarLastDate = Value
        End Set
    End Property
    Public Property ImportFile() As String
        Get
            ImportFile = mvarImportFile
        End Get
        Set(ByVal Value As String)
            mvarImportFile = Value
        End Set
    End Property
    Public Property LastImported() As Date
        Get
            LastImported = mvarLastImported
        End Get
        Set(ByVal Value As Date)
            mvarLastImported = Value
        End Set
    End Property
    Public Property FixedScale() As Boolean
        Get
            FixedScale = mvarFixedScale
        End Get
        Set(ByVal value As Boolean)
            mvarFixedScale = value
        End Set
    End Property
    Public Property FixedLowerScale() As Double
        Get
            FixedLowerScale = mvarFixedLowerScale
        End Get
        Set(ByVal value As Double)
            mvarFixedLowerScale = value
        End Set
    End Property
    Public Property FixedUpperScale() As Double
        Get
            FixedUpperScale = mvarFixedUpperScale
        End Get
        Set(ByVal value As Double)
            mvarFixedUpperScale = value
        End Set
    End Property
    ''' <summary>
    ''' Writes the company as an indented tag block. Ticker, Title and the three scale fields are
    ''' always written; most other fields only when non-empty or non-zero, so a zero value is left
    ''' out. Watch lists, indexes, transactions and lines are written as nested lists, each left out
    ''' when empty. On an exception the error is logged and an empty string is returned.
    ''' </summary>
    Public Function DataAsXML() As String
        Dim sReturn As String
        Dim sXML As New System.Text.StringBuilder
        Dim I As Integer
        Try
            sXML.AppendLine(vbTab & "<COMPANY>")
            sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.Enclose(mvarStockCode, "<Ticker>", "</Ticker>")) '1 'Must reatin

            ' A sector of "-" is treated like an empty one and not written.
            If mvarSector = "" = False And mvarSector <> "-" Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.Enclose(mvarSector, "<Sector>", "</Sector>"))
            If mvarStopLossFormula <> "" Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.Enclose(mvarStopLossFormula, "<StopLossFormula>", "</StopLossFormula>"))
            sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.Enclose(mvarTitle, "<Title>", "</Title>"))
            ' Both "0" and empty count as no options type.
            If mvarOptionsType = "0" = False And mvarOptionsType = "" = False Then
                sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.Enclose(mvarOptionsType, "<OptionsType>", "</OptionsType>"))
            End If
            If mvarComments = "" = False Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseCData(mvarComments, "<Comments>", "</Comments>")) '1
            ' Writing Held also sets mvarHeld to True whenever a quantity is held.
            If mvarQtyHeld <> 0 Then
                mvarHeld = True
                sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseBool(mvarHeld, "<Held>", "</Held>")) '1
            End If

            If WatchCount() > 0 Then
                sXML.AppendLine(vbTab & vbTab & "<WATCHLISTS>")
                For I = 1 To WatchCount()
                    sXML.AppendLine(vbTab & vbTab & vbTab & clsShared.cHtml.EncloseInt(WatchID(I), "<WATCHID>", "</WATCHID>")) 'Used to be "<WatchList>"
                Next
                sXML.AppendLine(vbTab & vbTab & "</WATCHLISTS>")
            End If

            If IndexCount() > 0 Then
                sXML.AppendLine(vbTab & vbTab & "<INDEXES>")
                For I = 1 To IndexCount()
                    ' Each index number is wrapped twice, INDEX inside ININDEX, which is the shape
                    ' CreateFromXML reads back.
                    sXML.AppendLine(vbTab & vbTab & vbTab & clsShared.cHtml.Enclose(clsShared.cHtml.EncloseInt(mvarInIndex(I), "<INDEX>", "</INDEX>"), "<ININDEX>", "</ININDEX>"))
                Next
                sXML.AppendLine(vbTab & vbTab & "</INDEXES>")
            End If

            If TranCount > 0 Then
                sXML.AppendLine(vbTab & vbTab & "<TRANS>")
                ' Transactions are written in their stored date order, and each transaction
                ' supplies its own XML.
                For I = 1 To TranCount
                    sXML.AppendLine(Me.TranByIndex(I).DataAsXML)
                Next
                sXML.AppendLine(vbTab & vbTab & "</TRANS>")
            End If

            If LineCount > 0 Then
                sXML.AppendLine(vbTab & vbTab & "<LINES>")
                For I = 1 To LineCount
                    ' Lines flagged Deleted are dropped here, so they do not return on the next
                    ' load.
                    If Line(I).Deleted Then

                    Else
                        sXML.AppendLine(Line(I).DataAsXML)
                    End If
                Next
                sXML.AppendLine(vbTab & vbTab & "</LINES>")
            End If
            ' Dates not after 30 Dec 1899 are skipped, which covers a Date left at its default.
            If mvarExDivDate > #12/30/1899# Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseDate(mvarExDivDate, "<ExDivDate>", "</ExDivDate>")) '1
            If mvarExDivDate2 > #12/30/1899# Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseDate(mvarExDivDate2, "<ExDivDate2>", "</ExDivDate2>")) '1
            If mvarOptionsExpiry > #12/30/1899# Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseDate(mvarOptionsExpiry, "<OptionsExpiry>", "</OptionsExpiry>")) '1
            If mvarLastDate.ToOADate <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseDate(mvarLastDate, "<LastDate>", "</LastDate>")) '1
            If mvarRating <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseInt(mvarRating, "<Rating>", "</Rating>")) '2 
            If mvarQtyHeld <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseInt(mvarQtyHeld, "<QtyHeld>", "</QtyHeld>")) '3 
            If mvarCapSize <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseInt(mvarCapSize, "<CapSize>", "</CapSize>")) '3 
            If mvarTargetSell <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarTargetSell, "<SellAt>", "</SellAt>")) '4
            If mvarStopLoss <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarStopLoss, "<StopLoss>", "</StopLoss>")) '4
            If mvarTargetBuy <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarTargetBuy, "<TargetBuy>", "</TargetBuy>")) '4
            If mvarBreakEven <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarBreakEven, "<BreakEven>", "</BreakEven>")) '4
            If mvarTotalPaid <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarTotalPaid, "<TotalPaid>", "</TotalPaid>")) '4
            If mvarYield <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarYield, "<Yield>", "</Yield>")) '4
            If mvarNTA <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarNTA, "<NTA>", "</NTA>")) '4
            If mvarDividend <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarDividend, "<Dividend>", "</Dividend>")) '4
            If mvarDividend2 <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarDividend2, "<Dividend2>", "</Dividend2>")) '4
            If mvarEarnings <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarEarnings, "<Earnings>", "</Earnings>")) '4
            If mvarPE <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarPE, "<PE>", "</PE>")) '4
            If mvarCGVI <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarCGVI, "<CGVI>", "</CGVI>")) '4
            If mvarOptionsExercise <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarOptionsExercise, "<OptionsExercise>", "</OptionsExercise>")) '4
            If mvarOptionsIssued <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarOptionsIssued, "<OptionsIssued>", "</OptionsIssued>")) '4
            If mvarROE <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarROE, "<ROE>", "</ROE>")) '4
            If mvarEPSGrowth <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarEPSGrowth, "<EPSGrowth>", "</EPSGrowth>")) '4
            If mvarDebtEquity <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarDebtEquity, "<DebtEquity>", "</DebtEquity>")) '4
            If mvarLastNTA <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarLastNTA, "<LastNTA>", "</LastNTA>")) '4
            If mvarIssuedShares <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarIssuedShares, "<IssuedShares>", "</IssuedShares>")) '4
            If mvarLastClose <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarLastClose, "<LastClose>", "</LastClose>")) '4
            If mvarBreakevenMultiplier <> 0 Then sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarBreakevenMultiplier, "<BreakevenMultiplier>", "</BreakevenMultiplier>")) '4
            sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseBool(mvarFixedScale, "<FixedScale>", "</FixedScale>")) '1
            sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarFixedLowerScale, "<FixedLowerScale>", "</FixedLowerScale>")) '1
            sXML.AppendLine(vbTab & vbTab & clsShared.cHtml.EncloseFloat(mvarFixedUpperScale, "<FixedUpperScale>", "</FixedUpperScale>")) '1
            sXML.Append(vbTab & "</COMPANY>")
            sReturn = sXML.ToString
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            sReturn = ""
        End Try
        DataAsXML = sReturn
    End Function
    ''' <summary>
    ''' Fills this object from a block produced by DataAsXML. Scalar fields go straight into the
    ''' backing fields, bypassing the setters' trimming and title fallback. The lists are then added
    ''' onto whatever this object already holds, and holdings are recalculated once at the end.
    ''' Returns True only if no exception occurred; on failure the error is logged and the fields
    ''' read so far stay set.
    ''' </summary>
    Public Function CreateFromXML(ByVal XMLData As String) As Boolean
        Dim cline As Lines.clsLine
        Dim bReturn As Boolean = False
        Dim cTran As clsTran
        Dim I As Integer
        Dim ItemArray(0) As String

        Try
            mvarStockCode = clsShared.cHtml.ExtractBetweenTags(XMLData, "<Ticker>", "</Ticker>")
            mvarSector = clsShared.cHtml.ExtractBetweenTags(XMLData, "<Sector>", "</Sector>")
            mvarStopLossFormula = clsShared.cHtml.ExtractBetweenTags(XMLData, "<StopLossFormula>", "</StopLossFormula>")
            ' Read raw, so an empty Title stays empty instead of taking the ticker.
            mvarTitle = clsShared.cHtml.ExtractBetweenTags(XMLData, "<Title>", "</Title>")
            mvarOptionsType = clsShared.cHtml.ExtractBetweenTags(XMLData, "<OptionsType>", "</OptionsType>")
            mvarComments = clsShared.cHtml.ExtractCData(XMLData, "<Comments>", "</Comments>")
            mvarDividend = clsShared.cHtml.ExtractFloat(XMLData, "<Dividend>", "</Dividend>")
            mvarDividend2 = clsShared.cHtml.ExtractFloat(XMLData, "<Dividend2>", "</Dividend2>")
            mvarEarnings = clsShared.cHtml.ExtractFloat(XMLData, "<Earnings>", "</Earnings>")
            mvarPE = clsShared.cHtml.ExtractFloat(XMLData, "<PE>", "</PE>")
            mvarCGVI = clsShared.cHtml.ExtractFloat(XMLData, "<CGVI>", "</CGVI>")
            mvarTargetSell = clsShared.cHtml.ExtractFloat(XMLData, "<SellAt>", "</SellAt>")
            mvarStopLoss = clsShared.cHtml.ExtractFloat(XMLData, "<StopLoss>", "</StopLoss>")
            mvarTargetBuy = clsShared.cHtml.ExtractFloat(XMLData, "<TargetBuy>", "</TargetBuy>")
            mvarBreakEven = clsShared.cHtml.ExtractFloat(XMLData, "<BreakEven>", "</BreakEven>")
            mvarTotalPaid = clsShared.cHtml.ExtractFloat(XMLData, "<TotalPaid>", "</TotalPaid>")
            mvarYield = clsShared.cHtml.ExtractFloat(XMLData, "<Yield>", "</Yield>")
            mvarNTA = clsShared.cHtml.ExtractFloat(XMLData, "<NTA>", "</NTA>")
            mvarOptionsExercise = clsShared.cHtml.ExtractFloat(XMLData, "<OptionsExercise>", "</OptionsExercise>")
            mvarOptionsIssued = clsShared.cHtml.ExtractFloat(XMLData, "<OptionsIssued>", "</OptionsIssued>")
            mvarROE = clsShared.cHtml.ExtractFloat(XMLData, "<ROE>", "</ROE>")
            mvarEPSGrowth = clsShared.cHtml.ExtractFloat(XMLData, "<EPSGrowth>", "</EPSGrowth>")
            mvarDebtEquity = clsShared.cHtml.ExtractFloat(XMLData, "<DebtEquity>", "</DebtEquity>")
            mvarLastNTA = clsShared.cHtml.ExtractFloat(XMLData, "<LastNTA>", "</LastNTA>")
            mvarIssuedShares = clsShared.cHtml.ExtractFloat(XMLData, "<IssuedShares>", "</IssuedShares>")
            mvarLastClose = clsShared.cHtml.ExtractFloat(XMLData, "<LastClose>", "</LastClose>")
            mvarBreakevenMultiplier = clsShared.cHtml.ExtractFloat(XMLData, "<BreakevenMultiplier>", "</BreakevenMultiplier>")

            mvarRating = clsShared.cHtml.ExtractInt(XMLData, "<Rating>", "</Rating>")
            mvarQtyHeld = clsShared.cHtml.ExtractInt(XMLData, "<QtyHeld>", "</QtyHeld>")
            mvarCapSize = clsShared.cHtml.ExtractInt(XMLData, "<CapSize>", "</CapSize>")

            mvarExDivDate = clsShared.cHtml.ExtractDate(XMLData, "<ExDivDate>", "</ExDivDate>")
            mvarExDivDate2 = clsShared.cHtml.ExtractDate(XMLData, "<ExDivDate2>", "</ExDivDate2>")
            mvarOptionsExpiry = clsShared.cHtml.ExtractDate(XMLData, "<OptionsExpiry>", "</OptionsExpiry>")
            mvarLastDate = clsShared.cHtml.ExtractDate(XMLData, "<LastDate>", "</LastDate>")

            mvarHeld = clsShared.cHtml.ExtractBool(XMLData, "<Held>", "</Held>")

            mvarFixedScale = clsShared.cHtml.ExtractBool(XMLData, "<FixedScale>", "</FixedScale>")
            mvarFixedLowerScale = clsShared.cHtml.ExtractFloat(XMLData, "<FixedLowerScale>", "</FixedLowerScale>")
            mvarFixedUpperScale = clsShared.cHtml.ExtractFloat(XMLData, "<FixedUpperScale>", "</FixedUpperScale>")

            ' ExtractXMLArray fills ItemArray with the pieces of the section, and the InStr test
            ' keeps only pieces that contain the opening tag.
            clsShared.cHtml.ExtractXMLArray(XMLData, "<WATCHLISTS>", "</WATCHLISTS>", "</WATCHID>", ItemArray)
            For I = 0 To ItemArray.Length - 1
                If InStr(1, ItemArray(I), "<WATCHID>", CompareMethod.Text) > 0 Then AddToWatchByID(clsShared.cHtml.ExtractInt(ItemArray(I), "<WATCHID>", "</WATCHID>"))
            Next

            clsShared.cHtml.ExtractXMLArray(XMLData, "<INDEXES>", "</INDEXES>", "</ININDEX>", ItemArray)
            For I = 0 To ItemArray.Length - 1
                ' INDEX is read from inside each ININDEX element, matching the nesting that
                ' DataAsXML writes.
                If InStr(1, ItemArray(I), "<ININDEX>", CompareMethod.Text) > 0 Then InIndex(CInt(clsShared.cHtml.ExtractInt(ItemArray(I), "<INDEX>", "</INDEX>"))) = True
            Next

            clsShared.cHtml.ExtractXMLArray(XMLData, "<TRANS>", "</TRANS>", "</TRAN>", ItemArray)
            For I = 0 To ItemArray.Length - 1
                If InStr(1, ItemArray(I), "<TRAN>", CompareMethod.Text) > 0 Then
                    cTran = New clsTran
                    cTran.CreateFromXML(ItemArray(I))
                    ' Recalculation is suppressed for each transaction here and done once below.
                    AddTrans(cTran, True)
                End If
            Next

            'only add lines between the mark for this particular symbol
            clsShared.cHtml.ExtractXMLArray(XMLData, "<LINES>", "</LINES>", "</LINE>", ItemArray)
            For I = 0 To ItemArray.Length - 1
                If InStr(1, ItemArray(I), "<LINE>", CompareMethod.Text) > 0 Then
                    cline = New Lines.clsLine
                    cline.CreateFromXML(ItemArray(I))
                    ' AddLine also restores PeakPrice and TroughPrice from the peak and trough
                    ' lines.
                    AddLine(cline)
                End If
            Next

            ' Rebuilds the Auto figures, Held, QtyHeld and TotalPaid from the loaded transactions,
            ' replacing the Held, QtyHeld and TotalPaid values read above.
            RecalcHoldings(Now.Date)


            bReturn = True

        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

        CreateFromXML = bReturn
    End Function

End Class
