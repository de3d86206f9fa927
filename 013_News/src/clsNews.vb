' Keeps short news notes tied to a ticker and a day, stores them as XML, and shows them through an
' entry dialog and list views. clsNews is the public face: its storage calls go to cNewsDB, and it
' adds the dialog handling and list filling on top. clsNewsDB holds clsNewsItem objects in a keyed
' Collection whose key is the ticker, an eight-digit date and a per-day index counted from 0.
' Lookups probe those indexes upward and stop at the first missing one, so every removal is
' followed by Reindex to close the gap. Each clsNewsItem writes and reads its own XML element.
Option Strict Off
Option Explicit On

Imports SJVars.clsShared
Imports CompanyDB2.clsShared
Imports FCGlobals.FCVar

''' <summary>
''' Each storage method is a thin pass-through, so its results and failures are those of cNewsDB.
''' </summary>
Public Class clsNews
    Implements System.Collections.IEnumerable

    Public Event ShowRegoForm()

    ''' <summary>
    ''' Always returns True, so a caller cannot tell from this result whether the item was stored or
    ''' saved.
    ''' </summary>
    Public Function AddNews(ByRef cNews As clsNewsItem, ByVal WithSave As Boolean) As Boolean
        cNewsDB.AddNewsItem(cNews, WithSave)
        AddNews = True
    End Function

    Public Sub Clear()
        cNewsDB.Clear()
    End Sub

    Public Function LoadAllNews(ByVal Filename As String, ByVal ClearFirst As Boolean) As Boolean
        LoadAllNews = cNewsDB.LoadAllNews(Filename, ClearFirst)
    End Function

    Public Function SaveAllNews() As Boolean
        SaveAllNews = cNewsDB.SaveAllNews()
    End Function

    Public Function NewsOnDate(ByVal Ticker As String, ByVal NewsDate As Date) As Boolean
        NewsOnDate = cNewsDB.NewsOnDate(Ticker, NewsDate)
    End Function

    Public Function GetNewsOnDate(ByVal Ticker As String, ByVal NewsDate As Date) As String
        GetNewsOnDate = cNewsDB.GetNewsOnDate(Ticker, NewsDate)
    End Function

    ''' <summary>
    ''' Returns True only when the dialog comes back with a ticker. An error is logged, sets the
    ''' result to False and execution continues with the next statement, so the form is still closed
    ''' and disposed.
    ''' </summary>
    Public Function EnterNewsItem(ByVal Ticker As String, ByVal DefaultDate As Date) As Boolean
        On Error GoTo EH

        EnterNewsItem = False

        ' An empty ticker becomes "@", which AddNewsItem stores without touching any company's
        ' AnyNews flag.
        If Ticker = "" Then
            Ticker = "@"
        End If

        Dim frmNewsEntry1 As New frmNewsEntry

        ' This literal date is treated as meaning no date was given, so the dialog opens on the
        ' current date and time instead.
        If DefaultDate = #12/30/1899# Then
            DefaultDate = Now
        End If

        frmNewsEntry1.SetDate(DefaultDate)
        frmNewsEntry1.SetTicker(Ticker)

        ' Display the form and get the data
        frmNewsEntry1.ShowDialog()

        If frmNewsEntry1.EnteredTicker <> "" Then
            ' Data was entered and OK was hit
            ' So add it to the table
            EnterNewsItem = True
            ' WithSave is True here, so the whole news file is rewritten for every item entered
            ' through the dialog.
            cNewsDB.AddNewsItem(frmNewsEntry1.EnteredTicker, CDate(frmNewsEntry1.EnteredDate), frmNewsEntry1.EnteredNews, True)
        End If

        frmNewsEntry1.Close()
        frmNewsEntry1.Dispose()
        frmNewsEntry1 = Nothing
        Exit Function
