' Keeps the program's watchlists in memory and on disk. clsWatchListItem holds one list's ID,
' title and company count. clsWatchListItems stores the items in one collection keyed by ID, and
' ReindexTitles rebuilds a second title-to-ID collection after each change, so title lookups are
' only right once it has run. LoadWatchlists must run first: it adds the fixed All entry with ID
' 0, which is never saved and cannot be updated or deleted, then reads the XML file and adds three
' default lists when the file holds none. The rest fills and ticks a CheckedListBox and counts how
' many companies sit in each list.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Public Class clsWatchListItem
    ''' <summary>
    ''' -1 means no ID has been assigned yet; UpdateWL replaces any negative ID with a free one.
    ''' </summary>
    Private mvarID As Integer = -1
    Private mvarTitle As String = ""
    ''' <summary>
    ''' Set by CountCompanyPerWatchlist and shown through TitleWithCount.
    ''' </summary>
    Private mvarCount As Integer

    Public Sub New()

    End Sub

    Public Sub New(ByVal NewTitle As String)
        mvarTitle = NewTitle
        mvarID = -1
    End Sub

    Public Sub New(ByVal NewTitle As String, ByVal NewID As Integer)
        mvarTitle = NewTitle
        mvarID = NewID
    End Sub

    ''' <summary>
    ''' The text the check list shows, because FillWatchListCheckList sets this as its
    ''' DisplayMember; a list titled Held with Count 4 shows as "Held (4)".
    ''' </summary>
    Public ReadOnly Property TitleWithCount() As String
        Get
            Return mvarTitle & " (" & mvarCount & ")"
        End Get
    End Property

    ''' <summary>
    ''' Returns only the title, without the count.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return mvarTitle
    End Function

    Public Property Count() As Integer
        Get
            Return mvarCount
        End Get
        Set(ByVal Value As Integer)
            mvarCount = Value
            If Value = 0 Then
            End If
        End Set
    End Property

    Public Property ID() As Integer
        Get
            Return mvarID
        End Get
        Set(ByVal Value As Integer)
            mvarID = Value
        End Set
    End Property

    Public Property Title() As String
        Get
            Return mvarTitle
        End Get
        Set(ByVal Value As String)
            mvarTitle = Value
        End Set
    End Property
End Class

