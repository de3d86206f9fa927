' Turns a formula written as text into a list of words and evaluates it against a price series,
' record by record, with a recursive-descent evaluator. SetFormula cleans up the spacing, inlines
' @name@ files and turns English comparison phrases into symbols; ConvertToWords then splits the
' last ';' segment into the 1-based Words array and checks that the brackets balance. Evaluate
' sets PriceData on a record, rewinds the word cursor, and descends Eval_exp, Eval_exp0 (AND/OR),
' eval_exp1 (comparisons), eval_exp2 (+ -), eval_exp3 (* /), eval_exp4 (MOD ^) and eval_exp5
' (brackets, functions, operands). These levels share Token and the GetToken cursor, so each one
' returns with Token on the first word it did not consume. RLevel and CalcRLevel record, for each
' nesting depth, whether values are really computed or only parsed past.
Option Strict Off
Option Explicit On

Imports System.Math
Imports Indicators
Imports SJVars

''' <summary>
''' An instance holds one formula at a time; AboutMe labels it in bracket-count errors and
''' ForceCalcAllLevels controls short-circuiting across every evaluation.
''' </summary>
Public Class clsParser
    ''' <summary>
    ''' The word being examined. Each evaluator level reads it on entry and calls GetToken before
    ''' descending, so on return it holds the first word that level did not use.
    ''' </summary>
    Private Token As String
    ''' <summary>
    ''' Checked before every debug log call; Eval_exp sets it back to False at the start of each
    ''' evaluation.
    ''' </summary>
    Private PrintDebug As Boolean
    Private CurrentExp As String = ""
    ''' <summary>
    ''' Cursor into Words. GetToken increments before reading, so 0 means "before the first word"
    ''' and is what Evaluate and the precalc routines reset it to.
    ''' </summary>
    Private CurrentWord As Integer
    ''' <summary>
    ''' Normalised upper-case text including every ';' segment; ExtractVFormula searches it and
    ''' Precalc tokenises it again.
    ''' </summary>
    Private mvarFormulaParsed As String = ""
    ''' <summary>
    ''' The formula exactly as passed in, kept for the case-insensitive "same formula" test in
    ''' SetFormula and the empty test in Evaluate.
    ''' </summary>
    Private mvarFormulaUnparsed As String = ""
    ''' <summary>
    ''' 1-based word list: AddWord increments the count before storing, so slot 0 is never filled.
    ''' Slots beyond mvarWordCount may still hold stale words, which the Word property hides.
    ''' </summary>
    Private Words() As String
    Private mvarWordCount As Integer
    ''' <summary>
    ''' Current nesting depth of AND/OR chains and brackets; Eval_exp starts it at 1 and every level
    ''' that raises it lowers it again on the way out.
    ''' </summary>
    Private RLevel As Integer
    ''' <summary>
    ''' Per-depth flag saying whether values at that depth are computed. A False entry makes
    ''' comparisons return False and operands Nothing while the words are still consumed. It holds
    ''' depths 0 to 200.
    ''' </summary>
    Private CalcRLevel(200) As Boolean
    ''' <summary>
    ''' While True, which is the default and is forced during precalculation, AND/OR never skip
    ''' evaluating their right-hand side.
    ''' </summary>
    Public ForceCalcAllLevels As Boolean = True

    'Precalc arrays
    Private PriceData As clsPriceData

    ''' <summary>
    ''' This and the per-indicator arrays below are indexed by word position. ConvertToWords sizes
    ''' them to the word count, and ResetVariables sets them back to Nothing.
    ''' </summary>
    Private EmaPrevious() As Double

    ''' <summary>
    ''' For each CALC function word index, holds the series that Precalc computed for it (the SMA,
    ''' EMA or RSI result object).
    ''' </summary>
    Private PrecalcArrays() As Object

    Private SMAArrays()() As Double
    Private SMAArrayInitialised() As Boolean
    Private SMAIndex() As Integer
    Private SMACount() As Integer
    Private SMASum() As Double

    Private WMAArrays()() As Double
    Private WMAArrayInitialised() As Boolean
    Private WMAIndex() As Integer
    Private WMACount() As Integer

    Private SDArrays()() As Double
    Private SDArrayInitialised() As Boolean
    Private SDIndex() As Integer
    Private SDCount() As Integer

    Private LSQRArrays()() As Double
    Private LSQRArrayInitialised() As Boolean
    Private LSQRIndex() As Integer
    Private LSQRCount() As Integer

    Private RSIArrays()() As Double
    Private RSIArrayInitialised() As Boolean
    Private RSIIndex() As Integer
    Private RSICount() As Integer

    ''' <summary>
    ''' Zeroed by Evaluate. When either one is non-zero, eval_exp5 evaluates operands at
    ''' CurrentRecord minus both offsets instead of at the current record.
    ''' </summary>
    Private SumOffset As Integer
    Private MBarOffset As Integer

    ''' <summary>
    ''' Set by the constructor and prefixed to the bracket-mismatch messages so the user can tell
    ''' which formula failed.
    ''' </summary>
    Public AboutMe As String
    ''' <summary>
    ''' Set by Precalc and cleared by ResetVariables.
    ''' </summary>
    Private DonePrecalc As Boolean
    ''' <summary>
    ''' Indicator calculators reused by PrecalcSMA, PrecalcEMA and PrecalcRSI. Each one keeps its
    ''' last result (SMA, EMA, RSI), which is read right after a successful Calc call.
    ''' </summary>
    Private cSMA As New Indicators.clsSMA
    Private cEMA As New Indicators.clsEMA
    Private cROC As New Indicators.clsROC
    Private cRSI_A As New Indicators.clsRSIAvg
    Private cRSI_C As New Indicators.clsRSICalc

    ''' <summary>
    ''' Only the count is reset; the old strings stay in Words, but the Word property returns "" for
    ''' any index above the count, so they are never seen.
    ''' </summary>
    Private Sub ClearAll()
        WordCount = 0
    End Sub

    ''' <summary>
    ''' Each word is upper-cased, trimmed and passed through Translate before it is stored at the
    ''' next 1-based slot.
    ''' </summary>
    Private Sub AddWord(ByVal WordToAdd As String)
        WordToAdd = WordToAdd.ToUpper.Trim
        mvarWordCount += 1
        Try
            ' Length is the upper bound plus one. With the initial ReDim Words(100), the 101st
            ' word finds 101 >= 101 and grows the array to upper bound 121 before storing.
            If mvarWordCount >= Words.Length Then
                ReDim Preserve Words(Words.Length + 20)
            End If
            Words(mvarWordCount) = Translate(WordToAdd)
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Sub

    ''' <summary>
    ''' Releases every per-word cache and clears DonePrecalc. The word list itself is kept, so the
    ''' arrays stay Nothing until ConvertToWords runs again.
    ''' </summary>
    Public Sub ResetVariables()
        DonePrecalc = False
        Try
            EmaPrevious = Nothing
            SMAArrays = Nothing
            SMAArrayInitialised = Nothing
            SMAIndex = Nothing
            SMASum = Nothing
            SMACount = Nothing
            WMAArrays = Nothing
            WMAArrayInitialised = Nothing
            WMAIndex = Nothing
            WMACount = Nothing
            SDArrays = Nothing
            SDArrayInitialised = Nothing
            SDIndex = Nothing
            SDCount = Nothing
            LSQRArrays = Nothing
            LSQRArrayInitialised = Nothing
            LSQRIndex = Nothing
            LSQRCount = Nothing
            RSIArrays = Nothing
            RSIArrayInitialised = Nothing
            RSIIndex = Nothing
            RSICount = Nothing
            PrecalcArrays = Nothing
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces English comparison and arithmetic phrases with operator symbols, ignoring case.
    ''' Each phrase must have a space on both sides, so a phrase at the very start or end of the
    ''' text is left alone. If an exception occurs, the input comes back unchanged because the
    ''' function value is set first.
    ''' </summary>
    Private Function ConvertLanguageToSymbols(ByVal ASentence As String) As String
        ConvertLanguageToSymbols = ASentence
        Try
            ' The order matters: a longer phrase is replaced before any shorter phrase it
            ' contains. For example, "CLOSE IS GREATER THAN OR EQUAL TO 5" becomes "CLOSE >= 5" at
            ' the " IS GREATER THAN OR EQUAL TO " step, before " GREATER THAN " or " IS " could
            ' break it up.
            ASentence = Replace(ASentence, " IS LOWER THAN ", " < ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " IS HIGHER THAN ", " > ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " LOWER THAN ", " < ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " HIGHER THAN ", " > ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " IS GREATER THAN OR EQUAL TO ", " >= ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " IS LESS THAN OR EQUAL TO ", " <= ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " GREATER THAN OR EQUAL TO ", " >= ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " LESS THAN OR EQUAL TO ", " <= ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " IS EQUAL TO OR GREATER THAN ", " >= ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " IS EQUAL TO OR LESS THAN ", " <= ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " EQUAL TO OR GREATER THAN ", " >= ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " EQUAL TO OR LESS THAN ", " <= ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " IS EQUAL TO ", " = ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " IS NOT EQUAL TO ", " <> ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " NOT EQUAL TO ", " <> ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " EQUAL TO ", " = ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " DOES NOT EQUAL ", " <> ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " EQUALS ", " = ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " EQUAL ", " = ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " IS LESS THAN ", " < ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " IS GREATER THAN ", " > ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " LESS THAN ", " < ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " GREATER THAN ", " > ", , , CompareMethod.Text)
            ' " IS NOT " and then " IS " come after every longer "IS ..." phrase, so they only
            ' catch what is left, e.g. "A IS B" becomes "A = B".
            ASentence = Replace(ASentence, " IS NOT ", " <> ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " IS ", " = ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " TIMES ", " * ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " PLUS ", " + ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " DIVIDED BY ", " / ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " DIVIDED ", " / ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " MINUS ", " - ", , , CompareMethod.Text)
            ' "THEN USE" and "ELSE USE" are reduced to THEN and ELSE before any remaining " USE "
            ' is turned into THEN.
            ASentence = Replace(ASentence, " THEN USE ", " THEN ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " ELSE USE ", " ELSE ", , , CompareMethod.Text)
            ASentence = Replace(ASentence, " USE ", " THEN ", , , CompareMethod.Text)

            ConvertLanguageToSymbols = ASentence
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' Normalises the formula text and rebuilds the word list. Setting the same text again in any
    ''' letter case returns at once and keeps the current words.
    ''' </summary>
    Public Function SetFormula(ByVal NewFormula As String) As Boolean
        SetFormula = False
        If NewFormula Is Nothing Then NewFormula = ""
        Try
            If mvarFormulaUnparsed.ToLower = NewFormula.ToLower Then
                'Already parsed so no need to redo it
                Exit Function
            End If

            mvarFormulaParsed = ""
            mvarWordCount = 0
            ' The raw text is stored before the empty test, so a whitespace-only formula is
            ' remembered as given but ends up with zero words.
            mvarFormulaUnparsed = NewFormula

            NewFormula = UCase(Trim(NewFormula))

            ' A blank formula clears the word count, so Evaluate returns Nothing for it.
            If NewFormula = "" Then
                mvarFormulaParsed = ""
                ClearAll()
                Exit Function
            End If

            'Get text from any files in formula
            ReplaceWithFiles(NewFormula)

            ' CR and LF become spaces because ConvertToWords splits words on spaces only.
            mvarFormulaParsed = Replace(NewFormula, Chr(10), " ", , , CompareMethod.Binary)

            mvarFormulaParsed = Replace(mvarFormulaParsed, Chr(13), " ", , , CompareMethod.Binary)
            ' Spaces just inside brackets are removed so the bracket stays attached to its word,
            ' e.g. "( CLOSE )" becomes "(CLOSE)", which ConvertToWords then splits into "(",
            ' "CLOSE", ")".
            mvarFormulaParsed = Replace(mvarFormulaParsed, "( (", "((", , , CompareMethod.Binary)
            mvarFormulaParsed = Replace(mvarFormulaParsed, ") )", "))", , , CompareMethod.Binary)
            mvarFormulaParsed = Replace(mvarFormulaParsed, "( ", "(", , , CompareMethod.Binary)
            mvarFormulaParsed = Replace(mvarFormulaParsed, " )", ")", , , CompareMethod.Binary)

            ' A comparison right after ")" or "]", or right before "(" or "[", gets a space so it
            ' becomes its own word. A single < > = between plain names, as in "CLOSE>5", is not
            ' separated and stays one word.
            mvarFormulaParsed = Replace(mvarFormulaParsed, ")=", ") =", , , CompareMethod.Binary)
            mvarFormulaParsed = Replace(mvarFormulaParsed, ")>", ") >", , , CompareMethod.Binary)
            mvarFormulaParsed = Replace(mvarFormulaParsed, ")<", ") <", , , CompareMethod.Binary)

            mvarFormulaParsed = Replace(mvarFormulaParsed, "]=", "] =", , , CompareMethod.Binary)
            mvarFormulaParsed = Replace(mvarFormulaParsed, "]>", "] >", , , CompareMethod.Binary)
            mvarFormulaParsed = Replace(mvarFormulaParsed, "]<", "] <", , , CompareMethod.Binary)

            mvarFormulaParsed = Replace(mvarFormulaParsed, "=(", "= (", , , CompareMethod.Binary)
            mvarFormulaParsed = Replace(mvarFormulaParsed, ">(", "> (", , , CompareMethod.Binary)
            mvarFormulaParsed = Replace(mvarFormulaParsed, "<(", "< (", , , CompareMethod.Binary)

            mvarFormulaParsed = Replace(mvarFormulaParsed, "=[", "= [", , , CompareMethod.Binary)
            mvarFormulaParsed = Replace(mvarFormulaParsed, ">[", "> [", , , CompareMethod.Binary)
            mvarFormulaParsed = Replace(mvarFormulaParsed, "<[", "< [", , , CompareMethod.Binary)

            ' Split and reversed forms are made canonical first: "> =" and "=>" become ">=", "< ="
            ' and "=<" become "<=".
            mvarFormulaParsed = Replace(mvarFormulaParsed, "> =", ">=", , , CompareMethod.Binary)
            mvarFormulaParsed = Replace(mvarFormulaParsed, "< =", "<=", , , CompareMethod.Binary)
            mvarFormulaParsed = Replace(mvarFormulaParsed, "=<", "<=", , , CompareMethod.Binary)
            mvarFormulaParsed = Replace(mvarFormulaParsed, "=>", ">=", , , CompareMethod.Binary)

            ' The two-character operators are then padded with spaces, e.g. "A<>B" becomes "A <>
            ' B". "< >" is merged before the padding so it is caught too.
            mvarFormulaParsed = Replace(mvarFormulaParsed, ">=", " >= ", , , CompareMethod.Binary)
            mvarFormulaParsed = Replace(mvarFormulaParsed, "<=", " <= ", , , CompareMethod.Binary)
            mvarFormulaParsed = Replace(mvarFormulaParsed, "< >", "<>", , , CompareMethod.Binary)
            mvarFormulaParsed = Replace(mvarFormulaParsed, "<>", " <> ", , , CompareMethod.Binary)

            ' AND and OR are separated from a bracket next to them so they become separate words
            ' for Eval_exp0.
            mvarFormulaParsed = Replace(mvarFormulaParsed, "AND(", "AND (", , , CompareMethod.Binary)
            mvarFormulaParsed = Replace(mvarFormulaParsed, ")AND", ") AND", , , CompareMethod.Binary)

            mvarFormulaParsed = Replace(mvarFormulaParsed, "OR(", "OR (", , , CompareMethod.Binary)
            mvarFormulaParsed = Replace(mvarFormulaParsed, ")OR", ") OR", , , CompareMethod.Binary)

            ' A space before "[" is removed so an offset stays attached to its name ("CLOSE [2]"
            ' becomes "CLOSE[2]"), while commas become separate words for function arguments.
            mvarFormulaParsed = Replace(mvarFormulaParsed, " [", "[", , , CompareMethod.Binary)
            mvarFormulaParsed = Replace(mvarFormulaParsed, ",", " , ", , , CompareMethod.Binary)

            ConvertToWords(mvarFormulaParsed)
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    Public ReadOnly Property FormulaUnparsed() As String
        Get
            FormulaUnparsed = mvarFormulaUnparsed
        End Get
    End Property

    Public ReadOnly Property FormulaParsed() As String
        Get
            FormulaParsed = mvarFormulaParsed
        End Get
    End Property

    ''' <summary>
    ''' Returns "" for any index outside 1..mvarWordCount; GetToken relies on this to signal the end
    ''' of the formula. The setter writes without checking the range.
    ''' </summary>
    Private Property Word(ByVal Index As Integer) As String
        Get
            If Index > 0 And Index <= mvarWordCount Then
                Return Words(Index)
            End If
            Return ""
        End Get
        Set(ByVal Value As String)
            Words(Index) = Value
        End Set
    End Property


    Private Property WordCount() As Integer
        Get
            WordCount = mvarWordCount
        End Get
        Set(ByVal Val As Integer)
            mvarWordCount = Val
        End Set
    End Property

    ''' <summary>
    ''' Tokenises only the last ';' segment; earlier segments such as "V13: ...;" stay in the parsed
    ''' text for ExtractVFormula. A trailing ';' leaves an empty last segment and therefore zero
    ''' words.
    ''' </summary>
    Private Sub ConvertToWords(ByVal ParsedFormula As String)
        Const cIndicatorSplit As String = ";"

        Dim Found As Boolean, i As Integer, j As Integer, R As Integer, ClosedCount As Integer
        Dim StringCommand As String, ThisToken As String
        Dim Tokens() As String
        Try
            ' pick last string as formula
            Tokens = Split(ParsedFormula.ToUpper, cIndicatorSplit)

            If Tokens.Length = 0 Then
                StringCommand = ""
            Else
                StringCommand = Tokens(Tokens.Length - 1).Trim
            End If
            ' English phrases are converted after the split, so they only need to be converted in
            ' the segment that is evaluated.
            StringCommand = ConvertLanguageToSymbols(StringCommand)

            ' The count is reset so the new words are stored from slot 1 and overwrite the old
            ' ones.
            ClearAll()
            If StringCommand = "" Then Exit Sub

            ' Each pass takes the text up to the next space. When no space is left, Found is set
            ' and the loop ends once that final word has been handled.
            Do
                ThisToken = StringCommand
                If NextSpace(ThisToken) Then
                    ThisToken = Trim(Left(StringCommand, NextSpace(StringCommand) - 1))
                Else
                    Found = True
                End If

                ' count starting brackets
                While Left(ThisToken, 1) = "("
                    AddWord("(")
                    ThisToken = Mid(ThisToken, 2)
                    R += 1
                End While
                ' Trailing ")" characters are removed and counted in j; they are added as words
                ' only after the word itself (see the While j loop below).
                While Right(ThisToken, 1) = ")"
                    ThisToken = Left(ThisToken, Len(ThisToken) - 1)
                    j += 1
                End While
                ' A "(" inside the word splits it, e.g. "SMA(CLOSE)" gives trailing j = 1, then
                ' "SMA", "(", "CLOSE", then ")", with R and ClosedCount both 1. An empty part adds
                ' neither a word nor a bracket.
                If InStr(ThisToken, "(") > 0 Then
                    Dim TokenParts() As String = Split(ThisToken, "(")
                    For i = 0 To UBound(TokenParts)
                        If Trim(TokenParts(i)) <> "" Then
                            AddWord(Trim(TokenParts(i)))
                            If i < UBound(TokenParts) Then
                                AddWord("(")
                                R += 1
                            End If
                        End If
                    Next
                ElseIf InStr(ThisToken, ")") > 0 Then
                    ' Likewise, a ")" inside the word splits it, and each ")" placed between
                    ' non-empty parts counts as a closing bracket.
                    Dim TokenParts() As String = Split(ThisToken, ")")
                    For i = 0 To UBound(TokenParts)
                        If Trim(TokenParts(i)) <> "" Then
                            AddWord(Trim(TokenParts(i)))
                            If i < UBound(TokenParts) Then
                                AddWord(")")
                                ClosedCount += 1
                            End If
                        End If
                    Next
                Else
                    AddWord(ThisToken)
                End If

                ' Moves past the word just handled. After the final word there is no space, so the
                ' text is left as it is and the loop ends on Found.
                If NextSpace(StringCommand) Then
                    StringCommand = Trim(Mid(StringCommand, NextSpace(StringCommand) + 1))
                End If
                While j > 0
                    AddWord(")")
                    j -= 1
                    ClosedCount += 1
                End While
            Loop Until Found

            ' Raises error 23500 with both counts when the brackets do not balance. The Catch
            ' below raises it again with the same number and description.
            If R > ClosedCount Then
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, AboutMe & ": You have more opening brackets (" & R & ") than closing ones (" & ClosedCount & ")")
            ElseIf ClosedCount > R Then
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, AboutMe & ": You have more closing brackets (" & ClosedCount & ") than opening ones (" & R & ")")
            End If
            ' The per-word caches are sized to the word count so a word's index can be used
            ' directly as a subscript.
            If mvarWordCount > 0 Then
                ReDim EmaPrevious(WordCount)

                ReDim SMAArrays(WordCount)
                ReDim SMAArrayInitialised(WordCount)
                ReDim SMAIndex(WordCount)
                ReDim SMASum(WordCount)
                ReDim SMACount(WordCount)

                ReDim WMAArrays(WordCount)
                ReDim WMAArrayInitialised(WordCount)
                ReDim WMAIndex(WordCount)
                ReDim WMACount(WordCount)

                ReDim SDArrays(WordCount)
                ReDim SDArrayInitialised(WordCount)
                ReDim SDIndex(WordCount)
                ReDim SDCount(WordCount)

                ReDim LSQRArrays(WordCount)
                ReDim LSQRArrayInitialised(WordCount)
                ReDim LSQRIndex(WordCount)
                ReDim LSQRCount(WordCount)

                ReDim EmaPrevious(WordCount)

                ReDim RSIArrays(WordCount)
                ReDim RSIArrayInitialised(WordCount)
                ReDim RSIIndex(WordCount)
                ReDim RSICount(WordCount)
            End If

        Catch ex As Exception
            ' Every failure, including a bracket mismatch, is raised again with this method's name
            ' as the source so callers see where parsing failed.
            Err.Raise(Err.Number, System.Reflection.MethodBase.GetCurrentMethod.Name, Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Evaluates the formula at the price data's current record.
    ''' </summary>
    Public Function Evaluate(ByRef vPriceData As clsPriceData) As Object
        Try
            PriceData = vPriceData
            Return Evaluate(PriceData, PriceData.CurrentRecord)
        Catch ex As Exception
            Err.Raise(Err.Number, Err.Source, Err.Description)
        End Try
    End Function

    ''' <summary>
    ''' Evaluates at PriceIndex. It returns Nothing when there is no formula text or no words,
    ''' because the function value is never assigned on those paths.
    ''' </summary>
    Public Function Evaluate(ByRef vPriceData As clsPriceData, ByVal PriceIndex As Integer) As Object
        If mvarFormulaUnparsed = "" Then
            ' formula may have purposefully been cleared by reset files
            Exit Function 'We have no formula so all calculations should return 0
        End If
        Try
            PriceData = vPriceData

            ' The price data is moved to the requested record first, since EvaluateToken and
            ' FixedVariable read CurrentRecord.
            PriceData.SetCurrentPrice(PriceIndex)

            ' Rewinding the cursor to 0 makes the first GetToken return word 1; the offsets are
            ' cleared so operands read the current record.
            CurrentWord = 0
            SumOffset = 0
            MBarOffset = 0

            If mvarWordCount = 0 Then
                Exit Function
            End If
            Evaluate = Eval_exp()
        Catch ex As Exception
            ' Any failure is reported as error 23500 from "Evaluate" with the inner description.
            Err.Raise(23500, "Evaluate", Err.Description)
        End Try
    End Function

    Public Sub ForceCalc(ByVal ForceOrNot As Boolean)
        ForceCalcAllLevels = ForceOrNot
    End Sub

    ''' <summary>
    ''' Compares after passing both the stored word and the search text through Translate. The test
    ''' is a case-insensitive substring match, so a short name can match inside a longer word.
    ''' Errors are logged and give False.
    ''' </summary>
    Public Function Contains(ByVal WordToFind As String) As Boolean
        Dim i As Integer
        Contains = False
        Try
            For i = 1 To WordCount
                If InStr(1, Translate(Words(i)), Translate(WordToFind), CompareMethod.Text) > 0 Then
                    Contains = True
                    Exit Function
                End If
            Next
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try

    End Function

    ''' <summary>
    ''' Reads the first word (an empty one returns Nothing) and makes depth 1 always computed before
    ''' parsing the whole expression.
    ''' </summary>
    Private Function Eval_exp() As Object
        '<exp> ::= <exp1> {("OR" | "AND")}
        On Error GoTo ErrorHandler
        Token = GetToken()
        If Token = "" Then Exit Function
        CurrentExp = ""
        PrintDebug = False
        RLevel = 1
        CalcRLevel(1) = True
        Return Eval_exp0()
ErrorHandler:
        Err.Raise(23500, "", Err.Description)
        Exit Function
    End Function

    ''' <summary>
    ''' Evaluates one comparison, then any AND/OR chain at this level. The right-hand side is a
    ''' recursive call, so AND and OR have equal precedence and group from the right: "A AND B OR C"
    ''' is evaluated as A AND (B OR C).
    ''' </summary>
    Private Function Eval_exp0() As Object
        On Error GoTo ErrorHandler
        Dim Thisone As Object
        Dim Temp As Object, Temp2 As Object

        Thisone = Eval_exp1()

        Select Case Token
            Case "AND", "OR"
                'Process all AND or OR statements on same bracket level
                Dim Operation As String = Token
                While (Operation = "AND") Or (Operation = "OR")

                    ' The word after AND/OR must exist; a formula ending in AND or OR is a syntax
                    ' error.
                    Token = GetToken()
                    If Token = "" Then
                        sError("Remainder of formula missing after AND/OR")
                    End If
                    ' The right-hand side runs one depth deeper so its compute flag can be
                    ' switched off on its own.
                    RLevel = RLevel + 1
                    ' When short-circuiting is allowed, a False left of AND (or a True left of OR)
                    ' settles the result. In the outermost chain (RLevel 2) it returns at once;
                    ' deeper down the right-hand side is still parsed, so the cursor stays
                    ' correct, but with computation off.
                    If (Operation = "AND") And (Thisone = False) And (Not ForceCalcAllLevels) Then
                        'Golden rule - if we have a value and'd with False, the result is always false
                        'So we just exit here (If we're at the top level )
                        If RLevel = 2 Then Return False
                        CalcRLevel(RLevel) = False
                    ElseIf (Operation = "OR") And (Thisone = True) And (Not ForceCalcAllLevels) Then
                        'Golden rule - if we have a value or'd with True, the result is always true
                        'So we just exit here (If we're at the top level )
                        If RLevel = 2 Then Return True
                        CalcRLevel(RLevel) = False
                    Else
                        CalcRLevel(RLevel) = True
                    End If
                    Temp2 = Eval_exp0()

                    ' After the recursive call, Token holds the word that ended the right-hand
                    ' side. If that word is not AND/OR, the loop ends and Temp is returned.
                    RLevel = RLevel - 1

                    If Operation = "AND" Then
                        Temp = Thisone And Temp2
                    ElseIf Operation = "OR" Then
                        Temp = Thisone Or Temp2
                    End If
                    Operation = Token
                End While
                Return Temp
            ' These words may follow a complete expression: a closing bracket or offset, an
            ' argument comma, THEN/ELSE, or the end of the formula. Each one leaves Token for the
            ' caller to consume.
            Case ")"
                Return Thisone
            Case "]"
                Return Thisone
            Case ","
                Return Thisone
            Case "THEN"
                Return Thisone
            Case "ELSE"
                Return Thisone
            Case ""
                Return Thisone
            Case Else
                ' Any other word here is an error, e.g. "CLOSE 5" stops after CLOSE with Token
                ' "5".
                sError("Expected end of formula or AND/OR - got '" & Token & "'")
        End Select

        Exit Function
