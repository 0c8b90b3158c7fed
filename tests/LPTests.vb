Public Class LPTests
    <Fact>
    Public Sub Placeholder()
        Assert.NotNull(New CalcLPCs.CalcLP())
    End Sub
End Class
