' Turns three anchor points, held at DX/DY indices 0 to 2, into a pitchfork. The median runs from
' the third point through the midpoint of the first two, and a tine runs from each of those two
' points parallel to it. All three returned lines are plain and copy the source colour and chart
' type.
Imports System
Imports Lines

Public Class clsCalcPitchforkLines

    Public Function CalcPitchforks(ByRef cLine As clsLine) As Collection

        Dim aLine As clsLine
        Dim cLines As Collection = New Collection
        Dim X1 As Single
        Dim X2 As Single
        Dim X3 As Single
        Dim X7 As Single
        Dim Y1 As Single
        Dim Y2 As Single
        Dim Y3 As Single
        Dim Y7 As Single
        Dim X4, Y4, X5, Y5, X6, Y6 As Single

        cLine.Count = 4

        X1 = cLine.DX(0)
        Y1 = cLine.DY(0)
        X2 = cLine.DX(1)
        Y2 = cLine.DY(1)
        X3 = cLine.DX(2)
        Y3 = cLine.DY(2)

        X7 = (X1 + X2) / 2
        Y7 = (Y1 + Y2) / 2

        ' The median reaches three times the distance from the third point to the midpoint: points
        ' (0,0), (10,0) and (5,10) give midpoint (5,0) and end (5,-30).
        X4 = X7 + ((X7 - X3) * 3)
        Y4 = Y7 + ((Y7 - Y3) * 3)

        aLine = New clsLine

        aLine.Colour = cLine.Colour
        aLine.ChartType = cLine.ChartType
        aLine.Mode = eLineModes.ePlain

        aLine.DX(0) = X3
        aLine.DY(0) = Y3
        aLine.DX(1) = X4
        aLine.DY(1) = Y4

        cLines.Add(aLine)

        aLine = New clsLine

        aLine.Colour = cLine.Colour
        aLine.ChartType = cLine.ChartType
        aLine.Mode = eLineModes.ePlain

        aLine.DX(0) = X1
        aLine.DY(0) = Y1
        aLine.DX(1) = X1 + (X4 - X7)
        aLine.DY(1) = Y1 + (Y4 - Y7)

        cLines.Add(aLine)

        aLine = New clsLine

        aLine.Colour = cLine.Colour
        aLine.ChartType = cLine.ChartType
        aLine.Mode = eLineModes.ePlain

        aLine.DX(0) = X2
        aLine.DY(0) = Y2
        aLine.DX(1) = X2 + (X4 - X7)
        aLine.DY(1) = Y2 + (Y4 - Y7)

        cLines.Add(aLine)

        Return cLines

    End Function

End Class
