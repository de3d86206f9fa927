''' <summary>
''' The program's named ink colours.
''' </summary>
Public Class cColours
    ''' <summary>
    ''' Every colour here is fully opaque (alpha 255). They are shared read-only values, so any
    ''' change shows wherever they are used.
    ''' </summary>
    Public Shared ReadOnly BlackInk As Color = Color.Black
    Public Shared ReadOnly WhiteInk As Color = Color.White
    ''' <summary>
    ''' Red 220 makes this a little darker than pure red. DarkRedInk, at 139, is darker still.
    ''' </summary>
    Public Shared ReadOnly RedInk As Color = Color.FromArgb(255, 220, 0, 0)
    Public Shared ReadOnly DarkRedInk As Color = Color.FromArgb(255, 139, 0, 0)
    ''' <summary>
    ''' FaintRed and FaintGreen keep their own channel at 255 and raise the other two to 225, giving
    ''' pale tints of red and green.
    ''' </summary>
    Public Shared ReadOnly FaintRed As Color = Color.FromArgb(255, 255, 225, 225)
    Public Shared ReadOnly GreenInk As Color = Color.FromArgb(255, 0, 170, 0)
    Public Shared ReadOnly DarkGreenInk As Color = Color.FromArgb(255, 0, 100, 0)
    Public Shared ReadOnly FaintGreen As Color = Color.FromArgb(255, 225, 255, 225)
    Public Shared ReadOnly BlueInk As Color = Color.FromArgb(255, 0, 0, 205)
    Public Shared ReadOnly LightBlueInk As Color = Color.FromArgb(255, 135, 180, 235)
    Public Shared ReadOnly PurpleInk As Color = Color.FromArgb(255, 128, 0, 128)
    Public Shared ReadOnly OrangeInk As Color = Color.FromArgb(255, 255, 140, 0)
    Public Shared ReadOnly PinkInk As Color = Color.FromArgb(255, 255, 20, 147)
    Public Shared ReadOnly GreyInk As Color = Color.FromArgb(255, 128, 128, 128)
    Public Shared ReadOnly LightGreyInk As Color = Color.FromArgb(255, 192, 192, 192)
    Public Shared ReadOnly PaleGreyInk As Color = Color.FromArgb(255, 230, 230, 230)
    ''' <summary>
    ''' Grey10 has the same value as PaleGreyInk. Changing one does not change the other.
    ''' </summary>
    Public Shared ReadOnly Grey10 As Color = Color.FromArgb(255, 230, 230, 230)
    ''' <summary>
    ''' At 217, Grey15 is a step darker than Grey10 at 230.
    ''' </summary>
    Public Shared ReadOnly Grey15 As Color = Color.FromArgb(255, 217, 217, 217)
End Class
