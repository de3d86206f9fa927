' Rebuilds the news store from a comma-separated file in the old price folder. The existing store
' file is erased, each line with at least a ticker and a date becomes a news item, and everything
' is saved once at the end.
Imports System.IO
Imports FCGlobals.FCVar
Public Class clsImportFC1News

    Private Const FC1_NEWS_FILENAME As String = "News.dat"

    Public Sub ImportNews(ByVal FCharts1PricePath As String)
        Dim cNewsDB2 As News.clsNews
        Dim FC1NewsFile As String
        Dim Line() As String
        Dim Vals() As String
        Dim sItem As String
        Dim Item As News.clsNewsItem

        SJVars.clsShared.cFile.EraseFile(NEWS_PATH_AND_FILE)
        cNewsDB2 = New News.clsNews
        cNewsDB2.Clear()

        FC1NewsFile = Path.Combine(FCharts1PricePath, FC1_NEWS_FILENAME)
        sItem = ""
        If SJVars.clsShared.cFile.LoadTextFile(FC1NewsFile, sItem, False) Then
            Vals = Split(sItem, vbCrLf)
            For Each sLine As String In Vals
                Line = Split(sLine, ",")
                If Line.Length >= 2 Then
                    Item = New News.clsNewsItem
                    Item.NewsTicker = Line(0)
                    Item.NewsDate = Line(1)
                    ' Details come from the third field only; a line with just two fields gets
                    ' empty details.
                    Item.NewsDetails = If(Line.Length > 2, Line(2), "")
                    cNewsDB2.AddNews(Item, False)
                End If
            Next
        End If

        ' This runs even if the source file failed to load, leaving an empty store in place of the
        ' erased one.
        cNewsDB2.SaveAllNews()
    End Sub
End Class
