Imports System.Globalization
Imports SJVars.clsShared

''' <summary>
''' Stores the last quotes that a quote feed's HTTP interface returns, a line a ticker after its
''' "OK" line: Symbol,Date (m/d/yyyy),Time (hh:mm:ss),Last,Volume.
''' </summary>
Public Class clsImportQT
    Public Event Progress(ByVal ProgressString As String)

    ''' <summary>
    ''' Each quote becomes an intraday price at its time plus Offset (a fraction of a day). With
    ''' UpdateEOD the day's end-of-day price takes the quote too; with PrintReport each quote is
    ''' logged.
    ''' </summary>
    Public Sub ImportQTPrices(ByVal QTData As String, ByVal Offset As Double, ByVal UpdateEOD As Boolean, ByVal PrintReport As Boolean)
        Dim Intraday As New PriceDB2.clsIntradayDB
        Dim EOD As New PriceDB2.clsEODDB
        Dim cPrice As PriceDB2.clsPrice
        Dim dDate As Date
        Dim tTime As Date
        Dim Last As Double
        Dim Volume As Double

        For Each Line As String In Split(Replace(QTData, vbCr, ""), vbLf)
            Try
                Dim F() As String = Replace(Line, """", "").Split(","c)
                ' Quote marks are removed first. Lines with fewer than five fields, or whose
                ' ticker is not already in the company database, are skipped, and that covers the
                ' "OK" line.
                If F.Length < 5 OrElse Not CompanyDB2.clsShared.cCo.TickerExists(F(0).Trim) Then Continue For
                If Not Date.TryParse(F(1), CultureInfo.InvariantCulture, DateTimeStyles.None, dDate) Then Continue For
                ' With NoCurrentDateDefault only the time of day is used from this field; the date
                ' comes from field 1.
                If Not Date.TryParse(F(2), CultureInfo.InvariantCulture, DateTimeStyles.NoCurrentDateDefault, tTime) Then Continue For
                If Not Double.TryParse(F(3), NumberStyles.Float, CultureInfo.InvariantCulture, Last) Then Continue For
                ' The result is not checked: a volume that does not parse leaves Volume at 0.
                Double.TryParse(F(4), NumberStyles.Float, CultureInfo.InvariantCulture, Volume)

                cPrice = New PriceDB2.clsPrice
                cPrice.Ticker = F(0).Trim.ToUpper
                ' The price's time is the day plus the time as a fraction of a day plus Offset.
                ' For example, 10:30 is 0.4375, so an Offset of 0.125 gives 13:30. An offset that
                ' crosses midnight moves both the price and the EOD bar to the next day.
                cPrice.DateOfTrade = Date.FromOADate(dDate.Date.ToOADate + tTime.TimeOfDay.TotalDays + Offset)
                ' A quote is a single price, so all four fields take it.
                cPrice.Open = Last : cPrice.High = Last : cPrice.Low = Last : cPrice.Close = Last
                cPrice.Volume = Volume
                cPrice.Intraday = True
                Intraday.AddPriceToDisk(cPrice, True)

                If UpdateEOD Then
                    EOD.LoadPriceFile(cPrice.Ticker, True)
                    Dim Bar As PriceDB2.clsPrice = EOD.PriceByDate(cPrice.DateOfTrade.Date)
                    If Bar Is Nothing Then
                        Bar = New PriceDB2.clsPrice
                        Bar.Ticker = cPrice.Ticker
                        Bar.DateOfTrade = cPrice.DateOfTrade.Date
                        ' A new bar starts at the quote. An existing bar keeps its open while its
                        ' high and low widen: High 10 and Low 9 with a quote of 10.5 give High
                        ' 10.5.
                        Bar.Open = Last : Bar.High = Last : Bar.Low = Last
                    End If
                    If Last > Bar.High Then Bar.High = Last
                    If Last < Bar.Low Then Bar.Low = Last
                    Bar.Close = Last
                    ' The bar's volume is replaced by the quote's volume, not added to it.
                    Bar.Volume = Volume
                    EOD.AddPriceToRam(Bar, True)
                    ' The ticker's end-of-day file is loaded and saved again for each quote.
                    EOD.SavePriceFile(cPrice.Ticker)
                End If
                If PrintReport Then cLog.AddAction("Quote: " & Line, "", "")
                RaiseEvent Progress("Stored " & cPrice.Ticker & " " & Last)
            Catch ex As Exception
                cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
            End Try
        Next
    End Sub
End Class
