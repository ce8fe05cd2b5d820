Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>
''' Tests of the rebuild from backup, the saving and reopening of PaM export codes, the PaM export
''' itself and downloading into the backup. Each test body runs inside Harness.Run.
''' </summary>
Public Class BackupTests
    ''' <summary>Puts raw stamps (person, type 0 in / 1 out, time) into zaloha1 of the database's backup file.</summary>
    Private Shared Sub Backup(ParamArray stamps As Object())
        ' The backup database is the program's FileName with ".doch_zaznam.zal" appended. The two
        ' False arguments of DAO OpenDatabase open it neither exclusive nor read-only, so rows can
        ' be added.
        Dim z = DAODBEngine_definst.OpenDatabase(FileName & ".doch_zaznam.zal", False, False)
        Dim rs = z.OpenRecordset("SELECT * FROM zaloha1")
        ' The ParamArray is read in triples of person, type and time, so its length must be a
        ' multiple of three. One or two leftover values make stamps(i + 1) or stamps(i + 2) run
        ' past the end. The twelve values given by
        ' RebuildPairsBackupStampsOfCheckedPeopleInThePeriod yield i = 0, 3, 6 and 9, which is
        ' four rows.
        For i = 0 To stamps.Length - 1 Step 3
            rs.AddNew()
            rs.Fields("pindex").Value = stamps(i) : rs.Fields("type").Value = stamps(i + 1)
            rs.Fields("datum").Value = CDate(stamps(i + 2)) : rs.Fields("zonline").Value = False
            ' poradie numbers the rows of one call 1, 2, 3 and so on from i \ 3 + 1 (i = 6 gives
            ' 3). Every row gets zonline False and type_1 0.
            rs.Fields("poradie").Value = i \ 3 + 1 : rs.Fields("type_1").Value = 0
            rs.Update()
        Next
        rs.Close()
        z.Close()
    End Sub

    ''' <summary>Runs Súbor → Doplň údaje zo zálohy for the period with people checked by position, and says Yes.</summary>
    Private Shared Sub Rebuild(f As frmMain, od As String, doo As String, people As Integer())
        ' The handler stored under the dialog's name receives the frmdoplzalohy that is shown.
        ' Text1 and Text2 take the period's first and last dates, and people holds zero-based
        ' positions in lstPersons, not PIndex values.
        Harness.DialogHandlers("frmdoplzalohy") = Sub(x)
                                                       Dim v = DirectCast(x, frmdoplzalohy)
                                                       v.Text1.Text = od : v.Text2.Text = doo
                                                       For Each p In people
                                                           v.lstPersons.SetItemChecked(p, True)
                                                       Next
                                                       ' The Yes is queued before OK is clicked, so it is
                                                       ' already waiting when the rebuild asks its
                                                       ' question.
                                                       Harness.Answers.Enqueue(DialogResult.Yes)
                                                       ' BeginInvoke defers the clicks until the dialog's
                                                       ' message loop runs, after the fields above are set.
                                                       ' If OK leaves the dialog visible, the cancel button
                                                       ' closes it, so it does not stay open.
                                                       v.BeginInvoke(Sub()
                                                                         v.OKButton.PerformClick()
                                                                         If v.Visible Then v.CancelButton_Renamed.PerformClick()
                                                                     End Sub)
                                                   End Sub
        ' The menu handler is called directly, with its own menu item as the sender, which opens
        ' the dialog handled above.
        f.mnudoplzalohy_Click(f.mnudoplzalohy, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub RebuildPairsBackupStampsOfCheckedPeopleInThePeriod()
        Harness.Run(Sub()
                        Dim f = ImportTests.TwoPeople()
                        BulkTests.Insert(f, "6.5.2024", "7.5.2024", "07:00", "15:00", "1111111", {0, 1})
                        ' The backup rows store the person's PIndex, so Adam's index is looked up
                        ' by his trimmed name.
                        Dim adam = CInt(datadb.OpenRecordset("SELECT PIndex FROM Persons WHERE TRIM(Name) = 'Adam'").Fields(0).Value)
                        ' Two pairs go into the backup: 6.5. lies inside the period and 8.5. lies
                        ' outside it, so only the first pair may come back.
                        Backup(adam, 0, "6.5.2024 06:55", adam, 1, "6.5.2024 14:10", adam, 0, "8.5.2024 08:00", adam, 1, "8.5.2024 16:00")
                        Rebuild(f, "6.5.2024", "7.5.2024", {0})
                        ' Adam's bulk stamps of 6.-7.5. are replaced by the backup's pair; 8.5. lies outside the period.
                        Assert.Equal({"1;" & CDate("6.5.2024 06:55") & ";" & CDate("6.5.2024 14:10")},
                                     Rows("SELECT p.Type, p.Time1, p.Time2 FROM Peciatky p, Persons o WHERE p.PIndex = o.PIndex AND TRIM(o.Name) = 'Adam' ORDER BY p.Time1"))
                        ' Beata's position was not checked, so her two bulk stamps of 6. and 7.5.
                        ' stay as they were.
                        Assert.Equal(2, Rows("SELECT p.Type FROM Peciatky p, Persons o WHERE p.PIndex = o.PIndex AND TRIM(o.Name) = 'Beata'").Count)
                    End Sub)
    End Sub

    ''' <summary>Runs Nastavenie → Pre export do PaM; the action fills the form, then OK is clicked (or Zrušiť when ok is False).</summary>
    Friend Shared Sub PamCodes(f As frmMain, fill As Action(Of Nastavenie_kodov), Optional ok As Boolean = True)
        ' The dialog is handled the same way as in Rebuild, with fill running inside BeginInvoke
        ' and OK clicked only when ok is True. Cmdzrus closes the dialog when it is still visible,
        ' so a call with ok False only reads the form.
        Harness.DialogHandlers("Nastavenie_kodov") = Sub(x)
                                                          Dim v = DirectCast(x, Nastavenie_kodov)
                                                          v.BeginInvoke(Sub()
                                                                            fill(v)
                                                                            If ok Then v.cmdOk.PerformClick()
                                                                            If v.Visible Then v.Cmdzrus.PerformClick()
                                                                        End Sub)
                                                      End Sub
        f.mnuexportpam_Click(f.mnuexportpam, EventArgs.Empty)
    End Sub

    ''' <summary>Enters one event code (Check2/Text1 row 0) and one numeric PaM column (row 0 of the coded rows).</summary>
    Friend Shared Sub EnterCodes(v As Nastavenie_kodov, name As String)
        ' Check2(0) with Text1(0) = "D01" enters the one event code that the export test later
        ' finds in its data row.
        v.Check2(0).Checked = True : v.Text1(0).Text = "D01" : v.Option2(15).Checked = True
        ' Columns: personal number and event code as text, then the hours to the code as a number.
        Dim cols = {({"OSCIS", "0", "2", "10", "0"}), ({"KOD", "1", "2", "5", "0"}), ({name, "2", "0", "10", "2"})}
        ' Rows 0 to 2 are filled, so the Check1, Text2, Combo1, Combo2, Text3 and Text4 arrays
        ' need at least three entries.
        For i = 0 To cols.Length - 1
            v.Check1(i).Checked = True : v.Text2(i).Text = cols(i)(0) : v.Combo1(i).SelectedIndex = CInt(cols(i)(1))
            v.Combo2(i).SelectedIndex = CInt(cols(i)(2)) : v.Text3(i).Text = cols(i)(3) : v.Text4(i).Text = cols(i)(4)
        Next
    End Sub

    <Fact>
    Public Sub PamCodesAreSavedAndShownAgain()
        Harness.Run(Sub()
                        Dim f = ImportTests.TwoPeople()
                        PamCodes(f, Sub(v) EnterCodes(v, "HODINY"))
                        Dim seen = ""
                        ' The second call runs with ok False and joins row 0 of the event codes
                        ' and row 2 of the columns into one string. The expected
                        ' "True;D01;True;2;HODINY;0;10;2" is exactly what EnterCodes entered, so
                        ' the values survived saving and reopening.
                        PamCodes(f, Sub(v) seen = v.Check2(0).Checked & ";" & v.Text1(0).Text & ";" & v.Check1(2).Checked & ";" & v.Combo1(2).SelectedIndex & ";" &
                                                  Trim(v.Text2(2).Text) & ";" & v.Combo2(2).SelectedIndex & ";" & Trim(v.Text3(2).Text) & ";" & Trim(v.Text4(2).Text), False)
                        Assert.Equal("True;D01;True;2;HODINY;0;10;2", seen)
                    End Sub)
    End Sub

    <Fact>
    Public Sub PamExportWritesTheEnteredColumns()
        Harness.Run(Sub()
                        Dim f = ImportTests.TwoPeople()
                        BulkTests.Insert(f, "6.5.2024", "7.5.2024", "07:00", "15:00", "1111111", {0, 1})
                        PamCodes(f, Sub(v) EnterCodes(v, "HODINY"))
                        Dim dir = Harness.NewFolder()
                        ExportTests.Export(f, "Command6", Path.Combine(dir, "pam.dbf"))
                        Dim rows = ExportTests.ReadDbf(Path.Combine(dir, "pam.dbf"))
                        ' Skip(1) lets the export's first message pass; any further message fails
                        ' the test.
                        Assert.Empty(Harness.Messages.Skip(1))
                        ' Row 0 of the read DBF holds the column names joined by "|", in the order
                        ' they were entered.
                        Assert.Equal("OSCIS|KOD|HODINY", rows(0))
                        ' The three rows are the header and two data rows.
                        Assert.Equal(3, rows.Count)
                        ' Contains matches a whole row, so this row has an empty first column, the
                        ' code D01 and the hours written with two decimals.
                        Assert.Contains("|D01|15.00", rows)
                    End Sub)
    End Sub

    <Fact>
    Public Sub PamColumnWithNoItemIsShownWithNoItem()
        Harness.Run(Sub()
                        Dim f = ImportTests.TwoPeople()
                        ' The third column is saved with no item chosen; opening the dialog again shows none.
                        PamCodes(f, Sub(v)
                                        EnterCodes(v, "HODINY")
                                        ' The Combo1 choice of the third column is cleared after
                                        ' EnterCodes, so the column is saved with no item. The
                                        ' read-back below must then give -1 rather than a default
                                        ' index.
                                        v.Combo1(2).SelectedIndex = -1
                                    End Sub)
                        Dim seen = 0
                        PamCodes(f, Sub(v) seen = v.Combo1(2).SelectedIndex, False)
                        Assert.Equal(-1, seen)
                    End Sub)
    End Sub

    ''' <summary>Download into the backup only: the port is closed again afterwards, as after the other terminal jobs.</summary>
    <Fact>
    Public Sub DownloadIntoBackupClosesThePort()
        TerminalTests.OnTerminal(Sub(f, fake)
                                     Harness.Answers.Enqueue(DialogResult.Yes)
                                     ' The Yes is queued before the handler is called, so the
                                     ' first question the download asks is answered Yes.
                                     f.mnunacitatdoyalohy_Click(f.mnunacitatdoyalohy, EventArgs.Empty)
                                     Assert.False(f.mscserial.portopen)
                                 End Sub)
    End Sub
End Class
