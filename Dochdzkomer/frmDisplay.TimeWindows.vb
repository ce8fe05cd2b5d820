' Edits 27 time windows, each with a start and an end time, held in two text-box arrays indexed
' 100 to 126 and mirrored between a device on the serial link and the Display table. On load the
' boxes are either filled from the table, with OK disabled when SErr is set, or read window by
' window from the device and stored in the table inside a transaction. OK sends each window back
' to the device, saves it row by row and closes the form. Both transfers use the shared
' cakaj_Serialport flag to avoid overlapping serial use, and assume the table rows are in window
' order. The text-box handlers keep each box in hh:mm form and reject out-of-range times when
' focus leaves.
Imports DAO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class frmDisplay
    Inherits System.Windows.Forms.Form

    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents SSTab1 As System.Windows.Forms.TabControl
    Public WithEvents Label1 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Label2 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Label3 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Label8 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    ''' <summary>
    ''' End time of each window, indexed 100 to 126; saved to field 1 of the matching Display row
    ''' and sent as the second time pair.
    ''' </summary>
    Public WithEvents mebCasDo As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
    ''' <summary>
    ''' Start time of each window, indexed 100 to 126; saved to field 0 of the matching Display row
    ''' and sent as the first time pair.
    ''' </summary>
    Public WithEvents mebCasOd As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' No Handles clause, so this runs only if it is wired up elsewhere. It points WebString at the
    ''' settings help page and shows the help dialog modally, or shows text69 if that fails.
    ''' </summary>
    Private Sub cmdHelp_Click()
        Dim pokazhelp = 0

        On Error GoTo chyby
        WebString = "\Help\stamps\Nastavenie.htm"
        If 1 = 1 Then
            frmHelp.zobraz_help()
            pokazhelp = frmHelpMain.ShowDialog()
            Exit Sub
        End If

chyby:
        msgbox1(text69, MsgBoxStyle.OkOnly, "")

    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        Dim tm As Date
        Dim tmc As Date
        Dim list2 As Recordset
        Dim polzariadena As Short
        Dim popis As String
        Dim I As Short
        Dim citaj$
        Dim hhb As Short
        Dim hhc As Short
        Dim mmb As Short
        Dim mmc As Short
        Dim qq As Object

        ' Refuses to start while another serial transfer is marked busy in server mode. Otherwise
        ' it claims the flag, which every exit path below clears again.
        If cakaj_Serialport = True And mscserial.zoserveru = True Then Exit Sub
        cakaj_Serialport = True
        On Error GoTo Err_Nastav

        mscserial.portopen = True

        ' Row k of the recordset pairs with window 100 + k. An empty table, or one with fewer than
        ' 27 rows, raises an error in MoveFirst or Edit and goes to Err_Nastav.
        list2 = datadb.OpenRecordset("SELECT * FROM Display")
        list2.MoveFirst()
        For polzariadena = 100 To 126
            ' Text that TimeValue cannot parse jumps to Err_Nastav. Windows handled before it have
            ' already been sent and saved, since no transaction is open here.
            tm = TimeValue(mebCasOd(polzariadena).Text)
            tmc = TimeValue(mebCasDo(polzariadena).Text)

            ' Frame layout: byte 16, the window number 0 to 26 (for example 5 for box 105), then
            ' start hour, start minute, end hour and end minute, each passed through IntBcd.
            qq = frmMain.ComReceiv(2, Chr(16) & Chr(polzariadena - 100) & Chr(IntBcd(Hour(tm))) & Chr(IntBcd(Minute(tm))) & Chr(IntBcd(Hour(tmc))) & Chr(IntBcd(Minute(tmc))))

            list2.Edit()
            list2.Fields(0).Value = tm
            list2.Fields(1).Value = tmc
            list2.Update()
            posledna_zmena() 'pozmena: zapis do zmeny pracwklíčov
            list2.MoveNext()
        Next polzariadena
        list2.Close()

        mscserial.portopen = False
        cakaj_Serialport = False
        Me.Close()

        Exit Sub

