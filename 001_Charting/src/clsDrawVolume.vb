' Draws trading volume as a histogram, either in its own panel or as an underlay beneath price.
' clsDrawVolume picks bar colours from whether colouring is requested and whether the chart is an
' overlay. clsDrawVolumeUnderlay builds fresh overlay options for the current record span and
' draws the volume through clsDrawVolume. It can then add the moving average of volume as a line
' on top.
Imports System.Drawing.Drawing2D
Imports Parser
Imports Lines.modColours
Imports Layouts.clsOverlays


Class clsDrawVolume
    Inherits clsCommon
    Private cVar As clsChartVariables

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub

    Public Sub Draw(ByRef G As System.Drawing.Graphics, ByRef chBorders As clsChartBorders, ByVal chOpt As clsChartOptions, ByRef PriceData As clsPriceData, ByVal InColour As Boolean)
        Dim chHist As New Charting.clsDrawHistogram(cVar)
        ' Volume is scaled from zero upward, so the range is reset and the base forced to zero
        ' before drawing.
        chOpt.ResetHiLo()
        chOpt.ZeroBase = True

        ' Coloured mode always uses up/down colours, the overlay variants when overlaid. Plain
        ' mode uses one overlay colour when overlaid but still up/down colours in its own panel.
        If InColour Then
            chOpt.MultiColouredHistogram = True
            If chOpt.isOverlay Then
                chOpt.UpColour = VolumeOverlayUpColour
                chOpt.DownColour = VolumeOverlayDownColour
            Else
                chOpt.UpColour = VolumeUpColour
                chOpt.DownColour = VolumeDownColour
            End If
            ' Only the coloured call passes the close series and the extra True flag alongside
            ' volume.
            chHist.Draw(G, chBorders, chOpt, PriceData.Volume, PriceData.Close, True)
        Else
            If chOpt.isOverlay Then
                chOpt.MultiColouredHistogram = False
                chOpt.BarColour = VolumeOverlayColour
            Else
                chOpt.MultiColouredHistogram = True
                chOpt.UpColour = VolumeUpColour
                chOpt.DownColour = VolumeDownColour
            End If
            chHist.Draw(G, chBorders, chOpt, PriceData.Volume)
        End If
        ' Reset so later use of these options draws single-coloured bars.
        chOpt.MultiColouredHistogram = False

        If chOpt.isOverlay = False Then
            Dim X As Integer = chBorders.MinX
            Dim charBot As Integer = chBorders.BotOfChart - 15
            Dim cdets As New Charting.clsDrawChartDetails
            cdets.Add(If(chOpt.ZeroCentre, "Zero Centreline", "Avg Centreline"), ForegroundColour)
        End If


    End Sub
End Class

Public Class clsDrawVolumeUnderlay
    Inherits clsCommon
    Private cVar As clsChartVariables
    Private cHist As clsDrawHistogram
    Private LC As clsDrawLinePlot

    Public Sub New(ByVal VariablesClass As clsChartVariables)
        cVar = VariablesClass
    End Sub


    Public Function DrawVolumeUnderlay(ByRef G As System.Drawing.Graphics, ByRef chBorders As clsChartBorders, ByRef cOverlays As Layouts.clsOverlays, ByRef PriceData As clsPriceData) As Boolean
        ' A new options object keeps the underlay's settings apart from those of the main chart.
        Dim chOpt As New clsChartOptions
        ' Limits drawing to the records in the price data's current span.
        chOpt.SetFirstLast(PriceData.FirstRecordInSpan, PriceData.LastRecordInSpan)

        chOpt.ResetHiLo()
        chOpt.ResetChartOptions()
        chOpt.isOverlay = True
        cHist = New clsDrawHistogram(cVar)
        LC = New clsDrawLinePlot(cVar)

        Dim cVolume As Charting.clsDrawVolume = New Charting.clsDrawVolume(cVar)
        ' Whether the volume bars are coloured is decided by the VOLUMECOLOUROVERLAY overlay being
        ' active.
        cVolume.Draw(G, chBorders, chOpt, PriceData, cOverlays.IsActive(Layouts.eOverlays.VOLUMECOLOUROVERLAY))

        ' The moving-average line reuses the same options, including the span set above.
        If cOverlays.IsActive(Layouts.eOverlays.VOLUMEMAOVERLAY) Then
            chOpt.LineColour = MAVolColour
            chOpt.LineStyle = Solid
            chOpt.LineThickness = DefaultThickness
            chOpt.isOverlay = True
            LC.Draw(G, chBorders, chOpt, PriceData.MAVol)
        End If
        DrawVolumeUnderlay = True
    End Function

End Class
