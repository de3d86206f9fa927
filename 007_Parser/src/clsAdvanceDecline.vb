Option Explicit On


Class clsAdvanceDecline
    Event Progress(ByVal Status As String, ByVal Current As Integer, ByVal Total As Integer)
    Public Sub ShowAdvDec()
        SJVars.clsShared.cSubs.BusyMouse()
        Dim advanced As Integer
        Dim cCompany As CompanyDB2.clsCompany
        Dim declined As Integer
        Dim thisDate As Date
        Dim Total As Integer
        Dim Traded As Integer
        Dim ArrayOfPrices(,) As Double
        Dim Count As Integer
        Dim strCode As String
        Dim unchanged As Integer
        Dim TotalComps As Integer
        Dim PriceDB As PriceDB2.clsEODDB
        Dim msg As String
        Try
            Spacejock.cDelay.DoEvents()
            PriceDB = New PriceDB2.clsEODDB
            Total = CompanyDB2.clsShared.cCo.Count
            ' Rows are sized for every company, deleted ones included, but only the first Count
            ' rows are filled. Column 0 holds the last daily change and column 1 the latest trade
            ' date as an OLE Automation date.
            ReDim ArrayOfPrices(Total - 1, 1)
            Count = 0
            For Each cCompany In CompanyDB2.clsShared.cCo
                If cCompany.Deleted = False Then
                    Count = Count + 1
                    strCode = cCompany.Ticker.Trim()
                    RaiseEvent Progress("Calculating " & strCode, Count, Total)
                    PriceDB.LoadPriceFile(strCode)
                    If PriceDB.Count > 1 Then
                        ' Change between the last two closes. For example, closes of 10.50 then
                        ' 10.20 give -0.30, which is counted as declined.
                        ArrayOfPrices(Count - 1, 0) = PriceDB.PriceByIndex(PriceDB.Count - 1).Close - PriceDB.PriceByIndex(PriceDB.Count - 2).Close
                        ArrayOfPrices(Count - 1, 1) = PriceDB.LatestPrice().DateOfTrade.ToOADate
                    End If

                End If
            Next
            TotalComps = Count
            For Count = 0 To TotalComps - 1
                ' The first pass finds the latest date across all companies. Rows left at zero
                ' read as 30 Dec 1899, so they only match when no company has a later date.
                If Date.FromOADate(ArrayOfPrices(Count, 1)) > thisDate Then
                    thisDate = Date.FromOADate(ArrayOfPrices(Count, 1))
                End If
            Next
            For Count = 0 To TotalComps - 1
                ' Only companies whose latest price falls on that date are counted, so tickers
                ' with stale data are left out of advanced, declined and unchanged.
                If Date.FromOADate(ArrayOfPrices(Count, 1)) = thisDate Then
                    'this one traded on the latest date (which is hopefully today)
                    Traded = Traded + 1
                    If ArrayOfPrices(Count, 0) > 0 Then
                        advanced = advanced + 1
                    ElseIf ArrayOfPrices(Count, 0) < 0 Then
                        declined = declined + 1
                    Else
                        unchanged = unchanged + 1
                    End If
                End If
            Next

            msg = "You have " & TotalComps & " records in your database." & Chr(13)
            msg = msg & Traded & " traded on " & SJVars.clsShared.cDateSubs.ShortFormatDate(thisDate) & " (The latest date)" & Chr(13)
            msg = msg & advanced & " advanced" & Chr(13)
            msg = msg & declined & " declined" & Chr(13)
            msg = msg & unchanged & " were unchanged"

            ' The cursor is restored before the modal message box, which blocks until the user
            ' closes it.
            SJVars.clsShared.cSubs.NormalMouse()
            Spacejock.cDelay.DoEvents()
            RaiseEvent Progress("Finished", 0, 1)
            Spacejock.cDelay.DoEvents()
            MsgBox(msg)
            RaiseEvent Progress("", 0, 0)
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub
End Class
