' Collects coloured text fragments and writes them left to right on a chart, starting a new row
' after any fragment that holds a carriage-return/line-feed pair. Fragments are queued with either
' Add overload, or passed as a whole Collection to DrawOnChart, which replaces the queue before
' drawing. The font comes from the AxisFontSize and AxisFontName settings, with defaults of 7 and
' Arial. clsElement is the text-plus-colour record the queue holds.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports SJVars

Public Class clsDrawChartDetails

    Private colElements As New Collection

    Public Sub Clear()

        colElements.Clear()

    End Sub

    Public Sub Add(ByRef Element As clsElement)

        colElements.Add(Element)

    End Sub

    Public Sub Add(ByVal strText As String, ByVal Colour As Color)

        Dim Element As New clsElement

        Element.strText = strText
        Element.Colour = Colour

        colElements.Add(Element)

    End Sub

    Public Sub DrawOnChart(ByRef G As Graphics, ByVal X As Integer, ByVal Y As Integer, ByRef Elements As Collection)

        colElements.Clear()

        Dim Element As clsElement
        For Each Element In Elements
            colElements.Add(Element)
        Next

        DrawOnChart(G, X, Y)

    End Sub

    Public Sub DrawOnChart(ByRef G As Graphics, ByVal X As Integer, ByVal Y As Integer)

        Dim lX As Integer = X   ' Work Copy
        Dim lY As Integer = Y   ' Work Copy
        Dim ChartFont As Font
        Dim FontSize As Single
        Dim FontName As String

        FontSize = CSng(clsShared.cSettings.sGet("AxisFontSize", 7))
        FontName = clsShared.cSettings.sGet("AxisFontName", "Arial")
        ChartFont = New Font(FontName, FontSize)
        Dim Element As clsElement
        Dim Brush As SolidBrush
        Dim NewLine As Boolean

        For Each Element In colElements
            NewLine = False
            Brush = New SolidBrush(Element.Colour)
            ' The pair is stripped from the stored element itself, so drawing the same queue again
            ' keeps that fragment on the current row.
            If Element.strText.Contains(vbCrLf) Then
                NewLine = True
                Element.strText = Replace(Element.strText, vbCrLf, "")
            End If

            G.DrawString(Element.strText, ChartFont, Brush, lX, lY)
            Brush.Dispose()
            ' The next fragment starts where this one's measured width ends.
            lX = CInt(lX + G.MeasureString(Element.strText, ChartFont).Width)

            If NewLine Then
                lX = X
                ' Rows step down 1.2 times the measured text height, e.g. a 10 px line height
                ' moves the next row 12 px lower.
                lY = CInt(lY + (G.MeasureString(Element.strText, ChartFont).Height * 1.2))
            End If
        Next

        ChartFont.Dispose()

    End Sub

End Class

Public Class clsElement

    Public strText As String = ""
    Public Colour As Color

End Class
