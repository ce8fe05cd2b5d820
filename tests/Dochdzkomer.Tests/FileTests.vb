Imports Dochádzkomer

Public Class FileTests
    <Fact>
    Public Sub NewDatabaseOpensWithEmptyEmployeeList()
        Harness.Run(Sub()
                        Dim f = Harness.NewDatabaseFile()
                        Assert.True(File.Exists(FileName), String.Join(" | ", Harness.Messages))
                        Assert.Equal(Path.GetFileName(FileName), "skuska.tin")
                        Assert.True(datadb.OpenRecordset("SELECT * FROM Persons").EOF)
                    End Sub)
    End Sub
End Class