ErrorHandler:
        Err.Raise(23500, "", Err.Description)
    End Function

    ''' <summary>
    ''' Evaluates one arithmetic operand and, if a comparison operator follows, a second operand,
    ''' returning True or False. If either side is Nothing the result is False, so missing data
    ''' never satisfies a condition, not even "&lt;&gt;".
    ''' </summary>
    Private Function eval_exp1() As Object
        On Error GoTo ErrorHandler
        Dim Temp As Object, Temp2 As Object
        Dim Index As Integer, Temp3 As String
        Dim FOUND As Integer
        Temp = eval_exp2()

        Select Case Token
            Case ">"
                Token = GetToken()
                Temp2 = eval_exp2()
                ' this handles null values
                If Temp Is Nothing Or Temp2 Is Nothing Then Return False
                ' When computation is off at this depth, the comparison is parsed but always gives
                ' False.
                If CalcRLevel(RLevel) Then
                    If Temp > Temp2 Then
                        Return True
                    Else
                        eval_exp1 = False
                        Exit Function
                    End If
                End If
                Return False
            Case "<"
                Token = GetToken()
                Temp2 = eval_exp2()
                If Temp Is Nothing Or Temp2 Is Nothing Then Return False
                If CalcRLevel(RLevel) Then
                    If Temp < Temp2 Then
                        Return True
                    Else
                        Return False
                    End If
                End If
                Return False
            Case "="
                Token = GetToken()
                Temp2 = eval_exp2()
                If Temp Is Nothing Or Temp2 Is Nothing Then Return False
                If CalcRLevel(RLevel) Then
                    ' After an exact match fails, wildcards in the right-hand value are applied. A
                    ' "*" at position p cuts both sides to their first p-1 characters, so
                    ' "1234567" = "123*" becomes "123" = "123" and is True.
                    If Temp = Temp2 Then Return True
                    'Special code to return true if one number matches in any index. 
                    'e.g. "123*4567" should return True if 1234567 is entered as a formula
                    FOUND = InStr(Temp2, "*")
                    If FOUND Then
                        Temp = Left(Temp, FOUND - 1)
                        Temp2 = Left(Temp2, FOUND - 1)
                    End If
                    ' Each "?" in the right-hand value takes the character at the same position in
                    ' the left value, so "ABC" = "A?C" becomes "ABC" = "ABC". A "?" beyond the
                    ' length of the left value stops the loop and the values stay different.
                    Index = InStr(Temp2, "?")
                    While Index <> 0
                        If Index <= Len(Temp) Then
                            Temp3 = Temp2
                            Mid(Temp3, Index, 1) = Mid(Temp, Index, 1)
                            Temp2 = Temp3
                            Index = InStr(Temp2, "?")
                        Else
                            Index = 0
                        End If
                    End While
                    If Temp = Temp2 Then Return True
                End If
                Return False
            Case "<>"
                Token = GetToken()
                Temp2 = eval_exp2()
                If Temp Is Nothing Or Temp2 Is Nothing Then Return False
                If CalcRLevel(RLevel) Then
                    ' "<>" uses the same wildcard rewriting, so "ABC" <> "A?C" is False.
                    If Temp = Temp2 Then Return False
                    'Apply the same * and ? wildcards as for "="
                    FOUND = InStr(Temp2, "*")
                    If FOUND Then
                        Temp = Left(Temp, FOUND - 1)
                        Temp2 = Left(Temp2, FOUND - 1)
                    End If
                    Index = InStr(Temp2, "?")
                    While Index <> 0
                        If Index <= Len(Temp) Then
                            Temp3 = Temp2
                            Mid(Temp3, Index, 1) = Mid(Temp, Index, 1)
                            Temp2 = Temp3
                            Index = InStr(Temp2, "?")
                        Else
                            Index = 0
                        End If
                    End While
                    If Temp <> Temp2 Then Return True
                End If
                Return False
            Case "<="
                Token = GetToken()
                Temp2 = eval_exp2()
                If Temp Is Nothing Or Temp2 Is Nothing Then Return False
                If CalcRLevel(RLevel) Then
                    If Temp <= Temp2 Then Return True
                End If
                Return False
            Case ">="
                Token = GetToken()
                Temp2 = eval_exp2()
                If Temp Is Nothing Or Temp2 Is Nothing Then Return False
                If CalcRLevel(RLevel) Then
                    If Temp >= Temp2 Then Return True
                End If
                Return False
            ' With no comparison operator, the operand value itself is returned, with Nothing
            ' turned into 0, so a formula made of a single expression yields a number.
            Case Else
                ' This is a bodge because I can't work out why formulas like 
                ' "AVCOST>400,COKIN>100,DEBTEQUITY<50;" leave the final statement off at the moment
                If Temp Is Nothing Then Temp = 0
                Return Temp
        End Select
        Return False

ErrorHandler:
        Err.Raise(23500, "", Err.Description)
    End Function

    ''' <summary>
    ''' Handles + and - from left to right: "10 - 3 - 2" starts with 10, subtracts 3 to get 7, then
    ''' reads the next "-" and subtracts 2 to get 5.
    ''' </summary>
    Private Function eval_exp2() As Object
        ' is only called by eval_exp1, but handles + and - stuff
        On Error GoTo ErrorHandler
        Dim Temp As Object, Temp2 As Object

        Temp = eval_exp3()
        eval_exp2 = Temp

        Select Case Token
            Case "+", "-"
                Dim Operation As String = Token
                While Operation = "+" Or Operation = "-"
                    Token = GetToken()
                    Temp2 = eval_exp3()
                    ' If the first operand or the newly read operand is Nothing, the running
                    ' result becomes Nothing at this step; at a depth that is not computed, it
                    ' becomes 0.
                    If Temp Is Nothing Or Temp2 Is Nothing Then
                        eval_exp2 = Nothing
                    ElseIf CalcRLevel(RLevel) Then
                        If Operation = "+" Then
                            eval_exp2 += Temp2
                        Else
                            eval_exp2 -= Temp2
                        End If
                    Else
                        eval_exp2 = 0
                    End If
                    Operation = Token
                End While
                Exit Function
            Case Else
                Return Temp
        End Select
        Exit Function
ErrorHandler:
        Err.Raise(23500, "", Err.Description)
    End Function

    ''' <summary>
    ''' Handles * and / from left to right, using the same Nothing and not-computed rules as
    ''' eval_exp2; each operand comes from eval_exp4, so MOD and ^ bind more tightly.
    ''' </summary>
    Private Function eval_exp3() As Object
        ' ensures that *, and / are done in the correct order
        ' i.e. DEBTEQUITY * 2930 + 1840

        On Error GoTo ErrorHandler
        Dim Temp As Object, Temp2 As Object

        Temp = eval_exp4()

        eval_exp3 = Temp

        Select Case Token
            Case "*", "/"
                Dim Operation As String = Token
                While Operation = "*" Or Operation = "/"
                    Token = GetToken()
                    Temp2 = eval_exp4()
                    If Temp Is Nothing Or Temp2 Is Nothing Then
                        eval_exp3 = Nothing
                    ElseIf CalcRLevel(RLevel) Then
                        '.0001 delta avoids / by zero error in calculations
                        'When using numbers directly rather than formulas the value
                        'is too small to be noticed if they wanted 0
                        If Operation = "*" Then
                            eval_exp3 *= Temp2
                        Else
                            ' A zero divisor is replaced by 0.0001, so 5 / 0 gives 50000 instead
                            ' of raising an error.
                            If Temp2 = 0 Then Temp2 = 0.0001
                            eval_exp3 /= Temp2
                        End If
                    Else
                        eval_exp3 = 0
                    End If
                    Operation = Token
                End While
                Exit Function
            Case Else
                Return Temp
        End Select
        Exit Function
ErrorHandler:
        Err.Raise(23500, "", Err.Description)
    End Function

    ''' <summary>
    ''' Handles MOD and ^. The right operand is a recursive call, so both group from the right: "2 ^
    ''' 3 ^ 2" is 2 ^ 9 = 512, and "7 MOD 3 ^ 2" is 7 MOD 9 = 7.
    ''' </summary>
    Private Function eval_exp4() As Object
        'Handles ^ and MOD
        On Error GoTo ErrorHandler
        Dim Temp As Object, Temp2 As Object, Temp3 As Object
        Temp = eval_exp5()

        Select Case Token
            Case "MOD"
                Token = GetToken()
                Temp2 = eval_exp4()
                ' A missing left value gives Nothing; otherwise a zero divisor gives 0, and 7 MOD
                ' 3 gives 1. A depth that is not computed gives 0.
                If Temp Is Nothing Then
                    Return Nothing
                ElseIf Temp2 = 0 Then
                    'Unlike eval_exp3, a value modulo 0 gives 0
                    Return 0
                ElseIf CalcRLevel(RLevel) Then
                    Return Temp Mod Temp2
                End If
                Return 0
            Case "^"
                Token = GetToken()
                Temp2 = eval_exp4()
                Temp3 = Temp
                If Temp Is Nothing Then
                    Return Nothing
                ElseIf CalcRLevel(RLevel) Then
                    ' An exponent of 0 gives 1 before "^" is applied at all.
                    If Temp2 = 0 Then Return 1
                    Return Temp3 ^ Temp2
                End If
                Return 0
            Case Else
                Return Temp
        End Select
        Exit Function
ErrorHandler:
        Err.Raise(23500, "", Err.Description)
    End Function

    ''' <summary>
    ''' Handles one primary: a bracketed sub-expression, a function word, or an operand. It advances
    ''' Token past everything it uses.
    ''' </summary>
    Private Function eval_exp5() As Object
        'This does the actual work of processing the function. All other functions
        'just calculate the order of events
        On Error GoTo ErrorHandler
        Eval_exp5 = Nothing
        Dim PAR(5) As Double

        Select Case Token
            ' A bracket opens a new depth that inherits the enclosing compute flag. After the
            ' inner expression, a comma is left in place for the argument parser; otherwise a ")"
            ' or the end of the formula is required and then consumed.
            Case "("
                Token = GetToken()
                RLevel = RLevel + 1
                CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                Eval_exp5 = Eval_exp0()
                RLevel = RLevel - 1
                If Token = "," Then
                    ' dont look for a bracket because this will be done in the UDI function
                    GoTo Exit_First_Select
                ElseIf (Token <> ")") And (Token <> "") Then
                    sError("Missing close bracket")
                End If
                Token = GetToken()

            Case "PRECALC"
                GoTo Exit_First_Select

            ' Each of these function words raises error 23500 with a message that the word is not
            ' available here.
            Case "WITHIN"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")

            Case "ROC"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")

            Case "ROUND"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")

            Case "PERCENT"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")

            Case "CALCEMA"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")

            Case "CALCSMA"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")

            Case "CALCWMA"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")

            Case "STDDEV"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")

            Case "CALCLSQR"
                GoTo Exit_First_Select

            Case "CALCLSQR"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")

            Case "INC", "INCREASING", "DEC", "DECREASING"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")

            Case "ABS"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
            Case "LOG"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
            Case "SQR"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
            Case "EXP"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, "EXP is only available in FCharts PRO")
            Case "COS"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")
            Case "SIN"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")

            ' TAN and DEG apply to the next primary only, so "TAN X + 1" is tan(X) + 1 while "TAN
            ' (X + 1)" covers the whole bracket. The inner call runs one depth deeper, inheriting
            ' the compute flag.
            Case "TAN"
                Token = GetToken()
                RLevel = RLevel + 1
                CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                Eval_exp5 = eval_exp5()
                ' Math.Tan takes radians; a missing argument stays Nothing.
                If Eval_exp5 IsNot Nothing Then Eval_exp5 = Math.Tan(Eval_exp5)
                RLevel = RLevel - 1

            Case "DEG"
                Token = GetToken()
                RLevel = RLevel + 1
                CalcRLevel(RLevel) = CalcRLevel(RLevel - 1)
                Eval_exp5 = eval_exp5()
                ' Converts radians to degrees, e.g. an argument of Math.PI gives 180.
                If Eval_exp5 IsNot Nothing Then Eval_exp5 = Eval_exp5 * 180 / Math.PI
                RLevel = RLevel - 1

            Case "RAD"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")

            Case "IF"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")

            Case "COS"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")

            Case "MAX"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")

            Case "MIN"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")

            Case "SUM"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")

            Case "MULTIBAR"
                Err.Raise(23500, System.Reflection.MethodBase.GetCurrentMethod.Name, Token & " is only available in FCharts PRO")

            Case Else
                ' The operand is looked up either at the current record or, when SumOffset or
                ' MBarOffset is set, at the record that many bars earlier.
                If CalcRLevel(RLevel) Then
                    If (SumOffset <> 0) Or (MBarOffset <> 0) Then
                        Eval_exp5 = EvaluateToken(PriceData.CurrentRecord - SumOffset - MBarOffset)
                    Else
                        Eval_exp5 = EvaluateToken()
                    End If
                Else


                    ' At a depth that is not computed, the operand is skipped; a leading PREVIOUS
                    ' also consumes the word it modifies, so both are passed over and the result
                    ' is Nothing.
                    If Token = "PREVIOUS" Then Token = GetToken()

                    If InStr(Token, "/") Then
                        Eval_exp5 = DateValue(Token)
                    End If

                    Eval_exp5 = Nothing
                End If

                ' Moves past the operand so the operator levels above see the next word.
                Token = GetToken()
        End Select

Exit_First_Select:

        ' When debug output is on, the value of each primary is logged with the date of the
        ' current record.
        If PrintDebug Then
            clsShared.cLog.AddDebug("Eval_exp5 = " & Eval_exp5 & " on " & Format(PriceData.DateOfTrade(PriceData.CurrentRecord), "dd/MM/yyyy"))
        End If

        Exit Function

ErrorHandler:
        ' Error 23505 (from EvaluateToken, for a negative record or an unset C1/C2) makes the
        ' primary Nothing; Resume Next continues after the failing lookup, so GetToken still moves
        ' past the operand.
        If Err.Number = 23505 Then
            eval_exp5 = Nothing
            Resume Next
        End If

        ' Ignore overflow errors
        If Err.Number = 6 Then 'overflow
            Resume Next
        End If

        Err.Raise(23500, "", Err.Description)
    End Function

    ''' <summary>
    ''' Advances the cursor and returns the word there, or "" once past the last word. The debug log
    ''' shows the word that was just consumed.
    ''' </summary>
    Private Function GetToken() As String
        On Error GoTo Errorhandler
        CurrentWord += 1
        GetToken = Word(CurrentWord)
        If PrintDebug Then
            If CurrentWord > 1 Then clsShared.cLog.AddDebug("GetToken$ = '" & Word(CurrentWord - 1) & "'")
        End If
        Exit Function
Errorhandler:
        Err.Raise(Err.Number, System.Reflection.MethodBase.GetCurrentMethod.Name, Err.Description)
        Exit Function
    End Function

    ''' <summary>
    ''' Resolves the current Token to a value at PriceIndex. It tries, in order: price data by name,
    ''' fixed company fields, quoted strings, special bracket forms, dates, C1_/C2_ fields, and
    ''' finally a number. Nothing means no value.
    ''' </summary>
    Private Function EvaluateToken(Optional ByVal PriceIndex As Integer = 0) As Object
        Dim UseCurrentPrice As Boolean
        On Error GoTo ErrorHandler
        Dim PrevOffset As Integer = 0

        ' An index of 0 means "the current record", so a request for record 0 itself also lands on
        ' the current record.
        If PriceIndex = 0 Then
            PriceIndex = PriceData.CurrentRecord
        End If

        EvaluateToken = Nothing

        ' A negative index raises 23505, which callers turn into a Nothing operand; an index past
        ' the end is clamped to the last record.
        If PriceIndex < 0 Then
            Err.Raise(23505)
        End If

        If PriceIndex > PriceData.AbsoluteLastRecord Then
            PriceIndex = PriceData.AbsoluteLastRecord
        End If

        ' PREVIOUS consumes the next word and evaluates it one record earlier; "PREVIOUS PREVIOUS
        ' CLOSE" recurses twice and reads two records back.
        If Token = "PREVIOUS" Then
            'Get next word
            Token = GetToken()
            If PriceIndex = 0 Then
                EvaluateToken = Nothing
            Else
                EvaluateToken = EvaluateToken(PriceIndex - 1)
            End If

        Else
            ' first look the value up in the price data
            EvaluateToken = PriceData.GetValueByName(PriceIndex, Token)
        End If

        If EvaluateToken Is Nothing Then
            ' Fixed fields are consulted only when the price data has no value of that name, so a
            ' price field with the same name takes priority.
            EvaluateToken = FixedVariable(Token)
        End If

        If EvaluateToken Is Nothing Then

            Dim Start As String
            Dim GoBack As Integer
            Dim BracketPos As Integer
            Dim BracketOffset As String

            ' check for string constants
            If Token.StartsWith("'") Then
                If Token.EndsWith("'") Then
                    EvaluateToken = Mid(Token, 2, Len(Token) - 2)
                End If
            ElseIf Token.StartsWith("INWATCH[", StringComparison.CurrentCultureIgnoreCase) Then
                EvaluateToken = ReadWatch()
            ElseIf Token.StartsWith("ININDEX[", StringComparison.CurrentCultureIgnoreCase) Then
                EvaluateToken = ReadIndex()

            ElseIf Token.StartsWith("CLOSEOF[", StringComparison.CurrentCultureIgnoreCase) Then
                ' syntax is CLOSEOF[WBC.ax][2]
                Dim N As Integer = ExtractIndex(Token)
                ' N comes from the second bracket pair, so CLOSEOF[ABC][2] at record 50 asks
                ' OtherTickerValue for record 48's date in the other ticker.
                EvaluateToken = OtherTickerValue("CLOSEPRICE", PriceData.CurrentRecord - N)

            ElseIf Token.StartsWith("OPENOF[", StringComparison.CurrentCultureIgnoreCase) Then
                ' syntax is OPENOF[WBC.ax][2]
                Dim N As Integer = ExtractIndex(Token)
                EvaluateToken = OtherTickerValue("OPENPRICE", PriceData.CurrentRecord - N)


            ElseIf Token.StartsWith("HIGHOF[", StringComparison.CurrentCultureIgnoreCase) Then
                ' syntax is HIGHOF[WBC.ax][2]
                Dim N As Integer = ExtractIndex(Token)
                EvaluateToken = OtherTickerValue("HIGHPRICE", PriceData.CurrentRecord - N)


            ElseIf Token.StartsWith("LOWOF[", StringComparison.CurrentCultureIgnoreCase) Then
                ' syntax is LOWOF[WBC.ax][2]
                Dim N As Integer = ExtractIndex(Token)
                EvaluateToken = OtherTickerValue("LOWPRICE", PriceData.CurrentRecord - N)


            ElseIf Token.StartsWith("VOLUMEOF[", StringComparison.CurrentCultureIgnoreCase) Then
                ' syntax is VOLUMEOF[WBC.ax][2]
                Dim N As Integer = ExtractIndex(Token)
                EvaluateToken = OtherTickerValue("VOLUME", PriceData.CurrentRecord - N)

            ElseIf Token.StartsWith("OTHER_", StringComparison.CurrentCultureIgnoreCase) Then
                ' syntax is OTHER_CBA[2].OPENPRICE, read as OPENPRICE[CBA] two records back
                Dim N As Integer = Val(Mid(Token, InStr(Token, "[") + 1))
                Token = Mid(Token, InStr(Token, "].") + 2) & "[" & Mid(Token, 7, InStr(Token, "[") - 7) & "]"
                EvaluateToken = OtherTickerValue(Token, PriceData.CurrentRecord - N)

            ElseIf Token.EndsWith("]") Then ' use .Endswith because c1 and c2 can point at .Startswith("C1DONE[ ...
                'Is referring to another record eg LATESTPRICE[4]

                BracketPos = InStr(Token, "[")
                Start = Mid$(Token, BracketPos + 1)
                Start = Left$(Start, Len(Start) - 1)
                BracketOffset = ""

                ' A "+" or "-" after the first character splits off an extra offset: "C1+3" gives
                ' Start "C1" and "3", "C1-2" gives "C1" and "-2". A leading sign is kept as part
                ' of Start.
                If InStr(Start, "+") > 1 Then
                    BracketOffset = Mid(Start, InStr(Start, "+") + 1) ' ie the +3 in lastprice+3
                    Start = Left(Start, InStr(Start, "+") - 1)
                ElseIf InStr(Start, "-") > 1 Then
                    BracketOffset = Mid(Start, InStr(Start, "-"))
                    Start = Left(Start, InStr(Start, "-") - 1)
                End If

                Select Case Start
                    Case "C1" ' relating to the c1,c2,c3,c4 fields 
                        ' For C1/C2 the offset is measured from that stored record: with
                        ' CurrentRecord 100, C1Price 90 and "+3", PrevOffset is 13, so evaluating
                        ' at record 100 reads record 87. A C1/C2 value of 0 or less gives -1.
                        If PriceData.C1Price > 0 Then
                            GoBack = PriceData.C1Price
                            PrevOffset = PriceData.CurrentRecord - GoBack + Val(BracketOffset)
                        Else
                            PrevOffset = -1
                        End If
                    Case "C2" ' relating to the c1,c2,c3,c4 fields 
                        If PriceData.C2Price > 0 Then
                            GoBack = PriceData.C2Price
                            PrevOffset = PriceData.CurrentRecord - GoBack + Val(BracketOffset)
                        Else
                            PrevOffset = -1
                        End If

                    ' These names ignore PriceIndex and read the value at the current record.
                    Case "RECORDCOUNT", "LAST", "LASTRECORD", "LATESTPRICE"
                        PrevOffset = 0
                        UseCurrentPrice = True

                    Case Else
                        ' YEARAGO becomes the short date 365 days before the current record's
                        ' date, then goes down the date branch below.
                        If Start = "YEARAGO" Then
                            Start = clsShared.cDateSubs.ShortFormatDate(PriceData.DateOfTrade(PriceData.CurrentRecord).Subtract(New TimeSpan(365, 0, 0, 0)))
                        End If

                        ' The last character of Start selects UDI1 to UDI9, and that UDI's value
                        ' at PriceIndex is the offset.
                        If Left(Start, 3) = "UDI" Then
                            ' use user defined index. For money flow formula
                            Start = Trim(Start)
                            'Get last digit
                            Dim J As Integer = Val(Right(Start, 1))
                            PrevOffset = Val(CStr(PriceData.UDI("UDI" & J, PriceIndex)))

                        ElseIf Left(Start, 1) = "@" Then
                            ' pick value from price data X prices ago
                            Start = Trim(Start)
                            GoBack = Val(Mid(Start, 2))
                            PrevOffset = PriceData.CurrentRecord - GoBack
                        ElseIf IsDate(Start) Then
                            ' pick a value from (or nearest) a date
                            GoBack = PriceData.SeekDateOrFirstLower(DateValue(Start))

                            ' Every branch except a zero seek result gives CurrentRecord - GoBack,
                            ' so the read lands on the record found for that date. A seek result
                            ' of 0 falls back to the record CurrentRecord - 1 bars back, which is
                            ' record 1.
                            If GoBack = 0 Then
                                PrevOffset = PriceData.CurrentRecord - 1
                            ElseIf GoBack > PriceData.CurrentRecord Then
                                PrevOffset = PriceData.CurrentRecord - GoBack
                            ElseIf PriceData.DateOfTrade(GoBack) < DateValue(Start) Then
                                PrevOffset = PriceData.CurrentRecord - GoBack
                            ElseIf GoBack = PriceData.CurrentRecord Then
                                PrevOffset = 0
                            Else
                                PrevOffset = PriceData.CurrentRecord - GoBack
                            End If

                        Else
                            ' A plain number is the count of records back, e.g. CLOSE[2] at record
                            ' 100 reads record 98. A value of 0, or non-numeric text, is rejected
                            ' with error 23500.
                            PrevOffset = Val(Start)

                            ' Alert users with a syntax error if the value inside the [ ]
                            ' is not a number and is not a keyword.
                            If PrevOffset = 0 Then
                                Err.Raise(23500, , "Value inside [ ] must be C1-C4, LAST, a date or a number")
                            End If
                        End If
                End Select

                ' The bracket part is removed so Token is the bare name that the lookups below
                ' use.
                Token = Left(Token, BracketPos - 1)
                ' Doesn't check if the indicators are missing because they are set to 0
                If PrevOffset > PriceData.LongestPeriod Then
                    PriceData.LongestPeriod = PrevOffset
                End If

                ' HIGHEST_/LOWEST_/LOWESTWITHZERO_ prefixes name a field after the first "_" and
                ' pass PriceIndex and the offset to the price data's range functions.
                ' "LOWESTWITHZERO_" does not start with "LOWEST_", so the two tests do not
                ' overlap.
                If Token.StartsWith("HIGHEST_", StringComparison.CurrentCultureIgnoreCase) Then
                    Token = Translate(Mid(Token, InStr(Token, "_") + 1))
                    EvaluateToken = PriceData.HighestInPeriod(Token, PriceIndex, PrevOffset)
                ElseIf Token.StartsWith("LOWEST_", StringComparison.CurrentCultureIgnoreCase) Then
                    Token = Translate(Mid(Token, InStr(Token, "_") + 1))
                    EvaluateToken = PriceData.LowestInPeriod(Token, PriceIndex, PrevOffset)
                ElseIf Token.StartsWith("LOWESTWITHZERO_", StringComparison.CurrentCultureIgnoreCase) Then
                    Token = Translate(Mid(Token, InStr(Token, "_") + 1))
                    EvaluateToken = PriceData.LowestWithZero(Token, PriceIndex, PrevOffset)
                ElseIf UseCurrentPrice Then
                    Token = Translate(Token)
                    EvaluateToken = EvaluateToken(PriceData.CurrentRecord)
                Else
                    Token = Translate(Token)
                    ' Otherwise the bare name is evaluated again, recursively, at PriceIndex -
                    ' PrevOffset; a result below zero raises 23505 and the operand becomes
                    ' Nothing.
                    EvaluateToken = EvaluateToken(PriceIndex - PrevOffset)
                End If
            ElseIf InStr(Token, "/") Then
                EvaluateToken = DateValue(Token)

                ' C1,C2 and C1_...,C2_... and DONE
            ElseIf Token.StartsWith("C1_", StringComparison.CurrentCultureIgnoreCase) Then

                ' C1_name and C2_name read the named field at the record stored in
                ' C1Price/C2Price. When that value is 0, error 23505 makes the whole operand
                ' Nothing.
                If PriceData.C1Price Then
                    Token = Translate(Mid(Token, InStr(Token, "_") + 1))
                    EvaluateToken = EvaluateToken(PriceData.C1Price)
                Else
                    EvaluateToken = Nothing
                    Err.Raise(23505) ' return nulls from C1 and C2 if they are not yet calculated - then skip performing the syntax
                End If

            ElseIf Token.StartsWith("C2_", StringComparison.CurrentCultureIgnoreCase) Then

                If PriceData.C2Price Then
                    Token = Translate(Mid(Token, InStr(Token, "_") + 1))
                    EvaluateToken = EvaluateToken(PriceData.C2Price)
                Else
                    EvaluateToken = Nothing
                    Err.Raise(23505)
                End If
            ElseIf Token.Contains(":") Then
                ' It's a udi being run from findformula - so it's not an indicator but needs to be passed to functions like strength
                EvaluateToken = Token
            End If
        End If

        ' Now try it as a number
        If EvaluateToken Is Nothing Then
            ' Val returns 0 for text that is not a number. A 0 result is kept only when the token
            ' starts with "0" (or is empty), so "0" gives 0 while "ABC" gives Nothing.
            EvaluateToken = Val(Token)
            ' but Val("ABC") returns 0
            If EvaluateToken = 0 Then
                If Len(Token) >= 1 Then '"It's maybe not a number"
                    If Left(Token, 1) <> "0" Then
                        EvaluateToken = Nothing
                    End If
                End If
            End If
        End If

        If PrintDebug Then
            clsShared.cLog.AddDebug(Token & "(" & PriceIndex & ") = " & EvaluateToken)
        End If

        Exit Function

