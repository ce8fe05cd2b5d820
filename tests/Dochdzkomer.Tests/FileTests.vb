Imports Dochádzkomer

Public Class FileTests
    <Fact>
    Public Sub NewDatabaseOpensWithEmptyEmployeeList()
        Harness.Run(Sub()
                        Dim f = Harness.BehindLicence()
                        Dim fn = Path.Combine(Harness.NewFolder(), "skuska.tin")
                        Harness.AnswerFileDialog(f.dlgCommonDialog1, fn)
                        f.mnuNew_Click(f.mnuNew, EventArgs.Empty)
                        Assert.True(File.Exists(fn), String.Join(" | ", Harness.Messages))
                        Assert.Equal(fn, FileName)
                        Assert.True(datadb.OpenRecordset("SELECT * FROM Persons").EOF)
                    End Sub)
    End Sub
End Class
