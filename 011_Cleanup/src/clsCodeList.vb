''' <summary>
''' Holds a list of tickers read from a text file and acts on the companies it names. LoadList must
''' run first: it clears the shared ticker list, then fills it with one trimmed ticker per line,
''' skipping blank lines and lines that start with "#". DeleteAllInList erases each listed company
''' along with its prices. KeepAllInList does the reverse and deletes every company not on the list,
''' using InList to look each one up.
''' </summary>
Class clsCodeList
    Private cList As New CompanyDB2.clsTickers

    Sub LoadList(ByVal Filename As String)

        On Error GoTo ErrorHandler

        Dim FNum As Integer, Dat As String

        FNum = FreeFile()

        ' Cleared before the existence check, so a missing file leaves an empty list rather than
        ' the previous one.
        cList.Clear()

        If SJVars.clsShared.cFile.FileExists(Filename) Then
            FileOpen(FNum, Filename, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

            While EOF(FNum) = False
                Dat = LineInput(FNum)
                Dat = Trim(Dat)
                If Len(Dat) > 0 Then
                    If Left(Dat, 1) <> "#" Then
                        cList.AddToList(Dat)
                    End If
                End If
            End While
            FileClose(FNum)
        End If

        Exit Sub
ErrorHandler:
        ' A list that failed to load whole is dropped, so the keep pass never runs on part of it.
        cList.Clear()
        If FNum <> 0 Then
            FileClose(FNum)
        End If
        SJVars.clsShared.cShowError.ShowErrObj(Err, Reflection.MethodInfo.GetCurrentMethod, "index.htm")
        Exit Sub

    End Sub

    Public Sub DeleteAllInList()
        Try
            Dim Ticker As String
            For Each Ticker In cList
                modSubs.EraseCompanyAndPrices(Ticker)
            Next
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Sub
    Public Sub KeepAllInList()
        On Error GoTo ErrorHandler
        Dim Item As CompanyDB2.clsCompany
        Dim cp As New clsPriceCleanup

        ' An empty list does nothing here; without this guard no company would be marked, and
        ' every company rated below 500 would be deleted.
        If cList.TickerCount > 0 Then


            ' Listed companies are marked by raising their rating by 500, so 120 becomes 620 and
            ' the delete below keeps them; the second loop takes the 500 off again, giving back
            ' 120.
            For Each Item In CompanyDB2.clsShared.cCo
                If Item.Rating < 500 AndAlso InList(Item.StockCode) Then Item.Rating += 500
            Next

            CompanyDB2.clsShared.cCo.DeleteCompaniesWithSub500Rating()
            cp.WipeOrphanPrices()

            For Each Item In CompanyDB2.clsShared.cCo
                If Item.Rating >= 500 Then
                    Item.Rating -= 500
                Else
                    SJVars.clsShared.cLog.AddAction("Keepallinlist: What's " & Item.Title & " still doing in the database?", "", "")
                End If
            Next

        End If

        Exit Sub
ErrorHandler:
        SJVars.clsShared.cLog.AddAction(Err, Reflection.MethodInfo.GetCurrentMethod)
        Resume Next
    End Sub

    Private Function InList(ByVal Ticker As String) As Boolean
        Dim T As String
        For Each T In cList
            ' An exact, case-sensitive match that scans the whole list for each company checked.
            If T = Ticker Then Return True
        Next
        Return False
    End Function
End Class