Err_Nastav:

        Modulespol.cakaj_Serialport = False
        If Not list2 Is Nothing Then list2.Close()
        mscserial.portopen = False
        ' The message names the COM port number, or " ServerCommport " when CommPort is 100.
        msgbox1(TEXT23 & IIf(mscserial.CommPort = 100, " ServerCommport ", mscserial.CommPort) & TEXT18, MsgBoxStyle.Critical, Text1)
        Exit Sub

    End Sub

    Private Sub frmDisplay_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim tm As Date, tmc As Date
        Dim polzariadena As Short
        Dim list2 As Recordset
        Dim zaznam As Boolean
        Dim popis As String
        Dim I As Short
        Dim citaj$
        Dim I2 As Short
        Dim hhb As Short
        Dim hhc As Short
        Dim mmb As Short
        Dim mmc As Short
        Dim qq As Object

        ' Captions come from global language strings, and several labels share the same text.
        Me.Text = displcpt
        Label7.Text = displabel7
        Label9.Text = displabel9
        Label10.Text = displabel10
        Label14.Text = displabel7
        Label16.Text = displabel9
        Label18.Text = displabel10
        Label1(0).Text = displabel1
        cmdCancel.Text = novyzamzrus
        SSTab1.TabPages(0).Text = dispsstab1_0
        SSTab1.TabPages(1).Text = dispsstab1_1
        Label2(2).Text = displabel2_1
        Label2(4).Text = displabel2_1
        Label2(0).Text = displabel2_2
        Label2(5).Text = displabel2_2
        Label2(1).Text = displabel2_3
        Label2(6).Text = displabel2_3
        Label8(0).Text = displabel8
        Label8(8).Text = displabel8
        Label8(1).Text = displabel8
        Label3(3).Text = displabel3_1
        Label3(0).Text = displabel3_2
        Label3(1).Text = displabel3_3
        ' The transaction is opened before either branch. The SErr branch rolls it back, and the
        ' device branch commits it after all 27 rows are written, or rolls it back otherwise.
        DAODBEngine_definst.Workspaces(0).BeginTrans()
        cmdOk.Text = novyzamok
        If SErr = True Then
            On Error Resume Next
            DAODBEngine_definst.Workspaces(0).Rollback()
            ' When SErr is set, nothing is read from the device. The stored rows are shown as
            ' hh:nn (hours:minutes), and OK is disabled so nothing can be sent.
            list2 = datadb.OpenRecordset("SELECT * FROM Display")
            list2.MoveFirst()
            For polzariadena = 100 To 126
                mebCasOd(polzariadena).Text = VB6.Format(list2.Fields(0).Value, "hh:nn")
                mebCasDo(polzariadena).Text = VB6.Format(list2.Fields(1).Value, "hh:nn")
                list2.MoveNext()
            Next polzariadena
            list2.Close()
            cmdOk.Enabled = False

            Exit Sub
        Else
            ' If a server-mode transfer is already running, the transaction just opened is rolled
            ' back. The boxes then stay unfilled and the busy flag is left as it is.
            If cakaj_Serialport = True And mscserial.zoserveru Then
                DAODBEngine_definst.Workspaces(0).Rollback()
                Exit Sub
            End If
            cakaj_Serialport = True
            ' Under Resume Next, a failing statement is skipped and the loop stops before that
            ' window's record is written.
            On Error Resume Next
            mscserial.portopen = True

            list2 = datadb.OpenRecordset("SELECT * FROM Display")
            list2.MoveFirst()
            For polzariadena = 100 To 126
                ' Asks the device for one window with byte 25 and the window number. Reply
                ' elements 2 to 5 hold start hour, start minute, end hour and end minute, decoded
                ' by BcdVal and padded to two digits.
                qq = frmMain.ComReceiv(6, Chr(25) & Chr(polzariadena - 100))
                mebCasOd(polzariadena).Text = VB6.Format(BcdVal(qq(2)), "00") & ":" & VB6.Format(BcdVal(qq(3)), "00")
                mebCasDo(polzariadena).Text = VB6.Format(BcdVal(qq(4)), "00") & ":" & VB6.Format(BcdVal(qq(5)), "00")

                tm = TimeValue(mebCasOd(polzariadena).Text)
                tmc = TimeValue(mebCasDo(polzariadena).Text)
                If Err.Number <> 0 Then Exit For

                list2.Edit()
                list2.Fields(0).Value = tm
                list2.Fields(1).Value = tmc
                list2.Update()
                posledna_zmena() 'pozmena: zapis do zmeny pracwklíčov
                list2.MoveNext()
            Next polzariadena

            mscserial.portopen = False
            cmdOk.Enabled = True
            list2.Close()
            ' Err still holds any failure from the loop, so a single bad window undoes every row
            ' edit made here. The boxes, however, keep the values already read from the device.
            If Err.Number <> 0 Then
                DAODBEngine_definst.Workspaces(0).Rollback()
            Else
                DAODBEngine_definst.Workspaces(0).CommitTrans()
            End If
            If frmhesloktory > 0 Or iba_na_citanie = False Then
                ' And binds tighter than Or. So OK is disabled whenever iba_na_citanie is False,
                ' or when frmhesloktory is nonzero and frmheslozmeny for it is False.
                If frmheslozmeny(frmhesloktory) = False And frmhesloktory <> 0 Or iba_na_citanie = False Then cmdOk.Enabled = False
            End If

        End If
        ' Reached only by the device branch; the early exits above never set the flag.
        cakaj_Serialport = False

    End Sub

    Private Sub mebCasDo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebCasDo.Click
        Dim Index As Short

        Index = mebCasDo.GetIndex(eventSender)
        ' Position 2 is just before the colon, so a click there moves the caret past it to the
        ' minutes.
        If mebCasDo(Index).SelectionStart = 2 Then mebCasDo(Index).SelectionStart = 3
    End Sub

    Private Sub mebCasod_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebCasOd.Click
        Dim Index As Short

        Index = mebCasOd.GetIndex(eventSender)
        If mebCasOd(Index).SelectionStart = 2 Then mebCasOd(Index).SelectionStart = 3
    End Sub

    Private Sub mebCasdo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebCasDo.Enter
        Dim Index As Short
        Index = mebCasDo.GetIndex(eventSender)
        ' teraz is the shared flag that lets TextChanged reformat. Selecting all text lets the
        ' first keystroke replace the whole time.
        teraz = True
        mebCasDo(Index).SelectionStart = 0
        mebCasDo(Index).SelectionLength = Len(mebCasDo(Index).Text)
    End Sub

    Private Sub mebCasdo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebCasDo.TextChanged
        Dim Index As Short
        Dim prva As Object
        Dim sl1, sl2 As String
        Dim zz As Short

        Index = mebCasDo.GetIndex(eventSender)

        ' Assigning Text below raises TextChanged again. Clearing teraz first keeps that nested
        ' call from reformatting a second time.
        If teraz Then
            teraz = False
            zz = mebCasDo(Index).SelectionStart
            prva = InStr(mebCasDo(Index).Text, ":")

            ' Padding with spaces lets Left and Mid always find enough characters. Example:
            ' "123:0" has its colon at 4, so sl1 = "123" & "0 ", which gives "12:30".
            mebCasDo(Index).Text = mebCasDo(Index).Text & "      "
            If prva = 0 Then
                mebCasDo(Index).Text = Microsoft.VisualBasic.Left(mebCasDo(Index).Text, 2) & ":" & Mid(mebCasDo(Index).Text, 3, 2)
            ElseIf prva <> 3 Then
                sl1 = Microsoft.VisualBasic.Left(mebCasDo(Index).Text, prva - 1) & Mid(mebCasDo(Index).Text, prva + 1, 2)
                mebCasDo(Index).Text = Microsoft.VisualBasic.Left(sl1, 2) & ":" & Mid(sl1, 3, 2)
            End If
            mebCasDo(Index).Text = Microsoft.VisualBasic.Left(mebCasDo(Index).Text, 5)
            ' Assigning Text resets the caret, so the position saved before the edit is put back.
            mebCasDo(Index).SelectionStart = zz
            teraz = True
        End If
    End Sub

    Private Sub mebCasdo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles mebCasDo.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short

        Index = mebCasDo.GetIndex(eventSender)
        ' Only digits, backspace and space get through. A typed colon is discarded, and
        ' TextChanged inserts it instead.
        If (KeyAscii < 48 Or KeyAscii > 57) And KeyAscii <> 8 And KeyAscii <> 32 Then KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True

    End Sub

    Private Sub mebCasdo_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles mebCasDo.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Index As Short

        Index = mebCasDo.GetIndex(eventSender)
        ' When the caret lands on the colon, Left arrow (37) steps back to the hour digits and any
        ' other key steps forward to the minutes.
        If mebCasDo(Index).SelectionStart = 2 Then
            If KeyCode = 37 And KeyCode <> 8 Then
                mebCasDo(Index).SelectionStart = 1
            Else
                mebCasDo(Index).SelectionStart = 3
            End If
        End If
    End Sub

    Private Sub mebCasdo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebCasDo.Leave
        Dim hhb As Short
        Dim mmb As Short, Index As Short

        Index = mebCasDo.GetIndex(eventSender)
        On Error GoTo haji
        ' Converting the hour or minute text to Short throws on non-numeric text, which lands in
        ' the same error message as an out-of-range value.
        hhb = Microsoft.VisualBasic.Left(mebCasDo(Index).Text, 2)
        If hhb >= 0 And hhb < 24 Then
            mmb = Mid(mebCasDo(Index).Text, 4, 2)
            If mmb >= 0 And mmb < 60 Then Exit Sub
        End If
