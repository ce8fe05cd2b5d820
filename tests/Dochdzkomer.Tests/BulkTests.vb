Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>
''' Each test drives the main form's bulk insert and delete menus through dialog handlers registered
''' with Harness before the menu is clicked, then reads the results back from the Peciatky table.
''' </summary>
Public Class BulkTests
    ''' <summary>Stamps (type, time) of one employee, by name, in time order.</summary>
    Private Shared Function Stamps(name As String) As List(Of String)
        Dim l As New List(Of String)
        ' Rows are joined to Persons on PIndex and matched on the trimmed name, so the name is
        ' given without padding. Each row becomes "Type date Time1-Time2 Smena", e.g. "1
        ' 06.05.2024 22:00-06:00 1". Only Time1 carries a date, so a night shift's end on the next
        ' day shows as its time alone.
        Dim rs = datadb.OpenRecordset("SELECT p.Type, p.Time1, p.Smena, p.Time2 FROM Peciatky p, Persons o WHERE p.PIndex = o.PIndex AND TRIM(o.Name) = '" & name & "' ORDER BY p.Time1")
        Do While Not rs.EOF
            ' Fields are read in the order 0, 1, 3, 2: type, arrival, departure, and the shift
            ' number last.
            l.Add(rs.Fields(0).Value & " " & Format(rs.Fields(1).Value, "dd.MM.yyyy HH:mm") & "-" & Format(rs.Fields(3).Value, "HH:mm") & " " & rs.Fields(2).Value)
            rs.MoveNext()
        Loop
        Return l
    End Function

    ''' <summary>Runs Úpravy → Vlož záznamy: period, times, weekdays Mon..Sun as given, people checked by position.</summary>
    Friend Shared Sub Insert(f As frmMain, od As String, doo As String, t1 As String, t2 As String, days As String, people As Integer(), Optional absence As String = Nothing, Optional hours As String = "")
        ' The handler is stored under the form's name before the menu click, so it is in place
        ' when frmVloz is shown. It fills every field before it posts the OK click.
        Harness.DialogHandlers("frmVloz") = Sub(x)
                                                 Dim v = DirectCast(x, frmVloz)
                                                 ' An absence is picked from the combo's list, which then takes hours instead of times.
                                                 If absence IsNot Nothing Then v.combo1.nast_text = absence : v.pocet1.Text = hours
                                                 v.Text1.Text = od : v.Text2.Text = doo
                                                 v.text3.Text = t1 : v.text4.Text = t2
                                                 ' days holds one character per weekday, starting
                                                 ' with Monday, so "1010100" checks Monday, Wednesday
                                                 ' and Friday. A string shorter than seven characters
                                                 ' throws here.
                                                 For i = 0 To 6
                                                     v.chkDniDennyPracCas(i).Checked = days(i) = "1"c
                                                 Next
                                                 ' Positions index the list box, not PIndex: {0, 1}
                                                 ' checks the first two listed people.
                                                 For Each p In people
                                                     v.lstPersons.SetItemChecked(p, True)
                                                 Next
                                                 ' Clicked after this answer returns, so the program's own message boxes get answered too.
                                                 v.BeginInvoke(Sub()
                                                                   v.ActiveControl = v.OKButton
                                                                   v.OKButton.PerformClick()
                                                                   ' A refused period leaves the dialog open without a word: the user cancels it.
                                                                   If v.DialogResult = DialogResult.None Then v.CancelButton_Renamed.PerformClick()
                                                               End Sub)
                                             End Sub
        ' The menu handler is called directly with its own item as sender, as a click would.
        f.mnuVlož_Click(f.mnuVlož, EventArgs.Empty)
    End Sub

    ''' <summary>Runs Úpravy → Vymaž záznamy for the period, people checked by position, and says Yes.</summary>
    Private Shared Sub Delete(f As frmMain, od As String, doo As String, people As Integer())
        ' Same pattern as Insert, but without times or weekdays, because a deletion needs only the
        ' period and the people.
        Harness.DialogHandlers("frmVymaz") = Sub(x)
                                                  Dim v = DirectCast(x, frmVymaz)
                                                  v.Text1.Text = od : v.Text2.Text = doo
                                                  For Each p In people
                                                      v.lstPersons.SetItemChecked(p, True)
                                                  Next
                                                  ' Queued before the OK click, so the confirmation
                                                  ' the program asks for before deleting is answered
                                                  ' Yes.
                                                  Harness.Answers.Enqueue(DialogResult.Yes)
                                                  v.BeginInvoke(Sub()
                                                                    v.OKButton.PerformClick()
                                                                    If v.DialogResult = DialogResult.None Then v.CancelButton_Renamed.PerformClick()
                                                                End Sub)
                                              End Sub
        f.mnuVymaz_Click(f.mnuVymaz, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub BulkDeleteRemovesThePeriodOfCheckedPeopleOnly()
        Harness.Run(Sub()
                        Dim f = ImportTests.TwoPeople()
                        ' 22:00 to 06:00 on every weekday from Monday 6.5 to Wednesday 8.5 gives
                        ' three stamps each for Adam and Beata.
                        Insert(f, "6.5.2024", "8.5.2024", "22:00", "06:00", "1111111", {0, 1})
                        ' An arrival after the departure is a night shift: it ends the next day.
                        Assert.Equal({"1 06.05.2024 22:00-06:00 1", "1 07.05.2024 22:00-06:00 1", "1 08.05.2024 22:00-06:00 1"}, Stamps("Adam"))
                        ' Only position 0 (Adam) and only 7.5 and 8.5 are deleted, so his 6.5
                        ' stamp and all three of Beata's must survive.
                        Delete(f, "7.5.2024", "8.5.2024", {0})
                        Assert.Contains("Údaje vymazané", String.Join(" | ", Harness.Messages))
                        Assert.Equal({"1 06.05.2024 22:00-06:00 1"}, Stamps("Adam"))
                        Assert.Equal(3, Stamps("Beata").Count)
                    End Sub)
    End Sub

    <Fact>
    Public Sub BulkEditsRefuseAPeriodThatEndsBeforeItStarts()
        Harness.Run(Sub()
                        Dim f = ImportTests.TwoPeople()
                        ' A period running from 9.5 back to 6.5 is refused, so nothing is written.
                        Insert(f, "9.5.2024", "6.5.2024", "07:00", "15:00", "1111111", {0})
                        Assert.Empty(Stamps("Adam"))
                        ' One valid stamp is stored first, so the refused deletion below has
                        ' something it could wrongly remove.
                        Insert(f, "6.5.2024", "6.5.2024", "07:00", "15:00", "1111111", {0})
                        Harness.Messages.Clear()
                        Delete(f, "9.5.2024", "6.5.2024", {0})
                        Assert.Equal(1, Stamps("Adam").Count)
                        ' Messages are recorded as ": " followed by the text. The last one must be
                        ' frmtext3, the refusal shown for the reversed period.
                        Assert.Equal(": " & frmtext3, Harness.Messages.Last())
                    End Sub)
    End Sub

    <Fact>
    Public Sub BulkInsertWritesShiftStampsOnChosenWeekdays()
        Harness.Run(Sub()
                        Dim f = ImportTests.TwoPeople()
                        ' 6.5.2024 is a Monday: Monday, Wednesday and Friday for Beata only.
                        Insert(f, "6.5.2024", "12.5.2024", "07:00", "15:30", "1010100", {1})
                        Assert.Contains("Údaje vložené", String.Join(" | ", Harness.Messages))
                        Assert.Empty(Stamps("Adam"))
                        Assert.Equal({"1 06.05.2024 07:00-15:30 1", "1 08.05.2024 07:00-15:30 1", "1 10.05.2024 07:00-15:30 1"}, Stamps("Beata"))
                    End Sub)
    End Sub

    <Fact>
    Public Sub BulkInsertOfTheFirstShiftCountsItByTheFirstShiftsSettings()
        Harness.Run(Sub()
                        Dim f = ImportTests.TwoPeople()
                        ' Three weekdays for two people give the six rows checked below.
                        Insert(f, "6.5.2024", "8.5.2024", "07:00", "15:30", "1110000", {0, 1})
                        ' Smena, hours of the 1st shift, hours in all, late arrival: Monday to Wednesday for both.
                        Assert.Equal(Enumerable.Repeat("1;8;8;0", 6), Harness.Rows("SELECT Smena, [1smena], HodinySpolu, OnesPrichod FROM Peciatky"))
                    End Sub)
    End Sub

    <Fact>
    Public Sub BulkInsertOfAnAbsenceOnDaysWithoutStampsStoresItsHours()
        Harness.Run(Sub()
                        Dim f = ImportTests.TwoPeople()
                        ' The absence is picked as tabodchod(6) with 8 hours. Both times are 00:00
                        ' because an absence takes hours, and its rows come out with Smena 4.
                        Insert(f, "6.5.2024", "7.5.2024", "00:00", "00:00", "1111111", {0, 1}, tabodchod(6), "8")
                        Assert.Contains("Údaje vložené", String.Join(" | ", Harness.Messages))
                        ' One row a day and person, the 8 hours in the holiday's field (PS).
                        Assert.Equal({"0;06.05.2024;4;8", "0;07.05.2024;4;8", "1;06.05.2024;4;8", "1;07.05.2024;4;8"}, Harness.Rows("SELECT PIndex, Time1, Smena, PS FROM Peciatky ORDER BY PIndex, Time1"))
                    End Sub)
    End Sub
End Class
