Imports System.Text
Imports System.Windows.Forms
Imports Dochádzkomer

Public Class PamExportTests
    ''' <summary>
    ''' A fresh database with Adam (oscis 11, 6.-7.5. 7-15 h), Beata (22, 6.5. 7-11 h) and Cyril (33, 6.-8.5. 7-15 h),
    ''' and PaM codes: D01 for the hours, columns OSCIS, KOD, HODINY; by days and the header line as given.
    ''' </summary>
    Private Shared Function ThreePeople(byDays As Boolean, header As Boolean, Optional more As Action(Of Nastavenie_kodov) = Nothing) As frmMain
        Dim f = Harness.NewDatabaseFile()
        f.SDatabase = 2
        ImportTests.Import(f, {({"meno", "kod", "oscis", "oddelenie"}), ({"Adam", "0000000000000A01", "11", "1"}), ({"Beata", "0000000000000B02", "22", "1"}), ({"Cyril", "0000000000000C03", "33", "1"})})
        BulkTests.Insert(f, "6.5.2024", "7.5.2024", "07:00", "15:00", "1111111", {0})
        BulkTests.Insert(f, "6.5.2024", "6.5.2024", "07:00", "11:00", "1111111", {1})
        BulkTests.Insert(f, "6.5.2024", "8.5.2024", "07:00", "15:00", "1111111", {2})
        BackupTests.PamCodes(f, Sub(v)
                                    BackupTests.EnterCodes(v, "HODINY")
                                    v.Check3.Checked = byDays : v.Check4.Checked = header
                                    If more IsNot Nothing Then more(v)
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

    <Fact>
    Public Sub PamDbfExportWritesStandbyAtHomeAndWorkHoursUnderTheirCodes()
        Harness.Run(Sub()
                        ' Rows 46, 51 and 52 of the PaM codes: parental allowance, standby at home and work hours, with their hours.
                        Dim f = ThreePeople(False, False, Sub(v)
                                                              v.Check2(35).Checked = True : v.Text1(35).Text = "RPP" : v.Option2(22).Checked = True
                                                              v.Check2(40).Checked = True : v.Text1(40).Text = "POH" : v.Option2(27).Checked = True
                                                              v.Check2(41).Checked = True : v.Text1(41).Text = "PRC" : v.Option2(28).Checked = True
                                                          End Sub)
                        datadb.Execute("UPDATE Peciatky SET RPPV = 1, Pohdom = 2, Pracovne = 3 WHERE PIndex = 0")
                        Dim file = Path.Combine(Harness.NewFolder(), "pam.dbf")
                        ExportTests.Export(f, "Command6", file)
                        ' Not by days, Adam goes through the summary rows (zapis2).
                        Assert.Equal({"11|RPP|2.00", "11|POH|4.00", "11|PRC|6.00"}, ExportTests.ReadDbf(file).Where(Function(r) r.StartsWith("11|") AndAlso Not r.Contains("D01")))
                    End Sub)
    End Sub

    <Fact>
    Public Sub PamDbfExportWritesACustomWorkTypeOnceWithItsHoursAndDays()
        For Each byDays In {False, True}
            Harness.Run(Sub()
                            ' A fourth column DNI for the day count.
                            Dim f = ThreePeople(byDays, False, Sub(v)
                                                                   v.Check1(3).Checked = True : v.Text2(3).Text = "DNI" : v.Combo1(3).SelectedIndex = 5
                                                                   v.Combo2(3).SelectedIndex = 0 : v.Text3(3).Text = "10" : v.Text4(3).Text = "2"
                                                               End Sub)
                            ' A work type "Montáž" (code 77) exported as M01 with hours and days, and Adam's two days spent on it.
                            datadb.Execute("UPDATE dovod SET pocet = 0 WHERE typ = 5")
                            datadb.Execute("INSERT INTO dovod (typ, pocet, reprezentovane, popis, poznamka, PV, export_option2, export_option1, export_check1, export_Text1) VALUES (5, 0, 77, 'Montáž', 'x', False, True, True, True, 'M01')")
                            pridajanacitajdatabazudovod(datadb)
                            datadb.Execute("UPDATE Peciatky SET Dodvodine = 77, Pracovne = 8 WHERE PIndex = 0")
                            Dim file = Path.Combine(Harness.NewFolder(), "pam.dbf")
                            ExportTests.Export(f, "Command6", file)
                            ' Adam goes through zapis2 not by days and zapis3 by days: one row each, hours then days.
                            Assert.Equal({"11|M01|16.00|2.00"}, ExportTests.ReadDbf(file).Where(Function(r) r.Contains("M01")))
                        End Sub)
        Next
    End Sub
End Class
