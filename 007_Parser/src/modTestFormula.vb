''' <summary>
''' Checks that a formula can run: empty text is skipped, otherwise a parser is built, given the
''' formula, forced to calculate and evaluated once against fresh price data at its last record. The
''' Boolean result is discarded, and errors are raised again to the caller.
''' </summary>
Public Module modTestFormula

    Public Sub TestFormula(ByVal Formula As String)
        On Error GoTo ErrHand

        If Formula = "" Then Exit Sub

        Dim objPriceData As New clsPriceData
        Dim objParser As New Parser.clsParser("Test Formula")
        objParser.SetFormula(Formula)
        objParser.ForceCalc(True)
        Dim Dummy As Boolean = CBool(objParser.Evaluate(objPriceData, objPriceData.AbsoluteLastRecord))
        objPriceData = Nothing

        Exit Sub
ErrHand:
        If Err.Number = 23500 Then
            Err.Raise(23500)
        Else
            Err.Raise(Err.Number, , Err.Description)
        End If

    End Sub

End Module
