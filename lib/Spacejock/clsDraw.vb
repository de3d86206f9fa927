''' <summary>
''' Writes text on a picture box's image.
''' </summary>
Public Class clsDraw
    Private mvarFont As Font

    Public Sub New(ByVal FontName As String, ByVal FontSize As Single)
        mvarFont = New Font(FontName, FontSize)
    End Sub

    Public Sub New(ByVal TheFont As Font)
        mvarFont = TheFont
    End Sub

    ''' <summary>
    ''' Writes the text centred across the picture in FontSize and Colour: in the middle, or with
    ''' its top at yPos when one is given. ClearFirst wipes the picture to its back colour first.
    ''' </summary>
    Public Sub PrintDeadCenter(ByVal Pic As PictureBox, ByVal Text As String, ByVal ClearFirst As Boolean, ByVal FontSize As Single, ByVal Colour As Color, Optional ByVal yPos As Integer = -1)
        If Pic.Width <= 0 OrElse Pic.Height <= 0 Then Return
        If Pic.Image Is Nothing OrElse Pic.Image.Size <> Pic.ClientSize Then Pic.Image = New Bitmap(Pic.ClientSize.Width, Pic.ClientSize.Height)
        Using g As Graphics = Graphics.FromImage(Pic.Image), f As New Font(mvarFont.FontFamily, FontSize, mvarFont.Style), b As New SolidBrush(Colour)
            If ClearFirst Then g.Clear(Pic.BackColor)
            Dim sz As SizeF = g.MeasureString(Text, f)
            Dim y As Single = If(yPos < 0, (Pic.Image.Height - sz.Height) / 2, yPos)
            g.DrawString(Text, f, b, (Pic.Image.Width - sz.Width) / 2, y)
        End Using
        Pic.Refresh()
    End Sub
End Class
