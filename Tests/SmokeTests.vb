Public Class SmokeTests

    <Fact>
    Public Sub BuildsAgainstTheProgram()
        Assert.NotNull(GetType(Tempus.cTools))
    End Sub

End Class
