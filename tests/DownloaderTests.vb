Imports System.IO
Imports Xunit

Public Class DownloaderTests
    ''' <summary>
    ''' Starts the stand-in price server on a free port of this machine, serving Folder.
    ''' </summary>
    Friend Shared Function StartQuoteServer(ByVal Folder As String, ByRef Port As Integer) As Process
        ' Binding a listener to port 0 makes the operating system pick a free loopback port. The
        ' listener is stopped straight away so that the server process can bind that same number,
        ' which is handed back to the caller through ByRef Port.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start() : Port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port : probe.Stop()
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        ' Walks up from the test binaries' folder, one parent at a time, until it reaches a folder
        ' that holds "stubs". If no parent has one, the walk passes the root and the next
        ' Path.Combine throws.
        While Not Directory.Exists(Path.Combine(root, "stubs"))
            root = Path.GetDirectoryName(root.TrimEnd(Path.DirectorySeparatorChar))
        End While
        ' Searches every build output under the server's bin folder and takes the first
        ' QuoteServer.exe it finds. If none has been built, indexing the empty result throws.
        Dim exe As String = Directory.GetFiles(Path.Combine(root, "stubs", "QuoteServer", "bin"), "QuoteServer.exe", SearchOption.AllDirectories)(0)
        ' Everywhere except Windows, the executable is started through mono. Its path and the
        ' served folder are quoted so that spaces in them survive; the port comes before the
        ' folder.
        Dim info As New ProcessStartInfo("mono", """" & exe & """ " & Port & " """ & Folder & """")
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then info = New ProcessStartInfo(exe, Port & " """ & Folder & """")
        ' Standard output has to be redirected so that the next line can read from it, and
        ' redirection needs UseShellExecute off.
        info.UseShellExecute = False : info.RedirectStandardOutput = True
        Dim server As Process = Process.Start(info)
        ' Blocks until the server writes its first line, which serves as the ready signal.
        ' Requests sent before this could reach a port that nothing is listening on yet.
        server.StandardOutput.ReadLine()
        Return server
    End Function

    ''' <summary>
    ''' A new price store with its temp folder, and an empty folder for the stand-in server to serve.
    ''' </summary>
    Private Shared Function NewServedFolder() As String
        ' Points the global price and temp paths into a new folder before any code under test
        ' reads them. The returned "Served" folder sits beside EOD and Temp, so callers can put
        ' other files in its parent.
        Dim folder As String = TestEnv.NewFolder()
        FCGlobals.FCVar.EOD_PRICE_PATH = Path.Combine(folder, "EOD")
        FCGlobals.FCVar.TEMP_DATA_PATH = Path.Combine(folder, "Temp")
        Directory.CreateDirectory(FCGlobals.FCVar.TEMP_DATA_PATH)
        Return Directory.CreateDirectory(Path.Combine(folder, "Served")).FullName
    End Function

    <Fact>
    Public Sub BackfillOfTwoTickersFromServerStored()
        Dim served As String = NewServedFolder()
        ' The watchlist file is redirected into this test's folder before loading, so the backfill
        ' form works from a fresh set of lists rather than one left by another test.
        FCGlobals.FCVar.WATCHLIST_FILE = Path.Combine(Path.GetDirectoryName(served), "Watch.xml")
        WatchIndex.clsGlobals.cWLs.LoadWatchlists()
        ' The first ticker's CSV has a header and two days. The second ticker's has one day, which
        ' tests a file that has only a single row.
        File.WriteAllText(Path.Combine(served, "BHP.csv"), "Date,Open,High,Low,Close,Volume" & vbLf & "2024-03-01,45,46,44,45.5,1000" & vbLf & "2024-03-04,45.5,47,45,46.25,1200" & vbLf)
        File.WriteAllText(Path.Combine(served, "CBA.csv"), "Date,Open,High,Low,Close,Volume" & vbLf & "2024-03-01,110,112,109,111,800" & vbLf)
        ' The company list is cleared first, so the backfill covers exactly these two tickers and
        ' no company left by an earlier test.
        CompanyDB2.clsShared.cCo.Clear()
        CompanyDB2.clsShared.cCo.AddNewCompany("BHP", "BHP Group")
        CompanyDB2.clsShared.cCo.AddNewCompany("CBA", "Commonwealth Bank")
        Dim port As Integer
        Dim server As Process = StartQuoteServer(served, port)
        Try
            ' The server folds the URL template into a request for one of the files in the served
            ' folder. BackfillDelay 0 removes any wait between tickers, so the loop below finishes
            ' well inside its deadline.
            SJVars.clsShared.cSettings.sSet("NewBackfillURL", "http://127.0.0.1:" & port & "/table.csv?s=@@@%%%&ignore=.csv")
            SJVars.clsShared.cSettings.sSet("BackfillDelay", 0)
            Dim done As Boolean
            Using New DialogAnswers()
                Dim f As New Downloader.frmBackfill
                ' Finished is the only signal that the backfill has ended, whether it completed or
                ' was cancelled. The flag is set from the form's own thread.
                AddHandler f.Finished, Sub(Cancelled) done = True
                f.Show()
                f.ClickBackfill()
                ' The form runs on this thread, so DoEvents has to pump its messages while the
                ' test waits. The 30-second deadline stops a lost Finished event from hanging the
                ' test.
                Dim until As Date = Now.AddSeconds(30)
                While Not done AndAlso Now < until
                    Application.DoEvents()
                    Threading.Thread.Sleep(20)
                End While
                ' Disposed inside the Using, so any dialog the form raises while closing is still
                ' answered.
                f.Dispose()
            End Using
        Finally
            ' Runs in Finally so that a failed or timed-out backfill never leaves the server
            ' process holding its port.
            server.Kill()
        End Try

        Dim db As New PriceDB2.clsEODDB
        db.LoadPriceFile("BHP")
        Assert.Equal(2, db.Count)
        ' Index 1 is the 2024-03-04 row, the later of the two days, and its close is 46.25. This
        ' shows the store keeps the served rows oldest first.
        Assert.Equal(46.25, db.PriceByIndex(1).Close)
        db.LoadPriceFile("CBA")
        ' The second ticker's only served day gives a latest close of 111.
        Assert.Equal(111, db.LatestPrice.Close)
    End Sub

    ''' <summary>
    ''' Lets the window messages run until Done is true, for at most 30 seconds.
    ''' </summary>
    Private Shared Sub WaitUntil(ByVal Done As Func(Of Boolean))
        ' Same deadline pattern as the backfill test: pump messages for the form on this thread,
        ' sleep 20 ms between checks, and give up after 30 seconds so that a missing event fails
        ' the test instead of hanging it.
        Dim until As Date = Now.AddSeconds(30)
        While Not Done() AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    <Fact>
    Public Sub DownloaderStoresEachQuoteOnItsDate()
        Dim served As String = NewServedFolder()
        ' Rows here carry a time column after the date and have no header line. The stored date
        ' must come from each row's first field.
        File.WriteAllText(Path.Combine(served, "BHP.csv"), "2024-03-01,16:00,45,46,44,45.5,1000" & vbLf & "2024-03-04,16:00,45.5,47,45,46.25,1200" & vbLf)
        CompanyDB2.clsShared.cCo.Clear()
        CompanyDB2.clsShared.cCo.AddNewCompany("BHP", "BHP Group")
        ' XYZ has no file in the served folder, so its part of the request gets nothing back. The
        ' download still has to store the first ticker's rows.
        CompanyDB2.clsShared.cCo.AddNewCompany("XYZ", "Served by nobody")
        ' A deleted company still in the list is not fetched, and the last batch is still sent.
        CompanyDB2.clsShared.cCo.AddNewCompany("OLD", "Delisted")
        CompanyDB2.clsShared.cCo.MarkDeleted("OLD")
        Dim port As Integer
        Dim server As Process = StartQuoteServer(served, port)
        Try
            SJVars.clsShared.cSettings.sSet("QUOTESURL", "http://127.0.0.1:" & port & "/d/quotes.csv?s=@@@&f=sd1ohgl1v&e=.csv")
            Dim done As Boolean
            Dim f As New Downloader.frmDownload
            ' ForceRefresh being raised is taken as the end of the download.
            AddHandler f.ForceRefresh, Sub(Changed) done = True
            f.Show()
            f.cmdDownload.PerformClick()
            WaitUntil(Function() done)
            f.Dispose()
        Finally
            server.Kill()
        End Try

        Dim db As New PriceDB2.clsEODDB
        db.LoadPriceFile("BHP")
        ' The later served row, 2024-03-04 with close 46.25, must end up as the latest price, not
        ' the earlier 2024-03-01 row.
        Assert.Equal(New Date(2024, 3, 4), db.LatestPrice.DateOfTrade)
        Assert.Equal(46.25, db.LatestPrice.Close)
    End Sub

    ''' <summary>
    ''' Retrieve and Import fetches the day's file from the URL and filename templates, stores its
    ''' prices and hands the import on, as the main window redraws its charts from ForceRefresh.
    ''' </summary>
    <Fact>
    Public Sub DirectDownloadStoresTheDaysFileAndHandsItOn()
        Dim served As String = NewServedFolder()
        ' The file is named with today's date, so the YYYYMMDD filename template resolves to it.
        ' The row inside carries its own trade date, 20241220, and that date is the one that must
        ' be stored.
        File.WriteAllText(Path.Combine(served, Now.ToString("yyyyMMdd") & ".csv"), "BHP,20241220,45,46,44,45.5,1000" & vbLf)
        CompanyDB2.clsShared.cCo.Clear()
        CompanyDB2.clsShared.cCo.AddNewCompany("BHP", "BHP Group")
        Dim port As Integer
        Dim server As Process = StartQuoteServer(served, port)
        Dim refreshed As Boolean
        Try
            SJVars.clsShared.cSettings.sSet("Downloader_URL1", "http://127.0.0.1:" & port & "/")
            SJVars.clsShared.cSettings.sSet("Downloader_File1", "YYYYMMDD.csv")
            ' The form is disposed at the end of the Using, inside the Try, so the server is
            ' killed only after the form has finished with it.
            Using Answers As New DialogAnswers(), f As New Downloader.frmDirectDownloader
                AddHandler f.ForceRefresh, Sub(Changed) refreshed = True
                f.Show()
                ' The Retrieve button is found by name anywhere under the form; index 0 is the
                ' first match.
                CType(f.Controls.Find("_cmdRetrieve_0", True)(0), Button).PerformClick()
                WaitUntil(Function() refreshed)
            End Using
        Finally
            server.Kill()
        End Try

        Assert.True(refreshed)
        Dim db As New PriceDB2.clsEODDB
        db.LoadPriceFile("BHP")
        ' The stored date is the row's 2024-12-20, not the date in the file name.
        Assert.Equal(New Date(2024, 12, 20), db.LatestPrice.DateOfTrade)
        Assert.Equal(45.5, db.LatestPrice.Close)
    End Sub

    <Fact>
    Public Sub FileZippedAndUnzippedToSameBytes()
        Dim folder As String = TestEnv.NewFolder()
        Dim original As String = Path.Combine(folder, "prices.bin")
        Dim bytes(4095) As Byte
        ' A fixed seed of 7 gives the same 4,096 pseudo-random bytes on every run. Random data
        ' hardly compresses, so the round trip cannot pass just because the content is uniform.
        Call New Random(7).NextBytes(bytes)
        File.WriteAllBytes(original, bytes)
        Dim z As New SJZip.clsZip
        z.Setup()
        z.ZipFilename = Path.Combine(folder, "backup.zip")
        z.AddSingleFile(original)
        ' MakeZipFile returns 0 when the archive is written.
        Assert.Equal(0, z.MakeZipFile)

        Assert.True(New SJZip.clsUnZip(z.ZipFilename).UnPackAll(Path.Combine(folder, "out")))

        ' The file is unpacked under its own name into "out", and its bytes must match the
        ' original exactly.
        Assert.Equal(bytes, File.ReadAllBytes(Path.Combine(folder, "out", "prices.bin")))
    End Sub
End Class
