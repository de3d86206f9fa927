' Renders one line of indicator text into a PictureBox: it sizes the box's height from the
' configured axis font size, gives it a fresh bitmap, clears that to the background colour and
' draws the text at the top-left in the foreground colour, using the AxisFontName setting with
' Arial as the default.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports SJVars
Imports Parser
Imports Lines
Imports SJVars.clsShared

Public Class clsDrawIndicatorDetails

    Public Sub DrawIndicatorDetails(ByRef picFloat As PictureBox, _
                                    ByRef PriceData As clsPriceData, _
                                    ByRef chBorders As clsChartBorders, _
                                    ByVal cOverlays As Layouts.clsOverlays, _
                                    ByRef chOpt As clsChartOptions, _
                                    ByVal strText As String _
                                    )

        ' Nothing is drawn when there are no records or no close prices loaded.
        If chOpt.NumberRecords = 0 Then Exit Sub
        If PriceData.Close Is Nothing Then Exit Sub

        Try

            Dim PriceDetailsFontSize As Single = CSng(clsShared.cSettings.sGet("AxisFontSize", 7))
            Dim PriceDetailsFont As Font = New Font(CStr(clsShared.cSettings.sGet("AxisFontName", "Arial")), PriceDetailsFontSize)
            Dim PriceDetailsBold As Boolean = clsShared.cSettings.sGet("BoldPriceDetails", False)
            Dim Brush As New SolidBrush(ForegroundColour)

            ' Adjust the slider
            picFloat.Height = CInt(PriceDetailsFontSize * PicFloatMultiplier)

            ' Make the right sized bitmap
            picFloat.Image = New Bitmap(picFloat.Width, picFloat.Height)
            Dim G As Graphics
            ' Drawing goes to the new bitmap through this Graphics, which is disposed after the
            ' text, while the box keeps showing the bitmap as its image.
            G = Graphics.FromImage(picFloat.Image)

            G.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit
            G.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality

            G.Clear(BackgroundColour)

            ' Write the Indicator Text
            G.DrawString(strText, PriceDetailsFont, Brush, 0, 0)

            G.Dispose()

        Catch ex As Exception
            cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Sub

End Class
