''' <summary>
''' Builds Count horizontal level lines across the source line's X span, each coloured from
''' Colours(i). Each level lies Percent(i) of the way through the range of DY(0) and DY(1). When
''' cY(0) exceeds cY(1) it is measured up from the lower value, and otherwise down from the upper
''' one. So 38.2 over 100 to 200 gives 138.2 or 161.8.
''' </summary>
Public Class clsCalcVFib

    Public Function CalcFib(ByVal cLine As Lines.clsLine) As Collection
        Dim aLine As Lines.clsLine
        Dim cLines As Collection = New Collection
        Dim i As Integer

        For i = 0 To cLine.Count - 1

            aLine = New Lines.clsLine
            aLine.ChartType = cLine.ChartType
            aLine.Mode = Lines.eLineModes.ePlain

            If cLine.cY(0) > cLine.cY(1) Then
                aLine.DY(0) = CalcDownFibY(cLine.DY(0), cLine.DY(1), cLine.Percent(i))
            Else
                aLine.DY(0) = CalcUpFibY(cLine.DY(0), cLine.DY(1), cLine.Percent(i))
            End If
            aLine.DX(0) = cLine.DX(0)
            aLine.DX(1) = cLine.DX(1)
            aLine.DY(1) = aLine.DY(0)
            aLine.Colour = cLine.Colours(i)

            cLines.Add(aLine)
        Next

        CalcFib = cLines
    End Function


    Private Function CalcDownFibY(ByVal Y1 As Single, ByVal Y2 As Single, ByVal FibValue As Single) As Single

        CalcDownFibY = (Math.Abs(Y2 - Y1) * (FibValue / 100)) + ((Y2 + Y1 - Math.Abs(Y2 - Y1)) / 2)

    End Function

    Private Function CalcUpFibY(ByVal Y1 As Single, ByVal Y2 As Single, ByVal FibValue As Single) As Single

        CalcUpFibY = (Math.Abs(Y2 - Y1) * (1 - (FibValue / 100))) + ((Y2 + Y1 - Math.Abs(Y2 - Y1)) / 2)

    End Function

End Class