EH:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
        EnterNewsItem = False
        Resume Next
    End Function

    Public Sub DeleteNewsMatchingString(ByVal NewsTicker As String, ByVal SearchString As String)
        cNewsDB.DeleteNewsMatchingString(NewsTicker, SearchString)
    End Sub

    Public Sub Settings()
        Dim frmSetupNews1 As New frmSetupNews
        frmSetupNews1.ShowDialog()
    End Sub

    Private Sub ShowRego()
        RaiseEvent ShowRegoForm()
    End Sub

    ''' <summary>
    ''' Enumerates cNewsDB, so For Each over a clsNews yields the stored clsNewsItem objects.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = cNewsDB.GetEnumerator
    End Function

    ''' <summary>
    ''' Rebuilds LV from scratch. Clear removes both the items and the columns, so the two columns
    ''' are re-added with widths 300 and 1300 on every call, and only then is ReadColumnSettings
    ''' given the "NewsList" layout.
    ''' </summary>
    Public Sub FillNewsList(ByVal Ticker As String, ByRef LV As System.Windows.Forms.ListView)
        Dim LI As System.Windows.Forms.ListViewItem
        Dim cNews As clsNewsItem

        Try

            LV.Clear()

            With LV
                .Columns.Add("Date", 300, System.Windows.Forms.HorizontalAlignment.Left)
                .Columns.Add("News", 1300, System.Windows.Forms.HorizontalAlignment.Left)
            End With

            cSettings.ReadColumnSettings("NewsList", LV)

            For Each cNews In cNewsDB

                ' The ticker match ignores case, so "abc" also lists news stored under "ABC". Rows
                ' follow the collection's order.
                If cNews.NewsTicker.ToLower = Ticker.ToLower Then
                    ' CStr formats the date with the current culture's settings.
                    LI = LV.Items.Add(CStr(cNews.NewsDate))
                    LI.SubItems.Add(cNews.NewsDetails)
                End If
            Next

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())

        End Try

    End Sub

End Class

''' <summary>
''' Owns the keyed collection of news items. The key layout is its only index, so every lookup by
''' ticker and day is built from it.
''' </summary>
Friend Class clsNewsDB
    Implements System.Collections.IEnumerable

    ''' <summary>
    ''' Keys are Ticker &amp; yyyyMMdd &amp; Index. For example, ticker "ABC" with two items on one
    ''' day gives "ABC" plus eight digits plus "0", and the same plus "1". Collection keys compare
    ''' without regard to case.
    ''' </summary>
    Private colNews As New Collection
    ''' <summary>
    ''' Saves always go to News.xml in the open database's folder, even when news was loaded
    ''' from another filename.
    ''' </summary>
    Private ReadOnly Property NewsFileWithPath As String
        Get
            Return System.IO.Path.Combine(DATAPATH, "News.xml")
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Count = colNews.Count
        End Get
    End Property

    Public Sub Clear()
        colNews.Clear()
    End Sub

    ''' <summary>
    ''' Removes the first item whose ticker, day and details match, probing indexes from 0 until one
    ''' is missing. Any runtime error in between is logged as not found and skips both the save and
    ''' Reindex.
    ''' </summary>
    Public Sub DeleteNewsItem(ByVal Ticker As String, ByVal NewsDate As Date, ByVal NewsDetails As String, ByVal WithSave As Boolean)
        On Error GoTo EH
        Dim Index As Integer
        Dim KeyPrefix As String

        If Ticker <> "@" Then
            cCo.CompanyByCode(Ticker).AnyNews = False
        End If

        KeyPrefix = Ticker & Format(NewsDate, "yyyyMMdd")

        Index = 0

        While colNews.Contains(KeyPrefix & CStr(Index))
            If cText.StringsEqual(colNews(KeyPrefix & CStr(Index)).NewsDetails, NewsDetails) Then
                'Matched
                colNews.Remove(KeyPrefix & CStr(Index))
                Exit While
            End If
            Index = Index + 1
        End While

        If WithSave Then
            SaveAllNews()
        End If
        ' Reindex closes the gap left by the removal. Without it, items past the gap become
        ' unreachable to GetNewsOnDate, NewsOnDate and this loop. The save runs first, so the file
        ' holds the old keys, but these are harmless because AddNewsItem reassigns every key on
        ' load.
        Reindex()

        Exit Sub
EH:
        cLog.AddAction("News item " & KeyPrefix & " not found.", System.Reflection.MethodBase.GetCurrentMethod())
    End Sub

    ''' <summary>
    ''' Deletes every item for NewsTicker whose details contain SearchString, ignoring case. It then
    ''' saves and reindexes even when nothing matched. An empty collection returns at once without
    ''' saving.
    ''' </summary>
    Public Sub DeleteNewsMatchingString(ByVal NewsTicker As String, ByVal SearchString As String)
        On Error GoTo EH

        Dim Index As Integer

        If colNews.Count = 0 Then
            Exit Sub
        End If

        cCo.CompanyByCode(NewsTicker).AnyNews = False
        ' Walks by 1-based position. After a Remove, the next item slides into the same position,
        ' so Index advances only when nothing was removed.
        Index = 1
        While Index <= colNews.Count
            ' Go through the news list and delete entries which
            ' have the required ticker and the News contains the
            ' required string
            If colNews.Item(Index).NewsTicker = NewsTicker And Not InStr(1, colNews.Item(Index).NewsDetails, SearchString, CompareMethod.Text) = 0 Then
                colNews.Remove(Index)
            Else
                Index = Index + 1
            End If
        End While

        Call SaveAllNews()
        Call Reindex()
        Exit Sub