ErrorHandler:
        ' An empty Token means the formula ended where an operand was expected; the message names
        ' the preceding word.
        If Token = "" Then Err.Raise(Err.Number, "EvaluateToken", "Missing variable after " & Words(CurrentWord - 1))

        ' Error 5 is logged and execution resumes after the failing statement. Error 23505 passes
        ' up unchanged for eval_exp5 to absorb. Other errors are reported as "Error parsing" with
        ' either their own description or "Unknown variable", depending on whether the description
        ' mentions OBJECT.
        If Err.Number = 5 Then clsShared.cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod) : Resume Next 'invalid parameter - convert text to number
        If Err.Number = 23505 Then
            Err.Raise(23505)
        ElseIf InStr(1, Err.Description, "OBJECT", vbTextCompare) = 0 Then
            'Not a database error, so say it's an invalid variable
            Err.Raise(Err.Number, "EvaluateToken", "Error parsing " & Token & vbCr & Err.Description & vbCr)
        Else
            Err.Raise(Err.Number, "EvaluateToken", "Error parsing " & Token & vbCr & "Unknown variable")
        End If
        Resume
        Exit Function

    End Function

    ''' <summary>
    ''' Returns the number in the second bracket pair: in "CLOSEOF[ABC][20]" the second "[" is at
    ''' position 13 and Val("20]") gives 20. With only one pair it returns 0, meaning the current
    ''' record.
    ''' </summary>
    Private Function ExtractIndex(ByVal vToken As String) As Integer
        ' ok the syntax is COUNT[COMP.AX][20]
        Dim GoBack As Integer
        On Error GoTo ErrorHandler
        GoBack = InStr(vToken, "[")
        GoBack = InStr(GoBack + 1, vToken, "[")
        If GoBack > 0 Then
            Return CInt(Val(Mid(vToken, GoBack + 1)))
        Else
            Return 0
        End If

        Exit Function
ErrorHandler:
        Err.Raise(Err.Number, "ExtractIndex", "Error parsing " & Token & vbCr & "(Syntax is Closeof[ticker][index])")
    End Function

    ''' <summary>
    ''' Each of these helpers rejects an index below 1 with 23505, then asks OtherTickerValue for
    ''' the named field.
    ''' </summary>
    Private Function OtherVolume(ByVal PriceIndex As Integer) As Decimal
        On Error GoTo ErrorHandler
        If PriceIndex < 1 Then Err.Raise(23505)
        Return OtherTickerValue("VOLUME", PriceIndex)
        Exit Function
ErrorHandler:
        Err.Raise(Err.Number, , Err.Description)
    End Function

    Private Function OtherClose(ByVal PriceIndex As Integer) As Decimal
        On Error GoTo ErrorHandler
        If PriceIndex < 1 Then Err.Raise(23505)
        Return OtherTickerValue("CLOSE", PriceIndex)
        Exit Function
ErrorHandler:
        Err.Raise(Err.Number, , Err.Description)
    End Function

    Private Function OtherHigh(ByVal PriceIndex As Integer) As Decimal
        On Error GoTo ErrorHandler
        If PriceIndex < 1 Then Err.Raise(23505)
        Return OtherTickerValue("HIGH", PriceIndex)
        Exit Function
ErrorHandler:
        Err.Raise(Err.Number, , Err.Description)
    End Function

    Private Function OtherOpen(ByVal PriceIndex As Integer) As Decimal
        On Error GoTo ErrorHandler
        If PriceIndex < 1 Then Err.Raise(23505)
        Return OtherTickerValue("OPEN", PriceIndex)
        Exit Function
ErrorHandler:
        Err.Raise(Err.Number, , Err.Description)
    End Function

    Private Function OtherLow(ByVal PriceIndex As Integer) As Decimal
        On Error GoTo ErrorHandler
        If PriceIndex < 1 Then Err.Raise(23505)
        Return OtherTickerValue("LOW", PriceIndex)
        Exit Function
ErrorHandler:
        Err.Raise(Err.Number, , Err.Description)
    End Function

    ''' <summary>
    ''' Reads a value from another ticker for the date of record PriceIndex. Both the ticker (text
    ''' inside the first brackets of Token) and the field (text before that "[", passed through
    ''' Translate) come from Token, which is left rewritten. Without a bracket pair it returns
    ''' Nothing.
    ''' </summary>
    Private Function OtherTickerValue(ByVal WHAT As String, ByVal PriceIndex As Integer) As Object
        Dim GoBack As Integer, Index As Integer
        On Error GoTo ErrorHandler
        OtherTickerValue = Nothing
        GoBack = InStr(Token, "[")
        Dim BracketEnd As Integer = InStr(Token, "]")

        If GoBack <> 0 And BracketEnd <> 0 Then
            'Referring to another ticker
            'eg "close[other:wbc]"

            Dim OtherTicker As String = Mid(Token, GoBack + 1, BracketEnd - GoBack - 1)
            ' The ticker SECTOR is replaced by the current company's sector, so a field can be
            ' read from the sector series.
            If OtherTicker = "SECTOR" Then OtherTicker = CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).Sector

            PriceData.LoadSecondDB(OtherTicker)
            Dim ThisDate As Date = PriceData.DateOfTrade(PriceIndex)

            ' The other series may not have the same dates, so it is searched for the date, or the
            ' nearest earlier one.
            Index = PriceData(OtherTicker).SeekDateOrFirstLower(ThisDate)

            Token = Left$(Token, GoBack - 1)
            Token = Translate(Token)

            If WHAT.Contains("[") Then
                WHAT = Replace(WHAT, "[" & OtherTicker & "]", "", , , CompareMethod.Text)
            End If

            OtherTickerValue = PriceData(OtherTicker).GetValueByName(Index, Token)
        End If

        Exit Function

' Errors are logged and execution resumes at the next statement, so a failed lookup usually gives
' Nothing.
ErrorHandler:
        clsShared.cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Function

    ''' <summary>
    ''' Position of the first space, or 0 when there is none; callers treat a non-zero result as
    ''' True.
    ''' </summary>
    Private Function NextSpace(ByVal vFormula As String) As Integer
        NextSpace = InStr(vFormula, " ")
    End Function

    ''' <summary>
    ''' The number after "[" in INWATCH[n] selects the watch list ID checked for the current
    ''' company; if no number can be read, ID 0 is used. Errors are logged and execution resumes.
    ''' </summary>
    Private Function ReadWatch() As Boolean
        On Error GoTo ErrorPage
        Dim LinePos As Integer
        Dim CoName As String
        Dim CoSelect As Integer

        LinePos = InStr(Token, "[")
        CoName = Val(Mid(Token, LinePos + 1))
        If IsNumeric(CoName) Then
            CoSelect = Val(CoName)
        Else
            CoSelect = 0
        End If

        Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).InWatchByID(CoSelect)
        Exit Function

ErrorPage:
        clsShared.cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Function

    ''' <summary>
    ''' ININDEX[n] checks membership of index n for the current company; any exception is logged and
    ''' the result is False.
    ''' </summary>
    Private Function ReadIndex() As Boolean
        Dim LinePos As Integer, CoSelect As Integer

        Try
            LinePos = InStr(Token, "[")

            CoSelect = Val(Mid(Token, LinePos + 1))

            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).InIndex(CoSelect)

        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' True when the number of loaded records equals CurrentRecord - 1; used by the LASTDAYONLY
    ''' variable.
    ''' </summary>
    Private Function CheckLastPriceDate() As Boolean
        Try
            If PriceData.Numberloaded = PriceData.CurrentRecord - 1 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            clsShared.cLog.AddAction(ex, Reflection.MethodBase.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' The word list starts with slots 0 to 100; AddWord grows it as needed.
    ''' </summary>
    Public Sub New(ByVal ShortDesc As String)
        ReDim Words(100) ' initially
        AboutMe = ShortDesc
    End Sub

    ''' <summary>
    ''' Syntax errors are raised as 23500; the handlers above raise them again with the same
    ''' description.
    ''' </summary>
    Private Sub sError(ByVal ErrorDesc As String)
        Err.Raise(23500, "Parser", ErrorDesc)
    End Sub

    ''' <summary>
    ''' Resolves names that are not price fields, mostly from the company record of the ticker being
    ''' evaluated. Unknown names return Nothing so EvaluateToken can try further forms.
    ''' </summary>
    Private Function FixedVariable(ByVal ThisToken As String) As Object
        On Error GoTo ErrorHandler

        ' we will deal with random fields like Yield here
        Dim j As Integer
        ' cCo is not the stock object but is the company object of the ticker that the prices are currently being evaluated for
        Select Case ThisToken
        Case "TRUE"
            Return True
        Case "FALSE"
            Return False
        Case "YIELD"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).Yield
        Case "EXDIVDATE"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).ExDivDate
        Case "EXDIVDATE2"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).ExDivDate2
        Case "CGVI"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).CGVI
        Case "NTA"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).NTA
        Case "PE"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).PE
        Case "DIVIDEND"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).Dividend
        Case "DIVIDEND2"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).Dividend2
        Case "EARNINGS", "EPS"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).Earnings
        Case "OPTIONSEXPIRY"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).OptionsExpiry
        Case "OPTIONSISSUED"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).OptionsIssued
        Case "OPTIONSEXERCISE"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).OptionsExercise
        Case "OPTIONSTYPE"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).OptionsType
        Case "SECTOR"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).Sector
        Case "ROE"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).ROE
        Case "EPSGROWTH"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).EPSGrowth
        Case "LASTNTA"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).LastNTA
        Case "ISSUEDSHARES"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).IssuedShares
        Case "DEBTEQUITY"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).DebtEquity
        Case "CODE"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).StockCode
        Case "NEXTSAR"
            Return PriceData.NextSar
        Case "LASTDAYONLY"
            Return CheckLastPriceDate()

            ' stoploss manager
        Case "STOPLOSS"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).StopLoss
        Case "TARGETBUY"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).TargetBuy
        Case "BREAKEVEN"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).BreakEven
        Case "SELLAT", "TARGETSELL"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).TargetSell
        Case "PAID"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).Paid
        Case "QTYHELD"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).QtyHeld
        Case "AVGPAID"
            ' AVGPAID is Paid divided by QtyHeld, e.g. 1000 / 200 gives 5; nothing held gives 0
            ' instead of dividing by zero.
            If CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).QtyHeld = 0 Then
                Return 0
            Else
                Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).Paid / CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).QtyHeld
            End If

        Case "NOW"
            ' Today's date with the time part removed, so it compares equal to trade dates.
            Return DateSerial(Year(Now), Month(Now), Day(Now))

        Case "LATESTDATE"
            Return PriceData.DateOfTrade(PriceData.CurrentRecord)
        Case "LATESTCLOSE"
            Return PriceData.Close(PriceData.CurrentRecord)
        Case "RECORDCOUNT"
            Return PriceData.CurrentRecord
        Case "PEAK"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).PeakPrice
        Case "TROUGH"
            Return CompanyDB2.clsShared.cCo.CompanyByCode(PriceData.Ticker).TroughPrice
        End Select

        FixedVariable = Nothing

        'Is a user defined index
        If InStr(ThisToken, "LASTUDI") = 1 Then
            For j = 1 To 2
                If ThisToken = "LASTUDI" & j Then
                    FixedVariable = PriceData.UDI("UDI" & j, PriceData.CurrentRecord)
                End If
            Next
        End If

        Exit Function