' Focus is put back on the box before the message. The start-time handler below shows the message
' first and then reselects the text.
haji:
        mebCasDo(Index).Focus()
        msgbox1(text70, MsgBoxStyle.OkOnly, "")

    End Sub

    Private Sub mebcasod_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles mebCasOd.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short

        Index = mebCasOd.GetIndex(eventSender)
        If (KeyAscii < 48 Or KeyAscii > 57) And KeyAscii <> 8 And KeyAscii <> 32 Then KeyAscii = 0
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub mebCasOd_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles mebCasOd.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Index As Short

        Index = mebCasOd.GetIndex(eventSender)
        If mebCasOd(Index).SelectionStart = 2 Then
            If KeyCode = 37 And KeyCode <> 8 Then
                mebCasOd(Index).SelectionStart = 1
            Else
                mebCasOd(Index).SelectionStart = 3
            End If
        End If
    End Sub

    Private Sub mebcasod_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebCasOd.Leave
        Dim hhb As Short
        Dim mmb As Short, Index As Short

        Index = mebCasOd.GetIndex(eventSender)
        On Error GoTo chyby
        hhb = Microsoft.VisualBasic.Left(mebCasOd(Index).Text, 2)
        If hhb >= 0 And hhb < 24 Then
            mmb = Mid(mebCasOd(Index).Text, 4, 2)
            ' Valid means hours 0 to 23 and minutes 0 to 59. For example, "24:00" fails on the
            ' hour and "23:60" fails on the minute.
            If mmb >= 0 And mmb < 60 Then Exit Sub
        End If