Public Class clsWatchListItems : Implements IEnumerable

    ''' <summary>
    ''' Items are keyed by their ID converted to text, so ID 3 sits under the key "3"; every lookup
    ''' converts the integer the same way before calling Contains, Item or Remove.
    ''' </summary>
    Private colWLItemsByID As New Microsoft.VisualBasic.Collection
    ''' <summary>
    ''' Maps each title (the key) to its integer ID (the item); ReindexTitles rebuilds it as a whole
    ''' from colWLItemsByID rather than keeping it in step by hand.
    ''' </summary>
    Private colWLByTitle As New Microsoft.VisualBasic.Collection

    Public ReadOnly Property Count() As Integer
        Get
            Return colWLItemsByID.Count
        End Get
    End Property

    Public Function SaveWatchlists() As Boolean
        Dim mark As System.Text.StringBuilder
        Dim cWL As clsWatchListItem
        SaveWatchlists = False
        Try
            ' A failed erase is logged, and the save still goes on to rewrite the file.
            SJVars.clsShared.cFile.EraseFile(FCGlobals.FCVar.WATCHLIST_FILE)
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        mark = New System.Text.StringBuilder
        Try
            mark.AppendLine("<WATCHLISTS>")
            For Each cWL In colWLItemsByID
                ' Skips All (ID 0) and any unassigned negative ID, so only user lists reach the
                ' file.
                If cWL.ID > 0 Then
                    mark.AppendLine(vbTab & "<WL>")
                    mark.AppendLine(vbTab & vbTab & SJVars.clsShared.cHtml.EncloseInt(cWL.ID, "<ID>", "</ID>"))
                    mark.AppendLine(vbTab & vbTab & SJVars.clsShared.cHtml.Enclose(cWL.Title, "<TITLE>", "</TITLE>"))
                    mark.AppendLine(vbTab & "</WL>")
                End If
            Next cWL
            mark.AppendLine("</WATCHLISTS>")
            SJVars.clsShared.cFile.WriteTextFile(FCGlobals.FCVar.WATCHLIST_FILE, mark.ToString, False)
            ReindexTitles()
            SaveWatchlists = True
        Catch e As Exception
            SJVars.clsShared.cLog.AddAction(e, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Function

    Public Function LoadWatchlists() As Boolean
        Dim cWL As clsWatchListItem
        Dim strXMLWL As String
        LoadWatchlists = False
        ' Both collections are emptied first, so a load replaces the current lists and does not
        ' merge with them.
        colWLItemsByID.Clear()
        colWLByTitle.Clear()
        strXMLWL = ""
        Try
            ' All is recreated on every load and never saved, so it is always the first entry and
            ' holds key "0".
            cWL = New clsWatchListItem("All", 0)
            colWLItemsByID.Add(cWL, cWL.ID)
            SJVars.clsShared.cFile.LoadTextFile(FCGlobals.FCVar.WATCHLIST_FILE, strXMLWL, False)
            Dim wls(1) As String
            If (SJVars.clsShared.cHtml.ExtractXMLArray(strXMLWL, "<WATCHLISTS>", "</WATCHLISTS>", "</WL>", wls)) Then
                For Each strWL As String In wls
                    ' Only pieces that hold an opening <WL> tag are parsed; the others are
                    ' ignored.
                    If strWL.Contains("<WL>") Then
                        cWL = New clsWatchListItem
                        cWL.ID = SJVars.clsShared.cHtml.ExtractInt(strWL, "<ID>", "</ID>")
                        cWL.Title = SJVars.clsShared.cHtml.ExtractBetweenTags(strWL, "<TITLE>", "</TITLE>")
                        ' A repeated ID in the file makes Add throw; the load then ends in the
                        ' Catch, keeps the lists read so far and returns False.
                        colWLItemsByID.Add(cWL, cWL.ID)
                    End If
                Next
            End If
            ' A count of 1 means only All is present, because the file was missing or empty or
            ' held no lists; AddDefaultWL then adds the defaults and writes them back to disk.
            If colWLItemsByID.Count = 1 Then
                AddDefaultWL()
            End If
            ReindexTitles()
            LoadWatchlists = True
        Catch e As Exception
            SJVars.clsShared.cLog.AddAction(e, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Function

    Public Function ClearWatchlists() As Boolean
        colWLItemsByID.Clear()
        colWLByTitle.Clear()
        Return True
    End Function

    Public Function WLByID(ByVal ID As Integer) As clsWatchListItem
        Try
            With Me
                Dim strID As String = ID
                ' An unknown ID is first registered through the global clsGlobals.cWLs, with a
                ' made-up title such as "Watch 9", so that callers holding older IDs still get an
                ' item.
                If colWLItemsByID.Contains(strID) = False Then
                    Dim cnewWL As New clsWatchListItem("Watch " & ID, ID)
                    'makes previously inaccessible watchlist ids accessible on the fly
                    clsGlobals.cWLs.UpdateWL(cnewWL)
                End If
                WLByID = colWLItemsByID.Item(strID)
            End With
        Catch ex As Exception
            ' Reached when the key is still missing after that, or when Item fails for another
            ' reason; the caller gets Nothing.
            SJVars.clsShared.cLog.AddAction("Watchlist ID " & ID & " does not exist",
                System.Reflection.MethodInfo.GetCurrentMethod)
            Return Nothing
        End Try
    End Function

    Public Function WLByTitle(ByVal WLTitle As String) As clsWatchListItem
        Dim iX As Integer
        Try
            ' Needs a current title index; an unknown title makes Item throw, which ends in the
            ' Catch.
            iX = colWLByTitle.Item(WLTitle)
            WLByTitle = WLByID(iX)
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction("Title " & WLTitle & " not found",
                System.Reflection.MethodInfo.GetCurrentMethod)
            Return Nothing
        End Try
    End Function

    Public Function AddWL(ByVal Title As String) As Integer
        Dim cWL As clsWatchListItem
        Try
            ' Titles must be unique because they are keys in colWLByTitle. VB Collection keys
            ' compare without regard to case, so "held" clashes with "Held". A clash returns -1
            ' and adds nothing.
            If colWLByTitle.Contains(Title) Then
                AddWL = -1
            Else
                cWL = New clsWatchListItem(Title, UnusedID)
                With cWL
                    colWLItemsByID.Add(cWL, cWL.ID)
                End With
                AddWL = cWL.ID
            End If
            ReindexTitles()
        Catch ex As Exception
            Return -1
        End Try
    End Function

    Public Function DeleteWLByID(ByVal ID As Integer) As Boolean
        Dim strID As String

        DeleteWLByID = False
        ' ID 0 is the All list and cannot be removed.
        If ID = 0 Then
            SJVars.clsShared.cLog.AddAction("User attemped to delete watchlist 0. Denied.",
                System.Reflection.MethodInfo.GetCurrentMethod)
            Exit Function
        End If
        strID = ID
        Try
            If colWLItemsByID.Contains(strID) Then
                colWLItemsByID.Remove(strID)
                ' Only the ID collection is changed; the title index is then rebuilt from it.
                ReindexTitles()
                DeleteWLByID = True
            End If
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Function

    Public Function DeleteWLByTitle(ByVal Title As String) As Boolean
        DeleteWLByTitle = False
        Try
            With Me
                If colWLByTitle.Contains(Title) Then
                    ' Finds the ID by title and hands it on; the result is True whenever the title
                    ' was in the index, whatever DeleteWLByID returned.
                    DeleteWLByID(colWLByTitle.Item(Title))
                    DeleteWLByTitle = True
                    ReindexTitles()
                End If
            End With
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
    End Function

    ''' <summary>
    ''' Inserts a list or replaces the one with the same ID. It returns False only for ID 0; every
    ''' other path returns True, even when a step fails and is logged.
    ''' </summary>
    Public Function UpdateWL(ByVal WL As clsWatchListItem) As Boolean
        Dim strID As String
        UpdateWL = False
        If WL.ID = 0 Then
            SJVars.clsShared.cLog.AddAction("User attemped to modify watchlist 0. Denied.",
                System.Reflection.MethodInfo.GetCurrentMethod)
            Exit Function
        End If
        ' A negative ID, which both the parameterless and the title-only constructors leave, gets
        ' the next free ID before it is used as a key.
        If WL.ID < 0 Then
            'new id
            WL.ID = UnusedID()
        End If
        strID = WL.ID
        Try
            If WL.Title = "" Then
                WL.Title = "Watchlist ID " & strID
            End If
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        'Already in collection; remove for update
        Try
            ' Removing the current entry first lets the Add below reuse the same key without a
            ' duplicate-key error.
            If colWLItemsByID.Contains(strID) Then colWLItemsByID.Remove(strID)
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        Try
            ' If another entry already owns this title, that entry is removed and merged into WL,
            ' and every company in the old list moves to WL.ID. For example, saving list 7 as
            ' "Held" while list 3 is "Held" deletes list 3 and moves its companies to list 7.
            If colWLByTitle.Contains(WL.Title) Then
                'Remove from both collections
                Dim intID As Integer = colWLByTitle.Item(WL.Title)
                Dim strOldID As String = CStr(intID)
                If colWLItemsByID.Contains(strOldID) Then colWLItemsByID.Remove(strOldID)
                colWLByTitle.Remove(WL.Title)
                'the ids of all companies in the Old when assigned the New
                For Each company As CompanyDB2.clsCompany In CompanyDB2.clsShared.cCo
                    If company.InWatchByID(intID) Then
                        company.RemoveFromWatchByID(intID)
                        company.AddToWatchByID(WL.ID)
                    End If
                Next company
            End If
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        Try
            ' Errors here, such as the key still being present, are ignored, and the method still
            ' returns True.
            colWLItemsByID.Add(WL, strID)
        Catch ex As Exception
            'do not log this error. triggered by nothing but Try...Catch
        End Try
        ReindexTitles()
        Return True
    End Function

    ''' <summary>
    ''' Rebuilds colWLByTitle by going through colWLItemsByID and storing each ID under its title.
    ''' Two lists with the same title make Add throw; the index then holds only the titles added
    ''' before the clash, and the function returns False.
    ''' </summary>
    Private Function ReindexTitles()

        colWLByTitle.Clear()
        Try
            Dim cWL As clsWatchListItem
            For Each cWL In colWLItemsByID
                colWLByTitle.Add(cWL.ID, cWL.Title)
            Next cWL
            'Forced to do it this way because two-member collections
            'are a pain in the rear!
            Return True
        Catch e As Exception
            SJVars.clsShared.cLog.AddAction(e, System.Reflection.MethodInfo.GetCurrentMethod)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Starts at Count + 1 and steps upward until that text key is free. With IDs 0, 1, 2 and 5
    ''' present, Count is 4, so 5 is tried and found taken, and 6 is returned.
    ''' </summary>
    Private Function UnusedID() As Integer
        UnusedID = colWLItemsByID.Count + 1
        Dim strX As String
        Do
            strX = UnusedID
            If colWLItemsByID.Contains(strX) = False Then Exit Function
            UnusedID += 1
        Loop
    End Function

    Public Function Contains(ByVal ID As Integer) As Boolean
        Dim strID As String = ID
        Return colWLItemsByID.Contains(strID)
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return colWLItemsByID.GetEnumerator
    End Function

    Private Sub AddDefaultWL()
        ' The fixed IDs 1 to 3 cannot clash, because LoadWatchlists calls this only when All is
        ' the only entry.
        Dim cWL As New clsWatchListItem("Favourites", 1)
        colWLItemsByID.Add(cWL, cWL.ID)
        cWL = New clsWatchListItem("Close Watch", 2)
        colWLItemsByID.Add(cWL, cWL.ID)
        cWL = New clsWatchListItem("Held", 3)
        colWLItemsByID.Add(cWL, cWL.ID)
        ' Saves the defaults so they stay on disk; the save also rebuilds the title index.
        SaveWatchlists()
    End Sub

    Public Sub FillWatchListCheckList(ByRef chklstWL As CheckedListBox)
        Try
            chklstWL.SuspendLayout()
            chklstWL.Items.Clear()
            chklstWL.DisplayMember = "TitleWithCount"
            ' Reads the global clsGlobals.cWLs collection, not this instance, and leaves out All
            ' (ID 0).
            For Each cWL As WatchIndex.clsWatchListItem In clsGlobals.cWLs
                If cWL.ID > 0 Then chklstWL.Items.Add(cWL)
            Next
        Catch ex As Exception
            SJVars.clsShared.cLog.AddAction(ex, System.Reflection.MethodInfo.GetCurrentMethod)
        End Try
        ' Placed outside the Try so that layout resumes even when filling fails.
        chklstWL.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Ticks each box whose list holds the company; boxes that are already ticked are never
    ''' unticked here.
    ''' </summary>
    Public Sub TickWL(ByRef chklstWL As CheckedListBox, ByVal cCompany As CompanyDB2.clsCompany)
        If chklstWL.Items.Count > 0 Then
            Dim iY As Integer
            Dim cWatchlist As clsWatchListItem
            For iY = 0 To chklstWL.Items.Count - 1
                ' Expects every item to be a clsWatchListItem, which is what
                ' FillWatchListCheckList adds.
                cWatchlist = chklstWL.Items(iY)
                If cCompany.InWatchByID(cWatchlist.ID) Then chklstWL.SetItemChecked(iY, True)
            Next iY
        End If
    End Sub

    Public Sub CountCompanyPerWatchlist()
        ' Counts are set to zero first so that repeated calls do not add up.
        For Each cWL As clsWatchListItem In colWLItemsByID
            cWL.Count = 0
        Next cWL
        Dim intWLID As Integer
        ' All counts every company, whatever lists it belongs to.
        WLByID(0).Count = CompanyDB2.clsShared.cCo.Count
        For Each cCompany As CompanyDB2.clsCompany In CompanyDB2.clsShared.cCo
            ' WatchID is read from 1 up to WatchCount, and WLByID registers any list ID not yet
            ' known before its count goes up.
            For intY As Integer = 1 To cCompany.WatchCount
                intWLID = cCompany.WatchID(intY)
                With WLByID(intWLID)
                    .Count += 1
                End With
            Next intY
        Next cCompany
    End Sub

End Class
