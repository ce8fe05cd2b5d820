Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>A person's stamps corrected through frmNewPec and the grid editors.</summary>
Public Class CorrectionTests
    ''' <summary>The person view of employee 1 with one stamp today, its row selected.</summary>
    Friend Shared Function PersonView() As frmMain
        Dim f = ViewTests.NewDatabaseWithEmployee()
        ViewTests.Stamps(Today.AddHours(7), Today.AddHours(15.5))
        f._mnuDBase_2.PerformClick()
        frmprezakoe = True
        f.dbgPersons.Row = 0
        f.dbgPersons_DblClick(f.dbgPersons, EventArgs.Empty)
        f.dbgDoch.Row = 1
        Return f
    End Function

    <Fact>
    Public Sub NewPecEditsADayCancelKeepsStamps()
        Harness.Run(Sub()
                        Dim f = PersonView()
                        f.Toolbar1.Items(3).PerformClick()   ' Vlož
                        Dim d = Global.Dochádzkomer.My.MyProject.Forms.frmNewPec
                        Assert.True(d.Visible)
                        Assert.Equal(Today.Day & "." & Today.Month & "." & Today.Year, d.Combo5.Text)
                        Assert.Equal("07:00  -  15:30", d.dbgDoch.get_TextArray(d.dbgDoch.Cols + 1))
                        ' Pridať, then the new row's times typed in its editor and confirmed with Enter.
                        d.cmdPridat.PerformClick()
                        d.dbgDoch.Row = 2 : d.dbgDoch.Col = 1
                        Harness.CallPrivate(d, "dbgDoch_DblClick", d.dbgDoch, EventArgs.Empty)
                        Assert.True(d.TextFix1.Visible)
                        d.TextFix1.Text = "16:00  -  18:00"
                        d.editkeycode(d.dbgDoch, d.TextFix1, 13, 0, 0)
                        Assert.Equal("16:00  -  18:00", d.dbgDoch.get_TextArray(2 * d.dbgDoch.Cols + 1))
                        Assert.Equal({": Chcete zmeniť  na 16:00  -  18:00?"}, Harness.Messages)
                        ' Zrušiť: nothing is stored and the main window is back.
                        d.cmdCancel.PerformClick()
                        Assert.True(f.Enabled)
                        Assert.Equal({CStr(Today.AddHours(7)) & ";" & CStr(Today.AddHours(15.5))}, Rows("SELECT Time1, Time2 FROM Peciatky WHERE PIndex = 1").ToArray())
                    End Sub)
    End Sub

    ''' <summary>Vlož in the person view, with a second row of 16:00-18:00 typed in frmNewPec.</summary>
    Private Shared Function NewPecWithAStampFrom16To18() As frmNewPec
        Dim f = PersonView()
        f.Toolbar1.Items(3).PerformClick()   ' Vlož
        Dim d = Global.Dochádzkomer.My.MyProject.Forms.frmNewPec
        d.cmdPridat.PerformClick()
        d.dbgDoch.Row = 2 : d.dbgDoch.Col = 1
        Harness.CallPrivate(d, "dbgDoch_DblClick", d.dbgDoch, EventArgs.Empty)
        d.TextFix1.Text = "16:00  -  18:00"
        d.editkeycode(d.dbgDoch, d.TextFix1, 13, 0, 0)
        Return d
    End Function

    <Fact>
    Public Sub NewPecAddsAStampToTheDay()
        Harness.Run(Sub()
                        Dim d = NewPecWithAStampFrom16To18()
                        ' OK asks each row's departure day (an InputBox per row); both end today.
                        Dim answer As Action(Of Form) = Nothing
                        answer = Sub(b)
                                     b.Controls.OfType(Of TextBox)().First().Text = CStr(Today.Date)
                                     b.DialogResult = DialogResult.OK
                                     Harness.DialogHandlers("Form") = answer
                                 End Sub
                        Harness.DialogHandlers("Form") = answer
                        d.cmdOk.PerformClick()
                        Harness.DialogHandlers.Remove("Form")
                        Assert.Equal({CStr(Today.AddHours(7)) & ";" & CStr(Today.AddHours(15.5)), CStr(Today.AddHours(16)) & ";" & CStr(Today.AddHours(18))}, Rows("SELECT Time1, Time2 FROM Peciatky WHERE PIndex = 1 ORDER BY Time1").ToArray())
                    End Sub)
    End Sub

    ''' <summary>A departure day mistyped twice is asked again each time, and the day is then saved.</summary>
    <Fact>
    Public Sub NewPecAsksAgainAfterTwoMistypedDays()
        Harness.Run(Sub()
                        Dim d = NewPecWithAStampFrom16To18()
                        ' The first row's day is mistyped twice, then given; the second row's is given.
                        Dim typed As New Queue(Of String)({"x", "y", CStr(Today.Date), CStr(Today.Date)})
                        Dim answer As Action(Of Form) = Nothing
                        answer = Sub(b)
                                     b.Controls.OfType(Of TextBox)().First().Text = typed.Dequeue()
                                     b.DialogResult = DialogResult.OK
                                     If typed.Count > 0 Then Harness.DialogHandlers("Form") = answer
                                 End Sub
                        Harness.DialogHandlers("Form") = answer
                        d.cmdOk.PerformClick()
                        Harness.DialogHandlers.Remove("Form")
                        Assert.Empty(typed)
                        Assert.Equal({CStr(Today.AddHours(7)) & ";" & CStr(Today.AddHours(15.5)), CStr(Today.AddHours(16)) & ";" & CStr(Today.AddHours(18))}, Rows("SELECT Time1, Time2 FROM Peciatky WHERE PIndex = 1 ORDER BY Time1").ToArray())
                    End Sub)
    End Sub

    ''' <summary>
    ''' Today's editable day view: new times typed for a person's second stamp of the day go to
    ''' that stamp, and the first one keeps its times.
    ''' </summary>
    <Fact>
    Public Sub DayViewEditOfSecondStampChangesThatStamp()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        ViewTests.Stamps(Today.AddHours(7), Today.AddHours(11), Today.AddHours(12), Today.AddHours(15.5))
                        f.mnuDataNow_Click(f.mnuDataNow, EventArgs.Empty)
                        Assert.Equal("   12:00  -  15:30", f.dbgDoch.get_TextArray(2 * f.dbgDoch.Cols + 1))
                        ' The stamp column's editor, confirmed with Enter.
                        f.dbgDoch.Row = 2 : f.dbgDoch.Col = 1
                        f.dbgDoch.Text = "   12:00  -  16:00"
                        f.ReCalculate()
                        Assert.Equal({CStr(Today.AddHours(7)) & ";" & CStr(Today.AddHours(11)), CStr(Today.AddHours(12)) & ";" & CStr(Today.AddHours(16))},
                                     Rows("SELECT Time1, Time2 FROM Peciatky WHERE PIndex = 1 AND Type < 2 ORDER BY Time1").ToArray())
                        Assert.Empty(Harness.Messages)
                    End Sub)
    End Sub

    ''' <summary>
    ''' frmNewPec: the hours of today's overtime entry (Nadčas) changed from 2 to 3 add the 1 hour
    ''' difference to the day's worked hours, not the whole 3.
    ''' </summary>
    <Fact>
    Public Sub NewPecOvertimeEntryEditedAddsTheDifferenceToTheDay()
        Harness.Run(Sub()
                        Dim f = PersonView()
                        Dim spolu = CDbl(Rows("SELECT HodinySpolu FROM Peciatky WHERE PIndex = 1 AND Smena < 4").Single())
                        Dim rs = datadb.OpenRecordset("SELECT * FROM Peciatky")
                        rs.AddNew()
                        For i = 8 To 35 : rs.Fields(i).Value = 0 : Next
                        rs.Fields(0).Value = 1 : rs.Fields(1).Value = Today : rs.Fields(2).Value = Today : rs.Fields(3).Value = 4 : rs.Fields(4).Value = 12
                        rs.Fields(5).Value = 0 : rs.Fields(6).Value = Today : rs.Fields(7).Value = 1 : rs.Fields(19).Value = 2 : rs.Fields(36).Value = " "
                        rs.Update() : rs.Close()
                        f.Toolbar1.Items(3).PerformClick()   ' Vlož
                        Dim d = Global.Dochádzkomer.My.MyProject.Forms.frmNewPec
                        Dim r = Enumerable.Range(1, d.dbgDoch.Rows - 1).Single(Function(x) d.dbgDoch.get_TextArray(x * d.dbgDoch.Cols + 7) = tabodchod(16))
                        d.dbgDoch.set_TextArray(r * d.dbgDoch.Cols + 8, "3")
                        d.cmdOk.PerformClick()
                        Assert.Equal(spolu + 1, CDbl(Rows("SELECT HodinySpolu FROM Peciatky WHERE PIndex = 1 AND Smena < 4").Single()))
                    End Sub)
    End Sub
End Class
