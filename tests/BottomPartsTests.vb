Imports System.IO
Imports Xunit

Public Class LayoutsTests
    ''' <summary>
    ''' Builds a layout, writes it to XML with DataAsXML and reads it back into a fresh object,
    ''' expecting each set value to come back unchanged.
    ''' </summary>
    <Fact>
    Public Sub LayoutWrittenAsTextReadsBack()
        TestEnv.NewFolder()
        Dim layout As New Layouts.clsLayout
        ' The name holds angle brackets, so it must pass through the XML text and still read back
        ' exactly.
        layout.Name = "Two charts <main>"
        layout.ChartCount = 2
        layout.MainFormulaID(2) = "F7"
        layout.LastTickerViewed = "BHP"
        layout.StatusVisible = True
        layout.SecondStockCode = "XAO"

        Dim back As New Layouts.clsLayout
        back.CreateFromXML(layout.DataAsXML)

        Assert.Equal("Two charts <main>", back.Name)
        Assert.Equal(2, back.ChartCount)
        Assert.Equal("F7", back.MainFormulaID(2))
        Assert.Equal("BHP", back.LastTickerViewed)
        Assert.True(back.StatusVisible)
        ' InfoBarsVisible is never set, so it is expected to read back False.
        Assert.False(back.InfoBarsVisible)
        Assert.Equal("XAO", back.SecondStockCode)
    End Sub

    <Fact>
    Public Sub ChartCountOutsideOneToTwoIsClamped()
        Dim back As New Layouts.clsLayout
        ' The same object reads two documents in turn: 5 is brought down to 2 and 0 is raised to
        ' 1.
        back.CreateFromXML("<Layout><ChartCount>5</ChartCount></Layout>")
        Assert.Equal(2, back.ChartCount)
        back.CreateFromXML("<Layout><ChartCount>0</ChartCount></Layout>")
        Assert.Equal(1, back.ChartCount)
    End Sub

    <Fact>
    Public Sub UDIOverlayReadBackTogglesOffAndDeactivates()
        Dim ov As New Layouts.clsOverlays
        ' Toggling a UDI that is not active turns it on, so it is expected to be active after the
        ' round trip.
        ov.ToggleUDI("7")
        Dim back As New Layouts.clsOverlays
        back.CreateFromXML(ov.DataAsXML)
        Assert.True(back.UDIIsActive("7"))
        back.ToggleUDI("7")
        Assert.False(back.AnyUDIActive)
        ' DeactivateUDI is checked on the original object, separately from the toggle on the copy.
        ov.DeactivateUDI("7")
        Assert.False(ov.AnyUDIActive)
        ' An overlay put in place of another through the indexer is found and toggled by its type.
        back.ActivateOverlay(Layouts.eOverlays.EMA1OVERLAY)
        back(1) = New Layouts.clsOverlaySettings With {.OverlayType = Layouts.eOverlays.SMA1OVERLAY}
        Assert.True(back.IsActive(Layouts.eOverlays.SMA1OVERLAY))
        Assert.False(back.IsActive(Layouts.eOverlays.EMA1OVERLAY))
        back.ToggleOverlay(Layouts.eOverlays.SMA1OVERLAY)
        ' Empty shows that toggling an overlay off takes its entry out of the collection rather
        ' than leaving an inactive entry.
        Assert.Empty(back)
    End Sub
End Class

