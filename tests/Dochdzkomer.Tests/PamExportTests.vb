Imports System.Text
Imports System.Windows.Forms
Imports Dochádzkomer

Public Class PamExportTests
    ''' <summary>
    ''' A fresh database with Adam (oscis 11, 6.-7.5. 7-15 h), Beata (22, 6.5. 7-11 h) and Cyril (33, 6.-8.5. 7-15 h),
    ''' and PaM codes: D01 for the hours, columns OSCIS, KOD, HODINY; by days and the header line as given.
    ''' </summary>
    Private Shared Function ThreePeople(byDays As Boolean, header As Boolean) As frmMain
        Dim f = Harness.NewDatabaseFile()
        f.SDatabase = 2
        ImportTests.Import(f, {({"meno", "kod", "oscis", "oddelenie"}), ({"Adam", "0000000000000A01", "11", "1"}), ({"Beata", "0000000000000B02", "22", "1"}), ({"Cyril", "0000000000000C03", "33", "1"})})
        BulkTests.Insert(f, "6.5.2024", "7.5.2024", "07:00", "15:00", "1111111", {0})
        BulkTests.Insert(f, "6.5.2024", "6.5.2024", "07:00", "11:00", "1111111", {1})
        BulkTests.Insert(f, "6.5.2024", "8.5.2024", "07:00", "15:00", "1111111", {2})
        BackupTests.PamCodes(f, Sub(v)
                                    BackupTests.EnterCodes(v, "HODINY")
                                    v.Check3.Checked = byDays : v.Check4.Checked = header
                                End Sub)
        Return f
    End Function

    <Fact>
    Public Sub PamTxtExportWritesTheHeaderAndALinePerPerson()
        Harness.Run(Sub()
                        Dim f = ThreePeople(False, True)
                        Dim file = Path.Combine(Harness.NewFolder(), "pam.txt")
                        ExportTests.Export(f, "Command8", file)
                        ' OSCIS and KOD left-aligned text (10 and 5), HODINY a number right-aligned to 10 with 2 decimals.
                        Assert.Equal({"OSCIS     KOD      HODINY", "11        D01       15,00", "22        D01        4,00", "33        D01       22,50"},
                                     IO.File.ReadAllLines(file, Encoding.GetEncoding(1250)))
                        Assert.Equal(3, Harness.Messages.Count) ' the three bulk inserts' "Údaje vložené" only
                    End Sub)
    End Sub

    <Fact>
    Public Sub PamDbfExportGivesEachPersonHisOwnHours()
        For Each byDays In {False, True}
            Harness.Run(Sub()
                            Dim f = ThreePeople(byDays, False)
                            Dim file = Path.Combine(Harness.NewFolder(), "pam.dbf")
                            ExportTests.Export(f, "Command6", file)
                            ' Not by days, all but the last person go through the summary rows (zapis2); by days, each
                            ' person's change since the last row (zapis3).
                            Assert.Equal({"OSCIS|KOD|HODINY", "11|D01|15.00", "22|D01|4.00", "33|D01|22.50"}, ExportTests.ReadDbf(file))
                        End Sub)
        Next
    End Sub
End Class
