' Derives a pair of channel lines from one drawn line. CalcParallel copies the line's X span and
' chart type, moves its Y ends down by Percent(0) and up by Percent(1), and returns both as plain
' lines in a Collection, the lowered one first. The two private helpers place a percentage within
' the span between two Y values.
Imports System.Drawing

Public Class clsCalcParallelLines

    Public Function CalcParallel(ByVal cLine As Lines.clsLine) As Collection
        Dim aLine As Lines.clsLine
        Dim cLines As Collection = New Collection
        Dim ParallelDY As Single
        Dim Colour As Color
        Dim PercentBefore As Double
        Dim PercentAfter As Double

        ' With Percent 10 at both indices the factors are 0.9 and 1.1, so a start DY of 100 gives
        ' 90 for the first line and 110 for the second.
        PercentBefore = 1 - cLine.Percent(0) / 100
        PercentAfter = 1 + cLine.Percent(1) / 100

        aLine = New Lines.clsLine

        Colour = cLine.Colours(0)

        aLine.Colour = Colour
        aLine.ChartType = cLine.ChartType
        aLine.Mode = Lines.eLineModes.ePlain

        aLine.DX(0) = cLine.DX(0)
        aLine.DX(1) = cLine.DX(1)
        aLine.DY(0) = CSng(cLine.DY(0) * PercentBefore)

        ' eParallel scales both ends by the same factor, so the gap widens with price. Other modes
        ' (eFixedParallel) reuse the start offset at the end, keeping a constant gap: DY 100 and
        ' 200 at 10% give 90 and 190, against 90 and 180 when scaled.
        If cLine.Mode = Lines.eLineModes.eParallel Then
            aLine.DY(1) = CSng(cLine.DY(1) * PercentBefore)
        Else
            ParallelDY = cLine.DY(0) - aLine.DY(0)
            aLine.DY(1) = cLine.DY(1) - ParallelDY
        End If

        cLines.Add(aLine)

        aLine = New Lines.clsLine

        Colour = cLine.Colours(1)

        aLine.Colour = Colour
        aLine.ChartType = cLine.ChartType
        aLine.Mode = Lines.eLineModes.ePlain

        aLine.DX(0) = cLine.DX(0)
        aLine.DX(1) = cLine.DX(1)
        aLine.DY(0) = CSng(cLine.DY(0) * PercentAfter)
        If cLine.Mode = Lines.eLineModes.eParallel Then
            aLine.DY(1) = CSng(cLine.DY(1) * PercentAfter)
        Else
            ' Here the offset is measured upward, so it is added at the end instead of subtracted
            ' as for the first line.
            ParallelDY = aLine.DY(0) - cLine.DY(0)
            aLine.DY(1) = cLine.DY(1) + ParallelDY
        End If

        cLines.Add(aLine)

        CalcParallel = cLines

    End Function


    Private Function CalcDownFibY(ByVal Y1 As Single, ByVal Y2 As Single, ByVal FibValue As Single) As Single

        ' (Y2 + Y1 - |Y2 - Y1|) / 2 is the smaller Y, so Y values 100 and 200 at 38.2 give 138.2.
        CalcDownFibY = (Math.Abs(Y2 - Y1) * (FibValue / 100)) + ((Y2 + Y1 - Math.Abs(Y2 - Y1)) / 2)

    End Function

    Private Function CalcUpFibY(ByVal Y1 As Single, ByVal Y2 As Single, ByVal FibValue As Single) As Single

        CalcUpFibY = (Math.Abs(Y2 - Y1) * ((1 - (FibValue / 100)))) + ((Y2 + Y1 - Math.Abs(Y2 - Y1)) / 2)

    End Function

End Class
