' Writes CSV snapshots of each company currently held to the temp data folder and then opens them.
' clsExportHoldings writes one row per holding with quantity, total paid, value at the last close
' and average cost. It also adds a one-year high, worked out by a parser formula over a year of
' daily prices. clsExportHoldingsG restates each holding as a single Buy at today's date and
' average price. Both raise Progress as they go, log any exception instead of passing it on, and
' restore the normal mouse pointer on either path.
Option Strict Off

Imports Parser
Imports SJVars
Imports CompanyDB2
Imports FCGlobals
Imports System.Text

Public Class clsExportHoldings
    Event Progress(ByVal ProgressString As String)

#Region " Export to file "

    Public Sub ExportHoldings()
        Dim Co As clsCompany
        Dim lastprice As Double
        Dim YearHigh As Double
        Dim pInput As clsParser
        Dim Sb As StringBuilder
        Dim FileName As String
        Dim PriceData As clsPriceData

        SJVars.clsShared.cSubs.BusyMouse()
        Try
            RaiseEvent Progress("Exporting Holdings")
            'We need to find out what the 1 year high is...
            pInput = New clsParser("YearHigh")
            ' The parser is built once and reused for every company. The bracketed argument is the
            ' date 365 days before today in yyyy-MM-dd form, so the formula looks back one year
            ' from today.
            pInput.SetFormula("Highest_High[" & Format(Now.Date.Subtract(New TimeSpan(365, 0, 0, 0)), "yyyy-MM-dd") & "]")

            'Print stock movements
            '=========================
            Sb = New StringBuilder
            Sb.AppendLine("Ticker,Held,Paid,Value,Ea,Year High,Year Value")
            For Each Co In CompanyDB2.clsShared.cCo
                ' With Option Strict Off any nonzero QtyHeld counts as held, which also keeps the
                ' later divisions by QtyHeld away from zero.
                If Co.QtyHeld Then
                    ' A zero last close is treated as not yet loaded. If the reload still leaves
                    ' it zero, the Value column comes out as 0.
                    If Co.LastClose = 0 Then Cleanup.modSubs.ReadLastPriceIntoCompany(Co.Ticker)
                    RaiseEvent Progress("Exporting " & Co.Ticker)
                    lastprice = Co.LastClose
                    PriceData = New clsPriceData
                    Sb.Append(Co.Ticker)
                    Sb.Append("," & Co.QtyHeld)
                    Sb.Append("," & Math.Round(Co.TotalPaid))
                    Sb.Append("," & Math.Round(Co.QtyHeld * lastprice))
                    ' Average cost per share rounded to cents, e.g. 1000 paid for 300 shares gives
                    ' 3.33.
                    Sb.Append("," & Math.Round(Co.TotalPaid / Co.QtyHeld, 2))
                    PriceData.LoadPrices(Co.Ticker, FCGlobals.eFrequency.Daily, FCGlobals.eSpan.Year)
                    ' Evaluates the one-year-high formula at the final record of the freshly
                    ' loaded year of daily prices. Year Value is that high times the quantity
                    ' held.
                    YearHigh = pInput.Evaluate(PriceData, PriceData.AbsoluteLastRecord)
                    Sb.Append("," & Math.Round(YearHigh, 2))
                    Sb.Append("," & Math.Round(YearHigh * Co.QtyHeld))
                    Sb.AppendLine()
                End If
            Next

            'Write & open report
            RaiseEvent Progress("Writing & opening export file")
            FileName = System.IO.Path.Combine(FCVar.TEMP_DATA_PATH, "Trans_Export.csv")
            ' Writes the whole CSV in one call, then hands the file to RunFile to open.
            SJVars.clsShared.cFile.WriteTextFile(FileName, Sb.ToString, False)
            SJVars.clsShared.cFile.RunFile(FileName)
            RaiseEvent Progress("Exported " & FileName)
        Catch e As Exception
            ' Errors are logged against this method and not rethrown, so callers see no exception,
            ' and NormalMouse below still runs.
            SJVars.clsShared.cLog.AddAction(e, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
        SJVars.clsShared.cSubs.NormalMouse()
    End Sub

#End Region

End Class
''' <summary>
''' Second export layout: each holding is written as one Buy transaction in a Symbol, Type, Date,
''' Shares, Price, Commission layout.
''' </summary>
Public Class clsExportHoldingsG
    Event Progress(ByVal ProgressString As String)

#Region " Export to file "

    Public Sub ExportHoldingsG()
        Dim Co As clsCompany
        Dim FileName As String
        Dim Sb As StringBuilder

        SJVars.clsShared.cSubs.BusyMouse()
        Try
            RaiseEvent Progress("Exporting Holdings")
            'Print stock movements
            '=========================
            Sb = New StringBuilder
            Sb.AppendLine("Symbol,Type,Date,Shares,Price,Commission")
            For Each Co In CompanyDB2.clsShared.cCo
                If Co.QtyHeld Then
                    RaiseEvent Progress("Exporting " & Co.Ticker)
                    ' Each ticker is prefixed with the ASX: exchange code.
                    Sb.Append("ASX:" & Co.Ticker)
                    Sb.Append(",Buy")
                    ' The date is always today rather than the real purchase date, so the whole
                    ' holding reads as a single purchase made now.
                    Sb.Append("," & Format(Now.Date, "MMM dd yyyy"))
                    Sb.Append("," & Co.QtyHeld)
                    ' Price is the average cost to three places, e.g. 1000 over 300 shares gives
                    ' 3.333. The Commission column then gets the fixed text 19.95.
                    Sb.Append("," & Math.Round(Co.TotalPaid / Co.QtyHeld, 3))
                    Sb.Append(",19.95")
                    Sb.AppendLine()
                End If
            Next

            'Write & open report
            RaiseEvent Progress("Writing & opening export file")
            FileName = System.IO.Path.Combine(FCVar.TEMP_DATA_PATH, "Trans_Export_G.csv")
            SJVars.clsShared.cFile.WriteTextFile(FileName, Sb.ToString, False)
            ' Opens the temp data folder rather than the CSV itself.
            SJVars.clsShared.cFile.RunFile(FCVar.TEMP_DATA_PATH)
            RaiseEvent Progress("Exported " & FileName)
        Catch e As Exception
            SJVars.clsShared.cLog.AddAction(e, System.Reflection.MethodBase.GetCurrentMethod())
        End Try
        SJVars.clsShared.cSubs.NormalMouse()
    End Sub

#End Region

End Class