' Errors are logged and execution resumes at the following statement.
ErrorHandler:
        clsShared.cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Function

    ''' <summary>
    ''' Tokenises the formula again and replaces each CALCSMA/CALCEMA call with a PRECALC marker
    ''' whose series is precomputed over the price span. The compaction below then removes the words
    ''' of the consumed arguments.
    ''' </summary>
    Private Sub Precalc()
        ' should only be called once initially
        On Error GoTo ErrorHandler
        Dim i As Integer, j As Integer
        Dim LastToken As Integer = 0, HasPrecalcFunction As Boolean
        Dim Finished As Boolean
        Dim ThisOne As String

        DonePrecalc = True

        ConvertToWords(mvarFormulaParsed)

        If WordCount = 0 Then Exit Sub

        ' Without loaded price data there is nothing to precompute.
        If PriceData.AbsoluteLastRecord = 0 Then Exit Sub

        ReDim PrecalcArrays(WordCount)


        For i = 1 To WordCount
            ThisOne = Words(i)

            ' The scan stops at the first precalc word found; if there is none, the word list is
            ' left as ConvertToWords built it.
            If ThisOne = "CALCSMA" Or ThisOne = "CALCEMA" Or ThisOne = "CALCWMA" Or ThisOne = "STDDEV" Or ThisOne = "CALCRSI" Or ThisOne = "CALC%K" Or ThisOne = "CALC%D" Or ThisOne = "CALCSLOW%D" Or ThisOne = "CALCLSQR" Then
                HasPrecalcFunction = True
                Exit For
            End If
        Next

        If Not HasPrecalcFunction Then Exit Sub

        For i = 1 To WordCount
            ThisOne = Words(i)


            ' After PrecalcSMA reports FinalToken (the index of the period word), the function
            ' word becomes PRECALC, the next word becomes its own index, and the argument words
            ' are blanked. For example, "CALCSMA CLOSE , 10 > 5" becomes "PRECALC 1 _ _ > 5".
            If ThisOne = "CALCSMA" Then
                PrecalcSMA(i, LastToken)
                Words(i) = "PRECALC"
                Words(i + 1) = i
                For j = (i + 2) To LastToken
                    Words(j) = ""
                Next
            End If

            If ThisOne = "CALCEMA" Then
                PrecalcEMA(i, LastToken)
                Words(i) = "PRECALC"
                Words(i + 1) = i
                For j = (i + 2) To LastToken
                    Words(j) = ""
                Next
            End If


        Next

        'Defrag the Words() array to remove old precalc statements
        j = WordCount - 1
        Do
            Finished = True
            ' Bubble sort. Run several times until all items are bubbled from front to back
            For i = 1 To j
                If Words(i) = "" And Not Words(i + 1) = "" Then
                    Words(i) = Words(i + 1)
                    Words(i + 1) = ""
                    Finished = False
                End If
            Next i

            ' Bubble sort. Run several times until all items are bubbled from back to front
            For i = j To 2 Step -1
                If Words(i - 1) = "" And Not Words(i) = "" Then
                    Words(i - 1) = Words(i)
                    Words(i) = ""
                    Finished = False
                End If
            Next
            j -= 1
        Loop Until Finished

        ' Get new wordcount (where first blank word is)
        WordCount = 0
        For i = 1 To UBound(Words)
            If Words(i) = "" Then
                WordCount = i - 1
                Exit For
            End If
        Next
        Exit Sub
ErrorHandler:
        Err.Raise(23500, "Evaluate", Err.Description)
        Resume Next
    End Sub

    ''' <summary>
    ''' Evaluates the first argument at every record in the span and then reads the period after the
    ''' comma. Full computation is forced so no part of the argument is skipped, and the previous
    ''' setting is restored at the end. PriceData is left on the last record of the span.
    ''' </summary>
    Private Sub PrecalcSMA(ByVal ArrayIndex As Integer, ByRef FinalToken As Integer)
        On Error GoTo ErrorHandler
        Dim Period As Integer
        Dim S As Integer, SVal As Object
        Dim SMA() As Double
        ReDim SMA(PriceData.AbsoluteLastRecord)

        Dim PrevForce As Boolean
        PrevForce = ForceCalcAllLevels
        ForceCalcAllLevels = True

        For S = PriceData.FirstRecordInSpan To PriceData.LastRecordInSpan
            ' Create a separate array of the value and calculate that
            RLevel = 1
            CalcRLevel(RLevel) = True

            PriceData.SetCurrentPrice(S)
            ' Setting the cursor to the function word's index makes the next GetToken return the
            ' first word of the argument, so every record re-parses the same words.
            CurrentWord = ArrayIndex

            Token = GetToken()
            If Token = "," Then sError("CALCSMA syntax must be SMA Value, Period")

            SVal = Eval_exp0()

            ' A record where the argument has no value contributes 0 to the series.
            If SVal Is Nothing Then
                'No calc - add at beginning of period
                SMA(S) = 0
            Else
                SMA(S) = SVal
            End If
        Next

        ' The argument must end at a comma; the word after it is read as the period, and its index
        ' is returned in FinalToken so Precalc knows how many words to blank.
        If Token <> "," Then sError("Comma in CALCSMA statement is missing (Syntax is CALCSMA Value, Period)")
        Token = GetToken()

        Period = CInt(Val(Token))
        FinalToken = CurrentWord

        If Period > PriceData.LongestPeriod Then
            PriceData.LongestPeriod = Period
        End If

        ' Period is passed in parentheses so it goes in as a copy. The result is stored only when
        ' the calculation succeeds.
        If cSMA.Calc(SMA, (Period), 0) Then
            PrecalcArrays(ArrayIndex) = cSMA.SMA
        End If
        ForceCalcAllLevels = PrevForce

        Exit Sub
