''' <summary>
''' Prints text line by line onto a PictureBox's image, the way the old picture box's Print did:
''' each Print starts at CurrentX/CurrentY; Print(Text, True) stays on the line, Print(Text, False)
''' or Print() moves to the start of the next one. A new clsPicBox starts from a blank image the
''' size of the box, filled with the box's back colour or the colour given.
''' </summary>
Public Class clsPicBox
    Private mvarPic As PictureBox
    Private mvarBitmap As Bitmap
    Public CurrentX As Single
    Public CurrentY As Single
    Public ForeColor As Color = Color.Black
    Public Font As Font

    Public Sub New(ByVal Pic As PictureBox)
        Me.New(Pic, Pic.BackColor)
    End Sub

    Public Sub New(ByVal Pic As PictureBox, ByVal BackColour As Color)
        mvarPic = Pic
        Font = Pic.Font
        mvarBitmap = New Bitmap(Math.Max(1, Pic.ClientSize.Width), Math.Max(1, Pic.ClientSize.Height))
        Using G As Graphics = Graphics.FromImage(mvarBitmap)
            G.Clear(BackColour)
        End Using
        Pic.Image = mvarBitmap
    End Sub

    Public Property FontBold() As Boolean
        Get
            Return Font.Bold
        End Get
        Set(ByVal Value As Boolean)
            Font = New Font(Font, If(Value, Font.Style Or FontStyle.Bold, Font.Style And Not FontStyle.Bold))
        End Set
    End Property

    Public Property FontName() As String
        Get
            Return Font.Name
        End Get
        Set(ByVal Value As String)
            Font = New Font(Value, Font.Size, Font.Style)
        End Set
    End Property

    Public Property FontSize() As Single
        Get
            Return Font.Size
        End Get
        Set(ByVal Value As Single)
            Font = New Font(Font.FontFamily, Value, Font.Style)
        End Set
    End Property

    ''' <summary>
    ''' Prints Text at the current position; SameLine False then moves to the next line.
    ''' </summary>
    Public Sub Print(ByVal Text As String, ByVal SameLine As Boolean)
        Using G As Graphics = Graphics.FromImage(mvarBitmap), B As New SolidBrush(ForeColor)
            G.DrawString(Text, Font, B, CurrentX, CurrentY, StringFormat.GenericTypographic)
            CurrentX += G.MeasureString(Text, Font, New PointF(0, 0), StringFormat.GenericTypographic).Width
        End Using
        mvarPic.Invalidate()
        If Not SameLine Then Print()
    End Sub

    ''' <summary>
    ''' Moves to the start of the next line.
    ''' </summary>
    Public Sub Print()
        CurrentX = 0
        CurrentY += Font.GetHeight()
    End Sub

    ''' <summary>
    ''' Prints Text centred across the box, then moves to the next line.
    ''' </summary>
    Public Sub PrintCentered(ByVal Text As String)
        Using G As Graphics = Graphics.FromImage(mvarBitmap)
            CurrentX = (mvarBitmap.Width - G.MeasureString(Text, Font).Width) / 2
        End Using
        Print(Text, False)
    End Sub
End Class
