Imports System.IO
Imports Xunit
Imports FCGlobals
Imports WatchIndex

Public Class WatchIndexTests
    ''' <summary>
    ''' A fresh database folder with a company and daily prices (one a day from 1 Mar 2024, each
    ''' price {close, volume}) for each ticker, written through PriceDB2.
    ''' </summary>
    Private Sub NewDatabase(ByVal ParamArray Tickers() As Object)
        Dim folder As String = TestEnv.NewFolder()
        FCVar.EOD_PRICE_PATH = Path.Combine(folder, "EOD")
        FCVar.WATCHLIST_FILE = Path.Combine(folder, "Watchlists.xml")
        CompanyDB2.clsShared.cCo.Clear()
        For i As Integer = 0 To Tickers.Length - 1 Step 2
            Dim db As New PriceDB2.clsEODDB
            Dim prices()() As Double = Tickers(i + 1)
            For d As Integer = 0 To prices.Length - 1
                Dim p As New PriceDB2.clsPrice
                p.DateOfTrade = #3/1/2024#.AddDays(d)
                p.Open = prices(d)(0) : p.High = prices(d)(0) + 1 : p.Low = prices(d)(0) - 1 : p.Close = prices(d)(0)
                p.Volume = prices(d)(1)
                db.AddPriceToRam(p, True)
            Next
            db.SavePriceFile(Tickers(i))
            CompanyDB2.clsShared.cCo.AddNewCompany(Tickers(i), Tickers(i) & " Ltd")
        Next
    End Sub

    <Fact>
    Public Sub WatchlistSavedAndReloaded()
        NewDatabase()
        Assert.True(clsGlobals.cWLs.LoadWatchlists())
        Dim id As Integer = clsGlobals.cWLs.AddWL("Miners")
        Assert.True(clsGlobals.cWLs.SaveWatchlists())

        Dim back As New clsWatchListItems
        Assert.True(back.LoadWatchlists())
        ' "All" and the three lists a new file starts with, then the one added.
        Assert.Equal(5, back.Count)
        Assert.Equal(id, back.WLByTitle("miners").ID)
        Assert.Equal("Held", back.WLByID(3).Title)
    End Sub

    <Fact>
    Public Sub CustomIndexIsTheSumOfItsMembers()
        NewDatabase("AAA", New Double()() {New Double() {10, 1000}, New Double() {11, 500}},
                    "BBB", New Double()() {New Double() {15, 200}},
                    "CCC", New Double()() {New Double() {100, 7}})
        For i As Integer = 1 To 10
            clsGlobals.IndexCode(i) = "IDX" & i
            clsGlobals.IndexTitle(i) = "Index " & i
        Next
        CompanyDB2.clsShared.cCo.CompanyByCode("AAA").InIndex(2) = True
        CompanyDB2.clsShared.cCo.CompanyByCode("BBB").InIndex(2) = True

        Dim rebuild As New clsCustomIndexRebuild
        rebuild.RebuildCustomIndexes()

        Dim idx As New PriceDB2.clsEODDB
        Assert.True(idx.LoadPriceFile("IDX2"))
        Assert.Equal(2, idx.Count)
        ' 1 Mar: AAA 10 + BBB 15; high 11 + 16, low 9 + 14; volume 1000 + 200. 2 Mar: AAA alone.
        Dim day1 As PriceDB2.clsPrice = idx.PriceByDate(#3/1/2024#)
        Assert.Equal(25.0, day1.Close)
        Assert.Equal(27.0, day1.High)
        Assert.Equal(23.0, day1.Low)
        Assert.Equal(1200.0, day1.Volume)
        Assert.Equal(11.0, idx.PriceByDate(#3/2/2024#).Close)
        ' An index without members gets no price file.
        Assert.False(New PriceDB2.clsEODDB().LoadPriceFile("IDX1"))
    End Sub

    <Fact>
    Public Sub FilterKeepsTheTickersOfTheWatchlistAndRating()
        NewDatabase("AAA", New Double()() {}, "BBB", New Double()() {}, "CCC", New Double()() {}, "DDD", New Double()() {})
        Dim cCo As CompanyDB2.clsCompanies = CompanyDB2.clsShared.cCo
        cCo.CompanyByCode("AAA").AddToWatchByID(2) : cCo.CompanyByCode("AAA").Rating = 3
        cCo.CompanyByCode("BBB").AddToWatchByID(2) : cCo.CompanyByCode("BBB").Rating = 1
        cCo.CompanyByCode("CCC").Rating = 3
        cCo.CompanyByCode("DDD").AddToWatchByID(2) : cCo.CompanyByCode("DDD").Rating = 3
        cCo.CompanyByCode("DDD").Deleted = True

        Dim filter As New clsFilter
        Dim param As New clsFilterParam
        param.WatchID = 2
        param.Rating = 3
        filter.CreateFilter(param)

        Assert.Equal(1, filter.StocksInCurrentFilter)
        Assert.Equal("AAA", filter.CurrentTicker)
        ' The counts cover every company not deleted, whether it passed or not.
        Assert.Equal(3, filter.StocksInRating(0))
        Assert.Equal(2, filter.StocksInRating(3))
    End Sub

    ''' <summary>
    ''' Index titles come from the settings at the program's start; Recalculate in the setup form
    ''' and Edit Co.'s Rebuild Indexes button write each index as the sum of its members.
    ''' </summary>
    <Fact>
    Public Sub RecalculateAndEditCoRebuildWriteTheIndexes()
        NewDatabase("AAA", New Double()() {New Double() {10, 1000}}, "BBB", New Double()() {New Double() {15, 200}})
        SJVars.clsShared.cSettings.sSet("IndexCode2", "MINE")
        Dim Prog As Reflection.Assembly = GetType(FCharts2.frmWindow).Assembly
        Prog.GetType("FCharts2.modSettingsLoad").GetMethod("CopyLoadedSettingsToVariables").Invoke(Nothing, Nothing)
        Assert.Equal("Index 1", clsGlobals.IndexTitle(1))
        CompanyDB2.clsShared.cCo.CompanyByCode("AAA").InIndex(2) = True
        CompanyDB2.clsShared.cCo.CompanyByCode("BBB").InIndex(2) = True

        Dim Forms() As Form = {New frmSetupWatchIndex, Activator.CreateInstance(Prog.GetType("FCharts2.frmCompanyDetails"), True)}
        Dim Handlers() As String = {"RebuildToolStripMenuItem_Click", "cmdRebuildIndexes_Click"}
        For i As Integer = 0 To 1
            Dim idx As New PriceDB2.clsEODDB
            idx.DeleteDB("MINE")
            Forms(i).GetType.GetMethod(Handlers(i), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Forms(i), New Object() {Nothing, EventArgs.Empty})
            Assert.True(idx.LoadPriceFile("MINE"), Handlers(i))
            Assert.Equal(25.0, idx.PriceByDate(#3/1/2024#).Close)
        Next
        ' A whole rebuild ends as finished, not cancelled.
        Assert.Equal("Finished", CType(Forms(0).GetType.GetProperty("tssStatus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Forms(0)), ToolStripItem).Text)
        ' Progress counts the indexes done out of ten.
        Dim Rebuild As New clsCustomIndexRebuild, Counts As New List(Of Integer)
        AddHandler Rebuild.Progress, Sub(s, c, t) If c <= t Then Counts.Add(c)
        Rebuild.RebuildCustomIndexes()
        Assert.Contains(1, Counts)
    End Sub
    ''' <summary>
    ''' Indexes > Edit in the watchlist and index setup names an index; its combos show the new title.
    ''' </summary>
    <Fact>
    Public Sub EditIndexesRenamesTheIndexInTheSetupCombos()
        NewDatabase()
        Using f As New frmSetupWatchIndex
            f.Show()
            Using dlg As New DialogAnswers(Sub(d)
                                               d.Controls.Find("_txtIndex_0", True)(0).Text = "Banks"
                                               CType(d.Controls.Find("cmdSave", True)(0), Button).PerformClick()
                                           End Sub)
                f.GetType.GetMethod("EdiutToolStripMenuItem_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {Nothing, EventArgs.Empty})
                Assert.True(dlg.AllUsed)
            End Using
            Assert.Equal("Banks", f.cmbIndexLists.Items(1))
        End Using
    End Sub

    ''' <summary>
    ''' Watchlists > Import, cancelled at the file prompt, leaves every company's watchlists alone.
    ''' </summary>
    <Fact>
    Public Sub CancelledWatchlistImportKeepsTheWatchlists()
        NewDatabase("AAA", New Double()() {})
        CompanyDB2.clsShared.cCo.CompanyByCode("AAA").AddToWatchByID(2)
        Using f As New frmSetupWatchIndex
            f.Show()
            Using New DialogAnswers()
                f.GetType.GetMethod("ImportToolStripMenuItem_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {Nothing, EventArgs.Empty})
            End Using
        End Using
        Assert.True(CompanyDB2.clsShared.cCo.CompanyByCode("AAA").InWatchByID(2))
    End Sub
End Class
