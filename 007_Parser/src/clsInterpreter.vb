' Pairs two parsers, one for the entry formula and one for the exit formula, named from the
' description with " Entry" and " Exit" appended. Formulas must be set before EntryTrue or
' ExitTrue evaluate them at one bar, and ResetVariables clears both parsers before a fresh scan.
' Evaluation errors are re-raised with their number kept, while housekeeping methods only log.
Imports Formulae
Public Class clsInterpreter

    Private cEntryParser As clsParser
    Private cExitParser As clsParser
    Public MyName As String

    Public Sub New(ByVal Description As String)
        MyBase.New()
        MyName = Description
        cEntryParser = New clsParser(MyName & " Entry")
        cExitParser = New clsParser(MyName & " Exit")
    End Sub

    Public Sub ResetVariables()
        cEntryParser.ResetVariables()
        cExitParser.ResetVariables()
    End Sub

    Public Sub ForceCalc(ByVal ForceOrNot As Boolean)
        Try
            cEntryParser.ForceCalc(ForceOrNot)
            cExitParser.ForceCalc(ForceOrNot)
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' The exit parser is consulted only when the entry formula lacks the word; on error the result
    ''' stays False unless already True.
    ''' </summary>
    Public Function FormulaeContain(ByVal WordToCheck As String) As Boolean
        FormulaeContain = False
        Try
            If cEntryParser.Contains(WordToCheck) = True Then FormulaeContain = True : Exit Function
            If cExitParser.Contains(WordToCheck) = True Then FormulaeContain = True
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
    Public ReadOnly Property EntryFormula() As String
        Get
            Return cEntryParser.FormulaUnparsed
        End Get
    End Property

    Public Sub SetEntryFormula(ByVal NewFormula As String)
        cEntryParser.SetFormula(NewFormula)
    End Sub

    Public ReadOnly Property ExitFormula() As String
        Get
            Return cExitParser.FormulaUnparsed
        End Get
    End Property
    Public Sub SetExitFormula(ByVal NewFormula As String)
        cExitParser.SetFormula(NewFormula)
    End Sub

    ''' <summary>
    ''' Evaluates the entry formula once at the last record with forced calculation and fresh
    ''' variables and discards the result, so it only surfaces formula errors to the caller.
    ''' </summary>
    Public Sub TestIt(ByRef PriceData As clsPriceData)
        Try
            cEntryParser.ForceCalc(True)
            cEntryParser.ResetVariables()
            cEntryParser.Evaluate(PriceData, PriceData.AbsoluteLastRecord)
            cEntryParser.ForceCalc(False)
        Catch ex As Exception
            Err.Raise(Err.Number, "", Err.Description)
        End Try
    End Sub

    Public Function EntryTrue(ByRef PriceData As clsPriceData, ByVal PriceIndex As Integer) As Boolean
        Try
            EntryTrue = False
            ' if no data then we cant set the answer (well, we could set a formula that didnt need data to be true)
            If PriceData.Numberloaded > 1 Then
                ' The evaluated value is converted to Boolean, so any nonzero result counts as
                ' true.
                EntryTrue = cEntryParser.Evaluate(PriceData, PriceIndex)
            End If
        Catch ex As Exception
            ' Keeping the error number lets callers recognise error 23500 and pass it on; the
            ' source is cleared.
            Err.Raise(Err.Number, "", Err.Description)
        End Try
    End Function

    Public Function ExitTrue(ByRef PriceData As clsPriceData, ByVal PriceIndex As Integer) As Boolean
        Try
            ExitTrue = False
            If PriceData.Numberloaded > 1 Then
                ExitTrue = cExitParser.Evaluate(PriceData, PriceIndex)
            End If
        Catch ex As Exception
            Err.Raise(Err.Number, "", Err.Description)
        End Try
    End Function

    ''' <summary>
    ''' Looks in the entry formula first and falls back to the exit formula only when that gives an
    ''' empty string; errors are logged and return an empty string.
    ''' </summary>
    Public Function ExtractVFormula(ByVal Index As Integer) As String
        ExtractVFormula = ""
        Try
            Dim sTemp As String
            sTemp = cEntryParser.ExtractVFormula(Index)
            If sTemp = "" Then
                sTemp = cExitParser.ExtractVFormula(Index)
            End If
            ExtractVFormula = sTemp
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function
End Class
