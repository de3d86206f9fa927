Imports Xunit

Public Class LayoutsTests
    <Fact>
    Public Sub SmokeRuns()
        Assert.True(True)
    End Sub
End Class
