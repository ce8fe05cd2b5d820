Imports System.Diagnostics
Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>History / another period and Hore; print preview and printing to a CUPS PDF queue.</summary>
Public Class HistoryPrintTests
    ''' <summary>Runs a command and returns what it writes; a missing command or a failure fails the test.</summary>
    Private Shared Function Run(file As String, args As String) As String
        Using p = Process.Start(New ProcessStartInfo(file, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim out = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Assert.True(p.ExitCode = 0, file & " " & args & ": exit code " & p.ExitCode)
            Return out
        End Using
    End Function

    ''' <summary>The printer: Debian's cupsd (started when not running) with the cups-pdf queue "PDF" as the default printer.</summary>
    Private Shared Sub PdfPrinter()
        If Not Run("/usr/bin/lpstat", "-r").Contains("is running") Then
            Run("/usr/sbin/cupsd", "")
            For i = 1 To 50
                If Run("/usr/bin/lpstat", "-r").Contains("is running") Then Exit For
                Threading.Thread.Sleep(100)
            Next
        End If
        Run("/usr/sbin/lpadmin", "-p PDF -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd -o PageSize=A4 -E")
        Run("/usr/sbin/lpadmin", "-d PDF")
    End Sub

    ''' <summary>The PDF files cups-pdf has written: to PDF in the user's home (root's: /root), for unknown users to its ANONYMOUS folder.</summary>
    Private Shared Function PdfFiles() As String()
        Return {Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF"), "/root/PDF", "/var/spool/cups-pdf/ANONYMOUS"}.Distinct().Where(AddressOf Directory.Exists).SelectMany(Function(d) Directory.GetFiles(d, "*.pdf")).ToArray()
    End Function

    <Fact>
    Public Sub PrintGoesToThePdfPrinter()
        PdfPrinter()
        Dim start = Date.Now   ' cups-pdf names files by job number, which starts again with a new queue
        Dim monday = Today.AddDays(-((Today.DayOfWeek + 6) Mod 7))
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        ViewTests.Stamps(monday.AddHours(7), monday.AddHours(15.5))   ' 0.5 h over the plan
                        f.mnuMesiac.Checked = False   ' the report period: this week
                        f._mnudatashow_12.PerformClick()   ' Prehľady → Nadčasy
                        ' Súbor → Tlačiť…: OK in the print dialog (the default printer).
                        Harness.DialogHandlers("DialogForm") = Sub(d) d.BeginInvoke(Sub() d.AcceptButton.PerformClick())
                        f.mnuPrint1_Click(f.mnuPrint1, EventArgs.Empty)
                        Assert.Empty(Harness.Messages)
                    End Sub)
        Dim pdf As String = Nothing
        For i = 1 To 300   ' the first job after cupsd starts takes a while; the file is whole when the queue is empty
            pdf = PdfFiles().FirstOrDefault(Function(x) File.GetLastWriteTime(x) >= start)
            If pdf IsNot Nothing AndAlso Run("/usr/bin/lpstat", "-o").Trim() = "" Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Assert.NotNull(pdf)
        ' The report is in the PDF as text (read back by ghostscript, which cups-pdf itself uses).
        Dim text = Run("/usr/bin/gs", "-q -dNOPAUSE -dBATCH -sDEVICE=txtwrite -sOutputFile=- """ & pdf & """")
        Assert.Matches("Novák Ján +0,5 +0 +" & monday.Day & " +0,5", text)
        Assert.Matches("Spolu: +0,5 +0", text)
    End Sub

    ''' <summary>The pages frmPreview shows once its preview is made.</summary>
    Private Shared Function PreviewPages(p As frmPreview) As Integer
        Dim t = Date.Now
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop Until p.cmbStrana.Items.Count > 0 AndAlso (Date.Now - t).TotalSeconds > 1 OrElse (Date.Now - t).TotalSeconds > 10
        Return p.cmbStrana.Items.Count
    End Function

    ''' <summary>Historia… of the chosen employee for a week ("10.2024") or a month ("03.2024"), through frmPrez.</summary>
    Private Shared Sub History(f As frmMain, month As Boolean, period As String)
        LastType = 99
        Harness.DialogHandlers("frmPrez") = Sub(d)
                                                Dim p = CType(d, frmPrez)
                                                If month Then p.optMounth.Checked = True Else p.optWeek.Checked = True
                                                p.lstSelect.SelectedIndex = p.lstSelect.Items.IndexOf(period)
                                                p.cmdOk.PerformClick()
                                            End Sub
        f.mnuDataHist_Click(f.mnuDataHist, EventArgs.Empty)
    End Sub

    ''' <summary>Súbor → Náhľad na tlač…: the pages of the preview upright, then lying.</summary>
    Private Shared Function Preview(f As frmMain) As Integer()
        Dim counts As New List(Of Integer)
        Harness.DialogHandlers("frmPreview") = Sub(d)
                                                   Dim p = CType(d, frmPreview)
                                                   counts.Add(PreviewPages(p))
                                                   p.Toolbar1.Items(3).PerformClick()   ' landscape
                                                   counts.Add(PreviewPages(p))
                                                   p.cmdZtvor.PerformClick()
                                               End Sub
        f.mnuPreview_Click(f.mnuPreview, EventArgs.Empty)
        Return counts.ToArray()
    End Function

    <Fact>
    Public Sub PreviewPagesAcrossAndDown()
        PdfPrinter()   ' the preview shows the default printer's page: A4
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        For d = 1 To 31   ' every day of March 2024
                            ViewTests.Stamps(New Date(2024, 3, d, 7, 0, 0), New Date(2024, 3, d, 15, 30, 0))
                        Next
                        f.dbgPersons.Row = 0
                        ' A week: upright its columns take 3 pages across, lying 2; its rows fit one page down.
                        History(f, False, "10.2024")
                        Assert.Equal({3, 2}, Preview(f))
                        ' The month: as wide, but lying its rows need 2 pages down (2 x 2).
                        History(f, True, "03.2024")
                        Assert.Equal("Dochádzka 03.mesiac2024 - Novák Ján", f.lblDoch.Text)
                        Assert.Equal({3, 4}, Preview(f))
                        Assert.Empty(Harness.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub StatisticsForAnotherPeriod()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        moddennypraccas.query1 = ""   ' as at start: no period chosen yet
                        ViewTests.Stamps(#3/4/2024 7:00#, #3/4/2024 15:30#)   ' week 10: 8.0 h
                        ViewTests.Stamps(#3/12/2024 7:10#, #3/12/2024 15:00#)   ' week 11: 7.0 h
                        Dim seen As New List(Of String)
                        Harness.DialogHandlers("Frmstatistika") = Sub(d)
                                                                      Dim s = CType(d, Frmstatistika)
                                                                      seen.Add(s.Label12.Text & "|" & s.lblhod(14).Text)
                                                                      ' Historia → Frmhiststat: a week given wrongly, then rightly.
                                                                      Harness.DialogHandlers("Frmhiststat") = Sub(h)
                                                                                                                  Dim x = CType(h, Frmhiststat)
                                                                                                                  x.Option1.Checked = True
                                                                                                                  x.Txtyear.Text = "10/2024"
                                                                                                                  x.BeginInvoke(Sub()
                                                                                                                                    x.Command1.PerformClick()
                                                                                                                                    seen.Add("open " & x.Visible)
                                                                                                                                    x.Txtyear.Text = "10.2024"
                                                                                                                                    x.Command1.PerformClick()
                                                                                                                                End Sub)
                                                                                                              End Sub
                                                                      s.BeginInvoke(Sub()
                                                                                        s._Toolbar1_Button2.PerformClick()
                                                                                        seen.Add(s.Label12.Text & "|" & s.lblhod(14).Text)
                                                                                        s.Cmdzrus.PerformClick()
                                                                                    End Sub)
                                                                  End Sub
                        f.mnustatistika_Click(f.mnustatistika, EventArgs.Empty)
                        ' The whole last month with stamps (15 h worked), then only week 10 (8 h).
                        Assert.Equal({"Dochádzka pre  Všetky  oddelenia " & vbCr & "pre 3.mesiac 2024|15,00", "open True", "Dochádzka pre Všetky oddelenia " & vbCr & "pre 10.tyždeň 2024|8,00"}, seen)
                        Assert.Equal({": nesprávný formát dátumu"}, Harness.Messages)
                    End Sub)
    End Sub

    <Fact>
    Public Sub ReportForAnotherPeriodAndUp()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        ViewTests.Stamps(#3/4/2024 7:00#, #3/4/2024 15:30#)   ' 0.5 h over the plan
                        ViewTests.Stamps(#3/12/2024 7:00#, #3/12/2024 16:00#)   ' 1.0 h over
                        f.mnuMesiac.Checked = False
                        f._mnudatashow_12.PerformClick()   ' Prehľady → Nadčasy: the last week with stamps
                        Assert.Equal("Nadčasoch  za 11.tyždeň2024", f.lblDoch.Text)
                        Dim week = ViewTests.AllRows(f.dbgDoch)
                        Assert.Contains("Novák Ján|1|0|0|12|1", week)
                        ' Historia…, cancelled: the view stays.
                        Harness.DialogHandlers("frmPrez") = Sub(d) CType(d, frmPrez).cmdCancel.PerformClick()
                        f.mnuDataHist_Click(f.mnuDataHist, EventArgs.Empty)
                        Assert.Equal("Nadčasoch  za 11.tyždeň2024", f.lblDoch.Text)
                        Assert.Equal(week, ViewTests.AllRows(f.dbgDoch))
                        ' Historia…, another period: the whole March.
                        Harness.DialogHandlers("frmPrez") = Sub(d)
                                                                Dim p = CType(d, frmPrez)
                                                                p.optMounth.Checked = True
                                                                p.lstSelect.SelectedIndex = p.lstSelect.Items.IndexOf("03.2024")
                                                                p.cmdOk.PerformClick()
                                                            End Sub
                        f.mnuDataHist_Click(f.mnuDataHist, EventArgs.Empty)
                        Dim month = "Nadčasoch  za 03.mesiac2024"
                        Assert.Equal(month, f.lblDoch.Text)
                        Assert.Equal("Novák Ján|1,5|0|0|4|0,5|12|1", ViewTests.RowText(f.dbgDoch, 1))
                        Assert.False(f.mnuDataUp.Enabled)
                        ' Double-click the employee: his days; Hore goes back to the month's report with its caption.
                        f.dbgDoch.Row = 1
                        Harness.CallPrivate(f, "dbgDoch_DblClick", f.dbgDoch, EventArgs.Empty)
                        Assert.Equal(month & " - Novák Ján", f.lblDoch.Text)
                        Assert.Equal({"04.03.2024     Po|0,5", "12.03.2024     Ut|1"}, {ViewTests.RowText(f.dbgDoch, 1), ViewTests.RowText(f.dbgDoch, 2)})
                        Assert.True(f.mnuDataUp.Enabled)
                        f.mnuDataUp_Click(f.mnuDataUp, EventArgs.Empty)
                        Assert.Equal(month, f.lblDoch.Text)
                        Assert.Equal("Novák Ján|1,5|0|0|4|0,5|12|1", ViewTests.RowText(f.dbgDoch, 1))
                        Assert.False(f.mnuDataUp.Enabled)
                        Assert.Empty(Harness.Messages)
                    End Sub)
    End Sub

    ''' <summary>The period the export form takes from the period dialog in code: the last month with stamps.</summary>
    <Fact>
    Public Sub PeriodChosenInCodeIsTheLastMonthWithStamps()
        Harness.Run(Sub()
                        Dim f = ViewTests.NewDatabaseWithEmployee()
                        ViewTests.Stamps(#3/4/2024 7:00#, #3/4/2024 15:30#)
                        frmprezakoe = True
                        Dim q = ""
                        Assert.Equal("03." & comes & "2024", f.Prezeranie_(q))
                        Assert.Contains("DatePart('m', Time1) = 3", q)
                    End Sub)
    End Sub
End Class