ErrorHandler:
        Err.Raise(23500, "PrecalcSMA", Err.Description)
        Resume Next
    End Sub

    ''' <summary>
    ''' Same scheme as PrecalcSMA: evaluate the argument per record, read the period after the
    ''' comma, raise LongestPeriod, and store the EMA series in the function word's slot.
    ''' </summary>
    Private Sub PrecalcEMA(ByVal ArrayIndex As Integer, ByRef FinalToken As Integer)
        ' Precalc EMA
        On Error GoTo ErrorHandler
        Dim Vals() As Double, K As Integer, Temp As Object
        Dim Period As Integer

        ReDim Vals(PriceData.AbsoluteLastRecord)

        Dim PrevForce As Boolean
        PrevForce = ForceCalcAllLevels
        ForceCalcAllLevels = True

        For K = PriceData.FirstRecordInSpan To PriceData.LastRecordInSpan
            ' Create a separate array of the value and calculate that
            RLevel = 1
            CalcRLevel(RLevel) = True

            PriceData.SetCurrentPrice(K)
            CurrentWord = ArrayIndex

            Token = GetToken()
            If Token = "," Then sError("CALCEMA syntax must be EMA Value, Period")

            Temp = Eval_exp0()

            If Temp Is Nothing Then
                'No calc - add at beginning of period
                Vals(K) = 0
            Else
                Vals(K) = Temp
            End If
        Next

        If Token <> "," Then sError("Comma in CALCEMA statement is missing (Syntax is CALCEMA Value, Period)")
        Token = GetToken()

        Period = CInt(Val(Token))
        FinalToken = CurrentWord


        If Period > PriceData.LongestPeriod Then
            PriceData.LongestPeriod = Period
        End If

        If cEMA.CalcEma(Vals, (Period), 0) Then
            PrecalcArrays(ArrayIndex) = cEMA.EMA
        End If
        ForceCalcAllLevels = PrevForce

        Exit Sub