EH:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
        ' Errors are logged and execution continues with the next statement rather than leaving
        ' the method.
        Resume Next
    End Sub

    ''' <summary>
    ''' These private helpers read one field by 1-based position. NewsItem and NewsTicker return ""
    ''' when the read fails.
    ''' </summary>
    Private Function NewsItem(ByVal Index As Integer) As String

        NewsItem = ""
        Try
            NewsItem = colNews.Item(Index).NewsDetails
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

    ''' <summary>
    ''' The Date field is turned into a String implicitly, which Option Strict Off allows.
    ''' </summary>
    Private Function NewsDate(ByVal Index As Integer) As String
        On Error GoTo EH

        NewsDate = colNews.Item(Index).NewsDate

        Exit Function
EH:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Function

    Private Function NewsTicker(ByVal Index As Integer) As String

        NewsTicker = ""
        Try
            NewsTicker = colNews.Item(Index).NewsTicker
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function

    ''' <summary>
    ''' Joins the details of all items stored for Ticker on that day, each followed by vbCrLf, and
    ''' returns "" when there are none. Any time part of NewsDate plays no role, because only
    ''' yyyyMMdd goes into the key.
    ''' </summary>
    Public Function GetNewsOnDate(ByVal Ticker As String, ByVal NewsDate As Date) As String
        On Error GoTo EH

        Dim cNews As clsNewsItem
        Dim KeyPrefix As String
        Dim NewsString As String = ""
        Dim Index As Integer

        KeyPrefix = Ticker & Format(NewsDate, "yyyyMMdd")

        ' Step through the matching entries
        ' collecting the text in the list
        Index = 0
        While colNews.Contains(KeyPrefix & CStr(Index))
            cNews = colNews.Item(KeyPrefix & CStr(Index))
            NewsString = NewsString & cNews.NewsDetails & vbCrLf
            Index = Index + 1
        End While

        GetNewsOnDate = NewsString
        Exit Function
