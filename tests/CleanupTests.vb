Imports System.IO
Imports Xunit

''' <summary>
''' A database folder with its price folders and an empty company list, and price files written in
''' the price store's own text form.
''' </summary>
Public Module PriceEnv
    ''' <summary>
    ''' Points the data, price, output, temp and company-file paths and the ReportFolder setting
    ''' under one folder from TestEnv.NewFolder, then empties the shared company list and adds each
    ''' ticker titled with " Ltd" appended. The folder is returned so a test can put files such as
    ''' autoinclude.txt in it. With no tickers the company list is left empty.
    ''' </summary>
    Public Function NewDatabase(ByVal ParamArray Tickers() As String) As String
        Dim folder As String = TestEnv.NewFolder()
        FCGlobals.FCVar.DATAPATH = folder
        FCGlobals.FCVar.EOD_PRICE_PATH = Path.Combine(folder, "EOD")
        FCGlobals.FCVar.INTRADAY_PRICE_PATH = Path.Combine(folder, "Intraday")
        FCGlobals.FCVar.OUTPUT_PATH = Path.Combine(folder, "Output")
        FCGlobals.FCVar.TEMP_DATA_PATH = Path.Combine(folder, "Temp")
        FCGlobals.FCVar.XML_COMPANY_FILENAME = Path.Combine(folder, "Companies.xml")
        SJVars.clsShared.cSettings.sSet("ReportFolder", folder)
        ' cCo is a shared list that outlives each test, so it is cleared before the given tickers
        ' are added.
        CompanyDB2.clsShared.cCo.Clear()
        For Each t As String In Tickers
            CompanyDB2.clsShared.cCo.AddNewCompany(t, t & " Ltd")
        Next
        Return folder
    End Function

    ''' <summary>
    ''' Lines are "yyyy-MM-dd,open,high,low,close,volume".
    ''' </summary>
    Public Sub WritePrices(ByVal Ticker As String, ByVal ParamArray Lines() As String)
        ' The path comes from a throwaway clsEODDB, so the file lands exactly where the price
        ' store will later look for it.
        Dim file As String = New PriceDB2.clsEODDB().PriceFileWithPath(Ticker)
        ' The price folders are not made by NewDatabase, so the file's folder is created here
        ' first.
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        ' Each line gets " 00:00:00" inserted after its ten-character date and ",0" appended, so
        ' "2024-03-01,10,11,9,10.5,100" is written as "2024-03-01 00:00:00,10,11,9,10.5,100,0",
        ' the same shape as the intraday lines the tests write by hand.
        IO.File.WriteAllLines(file, Lines.Select(Function(l) l.Insert(10, " 00:00:00") & ",0"))
    End Sub

    ''' <summary>
    ''' The ticker's prices as "yyyy-MM-dd close volume", oldest first.
    ''' </summary>
    Public Function ReadPrices(ByVal Ticker As String) As String()
        Dim db As New PriceDB2.clsEODDB
        db.LoadPriceFile(Ticker)
        ' The prices are read back through the store itself, and Double's default formatting drops
        ' trailing zeros, which is why expectations read "10 100" rather than "10.00 100".
        Return db.Cast(Of PriceDB2.clsPrice).Select(Function(p) p.DateOfTrade.ToString("yyyy-MM-dd") & " " & p.Close & " " & p.Volume).ToArray
    End Function

    ''' <summary>
    ''' Shows the form and presses its button, answering the dialogs that follow.
    ''' </summary>
    Public Sub PressOnForm(ByVal Frm As Form, ByVal Button As Button, ByVal ParamArray Answers() As Action(Of Form))
        ' The form is shown before the click so its Load work has run.
        Frm.Show()
        Dim c As Control = Button
        ' Button.PerformClick only clicks a button that can be selected, and a button on an
        ' unselected tab page is not visible, so each enclosing tab page up the parent chain is
        ' made the selected tab.
        While c IsNot Nothing
            If TypeOf c Is TabPage Then CType(c.Parent, TabControl).SelectedTab = CType(c, TabPage)
            c = c.Parent
        End While
        ' The answers must be in place before the click, because each modal dialog blocks
        ' PerformClick until the timer in DialogAnswers answers it.
        Using dlg As New DialogAnswers(Answers)
            Button.PerformClick()
            ' Fails if fewer dialogs came up than answers were given.
            Assert.True(dlg.AllUsed)
        End Using
        Frm.Dispose()
    End Sub
End Module

Public Class CleanupTests
    <Fact>
    Public Sub DuplicateAndZeroPriceRemoved()
        PriceEnv.NewDatabase("BHP")
        ' Two identical rows on 1 Mar, a row on 4 Mar whose low is 0, and a normal row on 5 Mar.
        PriceEnv.WritePrices("BHP", "2024-03-01,10,11,9,10.5,100", "2024-03-01,10,11,9,10.5,100", "2024-03-04,10,11,0,10.8,200", "2024-03-05,11,12,10,11.5,300")

        ' Compacting rewrites the file, leaving one price a date and the last close in the company.
        Dim reindex As New Cleanup.clsReindex
        reindex.Reindex("BHP")
        ' Four rows become three once the duplicate 1 Mar row is merged, and the company's last
        ' close is taken from 5 Mar, the latest date.
        Assert.Equal(3, File.ReadAllLines(New PriceDB2.clsEODDB().PriceFileWithPath("BHP")).Length)
        Assert.Equal(11.5, CompanyDB2.clsShared.cCo.CompanyByCode("BHP").LastClose)

        Dim frm As New Cleanup.frmPriceCleanup
        ' The 4 Mar row goes even though its close is 10.8, because its low is 0.
        PriceEnv.PressOnForm(frm, frm.cmdEraseWith0Price, DialogAnswers.Press("OK"))
        Assert.Equal({"2024-03-01 10.5 100", "2024-03-05 11.5 300"}, PriceEnv.ReadPrices("BHP"))
    End Sub

    <Fact>
    Public Sub CentsDividedBy100UpToTheDate()
        PriceEnv.NewDatabase("BHP", "RIO")
        ' BHP's 1 Mar row is priced in cents and its 5 Mar row in dollars; with the date set to 4
        ' Mar only the 1 Mar row is divided, 1050 becoming 10.5, while its volume of 100 is
        ' unchanged.
        PriceEnv.WritePrices("BHP", "2024-03-01,1000,1100,900,1050,100", "2024-03-05,11,12,10,11.5,300")
        PriceEnv.WritePrices("RIO", "2024-03-01,1000,1100,900,1050,100")

        Dim frm As New Cleanup.frmCentsToDollars
        frm.optOneTicker.Checked = True
        ' Typed in lower case with a trailing space, the ticker still matches BHP, as the first
        ' assertion shows.
        frm.txtConvTicker.Text = "bhp "
        frm.lblMulDivDate.Text = #3/4/2024#.ToShortDateString
        PriceEnv.PressOnForm(frm, frm.cmdDivideBy100, DialogAnswers.Press("OK"))

        Assert.Equal({"2024-03-01 10.5 100", "2024-03-05 11.5 300"}, PriceEnv.ReadPrices("BHP"))
        ' RIO keeps its cents price because only one ticker was chosen.
        Assert.Equal({"2024-03-01 1050 100"}, PriceEnv.ReadPrices("RIO"))
    End Sub

    <Fact>
    Public Sub TwoForOneSplitHalvesPricesUpToItsDate()
        PriceEnv.NewDatabase("BHP")
        ' A 1 for 2 split dated 4 Mar halves prices and doubles volumes on and before that date:
        ' 10 becomes 5, 12 becomes 6 and 100 becomes 200, while 5 Mar stays at 6.5 and 300.
        PriceEnv.WritePrices("BHP", "2024-03-01,10,11,9,10,100", "2024-03-04,10,11,9,12,100", "2024-03-05,6,7,5,6.5,300")

        Dim frm As New Cleanup.frmSplits
        frm.Show()
        frm.txtSplitCode.Text = "BHP"
        frm.lblSplitDate.Text = #3/4/2024#.ToShortDateString
        frm.txtPreQty.Text = "1"
        frm.txtAfterQty.Text = "2"
        ' Confirm the split, leave the transactions alone.
        PriceEnv.PressOnForm(frm, frm.cmdSplit, DialogAnswers.Press("OK"), DialogAnswers.Press("No"))

        Assert.Equal({"2024-03-01 5 200", "2024-03-04 6 200", "2024-03-05 6.5 300"}, PriceEnv.ReadPrices("BHP"))
    End Sub

    <Fact>
    Public Sub RenameMovesThePriceFile()
        PriceEnv.NewDatabase("OLD")
        PriceEnv.WritePrices("OLD", "2024-03-01,10,11,9,10,100")
        Dim eod As New PriceDB2.clsEODDB

        Dim frm As New Cleanup.frmRename
        frm.txtCode1.Text = "old"
        ' Both codes are typed in mixed case, and the company and price file end up under the
        ' upper-case codes.
        frm.txtCode2.Text = "New"
        PriceEnv.PressOnForm(frm, frm.cmdRenameCo, DialogAnswers.Press("Yes"))

        Assert.False(File.Exists(eod.PriceFileWithPath("OLD")))
        Assert.Equal({"2024-03-01 10 100"}, PriceEnv.ReadPrices("NEW"))
        Assert.True(CompanyDB2.clsShared.cCo.TickerExists("NEW"))
        Assert.False(CompanyDB2.clsShared.cCo.TickerExists("OLD"))
    End Sub

    <Fact>
    Public Sub EraseOnOrBeforeAndOnOrAfterTakeTheDateItself()
        PriceEnv.NewDatabase("BHP")
        ' Erasing before 4 Mar and then after 6 Mar, each including its own date, leaves only 5
        ' Mar.
        PriceEnv.WritePrices("BHP", "2024-03-01,9,10,8,9,10", "2024-03-04,10,11,9,10,100", "2024-03-05,11,12,10,11,200", "2024-03-06,12,13,11,12,300")
        Dim intraday As New PriceDB2.clsIntradayDB
        Directory.CreateDirectory(Path.GetDirectoryName(intraday.PriceFileWithPath("BHP")))
        ' Intraday lines are written directly in the store's text form, with a time of day and a
        ' trailing 0.
        File.WriteAllLines(intraday.PriceFileWithPath("BHP"), {"2024-03-05 10:00:00,5,6,4,5,10,0", "2024-03-06 10:00:00,5,6,4,5.5,10,0"})
        Dim frm As Cleanup.frmPriceCleanup

        frm = New Cleanup.frmPriceCleanup : frm.Show()
        frm.lblBeforeThisDate.Text = #3/4/2024#.ToShortDateString
        PriceEnv.PressOnForm(frm, frm.cmdEraseBefore, DialogAnswers.Press("OK"))
        frm = New Cleanup.frmPriceCleanup : frm.Show()
        frm.lblAfterThisDate.Text = #3/6/2024#.ToShortDateString
        PriceEnv.PressOnForm(frm, frm.cmdEraseAfter, DialogAnswers.Press("OK"))
        Assert.Equal({"2024-03-05 11 200"}, PriceEnv.ReadPrices("BHP"))

        ' Intraday prices carry a time of day, and go with their date all the same.
        frm = New Cleanup.frmPriceCleanup : frm.Show()
        frm.optIntradayPrices.Checked = True
        frm.txtBeforeDateTicker.Text = "BHP"
        frm.lblBeforeDateAndTicker.Text = #3/5/2024#.ToShortDateString
        ' Erasing before 5 Mar removes the 5 Mar 10:00 row too, so only the date part takes part
        ' in the comparison.
        PriceEnv.PressOnForm(frm, frm.cmdEraseBeforeWithTicker, DialogAnswers.Press("OK"))
        ' The raw file is compared, so the kept line must be written back in the same text form.
        Assert.Equal({"2024-03-06 10:00:00,5,6,4,5.5,10,0"}, File.ReadAllLines(intraday.PriceFileWithPath("BHP")))
    End Sub

    <Fact>
    Public Sub SplitsWindowMultipliesBy100()
        PriceEnv.NewDatabase("BHP")
        ' 0.105 times 100 gives the 10.5 expected, with the volume left at 100.
        PriceEnv.WritePrices("BHP", "2024-03-01,0.1,0.11,0.09,0.105,100")

        Dim frm As New Cleanup.frmSplits
        frm.Show()
        PriceEnv.PressOnForm(frm, frm.cmdMultiplyBy100, DialogAnswers.Press("OK"))
        Assert.Equal({"2024-03-01 10.5 100"}, PriceEnv.ReadPrices("BHP"))
    End Sub

    ''' <summary>
    ''' autoinclude.txt in the database folder keeps the companies it lists and deletes the rest.
    ''' </summary>
    <Fact>
    Public Sub KeepFileKeepsOnlyTheListedCompanies()
        Dim folder As String = PriceEnv.NewDatabase("BHP", "RIO")
        Dim bhp As CompanyDB2.clsCompany = CompanyDB2.clsShared.cCo.CompanyByCode("BHP")
        Dim rio As CompanyDB2.clsCompany = CompanyDB2.clsShared.cCo.CompanyByCode("RIO")
        File.WriteAllLines(Path.Combine(folder, "autoinclude.txt"), {"BHP"})

        Cleanup.modSubs.KeepRequiredOnly()
        ' The company objects were taken before the call, so these flags show that companies left
        ' out of the list are marked Deleted, while a kept one stays undeleted with a rating of 0.
        Assert.False(bhp.Deleted)
        Assert.Equal(0, bhp.Rating)
        Assert.True(rio.Deleted)
    End Sub

    <Fact>
    Public Sub WipeOrphansErasesIntradayPricesToo()
        PriceEnv.NewDatabase("BHP")
        Dim intraday As New PriceDB2.clsIntradayDB
        ' OLD has intraday prices but no company, so it is the orphan that must go, while BHP's
        ' file stays.
        For Each t As String In {"BHP", "OLD"}
            Directory.CreateDirectory(Path.GetDirectoryName(intraday.PriceFileWithPath(t)))
            File.WriteAllLines(intraday.PriceFileWithPath(t), {"2024-03-05 10:00:00,5,6,4,5,10,0"})
        Next

        Dim frm As New Cleanup.frmPriceCleanup
        PriceEnv.PressOnForm(frm, frm.cmdWipeOrphan, DialogAnswers.Press("OK"))
        Assert.True(File.Exists(intraday.PriceFileWithPath("BHP")))
        Assert.False(File.Exists(intraday.PriceFileWithPath("OLD")))
    End Sub

    ''' <summary>
    ''' Under Mono a dialog ended by Hide alone leaves its owner disabled; its own buttons and the
    ''' close box end each showing with the owner enabled, and the close box still saves.
    ''' </summary>
    <Fact>
    Public Sub DialogsEndWithTheOwnerEnabled()
        PriceEnv.NewDatabase("BHP")
        Dim owner As New Form
        owner.Show()
        ' The three answers are used in order: OK on the rename dialog, the close box on the first
        ' price cleanup dialog, and its Exit button on the second.
        Using New DialogAnswers(Sub(f) CType(f, Cleanup.frmRename).cmdOK.PerformClick(), Sub(f) f.Close(), Sub(f) CType(f, Cleanup.frmPriceCleanup).cmdExit.PerformClick())
            Assert.Equal(DialogResult.OK, New Cleanup.frmRename().ShowDialog(owner))
            Assert.True(owner.Enabled)
            Assert.Equal(DialogResult.Cancel, New Cleanup.frmPriceCleanup().ShowDialog(owner))
            Assert.True(owner.Enabled)
            ' The company file exists after the close box, showing the close box still saves.
            Assert.True(File.Exists(FCGlobals.FCVar.XML_COMPANY_FILENAME))
            Assert.Equal(DialogResult.Cancel, New Cleanup.frmPriceCleanup().ShowDialog(owner))
            Assert.True(owner.Enabled)
        End Using
        owner.Dispose()
    End Sub
End Class