ErrorHandler:
        Err.Raise(23500, "Evaluate", Err.Description)
        Resume Next
    End Sub

    Private Sub PrecalcSTDDEV(ByVal ArrayIndex As Integer, ByRef FinalToken As Integer)
    End Sub

    ''' <summary>
    ''' Same scheme again for RSI. The UseCalculatedRSI setting (default True) chooses between
    ''' cRSI_C and cRSI_A, and a period of 0 or less is rejected.
    ''' </summary>
    Private Function PrecalcRSI(ByVal ArrayIndex As Integer, ByRef FinalToken As Integer) As Boolean
        Dim Vals() As Double, Period As Integer, k As Integer, Temp As Object
        Dim GotRSI As Boolean = False
        On Error GoTo ErrorHandler

        Dim UseCalculatedRSI As Boolean = clsShared.cSettings.sGet("UseCalculatedRSI", True)

        ReDim Vals(PriceData.AbsoluteLastRecord)

        Dim PrevForce As Boolean
        PrevForce = ForceCalcAllLevels
        ForceCalcAllLevels = True


        For k = PriceData.FirstRecordInSpan To PriceData.LastRecordInSpan
            ' Create a separate array of the value and calculate that
            RLevel = 1
            CalcRLevel(RLevel) = True

            PriceData.SetCurrentPrice(k)
            CurrentWord = ArrayIndex

            Token = GetToken()
            If Token = "," Then sError("CALCRSI syntax must be CALCRSI Value, Period")

            Temp = Eval_exp0()

            If Temp Is Nothing Then
                'No calc - add at beginning of period
                Vals(k) = 0
            Else
                Vals(k) = Temp
            End If
        Next

        If Token <> "," Then sError("Comma in CALCRSI statement is missing (Syntax is CALCRSI Value, Period)")
        Token = GetToken()
        Period = CInt(Val(Token))
        If Period <= 0 Then sError("Period is 0 in CalcRSI")
        FinalToken = CurrentWord
        If Period > PriceData.LongestPeriod Then
            PriceData.LongestPeriod = Period
        End If

        If UseCalculatedRSI Then
            If cRSI_C.CalcRSI(Vals, Period, 1, PriceData.FirstRecordInSpan, PriceData.LastRecordInSpan) Then
                PrecalcArrays(ArrayIndex) = cRSI_C.RSI
                GotRSI = True
            End If
        Else
            ' Use averaged RSI
            If cRSI_A.CalcRSI(Vals, Period, 1, PriceData.FirstRecordInSpan, PriceData.LastRecordInSpan) Then
                PrecalcArrays(ArrayIndex) = cRSI_A.RSI
                GotRSI = True
            End If
        End If

        ' When neither calculator succeeds, the slot is set to Nothing and False is returned.
        If Not GotRSI Then PrecalcArrays(ArrayIndex) = Nothing
        ForceCalcAllLevels = PrevForce

        Return GotRSI

