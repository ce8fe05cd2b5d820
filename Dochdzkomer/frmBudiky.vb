Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Public Class frmBudiky
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Closes without writing anything, so the alarm times stay as they were last read or written.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub

    Private Sub cmdHelp_Click()
        ' Any failure while preparing or showing help ends in the text69 message.
        On Error GoTo hError

        WebString = "\Help\stamps\Nastavenie.htm"
        frmHelp.zobraz_help()
        frmHelpMain.ShowDialog()
        Exit Sub
hError:
        msgbox1(text69, MsgBoxStyle.OkOnly)

    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        Dim grec As Object
        Dim iok As Short
        Dim tDate As Date
        Dim rs As DAO.Recordset
        Dim i As Short

        ' 'ak este caka na odovzdanie stareho commandu skonci
        If cakaj_Serialport And mscserial.zoserveru Then
            Exit Sub
        End If
        On Error GoTo hError
        cakaj_Serialport = True

        ' The port stays open for all 13 exchanges. Both the normal path and hError close it and
        ' clear cakaj_Serialport.
        mscserial.portopen = True
        rs = datadb.OpenRecordset("SELECT * FROM Budiky", , , )
        rs.MoveFirst()
        ' Only the first 13 rows of Budiky are written; any later rows keep their values.
        For i = 1 To 13
            tDate = TimeValue(mebTime(i).Text)

            ' Each alarm goes out as vbVerticalTab, the alarm number i as one character, then the
            ' hour and the minute, each passed through IntBcd as one character.
            grec = frmMain.ComReceiv(2, vbVerticalTab & Chr(i) & Chr(IntBcd(Hour(tDate))) & Chr(IntBcd(Minute(tDate))))
            rs.Edit()
            rs.Fields(0).Value = tDate
            ' Both columns of the row get the same time, while frmBudiky_Load updates only the
            ' first.
            rs.Fields(1).Value = tDate
            rs.Update()
            posledna_zmena()
            rs.MoveNext()
        Next i
        rs.Close()
        mscserial.portopen = False
        cakaj_Serialport = False
        Me.Close()
        Exit Sub
hError:
        On Error Resume Next
        rs.Close()
        mscserial.portopen = False
        cakaj_Serialport = False
        ' When mscserial.CommPort is 100, the text " ServerCommport " replaces the port number in
        ' the message.
        msgbox1(TEXT23 & IIf(mscserial.CommPort = 100, " ServerCommport ", mscserial.CommPort) & TEXT18, MsgBoxStyle.Critical, Text1, Nothing, Nothing)

    End Sub

    Private Sub frmBudiky_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim rs As DAO.Recordset
        Dim grec As Object
        Dim tDate As Date

        Dim i As Short

        Me.Text = budikcpt
        Label1.Text = budiklabel16
        Label2(0).Text = budiklabel1
        Label16(1).Text = budiklabel2
        cmdOk.Text = novyzamok
        cmdCancel.Text = novyzamzrus

        SetWorkState("Prebieha nacitanie budikov z dochadzkomera ")

        ' The table edits run inside a transaction, so a failure part way through is rolled back
        ' at CommError.
        DAODBEngine_definst.Workspaces(0).BeginTrans()
        ' When SErr is true, control falls past End If into CommError. The fields are then filled
        ' from the table and OK is disabled, with no device exchange.
        If SErr Then
        Else
            If cakaj_Serialport And mscserial.zoserveru Then
                DAODBEngine_definst.Workspaces(0).Rollback()
                SetWorkState("")
                Exit Sub
            End If
            cakaj_Serialport = True
            On Error GoTo CommError

            mscserial.portopen = True
            rs = datadb.OpenRecordset("SELECT * FROM Budiky", , , )
            rs.MoveFirst()
            For i = 1 To 13
                ' Request 24 with the alarm number. The reply holds the hour in grec(2) and the
                ' minute in grec(3), each turned back by BcdVal and padded to two digits, so 7 and
                ' 5 show as "07:05".
                grec = frmMain.ComReceiv(4, Chr(24) & Chr(i))
                mebTime(i).Text = VB6.Format(BcdVal(grec(2)), "00") & ":" & VB6.Format(BcdVal(grec(3)), "00")
                tDate = TimeValue(mebTime(i).Text)
                rs.Edit()
                rs.Fields(0).Value = tDate
                rs.Update()
                posledna_zmena()
                rs.MoveNext()
            Next i
            SetWorkState(" ")
            rs.Close()
            cakaj_Serialport = False
            mscserial.portopen = False
            cmdOk.Enabled = True
            DAODBEngine_definst.Workspaces(0).CommitTrans()
            ' And binds tighter than Or. OK stays enabled only when iba_na_citanie is True and
            ' either frmhesloktory is at most 0 or frmheslozmeny(frmhesloktory) is True.
            If frmhesloktory > 0 Or Not iba_na_citanie Then
                If Not frmheslozmeny(frmhesloktory) And frmhesloktory <> 0 Or Not iba_na_citanie Then
                    cmdOk.Enabled = False
                End If
            End If
            SetWorkState(" ")
            Exit Sub
        End If
