Imports System.IO
Imports Xunit

Public Class FormulaeTests
    <Fact>
    Public Sub FormulaAndUDISavedAndReadBack()
        Dim folder As String = TestEnv.NewFolder()
        ' Both database files go into a fresh folder, and the paths are set before Load, so saving
        ' and reading back cannot touch any other test's files.
        FCGlobals.FCVar.FORMULA_DB_FILE = Path.Combine(folder, "Formulae.xml")
        FCGlobals.FCVar.UDI_DB_FILE = Path.Combine(folder, "UDI.xml")
        ' FormulaDB and UDIDB are shared instances, so this test works on the same objects that
        ' other tests also use.
        Dim fDB As Formulae.clsFormulaDB = Formulae.clsShared.FormulaDB
        Dim uDB As Formulae.clsUDIDB = Formulae.clsShared.UDIDB
        fDB.Load(FCGlobals.FCVar.FORMULA_DB_FILE)
        uDB.Load(FCGlobals.FCVar.UDI_DB_FILE)

        fDB.AddFormula(New Formulae.clsFormula With {.Name = "Breakout", .Desc = "a & b", .Text = "CLOSE > EMA1 AND VOL < 2"})
        fDB.AddFormula(New Formulae.clsFormula With {.Name = "Second", .Text = "RSI < 30"})
        uDB.AddUDI(New Formulae.clsUDI With {.ID = "UDI7", .Name = "Spread", .Text = "EMA1 - EMA2", .DrawHist = True, .LineColour = Color.FromArgb(255, 1, 2, 3), .LineThickness = 2})
        Assert.True(fDB.Save(FCGlobals.FCVar.FORMULA_DB_FILE))
        Assert.True(uDB.Save(FCGlobals.FCVar.UDI_DB_FILE))
        ' The in-memory entries are removed after saving, so the checks below can pass only if
        ' Load reads them back from the files.
        fDB.Delete("1")
        uDB.Delete("UDI7")

        Assert.True(fDB.Load(FCGlobals.FCVar.FORMULA_DB_FILE))
        Assert.True(uDB.Load(FCGlobals.FCVar.UDI_DB_FILE))
        Assert.Equal(2, fDB.Count())
        Dim f As Formulae.clsFormula = fDB.Formula(1)
        Assert.Equal("Breakout", f.Name)
        ' The name, description and text must come back unchanged, including the ampersand in Desc
        ' and the comparison signs in Text.
        Assert.Equal("a & b", f.Desc)
        Assert.Equal("CLOSE > EMA1 AND VOL < 2", f.Text)
        Assert.Equal("RSI < 30", fDB.Formula(2).Text)
        Dim u As Formulae.clsUDI = uDB.UDI("UDI7")
        Assert.Equal("EMA1 - EMA2", u.Text)
        Assert.True(u.DrawHist)
        ' FixToScale was never set, so this checks that its default survives the round trip as
        ' False.
        Assert.False(u.FixToScale)
        Assert.Equal(Color.FromArgb(255, 1, 2, 3), u.LineColour)
        Assert.Equal(2, u.LineThickness)
    End Sub
End Class