Public Class LinesTests
    <Fact>
    Public Sub DrawnLineKeepsItsSettings()
        ' Sets a two-point line with label, colours and a percentage, then expects all of them
        ' back after an XML round trip.
        Dim line As New Lines.clsLine
        line.Mode = Lines.eLineModes.eVFib
        line.Tickercode = "BHP"
        ' The ampersand must survive the XML text and still read back as typed.
        line.LabelText = "a & b"
        line.Colour = Color.FromArgb(255, 10, 20, 30)
        line.cX(0) = #3/1/2024#
        line.cY(0) = 12.5
        line.cX(1) = #4/2/2024#
        line.cY(1) = 14.25
        line.Count = 2
        line.Percent(1) = 61.8
        line.Colours(1) = Color.Blue

        Dim back As New Lines.clsLine
        back.CreateFromXML(line.DataAsXML)

        Assert.Equal(Lines.eLineModes.eVFib, back.Mode)
        Assert.Equal("BHP", back.Tickercode)
        Assert.Equal("a & b", back.LabelText)
        ' Colours are compared by ToArgb because Color equality also compares whether a colour is
        ' named, so a named and an unnamed colour with the same ARGB would not be equal.
        Assert.Equal(line.Colour.ToArgb, back.Colour.ToArgb)
        Assert.Equal(#4/2/2024#, back.cX(1))
        Assert.Equal(14.25, back.cY(1))
        ' Points 0 and 1 are set, so the highest pair index is 1 while Count is 2.
        Assert.Equal(1, back.HighestPair)
        Assert.Equal(2, back.Count)
        ' The percentage is compared as a Single, so 61.8 is written as 61.8F.
        Assert.Equal(61.8F, back.Percent(1))
        Assert.Equal(Color.Blue.ToArgb, back.Colours(1).ToArgb)
    End Sub

    <Fact>
    Public Sub PointWithZeroPriceIsNotSaved()
        Dim line As New Lines.clsLine
        line.cX(0) = #3/1/2024#
        line.cY(0) = 12.5
        line.cX(1) = #4/2/2024#
        ' The second point has a date but a zero price, so no cX2 element is expected in the XML.
        Assert.DoesNotContain("<cX2>", line.DataAsXML)
    End Sub

    <Fact>
    Public Sub FibSetupOpensWithSavedValues()
        TestEnv.NewFolder()
        SJVars.clsShared.cSettings.sSet("TotalFibLines", 8)
        SJVars.clsShared.cSettings.sSet("FibPC2", 40)
        SJVars.clsShared.cSettings.sSet("Fib3Colour", Color.Green)
        SJVars.clsShared.cSettings.sSet("ShowFibDiags", True)
        ' The settings are stored first, so the form reads them when it loads.
        ResetLinesArrays()

        Using frm As New Lines.frmFibSetup
            frm.Show()
            Assert.Equal("40", frm._txtFib_2.Text)
            Assert.True(frm._optNumberFib_2.Checked)
            ' With 8 lines the boxes are numbered from 0, so box 7 is the last one shown and box 8
            ' stays hidden.
            Assert.True(frm._txtFib_7.Visible)
            Assert.False(frm._txtFib_8.Visible)
            Assert.Equal(Color.Green.ToArgb, frm._picColour_3.BackColor.ToArgb)
            Assert.True(frm.chkHideDiagonal.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub ColourFormShowsStyleAndThickness()
        TestEnv.NewFolder()
        Dim colour As New Lines.clsColour With {.Colour = Color.Red, .DefaultColour = Color.Black, .LineStyle = 2, .Thickness = 1}
        Using frm As New Lines.frmColours
            frm.SetColourAndStyle(colour)
            frm.Show()
            Assert.True(frm.optDot.Checked)
            Assert.True(frm.optThickness1.Checked)
            Assert.Equal(Color.Red, frm.NewColour)
            ' A thicker line turns a dotted style into a solid one.
            frm.optThickness2.Checked = True
            Assert.Equal(2, frm.NewThickness)
            Assert.Equal(Lines.modColours.Solid, frm.NewLineStyle)
        End Using
        ' A thickness given before the form is first shown is kept.
        Using frm As New Lines.frmColours
            frm.SetColourAndStyle(New Lines.clsColour With {.Thickness = 3})
            Assert.Equal(3, frm.NewThickness)
        End Using
    End Sub

    ''' <summary>
    ''' InitArrays loads once per process; the test clears that so the settings above are read.
    ''' </summary>
    Private Sub ResetLinesArrays()
        ' The module is looked up by name in the assembly that holds frmFibSetup. If the module or
        ' field is renamed, GetType or GetField returns Nothing and this line throws.
        GetType(Lines.frmFibSetup).Assembly.GetType("Lines.modSubs").GetField("Initialised", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, False)
    End Sub
End Class

Public Class RatingsTests
    <Fact>
    Public Sub RatingTitlesAreKept()
        TestEnv.NewFolder()
        Using frm As New Ratings.frmRatingTitles
            frm.Show()
            ' An unnamed rating shows its number counted from 1 in brackets, so rating 0 shows
            ' "(1)".
            Assert.Equal("(1)", frm.txtRating0.Text)
            frm.txtRating0.Text = "Buy"
            frm.txtRating1.Text = "  "
            frm.cmdSave.PerformClick()
        End Using
        Ratings.modShared.LoadRatingTitles()
        Assert.Equal("Buy", Ratings.modShared.RatingTitle(0))
        ' Title 1 was saved as spaces only, so it reads back as the default "(2)".
        Assert.Equal("(2)", Ratings.modShared.RatingTitle(1))
    End Sub

    <Fact>
    Public Sub RatingsEditOpensTheTitlesAndReportsAChange()
        TestEnv.NewFolder()
        Ratings.modShared.LoadRatingTitles()
        Using dlg As New DialogAnswers(Sub(f)
                                           CType(f, Ratings.frmRatingTitles).txtRating2.Text = "Sold"
                                           CType(f, Ratings.frmRatingTitles).cmdSave.PerformClick()
                                       End Sub, DialogAnswers.Press("Exit"))
            ' The test expects the first call, in which title 2 is changed and saved, to return
            ' True, and the second, which only presses Exit, to return False.
            Assert.True(Ratings.modShared.RenameRatings())
            Assert.False(Ratings.modShared.RenameRatings())
        End Using
        Assert.Equal("Sold", Ratings.modShared.RatingTitle(2))
    End Sub
End Class

Public Class RegistrationTests
    <Fact>
    Public Sub DetailsRefusedWithoutRegistrationFile()
        ' Assert.Throws needs the exact type, so a derived exception would fail this test.
        Assert.Throws(Of Exception)(Function() New User.clsDetails(SJVars.clsShared.cLog))
    End Sub

    <Fact>
    Public Sub TrialCodeWithNoServerIsRefused()
        TestEnv.NewFolder()
        ' The trial server is reached through a proxy on this machine where nothing listens.
        SJVars.clsShared.cSettings.sSet("ProxyAddress", "127.0.0.1")
        SJVars.clsShared.cSettings.sSet("ProxyPort", 9)
        Dim trial As New Register.clsTrialVer
        ' A trial code that cannot be checked with the server counts as expired.
        Assert.True(trial.TrialExpired("ABC123"))
        Assert.True(trial.CouldNotConnect)
    End Sub
End Class

Public Class PositionSizerTests
    <Fact>
    Public Sub SharesAreRiskOverLossPerShareCappedByTheAccount()
        ' 3% of 10000 over 0.10 a share is 3000, though the division gives 2999.9999999.
        Assert.Equal(3000L, TradeTester.frmPositionSizer.PositionSize(10000, 3, 2.18, 2.08))
        ' 500 risked over 1 a share would be 500 shares; 1000 buys only 100 at 10.
        Assert.Equal(100L, TradeTester.frmPositionSizer.PositionSize(1000, 50, 10, 9))
        ' The stop here is above the entry price, so no shares are expected.
        Assert.Equal(0L, TradeTester.frmPositionSizer.PositionSize(10000, 3, 2.18, 2.2))
    End Sub
End Class
