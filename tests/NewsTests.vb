Imports Xunit

Public Class NewsTests
    <Fact>
    Public Sub NewsItemStoredFoundByTickerAndDateAndDeleted()
        FCGlobals.FCVar.DATAPATH = TestEnv.NewFolder()
        Dim news As New News.clsNews
        news.Clear()
        Dim item As New News.clsNewsItem
        item.NewsTicker = "BHP"
        item.NewsDate = #3/15/2024#
        item.NewsDetails = "Half year results"
        news.AddNews(item, True)

        ' Reading News.xml back before the checks makes them depend on what was written to the
        ' file. A duplicated item would also make the text asserted below come back twice.
        news.LoadAllNews(IO.Path.Combine(FCGlobals.FCVar.DATAPATH, "News.xml"), True)
        Assert.True(news.NewsOnDate("BHP", #3/15/2024#))
        Assert.False(news.NewsOnDate("BHP", #3/16/2024#))
        ' Each matching item's details come back followed by vbCrLf, so one stored item gives
        ' exactly one line.
        Assert.Equal("Half year results" & vbCrLf, news.GetNewsOnDate("BHP", #3/15/2024#))

        ' The item is matched by ticker plus a piece of its details: "results" appears inside
        ' "Half year results".
        news.DeleteNewsMatchingString("BHP", "results")
        Assert.False(news.NewsOnDate("BHP", #3/15/2024#))
    End Sub

    <Fact>
    Public Sub NewsEnteredAtABarKeepsTheBarsDate()
        FCGlobals.FCVar.DATAPATH = TestEnv.NewFolder()
        Dim news As New News.clsNews
        news.Clear()
        ' DialogAnswers answers the dialog that EnterNewsItem opens by typing into txtNews and
        ' pressing OK.
        Using dlg As New DialogAnswers(Sub(f)
                                           f.Controls.Find("txtNews", True)(0).Text = "Dividend"
                                           DialogAnswers.Press("OK")(f)
                                       End Sub)
            Assert.True(news.EnterNewsItem("BHP", #3/15/2024#))
        End Using
        ' The item is found under the date passed to EnterNewsItem.
        Assert.Equal("Dividend" & vbCrLf, news.GetNewsOnDate("BHP", #3/15/2024#))
    End Sub

    ''' <summary>
    ''' Save in the news setup, with no news to show, changes nothing and does not fail. A general
    ''' note (no ticker) whose text holds " : " shows its whole text and is saved as a general note.
    ''' </summary>
    <Fact>
    Public Sub NewsSetupSaveWithNoNewsListed()
        FCGlobals.FCVar.DATAPATH = TestEnv.NewFolder()
        Dim news As New News.clsNews
        news.Clear()
        ' frmSetupNews is not public, so it is created through reflection with nonPublic set to
        ' True.
        Using frm As Form = Activator.CreateInstance(GetType(News.clsNews).Assembly.GetType("News.frmSetupNews"), True)
            frm.Show()
            ' With nothing listed, pressing Change must not throw, and it must add no item.
            CType(frm.Controls.Find("cmdChange", True)(0), Button).PerformClick()
        End Using
        Assert.Empty(news.Cast(Of Object))

        news.AddNews(New News.clsNewsItem With {.NewsTicker = "@", .NewsDate = #3/15/2024#, .NewsDetails = "Rates : up 0.25%"}, True)
        Using frm As Form = Activator.CreateInstance(GetType(News.clsNews).Assembly.GetType("News.frmSetupNews"), True)
            frm.Show()
            ' Text holding " : " is shown whole and is not split at the separator.
            Assert.Equal("Rates : up 0.25%", frm.Controls.Find("txtNews", True)(0).Text)
            frm.Controls.Find("txtNews", True)(0).Text = "Rates : up 0.5%"
            CType(frm.Controls.Find("cmdChange", True)(0), Button).PerformClick()
        End Using
        Assert.Equal("Rates : up 0.5%" & vbCrLf, news.GetNewsOnDate("@", #3/15/2024#))
        ' Single shows the change replaced the note rather than adding a second one.
        Assert.Single(news.Cast(Of Object))
    End Sub
End Class
