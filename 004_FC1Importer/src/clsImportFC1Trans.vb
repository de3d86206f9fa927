' Reads binary transaction files from an older format and replaces each matching company's
' transactions with them. LoadTransactions parses one file into fixed 280-byte records, fills the
' internal collection and derives the ticker from the file name. ImportFC1Trans asks for a folder
' and loads every ".dat" file in turn. For each one it clears the company's transactions, adds the
' loaded ones and recalculates holdings. The indexer, count and enumerator expose only the set
' from the most recent LoadTransactions call.
Imports FCGlobals.FCVar
Imports System.IO

''' <summary>
''' Class for importing of FC1 transaction files into FC2
''' </summary>
''' <remarks></remarks>
Public Class clsImportFC1Trans
    Implements IEnumerable
    Public Event Started()
    Public Event Progress(ByVal StatusString As String, ByVal CurrentCount As Integer, ByVal TotalCount As Integer)
    Public Event Finished(ByVal Cancelled As Boolean)

    ''' <summary>
    ''' Holds only the transactions of the last loaded file, because LoadTransactions clears it each
    ''' time.
    ''' </summary>
    Private colTran As New Collection
    Private mvarTicker As String = ""

    ''' <summary>
    ''' The index is 1-based, following Collection.
    ''' </summary>
    Default Public ReadOnly Property Tran(ByVal Index As Integer) As CompanyDB2.clsTran
        Get
            Tran = colTran.Item(Index)
        End Get
    End Property

    Public ReadOnly Property TranCount() As Integer
        Get
            TranCount = colTran.Count
        End Get
    End Property

    Public ReadOnly Property Ticker() As String
        Get
            Return mvarTicker
        End Get
    End Property

    ''' <summary>
    ''' Any exception stops the whole run, raises Finished(True) and returns False. Companies
    ''' handled before the failure keep their replaced transactions.
    ''' </summary>
    Public Function ImportFC1Trans() As Boolean
        Dim bImported As Boolean
        Dim Cpny As CompanyDB2.clsCompany
        Dim Pcnt As Integer

        Dim TranPath As String
        Dim FileArray As Collection
        Dim Filename As String
        Dim I As Integer

        TranPath = SJVars.clsShared.cFileSel.GetPath(Path.Combine(Path.Combine(SJVars.clsShared.cSpecialFolders.MyDocsFolder, "FCharts1"), "Transactions"), True)
        FileArray = New Collection
        If TranPath <> "" Then
            RaiseEvent Started()
            Try
                SJVars.clsShared.cFile.FillFiles(TranPath, "*.dat", FileArray)

                For Each Filename In FileArray
                    Pcnt = Pcnt + 1
                    RaiseEvent Progress(SJVars.clsShared.cFile.FileOnly(Filename), Pcnt, FileArray.Count)
                    Filename = Path.Combine(TranPath, Filename)

                    LoadTransactions(Filename)
                    ' Ticker is read after loading because LoadTransactions sets it from the file
                    ' name.
                    Cpny = CompanyDB2.clsShared.cCo.CompanyByCode(Ticker)
                    ' Deleting first makes the import a replacement, so running it twice does not
                    ' duplicate transactions.
                    Call Cpny.DeleteAllTran()
                    For I = 1 To TranCount
                        Call Cpny.AddTrans(Tran(I), True)
                    Next
                    Call Cpny.RecalcHoldings()

                Next
                bImported = True
                RaiseEvent Finished(False)
            Catch ex As Exception
                RaiseEvent Finished(True)
            End Try
        End If

        Return bImported
    End Function

    ''' <summary>
    ''' Produces names such as "TRAN_ABC.DAT", the same pattern LoadTransactions strips to recover
    ''' the ticker.
    ''' </summary>
    Private Function BuildTranFilename(ByVal TransPath As String, ByVal Ticker As String) As String
        Dim sFName As String

        sFName = Path.Combine(TransPath, "TRAN_" & Ticker & ".DAT")
        Return sFName
    End Function

    Public Sub LoadTransactionsWithTicker(ByVal TransPath As String, ByVal Ticker As String)
        Dim sFName As String

        sFName = BuildTranFilename(TransPath, Ticker)
        LoadTransactions(sFName)
    End Sub


    ''' <summary>
    ''' A missing file leaves the collection empty and Ticker unchanged.
    ''' </summary>
    Public Function LoadTransactions(ByVal Filename As String) As Boolean
        Dim rTran As CompanyDB2.clsTran
        Dim FileNum As Integer
        Dim DescBytes() As Byte
        Dim Port() As Byte
        Dim Reserved() As Byte
        Dim Recs As Integer
        Dim I As Integer
        Dim tranType As Short
        Dim EA As Double
        Dim Brok As Double
        Dim brokerCode As Short
        Dim Duty As Double
        Dim tranDate As Date
        Dim Qty As Integer
        Dim QtyHeld As Integer
        Dim sDesc As String

        ' With Resume Next, an error in any statement is logged and execution carries on at the
        ' following statement, so a bad read does not end the loop.
        On Error GoTo ExitProc

        ' The collection is cleared before the existence check, so a missing file yields no stale
        ' transactions.
        colTran.Clear()

        If SJVars.clsShared.cFile.FileExists(Filename) = False Then
            Exit Function
        Else
            ' The buffers match the fixed text fields: 40 bytes of description, 2 of portfolio
            ' code and 194 reserved. FileGet fills each array to its length.
            ReDim DescBytes(39)
            ReDim Port(1)
            ReDim Reserved(193)
            sDesc = ""
            mvarTicker = SJVars.clsShared.cFile.FileOnly(Filename)
            mvarTicker = SJVars.clsShared.cFile.FileWithoutExt(mvarTicker)
            ' The replace is case-insensitive, so "tran_abc.dat" gives "abc" and "TRAN_ABC.DAT"
            ' gives "ABC", keeping the file name's casing.
            mvarTicker = Replace(mvarTicker, "TRAN_", "", , , CompareMethod.Text)

            FileNum = FreeFile()
            FileOpen(FileNum, Filename, OpenMode.Binary, OpenAccess.Read)
            Recs = LOF(FileNum) / 280 'the record length (2+8+4+8+2+8+40+8+2+4+194=280)
            For I = 1 To Recs
                rTran = New CompanyDB2.clsTran
                ' Seeking to each record explicitly keeps reads on 280-byte boundaries; for
                ' example, record 3 starts at byte 561.
                Seek(FileNum, ((I - 1) * 280) + 1)
                FileGet(FileNum, tranType, -1)
                FileGet(FileNum, EA, -1)
                FileGet(FileNum, Qty, -1)
                FileGet(FileNum, Brok, -1)
                FileGet(FileNum, brokerCode, -1)
                FileGet(FileNum, Duty, -1)
                FileGet(FileNum, DescBytes) 'read descition
                FileGet(FileNum, tranDate, -1)
                FileGet(FileNum, Port) 'read the portfolio
                FileGet(FileNum, QtyHeld, -1)
                FileGet(FileNum, Reserved) 'the padded busted 194 unused bytes

                rTran.TranType = tranType
                rTran.BrokerCode = brokerCode
                rTran.Brokerage = Brok
                ' The file has no capital return or dividend fields, so these start at zero.
                rTran.CapitalReturnValue = 0
                rTran.Desc = SJVars.clsShared.cHtml.ByteArrayToString(DescBytes)
                rTran.DividendPerShare = 0
                rTran.Duty = Math.Round(Duty, 3)
                rTran.Ea = EA
                rTran.PortfolioCode = SJVars.clsShared.cHtml.ByteArrayToString(Port)
                rTran.Qty = Qty
                rTran.QtyStillHeld = QtyHeld
                ' Quantity still held is capped at the quantity traded; for example, 150 held on a
                ' 100-share trade becomes 100.
                If rTran.QtyStillHeld > rTran.Qty Then rTran.QtyStillHeld = rTran.Qty
                rTran.TranDate = tranDate

                colTran.Add(rTran)
            Next
            FileClose(FileNum)
        End If
        Exit Function

ExitProc:
        SJVars.clsShared.cLog.AddAction(Err(), System.Reflection.MethodBase.GetCurrentMethod)
        Resume Next
    End Function

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        GetEnumerator = colTran.GetEnumerator()
    End Function
End Class