ErrorHandler:
        ' An overflow is logged and execution resumes; any other error is raised as 23500.
        If Err.Number = 6 Then
            'OVERFLOW
            clsShared.cLog.AddDebug("Overflow in PrecalcRSI")
            Resume Next
        End If

        Err.Raise(23500, "Evaluate", Err.Description)
        Return GotRSI
    End Function

    Private Function PrecalcLSQR(ByVal ArrayIndex As Integer, ByRef FinalToken As Integer) As Boolean
    End Function

    Private Sub PrecalcStochastic(ByVal ArrayIndex As Integer, ByRef FinalToken As Integer, ByVal ThisOne As String)
    End Sub

    Private Sub ReplaceWithFiles(ByRef FormulaString As String)
        On Error GoTo ErrorHandler
        ' Unforeseen consequence is that Evaluate calls ConvertToWords which calls Translate and that some tokens with @ signs are RefTokens
        Dim NextQuote As Integer, LastQuote As Integer
        Dim UDIFileName As String, UDIFileText As String, OldFormula As String, T As String
        If InStr(FormulaString, "@") = 0 Then Exit Sub
        NextQuote = 0
        UDIFileName = ""
        UDIFileText = ""
        OldFormula = ""
        T = ""
        LastQuote = 0

        OldFormula = FormulaString
        Do
            ' Positions are searched in the unchanged FormulaString while replacements go into the
            ' copy OldFormula, so inserting text never shifts the next search. Each search starts
            ' after the previous closing "@".
            NextQuote = InStr(LastQuote + 1, FormulaString, "@")
            If NextQuote > 0 Then
                LastQuote = InStr(NextQuote + 1, FormulaString, "@")
            End If
            If NextQuote > 0 And LastQuote > 0 Then
                UDIFileName = Mid(FormulaString, NextQuote + 1, LastQuote - NextQuote - 1)
                T = "@" & UDIFileName & "@"

                clsShared.cFile.CleanString(UDIFileName)
                If UDIFileName <> "" Then
                    If clsShared.cFile.FileExists(IO.Path.Combine("UDI_PATH", UDIFileName & ".txt")) Then
                        clsShared.cFile.LoadTextFile(IO.Path.Combine("UDI_PATH", UDIFileName & ".txt"), UDIFileText, False)
                        UDIFileText = Replace(UDIFileText, vbCr, " ")
                        UDIFileText = Replace(UDIFileText, vbLf, " ")
                        While InStr(UDIFileText, "  ") > 0
                            UDIFileText = Replace(UDIFileText, "  ", " ")
                        End While
                        UDIFileText = Trim(UDIFileText)
                        ' Every occurrence of the same @name@ is replaced in one step.
                        OldFormula = Replace(OldFormula, T, UDIFileText)
                    End If
                End If
            End If
        Loop Until NextQuote = 0 Or LastQuote = 0

        FormulaString = OldFormula
        Exit Sub
