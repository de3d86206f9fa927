' Draws price overlays onto an existing chart: active user-defined indicators first, then each
' listed moving-average overlay as a line with its own colour, style and thickness. A separate
' options object carries the overlay styling, so the caller's options are not restyled. Its
' FixedHigh and FixedLow are copied from the caller's so the overlays share the price scale.
Imports Lines

Public Class clsDrawOverlays
    Private cVar As clsChartVariables
    Private cHist As clsDrawHistogram
    Private LC As clsDrawLinePlot

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Function DrawOverlays(ByRef G As Graphics, ByRef chBorders As clsChartBorders, ByRef cOverlays As Layouts.clsOverlays, ByVal chOpt As clsChartOptions, ByRef PriceData As Parser.clsPriceData) As Boolean
        cHist = New clsDrawHistogram(cVar)
        LC = New clsDrawLinePlot(cVar)
        Dim cOV As Layouts.clsOverlaySettings
        Dim Success As Boolean = True
        Dim cChOpt As New clsChartOptions
        cChOpt.isOverlay = True
        ' OnePercentMargins and isOverlay are set once and stay in effect for every overlay drawn
        ' with this object.
        cChOpt.SetFirstLast(chOpt.FirstRecord, chOpt.LastRecord)
        cChOpt.OnePercentMargins = True
        If cOverlays.AnyUDIActive Then
            Dim cDrawUDI As New clsDrawUDI(cVar)
            Dim key As String
            For Each key In cOverlays.UDIKeys
                ' The caller's scale is restored before each indicator, so each one starts from
                ' the price scale. Recalc afterwards puts the chart variables back on the caller's
                ' options.
                cChOpt.FixedHigh = chOpt.FixedHigh
                cChOpt.FixedLow = chOpt.FixedLow
                cDrawUDI.DrawUdiChart(G, chBorders, cChOpt, Formulae.clsShared.UDIDB.UDI(key), PriceData)
            Next
            cVar.Recalc(chBorders, chOpt, G)
        End If
        For Each cOV In cOverlays
            ' If a previous draw changed the overlay high or low, the chart variables are
            ' recalculated from the caller's options and the caller's scale is copied back before
            ' the next line.
            If (cChOpt.FixedLow <> chOpt.FixedLow Or cChOpt.FixedHigh <> chOpt.FixedHigh) Then
                cVar.Recalc(chBorders, chOpt, G)
                cChOpt.FixedHigh = chOpt.FixedHigh
                cChOpt.FixedLow = chOpt.FixedLow
            End If
            ' Overlay types without a case here are skipped without any message.
            Select Case cOV.OverlayType
                Case Layouts.eOverlays.SMA1OVERLAY
                    cChOpt.LineColour = SMA1Colour
                    cChOpt.LineStyle = SMA1Style
                    cChOpt.LineThickness = SMA1Thickness
                    LC.Draw(G, chBorders, cChOpt, PriceData.SMA1)
                Case Layouts.eOverlays.SMA2OVERLAY
                    cChOpt.LineColour = SMA2Colour
                    cChOpt.LineStyle = SMA2Style
                    cChOpt.LineThickness = SMA2Thickness
                    LC.Draw(G, chBorders, cChOpt, PriceData.SMA2)
                Case Layouts.eOverlays.SMA3OVERLAY
                    cChOpt.LineColour = SMA3Colour
                    cChOpt.LineStyle = SMA3Style
                    cChOpt.LineThickness = SMA3Thickness
                    LC.Draw(G, chBorders, cChOpt, PriceData.SMA3)
                Case Layouts.eOverlays.EMA1OVERLAY
                    cChOpt.LineColour = EMA1Colour
                    cChOpt.LineStyle = EMA1Style
                    cChOpt.LineThickness = EMA1Thickness
                    LC.Draw(G, chBorders, cChOpt, PriceData.EMA1)
                Case Layouts.eOverlays.EMA2OVERLAY
                    cChOpt.LineColour = EMA2Colour
                    cChOpt.LineStyle = EMA2Style
                    cChOpt.LineThickness = EMA2Thickness
                    LC.Draw(G, chBorders, cChOpt, PriceData.EMA2)
                Case Layouts.eOverlays.EMA3OVERLAY
                    cChOpt.LineColour = EMA3Colour
                    cChOpt.LineStyle = EMA3Style
                    cChOpt.LineThickness = EMA3Thickness
                    LC.Draw(G, chBorders, cChOpt, PriceData.EMA3)
            End Select
        Next
        ' The result is True whenever no exception escapes; the plots' own results are not
        ' checked.
        Return Success
    End Function

End Class
