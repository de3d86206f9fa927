''' <summary>
''' Draws a progress bar with a line of text in a picture box.
''' </summary>
Public Class clsProgress
    Public Sub ShowProgressString(ByVal Pic As PictureBox, ByVal CurrentCount As Integer, ByVal TotalCount As Integer, ByVal Text As String)
        If Pic.Width <= 0 OrElse Pic.Height <= 0 Then Return
        Dim bmp As New Bitmap(Pic.Width, Pic.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(SystemColors.Control)
            If TotalCount > 0 Then
                Dim Part As Double = Math.Max(0, Math.Min(1, CurrentCount / TotalCount))
                g.FillRectangle(Brushes.LightSteelBlue, 0, 0, CInt(bmp.Width * Part), bmp.Height)
            End If
            Using sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                g.DrawString(Text, Pic.Font, Brushes.Black, New RectangleF(0, 0, bmp.Width, bmp.Height), sf)
            End Using
        End Using
        Dim Old As Image = Pic.Image
        Pic.Image = bmp
        If Old IsNot Nothing Then Old.Dispose()
        Pic.Refresh()
    End Sub

    ''' <summary>
    ''' Writes the text in the middle of the picture box in Colour, on a cleared picture when
    ''' ClearFirst is set.
    ''' </summary>
    Public Sub PrintCentered(ByVal Pic As PictureBox, ByVal Text As String, ByVal ClearFirst As Boolean, ByVal Colour As Color)
        Dim d As New clsDraw(Pic.Font)
        d.PrintDeadCenter(Pic, Text, ClearFirst, Pic.Font.Size, Colour)
    End Sub
End Class
