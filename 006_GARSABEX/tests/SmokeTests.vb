Imports Xunit
Public Class SmokeTests
    <Fact>
    Public Sub LRListWraps()
        Dim l As New GARSABEX.uc__LRList
        l._init(New String() {"a", "b", "c"})
        Assert.Equal("a", l._getText())
    End Sub
End Class
