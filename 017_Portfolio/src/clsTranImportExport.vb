' Writes one company's transactions to a comma-separated file and reads such files back, adding a
' transaction to the company named in each row. Both sides use the same nine-field order: ticker,
' date, quantity, price each, duty, broker code, numeric transaction type, brokerage and quoted
' description. Errors in either method are logged through cLog, and execution resumes at the next
' statement.
#Region "Imports"
Imports SJVars.clsShared
Imports FCGlobals
Imports FCGlobals.FCVar
Imports CompanyDB2
Imports CompanyDB2.clsShared
#End Region

Public Class clsTranImportExport
        
    Public Sub ExportTransactions(ByVal Ticker As String)
        On Error GoTo ErrHandler
        Dim mCo As clsCompany = cCo.CompanyByCode(Ticker)
        Dim mTran As clsTran
        Dim mFile As System.IO.StreamWriter
        Dim i As Integer

        ' Output goes to EXP_<Ticker>.CSV in DATAPATH, with one line per transaction read by
        ' 1-based index.
        Dim mFilename As String = System.IO.Path.Combine(DATAPATH, "EXP_" & Ticker & ".CSV")
        mFile = cFile.CreateOutputFile(mFilename)

        If Not mFile Is Nothing Then
            For i = 1 To mCo.TranCount
                mTran = mCo.TranByIndex(i)
                mFile.Write(Ticker & ",")
                mFile.Write(cDateSubs.ShortFormatDate(mTran.TranDate) & ",")
                mFile.Write(mTran.Qty & ",")
                mFile.Write(mTran.Ea & ",")
                mFile.Write(mTran.Duty & ",")
                mFile.Write(mTran.BrokerCode & ",")
                ' The type is written as its integer value, which the import turns back into a
                ' type with CInt.
                mFile.Write(CInt(mTran.TranType) & ",")
                mFile.Write(mTran.Brokerage & ",")
                'Do it this way to get rid of the comma inside
                'a description
                mFile.WriteLine(cText.AddQuotes(mTran.Desc))
            Next
            mFile.Close()
            MsgBox("Transactions saved to " & mFilename)
        Else
            MsgBox("Unable to create output file")
        End If
        Exit Sub

ErrHandler:
        cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Sub

    Public Sub ImportTransactions()
        On Error GoTo ErrHandler
        Dim mCo As clsCompany
        Dim mFilename As String = cFileSel.AskForFilename("Select a transactions file to import", DATAPATH, "*.csv")
        If mFilename = "" Then Exit Sub
        Dim mArray() As String = cFile.TextFileIntoArray(mFilename)
        Dim mTokens() As String
        Dim mTicker As String
        Dim mTran As clsTran
        Dim mBad As Boolean
        For i As Integer = 0 To mArray.Length - 1
            ' The limit of 9 leaves any further commas inside the ninth token, so a description
            ' containing commas stays whole. Rows with fewer than nine fields or an empty ticker
            ' are skipped.
            mTokens = Split(mArray(i), ",", 9)
            If mTokens.Length >= 9 Then
                mTicker = mTokens(0)
                If mTicker <> "" Then
                    ' The flag is reset for each row, so an error in an earlier row does not block
                    ' this one.
                    mBad = False
                    mCo = cCo.CompanyByCode(mTicker)
                    mTran = New clsTran
                    mTran.TranDate = mTokens(1)
                    mTran.Brokerage = mTokens(7)
                    mTran.Duty = mTokens(4)
                    mTran.Ea = mTokens(3)
                    mTran.BrokerCode = mTokens(5).Trim
                    mTran.TranType = CInt(mTokens(6))
                    mTran.Qty = CInt(mTokens(2))
                    mTran.Desc = mTokens(8).Trim
                    ' Strips one pair of surrounding quotes and turns doubled quotes into single
                    ' ones, so "a ""b"", c" becomes a "b", c.
                    If mTran.Desc.Length >= 2 AndAlso mTran.Desc.StartsWith("""") AndAlso mTran.Desc.EndsWith("""") Then mTran.Desc = Replace(mTran.Desc.Substring(1, mTran.Desc.Length - 2), """""", """")
                    ' The file has no portfolio field, so every imported transaction is given
                    ' portfolio code 1.
                    mTran.PortfolioCode = "1"

                    If Not mBad Then mCo.AddTrans(mTran, False)
                End If

            End If
        Next


        Exit Sub

' Resume Next logs the error and carries on, so a row with a bad field is not added and later
' rows still import.
ErrHandler:
        cLog.AddAction(Err, Reflection.MethodBase.GetCurrentMethod())
        mBad = True
        Resume Next
    End Sub

End Class