ErrorHandler:
        ' Any error is skipped over, so a file that cannot be read leaves its reference
        ' unresolved.
        Resume Next
    End Sub

    Private Sub PrecalcWMA(ByVal ArrayIndex As Integer, ByRef FinalToken As Integer)
    End Sub

    ''' <summary>
    ''' Returns the text of a "Vn:" segment up to the next ';', trimmed: with "V2: CLOSE &gt; 5;
    ''' ..." ExtractVFormula(2) returns "CLOSE &gt; 5". The search ignores case; if no such segment
    ''' or terminating ';' is found, the result is "".
    ''' </summary>
    Public Function ExtractVFormula(ByVal Index As Integer) As String
        ExtractVFormula = ""
        Dim Pos1 As Integer, Pos2 As Integer
        'format is "V13: ....;"
        Pos1 = InStr(1, mvarFormulaParsed, "V" & Index & ":", vbTextCompare)
        Pos2 = InStr(Pos1 + 1, mvarFormulaParsed, ";")
        If Pos1 > 0 And Pos2 > 0 Then
            Dim StringExtractedVFormula As String = Mid(mvarFormulaParsed, Pos1, Pos2 - Pos1)
            StringExtractedVFormula = Mid(StringExtractedVFormula, InStr(StringExtractedVFormula, ":") + 1)
            ExtractVFormula = Trim(StringExtractedVFormula)
        End If
    End Function

End Class
