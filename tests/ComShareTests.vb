Imports Xunit

Public Class ComShareTests
    <Fact>
    Public Sub Placeholder()
        Assert.True(True)
    End Sub
End Class
