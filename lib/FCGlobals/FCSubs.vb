''' <summary>
''' Helpers on the program's enums and values shared by the parts.
''' </summary>
Public Module FCSubs

    ''' <summary>
    ''' True for the bar lengths that are built from intraday prices (one minute to twelve hours).
    ''' </summary>
    Public Function IntradayFrequency(ByVal Freq As eFrequency) As Boolean
        Return Freq >= eFrequency.OneMinute And Freq <= eFrequency.TwelveHourlyUK
    End Function


    ''' <summary>
    ''' A sum of money as text: Places is a count of decimals (2 when not given) or a format such
    ''' as "0.000".
    ''' </summary>
    Public Function MoneyFormat(ByVal Value As Double, Optional ByVal Places As Object = 2) As String
        If TypeOf Places Is String Then Return Format(Value, CStr(Places))
        If CInt(Places) <= 0 Then Return Format(Value, "0")
        Return Format(Value, "0." & New String("0"c, CInt(Places)))
    End Function

    ''' <summary>
    ''' The ticker in the form its files are named by: trimmed, upper case, without the characters a
    ''' file name can't hold.
    ''' </summary>
    Public Function CleanStockCode(ByVal StockCode As String) As String
        StockCode = UCase(Trim(StockCode))
        For Each c As Char In IO.Path.GetInvalidFileNameChars()
            StockCode = StockCode.Replace(c, "")
        Next
        Return StockCode
    End Function

    ''' <summary>
    ''' A price rounded to the places that its size needs (2 from 10 up, 3 from 1, 4 below), as text.
    ''' </summary>
    Public Function MyRound(ByVal Value As Double) As String
        If Math.Abs(Value) >= 10 Then Return CStr(Math.Round(Value, 2))
        If Math.Abs(Value) >= 1 Then Return CStr(Math.Round(Value, 3))
        Return CStr(Math.Round(Value, 4))
    End Function

    ''' <summary>
    ''' True for the chart types that show the prices themselves, on which drawn lines, overlays
    ''' and the price details go.
    ''' </summary>
    Public Function IsPriceChart(ByVal ChartType As eChartTypes) As Boolean
        Select Case ChartType
            Case eChartTypes.ctJapaneseCandle, eChartTypes.ctGeorgeCandle, eChartTypes.ctPointFig, eChartTypes.ctLine,
                 eChartTypes.ctOHLC, eChartTypes.HLC, eChartTypes.RenkoBricks, eChartTypes.LineBreak, eChartTypes.Kase
                Return True
        End Select
        Return False
    End Function

    Public Function CtrlKeyHeld() As Boolean
        Return (Control.ModifierKeys And Keys.Control) = Keys.Control
    End Function

    Public Function ShiftKeyHeld() As Boolean
        Return (Control.ModifierKeys And Keys.Shift) = Keys.Shift
    End Function

    ''' <summary>
    ''' The currency sign of the user's settings.
    ''' </summary>
    Public Function CurrencySymbol() As String
        Return Globalization.NumberFormatInfo.CurrentInfo.CurrencySymbol
    End Function
End Module