chyby:
        msgbox1(text70, MsgBoxStyle.OkOnly, "")
        mebCasOd(Index).Focus()
        mebCasOd(Index).SelectionStart = 0
        mebCasOd(Index).SelectionLength = Len(mebCasOd(Index).Text)
    End Sub

    Private Sub mebcasod_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebCasOd.Enter
        Dim Index As Short
        Index = mebCasOd.GetIndex(eventSender)
        teraz = True
        mebCasOd(Index).SelectionStart = 0
        mebCasOd(Index).SelectionLength = Len(mebCasOd(Index).Text)
    End Sub

    ''' <summary>
    ''' Same hh:mm normalisation as the end-time boxes. It shares teraz with them, so Enter on
    ''' either array re-enables it.
    ''' </summary>
    Private Sub mebcasod_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebCasOd.TextChanged
        Dim Index As Short
        Dim prva As Object
        Dim sl1, sl2 As String
        Dim zz As Short

        Index = mebCasOd.GetIndex(eventSender)

        If teraz Then
            teraz = False
            zz = mebCasOd(Index).SelectionStart
            prva = InStr(mebCasOd(Index).Text, ":")
            mebCasOd(Index).Text = mebCasOd(Index).Text & "      "
            If prva = 0 Then
                mebCasOd(Index).Text = Microsoft.VisualBasic.Left(mebCasOd(Index).Text, 2) & ":" & Mid(mebCasOd(Index).Text, 3, 2)
            ElseIf prva <> 3 Then
                sl1 = Microsoft.VisualBasic.Left(mebCasOd(Index).Text, prva - 1) & Mid(mebCasOd(Index).Text, prva + 1, 2)
                mebCasOd(Index).Text = Microsoft.VisualBasic.Left(sl1, 2) & ":" & Mid(sl1, 3, 2)
            End If
            mebCasOd(Index).Text = Microsoft.VisualBasic.Left(mebCasOd(Index).Text, 5)
            mebCasOd(Index).SelectionStart = zz
            teraz = True
        End If
    End Sub

End Class
