' When the form is shown, this handler resets captions, fills the field-name array and loads the
' department tree. It then reads the earliest and latest timestamps from peciatky into
' frmhiststat1 as the period bounds, and formats the latest one as month or week text depending on
' frmMain.mnuMesiac. Finally it passes the query from frmMain.Prezeranie_ to frmhiststat1.cmdok1
' and shows the resulting text in Label3. Any runtime error jumps to nomonth, which clears chyba
' and disables the export buttons.
Option Strict Off
Option Explicit On
Imports DAO
Partial Friend Class Frmexport
    Inherits System.Windows.Forms.Form
    'Premenne pre preview form

    Private Sub Frmexport_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        Dim datum As Date
        Dim query As String
        ' VisibleChanged also fires when the form is hidden, so setup runs only on show.
        If Not Me.Visible Then Exit Sub
        Dim i As Short
        Dim exportrs As Recordset = Nothing
        Prenasthlavicku = False

        polozky(0) = "Osobné číslo zamestnanca"
        polozky(1) = "Kód druhu práce, neprítomnosti a príplatkov"
        polozky(2) = "Hodiny k kódu druhu"
        polozky(3) = "Oddelenie"
        polozky(4) = " "
        polozky(5) = "Dni k kódu druhu"
        polozky(6) = "Meno zamestnanca"
        polozky(7) = "Datum"

        crlf = vbCrLf
        Command1.Enabled = True
        Command2.Enabled = True
        Command4.Enabled = True
        Command6.Enabled = True
        Me.Text = exportcpt
        Command1.Text = exportcmd1 & " dbf"
        Command2.Text = exportcmd1 & " txt"
        Command3.Text = novyzamzrus
        Label2.Text = previewframecapt
        Label1.Text = novyzamlab2
        Command6.Text = exportcommand6
        Command7.Text = novyzamhelp
        ' chyba stays True only if every step below succeeds, because the error handler resets it.
        chyba = True
        On Error GoTo nomonth
        ' The department filter follows the menu: with mnuDBase(2) checked the condition becomes
        ' "oindex<5000", otherwise "oindex>=5000".
        exportrs = datadb.OpenRecordset("select * from oddelenia where (oindex" & IIf(frmMain.mnuDBase(2).Checked, "<", ">=") & "5000) order by name1", Type:=RecordsetTypeEnum.dbOpenSnapshot)
        frmMain.ShowGroups(TreeView1, Nothing, Nothing, Nothing)
        List2.Items.Clear()
        If frmMain.mnuDBase(3).Checked Then
            i = 1
        End If
        Me.TreeView1_AfterSelect(TreeView1, Nothing)

        exportrs = datadb.OpenRecordset("select time1 from peciatky order by time1 ", Type:=RecordsetTypeEnum.dbOpenSnapshot)
        ' On an empty peciatky table, MoveFirst raises a DAO error, so nomonth disables export.
        exportrs.MoveFirst()
        If Not exportrs.EOF Then
            datum = exportrs.Fields(0).Value
        End If
        frmhiststat1.Sdate = datum
        exportrs.MoveLast(0)
        If Not exportrs.EOF Then
            datum = exportrs.Fields(0).Value
        End If
        ' datum now holds the latest timestamp, which drives the year and period text below.
        frmhiststat1.edate = datum
        exportrs.Close()

        prepis_jazyk(Command4.Text, frmexport_command4)
        prepis_jazyk(Command8.Text, frmexport_command8)
        prepis_jazyk(chkVsetci.Text, frmexport_chkVsetci)

        frmhiststat1.syear = DatePart(DateInterval.Year, datum, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
        If frmMain.mnuMesiac.Checked Then
            ' The text is the month number, a dot, then the year, e.g. "3." followed by the year.
            frmhiststat1.txtyearText = DatePart(DateInterval.Month, datum, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) & "." & DatePart(DateInterval.Year, datum, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            frmhiststat1.option2value = True
            frmhiststat1.option1value = False
        Else
            ' Weeks start on Sunday, and week 1 is the one containing January 1.
            frmhiststat1.txtyearText = DatePart(DateInterval.WeekOfYear, datum, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) & "." & DatePart(DateInterval.Year, datum, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            frmhiststat1.option1value = True
            frmhiststat1.option2value = False
        End If

        query = ""
        Dim rychlv As String = ""
        query = frmMain.Prezeranie_(rychlv)
        frmhiststat1.cmdok1(rychlv, query)
        Label3.Text = frmhiststat1.vypisat
        Exit Sub
' This is reached from any runtime error raised after On Error GoTo nomonth.
nomonth:
        chyba = False
        Label3.Text = "Celé obdobie"
        Command1.Enabled = False
        Command2.Enabled = False
        Command4.Enabled = False
        Command6.Enabled = False
    End Sub
End Class
