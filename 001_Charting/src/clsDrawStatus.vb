' Writes a one-line readout of one price record into a status picture box. The readout holds the
' record number, the date, the time for intraday data, and open, high, low and close coloured
' against the previous record, then volume. After that come the values that suit the chart type:
' active moving-average and UDI overlays, volume and its average, momentum, or MACD figures.
' UpdateChartDetails builds the text through three private helpers that set colour and font on a
' clsPicBox wrapper before each print, so the order of calls sets both the order of the text and
' the colour each piece inherits. Errors are logged rather than raised.
Option Strict On
Option Explicit On
Imports Lines
Imports Layouts
Imports Parser
Imports CompanyDB2
Imports Spacejock
Imports SJVars
Imports FCGlobals
Imports Formulae
Imports System.Reflection

Public Class clsDrawStatus
    ''' <summary>
    ''' Records outside 0 to AbsoluteLastRecord are ignored, and time and separator charts get no
    ''' readout. Comparisons with the previous record run only when RecNum is above 1, so records 0
    ''' and 1 always show open, high, low and close in dark green.
    ''' </summary>
    Public Sub UpdateChartDetails(ByRef StatusPic As PictureBox, ByVal ChartSettings As clsChartSettings, ByVal ChartNum As Integer, ByVal PriceData As clsPriceData, ByVal RecNum As Integer)
        If RecNum < 0 Then Exit Sub
        If RecNum > PriceData.AbsoluteLastRecord Then Exit Sub
        Dim Displaycolour As System.Drawing.Color
        Dim Overlays As clsOverlays
        Dim pic1 As Spacejock.clsPicBox
        Dim Delta As Double
        Dim UDI As clsUDI
        Dim sKey As String
        ' Declared here because the Catch clause below reuses this variable instead of declaring
        ' its own.
        Dim ex As Exception
        Dim S As String
        Try
            Overlays = ChartSettings.Overlays

            If ChartSettings.ChartType = eChartTypes.Time Or ChartSettings.ChartType = eChartTypes.Seperator Or ChartSettings.ChartType = eChartTypes.SeperatorTime Then
                Exit Sub
            End If

            ' Each call wraps StatusPic anew and starts printing at CurrentY 2.
            pic1 = New clsPicBox(StatusPic)
            pic1.CurrentY = 2

            PicPrint(pic1, "(" & RecNum & ") ", cColours.BlueInk)

            S = Format(PriceData.DateOfTrade(RecNum), "ddd dd-MMM-yy")
            PicPrint(pic1, S, cColours.BlackInk)

            If PriceData.Intraday = True Then
                PicPrint(pic1, " (" & PriceData.TimeOfTrade(RecNum).ToString & ") ", cColours.BlackInk)
            End If

            PicPrintBold(pic1, " O:")
            ' Each price field starts dark green and turns dark red only when it is below the same
            ' field of the previous record; equal values stay green, while an open of 10.5 after
            ' 10.7 prints red.
            DisplayColour = cColours.DarkGreenInk
            If RecNum > 1 Then
                If PriceData.Open(RecNum) < PriceData.Open(RecNum - 1) Then DisplayColour = cColours.DarkRedInk
            End If
            PicPrint(pic1, MyRound(PriceData.Open(RecNum)), DisplayColour)

            PicPrintBold(pic1, " H:") : DisplayColour = cColours.DarkGreenInk
            If RecNum > 1 Then
                If PriceData.High(RecNum) < PriceData.High(RecNum - 1) Then DisplayColour = cColours.DarkRedInk
            End If
            PicPrint(pic1, MyRound(PriceData.High(RecNum)), DisplayColour)


            PicPrintBold(pic1, " L:") : DisplayColour = cColours.DarkGreenInk
            If RecNum > 1 Then
                If PriceData.Low(RecNum) < PriceData.Low(RecNum - 1) Then DisplayColour = cColours.DarkRedInk
            End If
            PicPrint(pic1, MyRound(PriceData.Low(RecNum)), DisplayColour)

            PicPrintBold(pic1, " C:") : DisplayColour = cColours.DarkGreenInk
            If RecNum > 1 Then
                If PriceData.Close(RecNum) < PriceData.Close(RecNum - 1) Then DisplayColour = cColours.DarkRedInk
            End If
            PicPrint(pic1, MyRound(PriceData.Close(RecNum)), DisplayColour)

            ' Read from the shared settings on every call, with False passed as the default.
            Dim DivideVolume As Boolean = CBool(SJVars.clsShared.cSettings.sGet("DivideVolume", False))

            ' Volume reuses the colour left by the close comparison, so it prints red after a
            ' lower close and green otherwise.
            PicPrintBold(pic1, " V:")
            ' With DivideVolume set, a volume of 2500 prints as 2.50m and 45 as 45k. Values of 9
            ' or below are multiplied by 1000 and printed bare, so 3 prints as 3000.
            If DivideVolume = True Then
                If PriceData.Volume(RecNum) >= 1000 Then
                    PicPrint(pic1, Format(PriceData.Volume(RecNum) / 1000, "0.00") & "m", DisplayColour)
                ElseIf PriceData.Volume(RecNum) > 9 Then
                    PicPrint(pic1, Format(PriceData.Volume(RecNum), "0") & "k", DisplayColour)
                Else
                    PicPrint(pic1, CStr(1000 * PriceData.Volume(RecNum)), DisplayColour)
                End If
            Else
                ' Without division the volume gets thousands separators, so 12345 prints as
                ' 12,345.
                PicPrint(pic1, Format(PriceData.Volume(RecNum), "0,000"), DisplayColour)
            End If


            Select Case ChartSettings.ChartType
                Case eChartTypes.ctOHLC, eChartTypes.ctJapaneseCandle, eChartTypes.ctPointFig, eChartTypes.RenkoBricks, eChartTypes.LineBreak, eChartTypes.Kase
                    If RecNum > 1 Then
                        ' Change appears only for price-style charts and only from record 2
                        ' onward. The raw difference of closes is printed beside Delta in 0.00%
                        ' format, which multiplies by 100, so a Delta of 0.025 shows as (2.50%); a
                        ' Delta of exactly zero prints Unch. instead.
                        Delta = SJVars.clsShared.cMath.Percentage(PriceData.Close(RecNum), PriceData.Close(RecNum - 1))
                        If Delta <> 0 Then
                            PicPrintBold(pic1, "  Ch:")
                            ' The sign of Delta, not of the raw difference, picks red or dark
                            ' green.
                            If Delta < 0 Then
                                DisplayColour = cColours.RedInk
                            Else
                                DisplayColour = cColours.DarkGreenInk
                            End If
                            PicPrint(pic1, MyRound(PriceData.Close(RecNum) - PriceData.Close(RecNum - 1)), DisplayColour)
                            PicPrint(pic1, "  (" & Format(Delta, "0.00%") & ")", DisplayColour)
                            pic1.ForeColor = cColours.BlackInk
                        Else
                            PicPrintBold(pic1, "  Unch.")
                        End If
                    End If
                    ' Each active overlay prints a bold label, then its value at RecNum in that
                    ' overlay's line colour, and then ForeColor is put back to black.
                    If Overlays.IsActive(eOverlays.EMA1OVERLAY) Then
                        PicPrintBold(pic1, " EMA1:")
                        PicPrint(pic1, MyRound(PriceData.EMA1(RecNum)), Lines.modColours.EMA1Colour)
                        pic1.ForeColor = cColours.BlackInk
                    End If

                    If Overlays.IsActive(eOverlays.EMA2OVERLAY) Then
                        PicPrintBold(pic1, " EMA2:")
                        PicPrint(pic1, MyRound(PriceData.EMA2(RecNum)), Lines.modColours.EMA2Colour)
                        pic1.ForeColor = cColours.BlackInk
                    End If

                    If Overlays.IsActive(eOverlays.EMA3OVERLAY) Then
                        PicPrintBold(pic1, " EMA3:")
                        PicPrint(pic1, MyRound(PriceData.EMA3(RecNum)), Lines.modColours.EMA3Colour)
                        pic1.ForeColor = cColours.BlackInk
                    End If


                    If Overlays.IsActive(eOverlays.SMA1OVERLAY) Then
                        PicPrintBold(pic1, " SMA1:")
                        PicPrint(pic1, MyRound(PriceData.SMA1(RecNum)), Lines.modColours.SMA1Colour)
                        pic1.ForeColor = cColours.BlackInk
                    End If

                    If Overlays.IsActive(eOverlays.SMA2OVERLAY) Then
                        PicPrintBold(pic1, " SMA2:")
                        ' The two-argument PicPrint keeps the current ForeColor, so the SMA colour
                        ' is set on the wrapper first; the output matches the three-argument form
                        ' used above.
                        pic1.ForeColor = Lines.modColours.SMA2Colour
                        PicPrint(pic1, MyRound(PriceData.SMA2(RecNum)))
                        pic1.ForeColor = cColours.BlackInk
                    End If

                    If Overlays.IsActive(eOverlays.SMA3OVERLAY) Then
                        PicPrintBold(pic1, " SMA3:")
                        pic1.ForeColor = Lines.modColours.SMA3Colour
                        PicPrint(pic1, MyRound(PriceData.SMA3(RecNum)))
                        pic1.ForeColor = cColours.BlackInk
                    End If

                    If Overlays.AnyUDIActive = True Then
                        ' Each key is looked up in the shared UDI database for its ID and line
                        ' colour, and its value comes from PriceData by the same key and record.
                        For Each sKey In Overlays.UDIKeys
                            UDI = Formulae.clsShared.UDIDB.UDI(sKey)
                            PicPrintBold(pic1, DirectCast(UDI, clsFormulaBase).ID & ": ")
                            pic1.ForeColor = UDI.LineColour
                            PicPrint(pic1, MyRound(PriceData.UDI(sKey, RecNum)))
                            pic1.ForeColor = cColours.BlackInk
                        Next sKey
                    End If

                Case eChartTypes.ctVolume

                    ' PicPrintBold leaves ForeColor black, so VOL prints black through the
                    ' two-argument PicPrint, while MAVOL gets its own colour.
                    PicPrintBold(pic1, " VOL:")
                    PicPrint(pic1, Format(PriceData.Volume(RecNum), "0,000"))

                    PicPrintBold(pic1, " MAVOL:")
                    PicPrint(pic1, Format(PriceData.MAVol()(RecNum), "0,000"), Lines.modColours.MAVolColour)
                Case eChartTypes.ctMomentum
                    PicPrintBold(pic1, " MOM1:")
                    PicPrint(pic1, MyRound(PriceData.Mom1(RecNum)), Lines.modColours.MOM1Colour)
                Case eChartTypes.ctMACD, eChartTypes.MACDBars
                    PicPrintBold(pic1, " MACDLine:")
                    PicPrint(pic1, MyRound(PriceData.MACDLine(RecNum)), Lines.modColours.MACDLineColour)
                    PicPrintBold(pic1, " MACDSignal:")
                    PicPrint(pic1, MyRound(PriceData.MACDSignal(RecNum)), Lines.modColours.MACDSignalColour)
                    PicPrintBold(pic1, " MAHist:")
                    PicPrint(pic1, MyRound(PriceData.MACDHist(RecNum)), Lines.modColours.MACDHistColour)
            End Select

            ' Leaves the wrapper in black whichever branch ran.
            pic1.ForeColor = cColours.BlackInk
            cDelay.DoEvents()
        Catch ex
            SJVars.clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' Prints in whatever ForeColor the wrapper already has, so callers set the colour first when
    ''' it matters.
    ''' </summary>
    Private Sub PicPrint(ByRef pic1 As Spacejock.clsPicBox, ByRef TextLine As String)
        pic1.Print(TextLine, True)
    End Sub
    ''' <summary>
    ''' Sets the colour and then prints; that colour stays on the wrapper for any later two-argument
    ''' print.
    ''' </summary>
    Private Sub PicPrint(ByRef pic1 As Spacejock.clsPicBox, ByRef TextLine As String, ByVal Colour As System.Drawing.Color)
        Try
            pic1.ForeColor = Colour
            pic1.Print(TextLine, True)
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub
    ''' <summary>
    ''' Labels always print black and bold, and the font is rebuilt as Regular afterwards so the
    ''' value that follows prints plain.
    ''' </summary>
    Private Sub PicPrintBold(ByRef pic1 As Spacejock.clsPicBox, ByRef TextLine As String)
        Try
            pic1.ForeColor = cColours.BlackInk
            pic1.Font = New System.Drawing.Font(pic1.Font, FontStyle.Bold)
            pic1.Print(TextLine, True)
            pic1.Font = New System.Drawing.Font(pic1.Font, FontStyle.Regular)
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub

    Private Sub PrintUDILine(ByRef picTickDetails As Spacejock.clsPicBox, ByRef PriceData As clsPriceData, ByVal RecNum As Integer, ByVal UV As Integer)
        Try
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, MethodBase.GetCurrentMethod)
        End Try
    End Sub
End Class
