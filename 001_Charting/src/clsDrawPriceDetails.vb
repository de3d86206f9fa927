' Writes a one-line summary of the last visible bar into a floating picture box: ticker and
' company title, sector, a shortened company comment, the date, open, high, low and close, the
' change from the previous bar, and volume when a volume overlay is active. Prices are read at
' chOpt.LastRecord and compared with the bar before it when that bar is inside the visible range.
' Output goes through a clsPicBox whose ForeColor is set before each piece, so each Print uses
' whatever colour was last assigned. Any exception is logged, and the font created for the box is
' disposed on every path.
Imports System.Reflection.MethodBase
Imports Spacejock
Imports Layouts
Imports CompanyDB2
Imports Parser
Imports SJVars.clsShared
Imports FCGlobals.FCSubs

Public Class clsDrawPriceDetails
    Sub New()
    End Sub

    Public Sub DisplayPriceDetails(ByRef picFloat As PictureBox, ByRef PriceData As clsPriceData, ByRef chOpt As clsChartOptions, ByRef chBorders As clsChartBorders, ByVal cOverlays As clsOverlays)

        Dim Co As clsCompany
        Dim CmtText As String
        Dim chng As Double
        Dim cmt As String
        Dim DateOfTrade As Date
        Dim O As Double
        Dim H As Double
        Dim L As Double
        Dim C As Double
        Dim V As Double
        Dim vPrev As Double
        Dim cPrev As Double
        Dim pctChng As Double
        Dim pcb As Spacejock.clsPicBox
        Dim txt As String
        Dim pos As Integer
        Dim FontSize As Single
        Dim FName As String
        Dim FDetails As Font
        Dim DivideVolume As Boolean


        'Don't display anything if there are no prices
        If chOpt.NumberRecords = 0 Then Exit Sub
        ' With no records or no close array there is nothing to describe, and the box is left
        ' untouched.
        If PriceData.Close Is Nothing Then Exit Sub

        Try
            DateOfTrade = PriceData.DateOfTrade(chOpt.LastRecord)
            O = PriceData.Open(chOpt.LastRecord)
            C = PriceData.Close(chOpt.LastRecord)
            H = PriceData.High(chOpt.LastRecord)
            L = PriceData.Low(chOpt.LastRecord)
            V = PriceData.Volume(chOpt.LastRecord)
            vPrev = 0 : cPrev = 0
            ' The previous bar is used only when it lies inside the visible range; otherwise vPrev
            ' and cPrev stay 0, so every price compares as up and the change equals the whole
            ' close.
            If chOpt.LastRecord > chOpt.FirstRecord Then
                vPrev = PriceData.Volume(chOpt.LastRecord - 1)
                cPrev = PriceData.Close(chOpt.LastRecord - 1)
            End If

            ' Font name and size come from the axis settings, defaulting to 7-point Arial.
            FontSize = cSettings.sGet("AxisFontSize", 7)
            FName = cSettings.sGet("AxisFontName", "Arial")

            FDetails = New Font(FName, FontSize)

            ' The box height scales with the font size through PicFloatMultiplier.
            picFloat.Height = FontSize * PicFloatMultiplier
            pcb = New Spacejock.clsPicBox(picFloat, Color.Transparent)
            pcb.Font = FDetails
            pcb.FontBold = cSettings.sGet("BoldPriceDetails", False)


            Co = CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker)

            pcb.CurrentY = 1
            pcb.ForeColor = Lines.modColours.ForegroundColour
            pcb.Print("[" & PriceData.Ticker & "] " & Co.Title, True)

            ' Sector holds a code that is looked up again to get its title; "-" or blank means no
            ' sector is printed.
            If Co.Sector <> "-" And Co.Sector.Trim <> "" Then pcb.Print(" (" & _
                CompanyDB2.clsShared.cCo.CompanyTitle(Co.Sector) & ")  ", True)

            cmt = Trim(Co.Comments)

            ' A comment of "0" (even with line breaks around it), "-" or empty counts as no
            ' comment.
            If Replace(cmt, vbCrLf, "") = "0" Or cmt = "-" Or cmt = "" Then
                pcb.Print()
            Else
                txt = "[Cmt: "
                CmtText = cmt
                ' Long comments are cut to 60 characters plus " ...", then only the text before
                ' the first line break is kept; a break at position 20 leaves the first 19
                ' characters and drops the " ..." too.
                If Len(CmtText) > 60 Then CmtText = Mid$(CmtText, 1, 60) & " ..."
                pos = InStr(CmtText, vbCrLf)
                If pos = 0 Then
                    txt = txt & CmtText
                Else
                    txt = txt & Left(CmtText, pos - 1)
                End If
                txt = txt & "]"
                pcb.ForeColor = Lines.modColours.CommentsColour
                pcb.Print(txt, False)
            End If

            txt = DateOfTrade.Date
            pcb.ForeColor = Lines.modColours.ForegroundColour
            pcb.Print(txt, True)
            pcb.Print("   O: ", True)
            ' Each price takes the down colour only when below the previous close; equal prices
            ' take the up colour.
            If O < cPrev Then pcb.ForeColor = Lines.modColours.CandleDownColour Else pcb.ForeColor = Lines.modColours.CandleUpColour
            pcb.Print(MyRound(O), True)
            pcb.ForeColor = Lines.modColours.ForegroundColour
            pcb.Print("  H: ", True)
            If H < cPrev Then pcb.ForeColor = Lines.modColours.CandleDownColour Else pcb.ForeColor = Lines.modColours.CandleUpColour
            pcb.Print(MyRound(H), True)
            pcb.ForeColor = Lines.modColours.ForegroundColour
            pcb.Print("  L: ", True)
            If L < cPrev Then pcb.ForeColor = Lines.modColours.CandleDownColour Else pcb.ForeColor = Lines.modColours.CandleUpColour
            pcb.Print(MyRound(L), True)
            pcb.ForeColor = Lines.modColours.ForegroundColour
            pcb.Print("  C: ", True)
            If C < cPrev Then pcb.ForeColor = Lines.modColours.CandleDownColour Else pcb.ForeColor = Lines.modColours.CandleUpColour
            pcb.Print(MyRound(C), True)
            pcb.ForeColor = Lines.modColours.ForegroundColour
            pcb.Print("   Chng: ", True)

            ' The sign of the change picks its colour; a rise gets a "+" prefix, and no change
            ' prints "Unch." with no percentage after it.
            pctChng = cMath.Percentage(C, cPrev)
            chng = C - cPrev
            If chng < 0 Then
                pcb.ForeColor = Lines.modColours.CandleDownColour
                pcb.Print(MyRound(chng), True)
            ElseIf chng > 0 Then
                pcb.ForeColor = Lines.modColours.CandleUpColour
                pcb.Print("+" & MyRound(chng), True)
            Else
                pcb.ForeColor = Lines.modColours.ForegroundColour
                pcb.Print("Unch.", True)
            End If
            If chng <> 0 Then
                pcb.Print(" (" & Format$(pctChng, "0.00%") & ")  ", True)
            End If

            pcb.ForeColor = Lines.modColours.ForegroundColour
            pcb.Print("  Vol: ", True)
            DivideVolume = cSettings.sGet("DivideVolume", False)
            ' The "Vol:" label is written even with no volume overlay active, but the figure
            ' appears only with one.
            If cOverlays.IsActive(eOverlays.VOLUMEOVERLAY) OrElse cOverlays.IsActive(eOverlays.VOLUMESMALLOVERLAY) Then
                If V < vPrev Then pcb.ForeColor = Lines.modColours.CandleDownColour Else pcb.ForeColor = Lines.modColours.CandleUpColour
                ' With DivideVolume the stored volume is read as thousands: 2500 prints "2.50m",
                ' 250 prints "250k", and 5 prints 5000.
                If DivideVolume Then
                    If V >= 1000 Then
                        pcb.Print(Format$(V / 1000, "0.00") & "m", True)
                    ElseIf V > 9 Then
                        pcb.Print(Format$(V, "0") & "k", True)
                    Else
                        pcb.Print(1000 * V, False)
                    End If
                Else
                    pcb.Print(Format$(V, "#,##0"), True)
                End If
            End If
            pcb.ForeColor = Lines.modColours.ForegroundColour

            pcb.ForeColor = Lines.modColours.ForegroundColour


        Catch ex As Exception
            cLog.AddAction(ex, GetCurrentMethod)
        Finally
            ' Runs whether or not an exception was logged, so the font made for this call is
            ' released.
            If FDetails IsNot Nothing Then FDetails.Dispose()
        End Try

    End Sub


End Class