CommError:

        On Error Resume Next
        mscserial.portopen = False
        cakaj_Serialport = False
        ' After the rollback, the times read back from the table are the stored ones, not any
        ' values the device sent before the failure.
        DAODBEngine_definst.Workspaces(0).Rollback()
        rs = datadb.OpenRecordset("SELECT * FROM Budiky", , , )
        rs.MoveFirst()
        For i = 1 To 13
            mebTime(i).Text = VB6.Format(rs.Fields(0).Value, "hh:nn")
            rs.MoveNext()
        Next i
        rs.Close()
        cmdOk.Enabled = False
        SetWorkState(" ")
    End Sub

    Private Sub mebTime_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebTime.Click
        Dim Index As Short = mebTime.GetIndex(eventSender)

        'UPGRADE_WARNING: AxMaskEdBox Event mebTime.Click was upgraded to mebTime.Click and has a new behavior. Click for more: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        If mebTime(Index).SelectionStart = 2 Then
            mebTime(Index).SelectionStart = 3
        End If
    End Sub

    Private Sub mebTime_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebTime.Enter
        Dim Index As Short = mebTime.GetIndex(eventSender)

        ' teraz lets mebTime_TextChanged reformat the text. It is set again here in case a
        ' reformat was interrupted.
        teraz = True
        mebTime(Index).SelectionLength = 0
        ' Selects the whole time, so the first key typed replaces it.
        mebTime(Index).SelectionLength = Len(mebTime(Index).Text)
    End Sub

    Private Sub mebTime_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebTime.TextChanged
        Dim cbuf As String
        Dim pos2 As Object
        Dim jpos As Short
        Dim pos As Object
        Dim Index As Short = mebTime.GetIndex(eventSender)

        ' Setting Text inside this handler raises TextChanged again. Clearing teraz first stops
        ' that inner call from reformatting.
        If teraz Then
            teraz = False
            jpos = CShort(mebTime(Index).SelectionStart)
            pos = InStr(mebTime(Index).Text, ":")
            ' Padding makes Left and Mid below always find enough characters.
            mebTime(Index).Text = mebTime(Index).Text & "      "
            If pos = 0 Then
                ' With no colon the colon is inserted after two characters, so "0730" becomes
                ' "07:30".
                mebTime(Index).Text = Strings.Left(mebTime(Index).Text, 2) & ":" & Mid(mebTime(Index).Text, 3, 2)
            ElseIf pos <> 3 Then
                cbuf = Strings.Left(mebTime(Index).Text, pos - 1) & Mid(mebTime(Index).Text, pos + 1, 2)
                mebTime(Index).Text = Strings.Left(cbuf, 2) & ":" & Mid(cbuf, 3, 2)
            End If
            mebTime(Index).Text = Strings.Left(mebTime(Index).Text, 5)
            ' The caret returns to where it was before the text was rewritten.
            mebTime(Index).SelectionStart = jpos
            teraz = True
        End If
    End Sub

	Private Sub mebTime_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles mebTime.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		Dim Index As Short = mebTime.GetIndex(eventSender)
		' Only digits, backspace and space get through; any other key is swallowed.
		If ((KeyAscii < 48) Or (KeyAscii > 57)) And (KeyAscii <> 8) And (KeyAscii <> 32) Then
			KeyAscii = 0
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub

	Private Sub mebTime_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles mebTime.KeyUp
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		Dim Index As Short = mebTime.GetIndex(eventSender)
		' With the caret landing just before the colon, Left steps back to position 1 and any
		' other key skips forward to position 3.
		If mebTime(Index).SelectionStart = 2 Then
			If (KeyCode = System.Windows.Forms.Keys.Left) And (KeyCode <> System.Windows.Forms.Keys.Back) Then
				'UPGRADE_WARNING: AxMaskEdBox Event mebTime.KeyUp was upgraded to mebTime.KeyUp and has a new behavior. Click for more: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
				mebTime(Index).SelectionStart = 1
			Else
				'UPGRADE_WARNING: AxMaskEdBox Event mebTime.KeyUp was upgraded to mebTime.KeyUp and has a new behavior. Click for more: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
				mebTime(Index).SelectionStart = 3
			End If
		End If
	End Sub

    Private Sub mebTime_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebTime.Leave
        Dim jval As Short
        Dim Index As Short = mebTime.GetIndex(eventSender)

        On Error GoTo hError
        ' The hour is characters 1–2 and the minute characters 4–5. A non-number makes CShort
        ' fail, which goes to hError like an out-of-range value.
        jval = CShort(Strings.Left(mebTime(Index).Text, 2))
        If jval < 0 Or jval >= 24 Then
        Else
            jval = CShort(Mid(mebTime(Index).Text, 4, 2))
            ' Only an hour 0–23 together with a minute 0–59 leaves quietly; "24:00" or "12:60"
            ' keep the focus and show text70.
            If jval >= 0 And jval < 60 Then Exit Sub

        End If
hError:
        'UPGRADE_WARNING: AxMaskEdBox Event mebTime.Leave was upgraded to mebTime.Validate and has a new behavior. Click for more: 'ms-help://MS.VSCC.v80/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B4"'
        mebTime(Index).Focus()
        msgbox1(text70, MsgBoxStyle.OkOnly)

    End Sub
End Class
