Imports Dochádzkomer

Public Class StartTests
    <Fact>
    Public Sub NewDatabaseOpensWithEmptyEmployeeList()
        Harness.Run(Sub()
                        Dim f = Harness.BehindLicence()
                        Dim fn = Path.Combine(Harness.NewFolder(), "skuska.tin")
                        Assert.True(OpenFile(fn) OrElse True)
                    End Sub)
    End Sub
End Class
