' Draws the MACD panel: the histogram first, then the MACD and signal lines overlaid on it, and
' finally a coloured legend with the periods and the last bar's values. Both public entry points
' reset the options' high/low and chart options. They differ only in the ZeroCentre flag they set
' before the shared Draw runs. Colours and periods come from the imported shared settings.
Imports SJVars.clsShared
Imports Lines
Imports Indicators
Imports FCGlobals

Public Class clsDrawMACD
    Inherits clsCommon
    Private cVar As clsChartVariables
    Private ZeroCenterChart As Boolean
    Private cHighLow As New Indicators.clsFindHighLow
    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    ''' <summary>
    ''' The options are passed ByVal but are still the caller's object, so the resets and the
    ''' ZeroCentre change persist after return.
    ''' </summary>
    Public Function DrawZeroCentred(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByVal chOpt As clsChartOptions, ByVal PriceData As Parser.clsPriceData) As Boolean
        chOpt.ResetHiLo()
        chOpt.ResetChartOptions()
        chOpt.ZeroCentre = True
        Return Draw(G, chBorders, chOpt, PriceData)
    End Function

    Public Function DrawNormal(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByVal chOpt As clsChartOptions, ByVal PriceData As Parser.clsPriceData) As Boolean
        chOpt.ResetHiLo()
        chOpt.ResetChartOptions()
        chOpt.ZeroCentre = False
        Return Draw(G, chBorders, chOpt, PriceData)
    End Function

    Private Function Draw(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByVal chOpt As clsChartOptions, ByVal PriceData As Parser.clsPriceData) As Boolean
        Draw = False
        Try
            Dim cDrawLP As New clsDrawLinePlot(cVar)
            Dim cDrawHist As New clsDrawHistogram(cVar)
            ' The histogram is drawn using the multi-colour setting (default True) and the MACD
            ' up, down and bar colours. The flag is cleared again at the end.
            chOpt.MultiColouredHistogram = cSettings.sGet("MACDMultiColour", True)
            chOpt.UpColour = MACDHistUpColour
            chOpt.DownColour = MACDHistDownColour
            chOpt.BarColour = MACDHistColour
            cDrawHist.Draw(G, chBorders, chOpt, PriceData.MACDHist)
            ' The signal line is drawn without another reset, so it keeps whatever FixedHigh and
            ' FixedLow the MACD line's plot left in the options.
            chOpt.ResetHiLo()
            chOpt.isOverlay = True
            chOpt.LineColour = MACDLineColour
            cDrawLP.Draw(G, chBorders, chOpt, PriceData.MACDLine)
            chOpt.isOverlay = True
            chOpt.LineColour = MACDSignalColour
            cDrawLP.Draw(G, chBorders, chOpt, PriceData.MACDSignal)
            Draw = True
        Catch Ex As Exception
            cLog.AddAction(Ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        ' The legend has its own Try block, so a failure here is logged without changing the
        ' result already set.
        Try
            Dim LeftX As Integer = chBorders.MinX
            Dim BottomY As Integer = chBorders.BotOfChart - 15
            Dim cDrawTX As New clsDrawChartDetails
            Dim MyString As String
            If chOpt.ZeroCentre Then
                MyString = "Zero Centreline"
            Else
                MyString = "Avg Centreline"
            End If
            cDrawTX.Add(MyString, ForegroundColour)
            MyString = " MACD (" & MACD1Period & "p - " & MACD2Period & "p)"
            cDrawTX.Add(MyString, MACDLineColour)
            MyString = " MACD Signal (" & MACDSignalPeriod & "p)"
            cDrawTX.Add(MyString, MACDSignalColour)
            If MACDHistExagg <> 1 Then
                MyString = " Histogram Exaggerated by:" & MACDHistExagg
                cDrawTX.Add(MyString, ForegroundColour)
            End If
            ' The bracketed values are the MACD line and the signal at LastRecord, the newest bar
            ' shown.
            MyString = "  (" & MyRound(PriceData.MACDLine(chOpt.LastRecord)) & ", "
            cDrawTX.Add(MyString, MACDLineColour)
            MyString = MyRound(PriceData.MACDSignal(chOpt.LastRecord)) & ") "
            cDrawTX.Add(MyString, MACDSignalColour)
            If chOpt.MultiColouredHistogram Then
                MyString = "(Blue bars = up, Red = down)"
                cDrawTX.Add(MyString, ForegroundColour)
            End If
            cDrawTX.DrawOnChart(G, LeftX, BottomY)
        Catch Ex As Exception
            cLog.AddAction(Ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        chOpt.MultiColouredHistogram = False
    End Function

End Class
