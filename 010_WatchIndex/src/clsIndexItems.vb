''' <summary>
''' Keeps the program's named indexes in memory and in Index.xml under the data path, using the same
''' two collections as the watchlists: clsIDX items keyed by ID text, plus a title-to-ID index that
''' ReindexTitles rebuilds after each change. LoadWatchlists must run first; it adds the fixed All
''' entry with ID 0, which is never saved and cannot be updated or deleted. Unlike the watchlists,
''' no default entries are created, and UpdateIDX neither assigns new IDs nor merges entries whose
''' titles clash.
''' </summary>
Public Class clsIndexItems
    Implements IEnumerable

    ''' <summary>
    ''' Keyed by ID converted to text, so ID 4 sits under "4".
    ''' </summary>
    Private colIDXByID As New Collection
    ''' <summary>
    ''' Maps titles to IDs; ReindexTitles rebuilds it as a whole.
    ''' </summary>
    Private colIDXByTitle As New Collection


    Public ReadOnly Property Count() As Integer
        Get
            Return colIDXByID.Count
        End Get
    End Property

    Public Function SaveWatchlists() As Boolean
        Dim strFile As String
        SaveWatchlists = False
        strFile = IDXFilename()
        Try
            ' A failed erase is logged, and the write still goes ahead.
            SJVars.clsShared.cFile.EraseFile(strFile)
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        Dim mark As New System.Text.StringBuilder
        Try
            mark.AppendLine("<INDEXES>")
            For Each cIDX As clsIDX In colIDXByID
                ' Only positive IDs are written, so All and any zero or negative IDs stay out of
                ' the file.
                If cIDX.ID > 0 Then
                    mark.AppendLine(vbTab & "<IDX>")
                    mark.AppendLine(vbTab & vbTab & SJVars.clsShared.cHtml.EncloseInt(cIDX.ID, "<ID>", "</ID>"))
                    mark.AppendLine(vbTab & vbTab & SJVars.clsShared.cHtml.Enclose(cIDX.Title, "<TITLE>", "</TITLE>"))
                    mark.AppendLine(vbTab & "</IDX>")
                End If
            Next cIDX
            mark.AppendLine("</INDEXES>")
            SJVars.clsShared.cFile.WriteTextFile(strFile, mark.ToString, False)
            ' Unlike the watchlist save, this does not rebuild the title index.
            SaveWatchlists = True
        Catch e As Exception
            SJVars.clsShared.cLog.AddAction(e, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Function

    Public Function LoadWatchlists() As Boolean
        LoadWatchlists = False
        colIDXByID.Clear()
        colIDXByTitle.Clear()
        Dim strFile As String = IDXFilename()
        Dim strIDXXML As String = ""
        Try
            Dim cIDX As New clsIDX
            ' All is recreated on every load under key "0" and is never written to the file.
            cIDX.ID = 0
            cIDX.Title = "All"
            colIDXByID.Add(cIDX, cIDX.ID)
            SJVars.clsShared.cFile.LoadTextFile(strFile, strIDXXML, False)

            Dim idxs(1) As String
            If (SJVars.clsShared.cHtml.ExtractXMLArray(strIDXXML, "<INDEXES>", "</INDEXES>", "</IDX>", idxs)) Then
                For Each strIDX As String In idxs
                    If (strIDX.Contains("<IDX>")) Then
                        cIDX = New clsIDX
                        cIDX.ID = SJVars.clsShared.cHtml.ExtractInt(strIDX, "<ID>", "</ID>")
                        cIDX.Title = SJVars.clsShared.cHtml.ExtractBetweenTags(strIDX, "<TITLE>", "</TITLE>")
                        ' A repeated ID in the file throws here, so the load ends with False and
                        ' keeps only the entries read so far.
                        colIDXByID.Add(cIDX, cIDX.ID)
                    End If
                Next
            End If

            ' No default entries are added when the file is empty, so only All remains.
            ReindexTitles()
            LoadWatchlists = True
        Catch e As Exception
            SJVars.clsShared.cLog.AddAction(e, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Function

    Public Function ClearWatchlists() As Boolean
        colIDXByID.Clear()
        colIDXByTitle.Clear()
        Return True
    End Function

    Public Function IDXByID(ByVal ID As Integer) As clsIDX
        Try
            With Me
                Dim strID As String = ID
                ' An unknown ID is first registered through the global clsGlobals.cIDXs, with a
                ' title such as "Index 9", before the lookup.
                If colIDXByID.Contains(strID) = False Then
                    Dim cnewIDX As New clsIDX
                    With cnewIDX
                        .ID = ID
                        .Title = "Index " & ID
                    End With
                    'makes previously inaccessible index ids accessible on the fly
                    clsGlobals.cIDXs.UpdateIDX(cnewIDX)
                End If
                IDXByID = colIDXByID.Item(strID)
            End With
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction("Index ID " & ID & " does not exist",
                System.Reflection.MethodInfo.GetCurrentMethod)
            Return Nothing
        End Try
    End Function

    Public Function IDXByTitle(ByVal IDXTitle As String) As clsIDX
        Dim iX As Integer
        Try
            ' Needs a current title index; an unknown title throws, and the method returns
            ' Nothing.
            iX = colIDXByTitle.Item(IDXTitle)
            IDXByTitle = IDXByID(iX)
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction("Title " & IDXTitle & " not found",
                System.Reflection.MethodInfo.GetCurrentMethod)
            Return Nothing
        End Try
    End Function

    Public Function AddIDX(ByVal Title As String) As Integer
        Dim cIDX As clsIDX
        Try
            ' Returns 0 for a clashing title or on any error. 0 cannot come back as a new ID,
            ' because UnusedID starts at Count + 1, which is at least 1.
            If colIDXByTitle.Contains(Title) Then
                AddIDX = 0
            Else
                cIDX = New clsIDX
                With cIDX
                    .Title = Title
                    .ID = UnusedID()
                    colIDXByID.Add(cIDX, .ID)
                End With
                AddIDX = cIDX.ID
            End If
            ReindexTitles()
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Public Function DeleteIDXByID(ByVal ID As Integer) As Boolean
        Dim strID As String

        DeleteIDXByID = False
        ' ID 0 is All and cannot be removed.
        If ID = 0 Then
            SJVars.clsShared.cLog.AddAction("User attemped to delete index 0. Denied.",
                System.Reflection.MethodInfo.GetCurrentMethod)
            Exit Function
        End If
        strID = ID
        Try
            If colIDXByID.Contains(strID) Then
                colIDXByID.Remove(strID)
                ReindexTitles()
                DeleteIDXByID = True
            End If
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Function

    Public Function DeleteIDXByTitle(ByVal Title As String) As Boolean
        DeleteIDXByTitle = False
        Try
            With Me
                If colIDXByTitle.Contains(Title) Then
                    ' Returns True whenever the title was in the index, even when DeleteIDXByID
                    ' refused the ID or found nothing.
                    DeleteIDXByID(colIDXByTitle.Item(Title))
                    DeleteIDXByTitle = True
                    ReindexTitles()
                End If
            End With
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' Inserts an index or replaces the one with the same ID, and returns False only for ID 0.
    ''' Unlike UpdateWL, it keeps negative IDs as given and does not check the title against other
    ''' entries, so a repeated title makes ReindexTitles stop partway.
    ''' </summary>
    Public Function UpdateIDX(ByVal IDX As clsIDX) As Boolean
        Dim strID As String
        UpdateIDX = False
        If IDX.ID = 0 Then
            SJVars.clsShared.cLog.AddAction("User attemped to modify index 0. Denied.",
                System.Reflection.MethodInfo.GetCurrentMethod)
            Exit Function
        End If
        strID = IDX.ID
        Try
            If IDX.Title = "" Then
                IDX.Title = "Index ID " & strID
            End If
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        'Already in collection; remove for update
        Try
            ' Removing the old entry first lets the Add below reuse the same key.
            If colIDXByID.Contains(strID) Then colIDXByID.Remove(strID)
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        Try
            colIDXByID.Add(IDX, strID)
        Catch ex As Exception
            'do not log this error. triggered by nothing but Try...Catch
        End Try
        ReindexTitles()
        Return True
    End Function

    ''' <summary>
    ''' Rebuilds colIDXByTitle from colIDXByID. A repeated title throws, which leaves only the
    ''' titles added before it and returns False.
    ''' </summary>
    Private Function ReindexTitles()

        colIDXByTitle.Clear()
        Try
            Dim cIDX As clsIDX
            For Each cIDX In colIDXByID
                colIDXByTitle.Add(cIDX.ID, cIDX.Title)
            Next cIDX
            'Forced to do it this way because two-member collections
            'are a pain in the rear!
            Return True
        Catch e As Exception
            SJVars.clsShared.cLog.AddAction(e, System.Reflection.MethodInfo.GetCurrentMethod)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Tries Count + 1 and counts upward past keys that are taken. With IDs 0, 1 and 3, Count is 3,
    ''' so 4 is free at once and is returned.
    ''' </summary>
    Private Function UnusedID() As Integer
        UnusedID = colIDXByID.Count + 1
        Dim strX As String
        Do
            strX = UnusedID
            If colIDXByID.Contains(strX) = False Then Exit Function
            UnusedID += 1
        Loop
    End Function

    Public Function IDXFilename() As String
        Dim strFile As String

        ' Index.xml in the shared data folder; load and save both use this path.
        strFile = IO.Path.Combine(FCGlobals.FCVar.DATAPATH, "Index.xml")
        Return strFile
    End Function

    Public Function Contains(ByVal ID As Integer) As Boolean
        Dim strID As String = ID
        Return colIDXByID.Contains(strID)
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return colIDXByID.GetEnumerator
    End Function
End Class