EH:
        cLog.AddAction(Err, System.Reflection.MethodBase.GetCurrentMethod())
        Resume Next
    End Function

    ''' <summary>
    ''' Checks only index 0. That index exists whenever the day has any item, because AddNewsItem
    ''' takes the lowest free index and Reindex keeps indexes gap-free. The result stays at its
    ''' default of False when the key is absent.
    ''' </summary>
    Public Function NewsOnDate(ByVal Ticker As String, ByVal NewsDate As Date) As Boolean
        Dim TestKey As String

        TestKey = Ticker & Format(NewsDate, "yyyyMMdd") & "0"
        If colNews.Contains(TestKey) Then
            NewsOnDate = True
        End If
    End Function

    ''' <summary>
    ''' Loads from News.xml in DATAPATH, the same file SaveAllNews writes.
    ''' </summary>
    Public Function LoadAllNews(ByVal ClearFirst As Boolean) As Boolean
        LoadAllNews = LoadAllNews(NewsFileWithPath, ClearFirst)
    End Function

    Public Function LoadAllNews(ByVal Filename As String, ByVal ClearFirst As Boolean) As Boolean
        ' Loads all events from file, reading and adding them into the collection.
        ' The key is based on the company code and the date of the event.

        ' If there is a problem then it is assumed that the data file is either non-existent
        ' or has become corrupt.

        LoadAllNews = False

        ' Clearing happens before the read, so a read that throws leaves the collection empty.
        ' Without ClearFirst, loaded items are appended, and a repeated ticker and day simply
        ' takes the next free index.
        If ClearFirst Then
            colNews.Clear()
        End If

        Try
            Dim XMLData As String = ""
            cFile.LoadTextFile(Filename, XMLData, False)
            ' The result is whatever CreateFromXML returns, which is True even when no items were
            ' found, as long as parsing did not throw.
            LoadAllNews = CreateFromXML(XMLData)

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            Exit Function
        End Try
    End Function

    Public Function SaveAllNews() As Boolean
        ' Purpose: To write all data to file.

        SaveAllNews = False

        Try
            ' Open the file for output
            cFile.WriteTextFile(NewsFileWithPath, DataAsXML, False)
            SaveAllNews = True

        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
        End Try

    End Function


    ''' <summary>
    ''' Builds a new clsNewsItem from the separate fields and stores it through the object overload.
    ''' </summary>
    Friend Sub AddNewsItem(ByVal Ticker As String, ByVal NewsDate As Date, ByVal NewsItem As String, ByVal WithSave As Boolean)
        Dim cNews As New clsNewsItem

        cNews.NewsDate = NewsDate
        cNews.NewsDetails = NewsItem
        cNews.NewsTicker = Ticker
        AddNewsItem(cNews, WithSave)
    End Sub

    ''' <summary>
    ''' Probes keys from index 0 upward and uses the first free one. With "...0" and "...1" taken,
    ''' it tries 0, then 1, then stores under "...2". The passed object itself is stored and its Key
    ''' overwritten, so any key read from XML is replaced.
    ''' </summary>
    Friend Sub AddNewsItem(ByRef cNewsitem As clsNewsItem, ByVal WithSave As Boolean)
        ' Adds a news item object to the collection

        ' The news item key consists of Tcode+Date+Index
        ' Should start at index 0 and work upwards
        ' until it doesn't clash with an existing key

        Dim Index As Integer
        Dim Key As String

        Index = 0
SearchKey:
        Key = cNewsitem.NewsTicker & Format(cNewsitem.NewsDate, "yyyyMMdd") & CStr(Index)
        ' Index is advanced only after the key is built, so the first probe uses 0.
        Index = Index + 1

        If colNews.Contains(Key) Then
            GoTo SearchKey
        End If

        cNewsitem.Key = Key
        colNews.Add(cNewsitem, Key)

        ' Any ticker other than "@" is looked up through cCo.CompanyByCode, and that company's
        ' AnyNews flag is set to True.
        If cNewsitem.NewsTicker <> "@" Then
            cCo.CompanyByCode(cNewsitem.NewsTicker).AnyNews = True
        End If

        If WithSave Then
            SaveAllNews()
        End If
    End Sub

    ''' <summary>
    ''' Re-adds every item so that each ticker and day again has indexes 0 to n-1 with no gaps,
    ''' keeping the current order. New clsNewsItem objects replace the old ones, and AnyNews is set
    ''' again for each company ticker.
    ''' </summary>
    Private Sub Reindex()
        Dim cNews As clsNewsItem
        Dim TempCol As New Collection


        ' Step through the news, copy into a temp collection
        ' and delete from the current collection
        For Each cNews In colNews
            ' Keys are blanked and the items are added to TempCol without keys, so no key can
            ' clash while copying.
            cNews.Key = ""
            TempCol.Add(cNews)
        Next cNews

        colNews.Clear()

        ' So now we can add back the news without conflict of keys.
        For Each cNews In TempCol
            With cNews
                AddNewsItem(.NewsTicker, .NewsDate, .NewsDetails, False)
            End With
        Next cNews

        TempCol.Clear()
    End Sub

    ''' <summary>
    ''' Wraps each item's XML in a &lt;News&gt; root, which is the shape CreateFromXML reads back.
    ''' </summary>
    Private Function DataAsXML() As String
        Dim N As clsNewsItem
        Dim sb As New System.Text.StringBuilder

        sb.AppendLine("<News>")
        For Each N In colNews
            sb.AppendLine(N.DataAsXML)
        Next
        sb.Append("</News>")

        DataAsXML = sb.ToString
    End Function

    Private Function CreateFromXML(ByVal XMLData As String) As Boolean
        Dim sArr() As String
        Dim n As clsNewsItem
        Dim i As Integer

        Try
            ReDim sArr(1)
            cHtml.ExtractXMLArray(XMLData, "<News>", "</News>", "</NewsItem>", sArr)
            For i = 0 To sArr.Length - 1
                ' Only pieces containing <NewsItem>, in any letter case, are parsed. An item whose
                ' own CreateFromXML fails is skipped rather than stopping the load.
                If InStr(1, sArr(i), "<NewsItem>", CompareMethod.Text) > 0 Then
                    n = New clsNewsItem
                    If n.CreateFromXML(sArr(i)) Then
                        ' WithSave is False because loading must not rewrite the file once per
                        ' item.
                        AddNewsItem(n, False)
                    End If
                End If
            Next
            sArr = Nothing
            CreateFromXML = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            CreateFromXML = False
        End Try

    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        GetEnumerator = colNews.GetEnumerator
    End Function

