''' <summary>
''' Declares one private routine over a chart picture box, its borders and overlays.
''' </summary>
Public Class clsDrawOverlayDetails
    ''' <summary>
    ''' ByRef lets this routine reassign the caller's picture box and borders variables.
    ''' </summary>
    Private Sub PrintOverlayDetails(ByRef pbChart As Windows.Forms.PictureBox, ByRef chBorders As clsChartBorders, ByVal cOverlays As Layouts.clsOverlays)
    End Sub
End Class
