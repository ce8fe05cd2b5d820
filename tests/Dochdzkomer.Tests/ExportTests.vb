Imports System.Text
Imports System.Windows.Forms
Imports Dochádzkomer

''' <summary>
''' Drives Súbor → Export through frmMain, lets Export work the Frmexport form, then reads the
''' written .dbf or text files back and compares exact rows.
''' </summary>
Public Class ExportTests
    ''' <summary>Runs Súbor → Export…, answers the save dialog with the file and clicks the button (all people checked, or nobody).</summary>
    Friend Shared Sub Export(f As frmMain, button As String, file As String, Optional nobody As Boolean = False)
        ' Registered before the menu click under the form's class name; the handler receives the
        ' form as an Object, hence the DirectCast.
        Harness.DialogHandlers("Frmexport") = Sub(x)
                                                   Dim v = DirectCast(x, Frmexport)
                                                   ' BeginInvoke queues the work on the form's own
                                                   ' message loop, so it runs after the handler has
                                                   ' returned and the form has been set up, not inside
                                                   ' the harness's call.
                                                   v.BeginInvoke(Sub()
                                                                     Try
                                                                         ' With nobody set, every item of List2 is unticked
                                                                         ' before the button is pressed, which the
                                                                         ' nobody-checked test relies on.
                                                                         If nobody Then For i = 0 To v.List2.Items.Count - 1 : v.List2.SetItemChecked(i, False) : Next
                                                                         ' The save dialog's answer is queued before the
                                                                         ' button is pressed because the button's handler
                                                                         ' opens that dialog; forward slashes become
                                                                         ' backslashes in the path handed to it.
                                                                         Harness.AnswerFileDialog(v.CommonDialog1Save, file.Replace("/", "\"))
                                                                         ' CallByName reads the property named by button,
                                                                         ' such as Command1, late-bound; a name that is no
                                                                         ' Button fails the DirectCast.
                                                                         Dim b = DirectCast(CallByName(v, button, CallType.Get), Button)
                                                                         ' Command1 and Command2 are hidden in the designer: their handler runs as their click would.
                                                                         If b.Visible Then b.PerformClick() Else Harness.CallPrivate(v, button & "_Click", b, EventArgs.Empty)
                                                                     Finally
                                                                         ' Closing in Finally ends the form even when the
                                                                         ' button's handler throws, so it is not left open
                                                                         ' for the steps that follow.
                                                                         v.Close()
                                                                     End Try
                                                                 End Sub)
                                               End Sub
        ' The menu handler is called directly; it brings up Frmexport, which the handler
        ' registered above then works.
        f.mnuexport_Click(f.mnuexport, EventArgs.Empty)
    End Sub

    ''' <summary>Reads a .dbf file: the field names, then each record's trimmed values, joined by "|".</summary>
    Friend Shared Function ReadDbf(file As String) As List(Of String)
        Dim b = IO.File.ReadAllBytes(file)
        ' dBase header: the record count is a 32-bit number at byte 4, and the header length and
        ' record length are 16-bit numbers at bytes 8 and 10.
        Dim count = BitConverter.ToInt32(b, 4), hlen = BitConverter.ToUInt16(b, 8), rlen = BitConverter.ToUInt16(b, 10)
        ' Code page 1250 so that letters such as č and ô in names and values compare equal to the
        ' expected strings.
        Dim enc = Encoding.GetEncoding(1250)
        Dim names As New List(Of String), sizes As New List(Of Integer)
        ' Field descriptors follow the 32-byte header, 32 bytes each, up to the 0x0D terminator
        ' byte; a descriptor's name is its first 11 bytes padded with NULs, and its byte 16 holds
        ' the field's width.
        Dim o = 32
        Do While b(o) <> &HD
            names.Add(enc.GetString(b, o, 11).TrimEnd(ChrW(0)))
            sizes.Add(b(o + 16))
            o += 32
        Loop
        ' Entry 0 is the row of field names, and records follow from entry 1.
        Dim l As New List(Of String) From {String.Join("|", names)}
        For r = 0 To count - 1
            ' Each record starts with a one-byte deletion flag, which the +1 skips; with a header
            ' length of 353 and records of 100 bytes, record 2 starts at 353 + 200 + 1 = 554.
            Dim p = hlen + r * rlen + 1
            Dim vals As New List(Of String)
            For Each s In sizes
                ' Values are trimmed, so padding vanishes and a blank field becomes an empty
                ' string between two bars.
                vals.Add(enc.GetString(b, p, s).Trim())
                p += s
            Next
            l.Add(String.Join("|", vals))
        Next
        Return l
    End Function

    <Fact>
    Public Sub ExportDbfWritesATableOfEachPersonsStamps()
        Harness.Run(Sub()
                        Dim f = Harness.NewDatabaseFile()
                        f.SDatabase = 2
                        ' A space within the first 8 letters of a name: its tables are [dJana Ko] and [sJana Ko].
                        ImportTests.Import(f, {({"meno", "kod", "oddelenie"}), ({"Jana Kováčová", "0000000000000A01", "1"}), ({"Beata", "0000000000000B02", "1"})})
                        ' Both people get a stamp from 7:00 to 15:00 on each of two consecutive
                        ' days; each day counts 7,5 hours in the expected rows below.
                        BulkTests.Insert(f, "6.5.2024", "7.5.2024", "07:00", "15:00", "1111111", {0, 1})
                        Dim dir = Harness.NewFolder()
                        ' No file named vystup.dbf is expected afterwards: only the per-person
                        ' tables and the summary table appear in that folder.
                        Export(f, "Command1", Path.Combine(dir, "vystup.dbf"))
                        Dim files = IO.Directory.GetFiles(dir).Select(Function(x) Path.GetFileName(x)).OrderBy(Function(x) x).ToList()
                        ' Each person gets a d table and an s table, plus one summar table; a base
                        ' name is at most eight characters, prefix included, so d plus the first
                        ' seven characters of Jana Kováčová gives dJana Ko.
                        Assert.Equal({"dBeata.dbf", "dJana Ko.dbf", "sBeata.dbf", "sJana Ko.dbf", "summar.dbf"}, files)
                        Dim rows = {"06.05.  Po|07:00  -  15:00||1. smena|7,5|7,5|||", "07.05.  Ut|07:00  -  15:00||1. smena|7,5|7,5|||"}
                        For Each t In {"dJana Ko.dbf", "dBeata.dbf"}
                            Dim d = ReadDbf(Path.Combine(dir, t))
                            ' Each field name is at most ten characters and fits the 11-byte name
                            ' slot that ReadDbf reads.
                            Assert.Equal("Dátum|Príchod-Od|Dôvod odch|Typ doch.|Riad. sm.|Odpr. sp.|Iné|Poč. h.|- NV|Poznámky", d(0))
                            ' The last column (Poznámky) carries the bulk insert's correction note.
                            Assert.Equal(rows, d.Skip(1).Select(Function(r) r.Substring(0, r.LastIndexOf("|"c))))
                        Next
                        ' These are whole-row matches: two days of 7,5 hours give 15,0 h per
                        ' person and 30,0 h for both together, and the empty third field comes
                        ' from trimming.
                        Assert.Contains("Odpracovaných spolu:|15,0 h|", ReadDbf(Path.Combine(dir, "sJana Ko.dbf")))
                        Assert.Contains("Odpracovaných spolu:|15,0 h|", ReadDbf(Path.Combine(dir, "sBeata.dbf")))
                        Assert.Contains("Odpracovaných spolu:|30,0 h|", ReadDbf(Path.Combine(dir, "summar.dbf")))
                    End Sub)
    End Sub

    <Fact>
    Public Sub ExportTxtWritesEachPersonsStampsAndSums()
        Harness.Run(Sub()
                        ' TwoPeople yields Adam and Beata, as the headings checked below show.
                        Dim f = ImportTests.TwoPeople()
                        BulkTests.Insert(f, "6.5.2024", "7.5.2024", "07:00", "15:00", "1111111", {0, 1})
                        Dim file = Path.Combine(Harness.NewFolder(), "vystup.txt")
                        Export(f, "Command2", file)
                        ' Trailing spaces are trimmed so the checks do not depend on padding at
                        ' line ends; the fixed columns inside a line still matter.
                        Dim lines = IO.File.ReadAllLines(file, Encoding.GetEncoding(1250)).Select(Function(x) x.TrimEnd()).ToList()
                        Assert.Equal("Výpis pečiatok pre oddelenie Všetky", lines(0))
                        Assert.Equal("Dochádzka pre zamestnanec:Adam", lines(2))
                        Assert.StartsWith("06.05.  Po    07:00  -  15:00                   1. smena   7,5      7,5", lines(6))
                        Assert.Contains("Dochádzka pre zamestnanec:Beata", lines)
                        ' IndexOf gives -1 when the heading is missing; the recorded messages then
                        ' serve as the failure text.
                        Dim whole = lines.IndexOf("Summár celého oddelenia")
                        Assert.True(whole > 0, String.Join(" | ", Harness.Messages))
                        ' The total stands six lines below the heading: 2 people × 2 days × 7,5 h
                        ' = 30,0 h.
                        Assert.Equal("Odpracovaných spolu:          30,0 h", lines(whole + 6))
                    End Sub)
    End Sub

    <Fact>
    Public Sub ExportWithNobodyCheckedWritesNothing()
        Harness.Run(Sub()
                        Dim f = ImportTests.TwoPeople()
                        BulkTests.Insert(f, "6.5.2024", "7.5.2024", "07:00", "15:00", "1111111", {0, 1})
                        Dim dir = Harness.NewFolder()
                        ' Every export button is tried with nobody ticked, all into the same
                        ' folder.
                        For Each b In {"Command1", "Command2", "Command6", "Command8"}
                            Export(f, b, Path.Combine(dir, "vystup.txt"), True)
                            ' The save dialog never came up, so its answer is still waiting.
                            Assert.True(Harness.DialogHandlers.Remove("DialogForm"), b)
                        Next
                        ' None of the four buttons may have written a file.
                        Assert.Empty(IO.Directory.GetFiles(dir))
                    End Sub)
    End Sub

    <Fact>
    Public Sub ExportTxtGivesSickLeaveItsOwnPamCode()
        Harness.Run(Sub()
                        Dim f = ImportTests.TwoPeople()
                        ' Only index 0 gets entries here, with no hours and a reason from
                        ' tabodchod(8); the checks below expect that person's summary and the
                        ' department's.
                        BulkTests.Insert(f, "6.5.2024", "7.5.2024", "00:00", "00:00", "1111111", {0}, tabodchod(8), "8")
                        ' Row 6 of the PaM codes is overtime, row 9 sick leave.
                        BackupTests.PamCodes(f, Sub(v)
                                                    v.Text1(6).Text = "NAD" : v.Text1(9).Text = "PNE"
                                                End Sub)
                        ' zobrazpamkod is set to 1 before exporting; the codes are expected at the
                        ' start of the summary lines.
                        zobrazpamkod = 1
                        Dim file = Path.Combine(Harness.NewFolder(), "vystup.txt")
                        Export(f, "Command2", file)
                        ' Keeps the lines that hold the tabsum(7) label, which must start with PNE
                        ' from row 9 and not with NAD from row 6.
                        Dim sick = IO.File.ReadAllLines(file, Encoding.GetEncoding(1250)).Where(Function(x) x.Contains(tabsum(7))).ToList()
                        ' Adam's summary and the department's.
                        Assert.Equal(2, sick.Count)
                        Assert.All(sick, Sub(x) Assert.StartsWith("PNE ", x))
                    End Sub)
    End Sub
End Class
