' Date-picking dialog: on load it reads the earliest and latest time1 in peciatky into fdate and
' ldate, lists each year of that span in Combo1 and the months of the chosen year in lstSelect.
' Choosing a year or month moves Monthview1, and each calendar date change is copied into Text1.
' Command1 parses Text1 into the shared vysl and closes the form. Command2 sets vysl to an empty
' string and closes it. LoadMonths advances fdate while it works and restores it before returning.
Option Strict Off
Option Explicit On
Imports DAO
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class Frmdatum
    Inherits System.Windows.Forms.Form
    Private fdate As Date
    Private ldate As Date
    Private lastdate As Date
    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
        ' Jumps the calendar to 1 January of the picked year before the month list is rebuilt for
        ' it.
        Monthview1.SetDate(DateSerial(CShort(Combo1.Text), 1, 1))
        Call LoadMonths()
    End Sub
    Private Sub Combo1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.TextChanged
        Call LoadMonths()
    End Sub
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles command1.Click
        ' If DateValue cannot parse Text1, the handler shows a message and the form stays open
        ' with vysl unchanged.
        On Error GoTo novelichadatum
        vysl = DateValue(Text1.Text)
        Me.Close()
        Exit Sub
novelichadatum:
        msgbox1("Chybný dátum", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
        Exit Sub
    End Sub
    Private Sub command1_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles command1.Enter
        ' Enter fires when the button gets focus, so tabbing onto it accepts the date just as a
        ' click does.
        Command1_Click(command1, New System.EventArgs())
    End Sub
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        vysl = ""
        Me.Close()
    End Sub
    Private Sub commnad1_Click()
    End Sub
    Private Sub Command2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Enter
        Command2_Click(Command2, New System.EventArgs())
    End Sub
    Private Sub Frmdatum_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Label1.Text = TEXT34
        Me.Text = TEXT35
        Laber2.Text = frmdatumlabel2
        Label2.Text = frmdatumlabel3
        Label3.Text = frmdatumlabel3a
        command1.Text = novyzamok
        Command2.Text = novyzamzrus
        Dim d As Recordset
        Dim i As Short
        Dim j
        Combo1.Items.Clear()
        On Error GoTo chyba
        SetWorkState("prebieha zistenie obdobia")
        ' max comes before min, so Fields(0) is the latest stamp and Fields(1) the earliest.
        d = datadb.OpenRecordset("select max(time1),min(time1) from peciatky", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        If d.EOF Then GoTo chyba
        d.MoveFirst()
        ldate = d.Fields(0).Value
        fdate = d.Fields(1).Value
        d.Close()
        GoTo Konec
chyba:
        ' If the query or the field reads fail, both bounds fall back to the current moment,
        ' giving a one-year, one-month range.
        If Not d Is Nothing Then d.Close()
        fdate = Now
        ldate = Now
Konec:
        j = 0
        SetWorkState("")
        ' With fdate in 11.2019 and ldate in 02.2021, the items are 2019, 2020 and 2021.
        For i = DatePart(Microsoft.VisualBasic.DateInterval.Year, fdate) To DatePart(Microsoft.VisualBasic.DateInterval.Year, ldate)
            Combo1.Items.Add(CStr(i))
        Next
        LoadMonths()
        ' Setting the index raises SelectedIndexChanged, which moves the calendar and calls
        ' LoadMonths again for that year.
        Combo1.SelectedIndex = Combo1.Items.Count - 1
        lstSelect.SelectedIndex = lstSelect.Items.Count - 1
        Monthview1.SetDate(DateValue(ldate))
    End Sub
    Private Sub LoadMonths()
        Dim curmonth As Date
        curmonth = fdate
        With lstSelect
            .Items.Clear()
            ' Months are compared as month plus 12 times year, so the loop stops after ldate's
            ' month. With fdate 15.11.2019, ldate 3.2.2021 and Combo1 "2020", it adds 01.2020
            ' through 12.2020. Do…Loop While runs the body at least once.
            Do
                If VB6.Format(fdate, "yyyy") = Combo1.Text Then .Items.Add(VB6.Format(fdate, "mm.yyyy"))
                fdate = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 1, fdate)
            Loop While DatePart(Microsoft.VisualBasic.DateInterval.Month, fdate) + 12 * DatePart(Microsoft.VisualBasic.DateInterval.Year, fdate) <= DatePart(Microsoft.VisualBasic.DateInterval.Month, ldate) + 12 * DatePart(Microsoft.VisualBasic.DateInterval.Year, ldate)
            ' During Load the form is still hidden, so the last month is preselected. Later
            ' rebuilds clear the selection instead.
            If Me.Visible Then
                .SelectedIndex = -1
            Else
                .SelectedIndex = .Items.Count - 1
            End If
        End With
        fdate = curmonth
    End Sub
    Private Sub lstSelect_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstSelect.SelectedIndexChanged
        ' A cleared selection (-1) leaves the calendar where it is.
        If lstSelect.SelectedIndex < 0 Then Exit Sub
        ' The first two characters of an "mm.yyyy" item are the month number.
        Monthview1.SetDate(DateSerial(CShort(Combo1.Text), CShort(Mid(VB6.GetItemString(lstSelect, lstSelect.SelectedIndex), 1, 2)), 1))

    End Sub
    Private Sub MonthView1_DateClick(ByVal eventSender As System.Object, ByVal eventArgs As AxMSComCtl2.DMonthViewEvents_DateClickEvent)
        Dim i As System.DateTime
        Dim a As System.DateTime
        Dim el As Object
        i = DateValue("01." & DatePart(Microsoft.VisualBasic.DateInterval.Month, fdate) & "." & DatePart(Microsoft.VisualBasic.DateInterval.Year, fdate))
        a = DateValue("01." & DatePart(Microsoft.VisualBasic.DateInterval.Month, ldate) & "." & DatePart(Microsoft.VisualBasic.DateInterval.Year, Today))
        ' The upper bound is ldate plus one month minus one day, e.g. ldate 3.2.2021 gives
        ' 2.3.2021.
        a = DateAdd(Microsoft.VisualBasic.DateInterval.Month, 1, ldate)
        a = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -1, a)
        If i <= eventArgs.dateClicked And a >= eventArgs.dateClicked Then
            ' Changing Combo1.Text raises TextChanged, which rebuilds lstSelect for that year
            ' before the loop searches it.
            Combo1.Text = DatePart(Microsoft.VisualBasic.DateInterval.Year, eventArgs.dateClicked)
            For el = 0 To Me.lstSelect.Items.Count - 1
                If CShort(Mid(VB6.GetItemString(Me.lstSelect, CInt(el)), 1, 2)) = CShort(DatePart(Microsoft.VisualBasic.DateInterval.Month, eventArgs.dateClicked)) Then
                    Me.lstSelect.SelectedIndex = CInt(el)
                End If
            Next
        End If

    End Sub
    Private Sub MonthView1_DateDblClick(ByVal eventSender As System.Object, ByVal eventArgs As AxMSComCtl2.DMonthViewEvents_DateDblClickEvent)
        Me.Command1_Click(command1, New System.EventArgs())
    End Sub
    Private Sub Monthview1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles Monthview1.DateChanged
        ' Only the start of the selected range is kept, in the short date format that Command1
        ' later parses.
        Text1.Text = e.Start.Date.ToShortDateString
    End Sub
End Class