End Class

''' <summary>
''' Holds one news note: a ticker, a date, the text and its collection key, together with its own
''' XML form.
''' </summary>
Public Class clsNewsItem
    Private mvarNewsDate As Date
    Private mvarNewsTicker As String
    Private mvarNewsDetails As String

    Private mvarKey As String

    Public Property Key() As String
        Get

            Key = mvarKey
        End Get
        Set(ByVal Value As String)

            mvarKey = Value
        End Set
    End Property

    Public Property NewsDetails() As String
        Get
            NewsDetails = mvarNewsDetails
        End Get
        Set(ByVal Value As String)
            mvarNewsDetails = Value
        End Set
    End Property

    Public Property NewsTicker() As String
        Get
            NewsTicker = mvarNewsTicker
        End Get
        Set(ByVal Value As String)
            mvarNewsTicker = Value
        End Set
    End Property

    Public Property NewsDate() As Date
        Get
            NewsDate = mvarNewsDate
        End Get
        Set(ByVal Value As Date)
            mvarNewsDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads the four child elements and returns False only when extraction throws. The Key read
    ''' here is overwritten when the item is added to clsNewsDB.
    ''' </summary>
    Public Function CreateFromXML(ByVal XMLData As String) As Boolean
        Try
            mvarNewsDate = cHtml.ExtractDate(XMLData, "<NewsDate>", "</NewsDate>")
            mvarNewsTicker = cHtml.Extract(XMLData, "<NewsTicker>", "</NewsTicker>")
            mvarNewsDetails = cHtml.Extract(XMLData, "<NewsDetails>", "</NewsDetails>")
            mvarKey = cHtml.Extract(XMLData, "<Key>", "</Key>")
            CreateFromXML = True
        Catch ex As Exception
            cLog.AddAction(ex, System.Reflection.MethodBase.GetCurrentMethod())
            CreateFromXML = False
        End Try
    End Function

    ''' <summary>
    ''' Emits a tab-indented &lt;NewsItem&gt; element in the shape CreateFromXML expects. It ends
    ''' without a newline, because the caller's AppendLine adds one.
    ''' </summary>
    Public Function DataAsXML() As String
        Dim sb As New System.Text.StringBuilder
        Dim s As String

        sb.AppendLine(vbTab & "<NewsItem>")
        s = vbTab & vbTab & cHtml.EncloseDate(mvarNewsDate, "<NewsDate>", "</NewsDate>")
        sb.AppendLine(s)
        s = vbTab & vbTab & cHtml.Enclose(mvarNewsTicker, "<NewsTicker>", "</NewsTicker>")
        sb.AppendLine(s)
        s = vbTab & vbTab & cHtml.Enclose(mvarNewsDetails, "<NewsDetails>", "</NewsDetails>")
        sb.AppendLine(s)
        s = vbTab & vbTab & cHtml.Enclose(mvarKey, "<Key>", "</Key>")
        sb.AppendLine(s)
        sb.Append(vbTab & "</NewsItem>")
        DataAsXML = sb.ToString
    End Function

End Class
