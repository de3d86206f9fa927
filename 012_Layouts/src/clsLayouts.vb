Public Class clsLayouts
    Private colLayouts As New Collection
    Public Sub Load(ByVal Filename As String)
    End Sub

    Public Sub Save(ByVal Filename As String)
    End Sub

    ''' <summary>
    ''' The ID argument is ignored and every lookup uses the single key DefaultSE. When nothing
    ''' is stored, a new layout is returned but not kept, so changes to it are lost unless it is
    ''' passed to AddLayout.
    ''' </summary>
    Default Public ReadOnly Property Layout(ByVal ID As String) As clsLayout
        Get
            ID = "DefaultSE" 'always look for the same key.

            If colLayouts.Contains(ID) Then
                Layout = colLayouts(ID)
            Else
                Layout = New clsLayout
            End If
        End Get
    End Property

    ''' <summary>
    ''' Replaces any stored layout and overwrites the passed layout's ID. The old entry is
    ''' removed first because Collection.Add throws on a duplicate key.
    ''' </summary>
    Public Sub AddLayout(ByRef cLayout As clsLayout)
        Dim ID As String
        ID = "DefaultSE" 'always add the layout with the same key.
        cLayout.ID = "DefaultSE"
        If colLayouts.Contains(ID) Then colLayouts.Remove(ID)
        colLayouts.Add(cLayout, ID)
    End Sub

    ''' <summary>
    ''' The built-in layout used when no layout file holds one: two charts, candles over volume
    ''' with price and date axes, then MACD with the same axes.
    ''' </summary>
    Public ReadOnly Property DefaultLayout() As clsLayout
        Get
            Dim L As New clsLayout
            L.ID = "DefaultSE"
            L.Name = "DefaultSE"
            L.ChartCount = 2
            L.ChartSettings(0).ChartType = FCGlobals.eChartTypes.ctJapaneseCandle
            L.ChartSettings(0).Overlays.ActivateOverlay(eOverlays.PRICEAXIS)
            L.ChartSettings(0).Overlays.ActivateOverlay(eOverlays.DATEAXIS)
            L.ChartSettings(0).Overlays.ActivateOverlay(eOverlays.VOLUMEOVERLAY)
            L.ChartSettings(1).ChartType = FCGlobals.eChartTypes.ctMACD
            L.ChartSettings(1).Overlays.ActivateOverlay(eOverlays.PRICEAXIS)
            L.ChartSettings(1).Overlays.ActivateOverlay(eOverlays.DATEAXIS)
            Return L
        End Get
    End Property

    Public Sub New()

    End Sub
End Class
