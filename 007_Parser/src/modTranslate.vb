' Maps formula words and short forms to the parser's internal names, matching without regard to
' case. Unknown words come back unchanged, and PI becomes its numeric text.
Option Strict On
Option Explicit On

Public Module modTranslate
    ''' <summary>
    ''' The input is uppercased only for matching, so "c" and "C" both give "CLOSEPRICE", while an
    ''' unmatched "myVar" is returned as "myVar" with its case kept.
    ''' </summary>
    Public Function Translate(ByVal WordToTranslate As String) As String
        ' After an error is logged, Resume Next continues past the failing statement, so the
        ' function may end without a result assigned.
        On Error GoTo ErrSt
        Select Case UCase(WordToTranslate)

            Case "OPEN", "O"
                Translate = "OPENPRICE"
            Case "HIGH", "H"
                Translate = "HIGHPRICE"
            Case "LOW", "L"
                Translate = "LOWPRICE"
            Case "CLOSE", "C"
                Translate = "CLOSEPRICE"
            Case "OI", "OPEN_INTEREST"
                Translate = "OPENINTEREST"
            Case "VOL", "V"
                Translate = "VOLUME"
            Case "PREV", "P"
                Translate = "PREVIOUS"
            Case "DATE", "D"
                Translate = "DATEOFTRADE"
            Case "EMA"
                Translate = "CALCEMA"
            Case "SMA"
                Translate = "CALCSMA"
            Case "RSI"
                Translate = "RSI1"
            ' MOM and MOMENTUM both give MOM1.
            Case "MOM"
                Translate = "MOM1"
            Case "MOMENTUM"
                Translate = "MOM1"
            ' This output is mixed case, unlike the all-caps names around it.
            Case "TYPICAL", "TYP"
                Translate = "Typical"
            Case "MEDIAN"
                Translate = "MEDIANPRICE"
            ' Names holding signs or percent marks map to names made only of letters, e.g. "-DI"
            ' to MDISUM and "%K" to PERCENTK.
            Case "+DI"
                Translate = "PDISUM"
            Case "-DI"
                Translate = "MDISUM"
            Case "%D"
                Translate = "PERCENTD"
            Case "%K"
                Translate = "PERCENTK"
            Case "%R"
                Translate = "PERCENTR"
            Case "%RR"
                Translate = "PERCENTRR"
            Case "-BAND"
                Translate = "NBAND"
            Case "+BAND"
                Translate = "PBAND"
            Case "SLOW%K"
                Translate = "PERCENTKSLOW"
            Case "SLOW%D"
                Translate = "PERCENTDSLOW"
            Case "MATS"
                Translate = "MATOPSHADOW"
            Case "MABS"
                Translate = "MABOTTOMSHADOW"
            Case "RANGE", "R"
                Translate = "CANDLERANGE"
            ' MA1 to MA3 map to the EMA series.
            Case "MA1"
                Translate = "EMA1"
            Case "MA2"
                Translate = "EMA2"
            Case "MA3"
                Translate = "EMA3"
            Case "LASTDATE"
                Translate = "LATESTDATE"
            ' CStr formats with the current culture, so the decimal separator in the returned text
            ' follows that culture.
            Case "PI"
                Translate = CStr(Math.PI)
            ' The sixteen SINCECOND cases combine four extremes with conditions 1 to 4 into
            ' bracketed forms, e.g. HIGHESTHIGHSINCECOND2 gives HIGHEST_HIGH[C2].
            Case "HIGHESTCLOSESINCECOND1"
                Translate = "HIGHEST_CLOSE[C1]"
            Case "HIGHESTHIGHSINCECOND1"
                Translate = "HIGHEST_HIGH[C1]"
            Case "LOWESTLOWSINCECOND1"
                Translate = "LOWEST_LOW[C1]"
            Case "LOWESTCLOSESINCECOND1"
                Translate = "LOWEST_CLOSE[C1]"
            Case "HIGHESTCLOSESINCECOND2"
                Translate = "HIGHEST_CLOSE[C2]"
            Case "HIGHESTHIGHSINCECOND2"
                Translate = "HIGHEST_HIGH[C2]"
            Case "LOWESTLOWSINCECOND2"
                Translate = "LOWEST_LOW[C2]"
            Case "LOWESTCLOSESINCECOND2"
                Translate = "LOWEST_CLOSE[C2]"
            Case "HIGHESTCLOSESINCECOND3"
                Translate = "HIGHEST_CLOSE[C3]"
            Case "HIGHESTHIGHSINCECOND3"
                Translate = "HIGHEST_HIGH[C3]"
            Case "LOWESTLOWSINCECOND3"
                Translate = "LOWEST_LOW[C3]"
            Case "LOWESTCLOSESINCECOND3"
                Translate = "LOWEST_CLOSE[C3]"
            Case "HIGHESTCLOSESINCECOND4"
                Translate = "HIGHEST_CLOSE[C4]"
            Case "HIGHESTHIGHSINCECOND4"
                Translate = "HIGHEST_HIGH[C4]"
            Case "LOWESTLOWSINCECOND4"
                Translate = "LOWEST_LOW[C4]"
            Case "LOWESTCLOSESINCECOND4"
                Translate = "LOWEST_CLOSE[C4]"
            Case Else
                Return WordToTranslate
        End Select
        ' Leaves before the handler label, so the normal path never reaches the logging code.
        Exit Function

ErrSt:  'Translate
        ' Logs the error together with the method it came from.
        SJVars.clsShared.cLog.AddAction(Err(), System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Function

End Module
