' Edits 13 from/to time pairs kept as consecutive rows of the Budiky table, filling the mebTime
' and mebTimedo arrays from those rows on Load and writing them back on OK. After saving, OK
' either copies the rows into every database file listed in the Touch table (when lentouch is set)
' or sends each pair over the serial link as one frame per slot. The mebTime and mebTimedo
' handlers share the same logic: only digits, backspace and space get through, the text is kept in
' an "hh:mm" shape, the caret skips the colon, and hour and minute are checked when focus leaves.
' The teraz flag, used by both arrays, stops the reformatting in TextChanged from running again on
' its own edits.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Public Class frmbudiky1
	Inherits System.Windows.Forms.Form

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click

        Close()

    End Sub
    Private Sub cmdHelp_Click()
        On Error GoTo ErrorHandler
        WebString = "\Help\stamps\Nastavenie.htm"
        frmHelp.zobraz_help()
        frmHelpMain.ShowDialog()
        Exit Sub
ErrorHandler:
        ' Any failure while preparing or showing help ends in the text69 message instead of being
        ' raised further.
        msgbox1(text69, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
    End Sub
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        Dim i As Short
        Dim zac_cas As Date
        Dim kon_cas As Date
        Dim pole As Short
        Dim res As Object
        Dim servis As DAO.Recordset

        ' Row order carries the slot number: the first row is slot 1, and so on. The loop expects
        ' at least 13 rows, and ERRORIK is not armed yet, so errors here are not caught by it.
        servis = datadb.OpenRecordset("SELECT * FROM Budiky")
        servis.MoveFirst()
        For i = 1 To 13
            ' TimeValue turns text such as "07:30" into a time value; text it cannot read raises
            ' an error.
            zac_cas = TimeValue(mebTime(i).Text)
            kon_cas = TimeValue(mebTimedo(i).Text)
            servis.Edit()
            servis.Fields(0).Value = zac_cas
            servis.Fields(1).Value = kon_cas
            servis.Update()
            posledna_zmena()
            servis.MoveNext()
        Next i
        servis.Close()
        ' With lentouch set, the saved rows go to the Touch files and the form closes, so no
        ' serial frames are sent.
        If lentouch Then
            Command6_Click()
            Close()
            Exit Sub
        End If

        On Error GoTo ERRORIK
        do_obmedzenie(0) = ""
        'Signalizovat komunikaciu
        If cakaj_Serialport And mscserial.zoserveru Then Exit Sub
        ' The busy flag is raised before the port opens and is cleared on every exit path below,
        ' including the error handler.
        cakaj_Serialport = True
        mscserial.portopen = True
        If frmMain.VerifyOnLine Then cakaj_Serialport = False : Exit Sub
        For pole = 1 To 13

            zac_cas = TimeValue(mebTime(pole).Text)
            kon_cas = TimeValue(mebTimedo(pole).Text)
            ' Frame bytes: 11, slot number, then start minute, start hour, end minute and end
            ' hour, each passed through IntBcd. For slot 3 from 06:30 to 14:05 the bytes are 11,
            ' 3, IntBcd(30), IntBcd(6), IntBcd(5), IntBcd(14).
            res = frmMain.ComReceiv(2, Chr(11) & Chr(pole) & Chr(IntBcd(Minute(zac_cas))) & Chr(IntBcd(Hour(zac_cas))) & Chr(IntBcd(Minute(kon_cas))) & Chr(IntBcd(Hour(kon_cas))))

        Next pole
        mscserial.portopen = False
        cakaj_Serialport = False
        Close()
        Exit Sub
ERRORIK:
        ' The message names the port number, or " ServerCommport " when CommPort is 100. The port
        ' is then closed and the busy flag cleared so later sends are not blocked.
        msgbox1(TEXT23 & IIf(mscserial.CommPort = 100, " ServerCommport ", mscserial.CommPort) & TEXT18, MsgBoxStyle.Critical, Text1, Nothing, Nothing)
        If mscserial.portopen Then mscserial.portopen = False
        cakaj_Serialport = False

    End Sub
    Private Sub frmbudiky1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        Dim servis As DAO.Recordset

        Me.Text = budikcpt
        Label1.Text = budiklabel16
        Label2(0).Text = budiklabel1
        Label16(1).Text = budiklabel2
        cmdOk.Text = novyzamok
        cmdCancel.Text = novyzamzrus
        On Error Resume Next
        ' Resume Next makes the loading best effort; the rollback drops any pending transaction on
        ' the default workspace before the rows are read.
        DAODBEngine_definst.Workspaces(0).Rollback()
        servis = datadb.OpenRecordset("SELECT * FROM Budiky")
        servis.MoveFirst()

        For i = 1 To 13
            ' In VB6.Format, "nn" means minutes, so each stored time shows as "hh:mm".
            mebTime(i).Text = VB6.Format(servis.Fields(0).Value, "hh:nn")
            mebTimedo(i).Text = VB6.Format(servis.Fields(1).Value, "hh:nn")
            servis.MoveNext()
        Next i
        servis.Close()

    End Sub
	
	
	Private Sub mebTime_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebTime.Click
		Dim Index As Short = mebTime.GetIndex(eventSender)
		' Position 2 is just before the colon; moving to 3 puts the caret after it.
		If mebTime(Index).SelectionStart = 2 Then mebTime(Index).SelectionStart = 3
	End Sub

    Private Sub mebTime_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebTime.Enter
        Dim Index As Short = mebTime.GetIndex(eventSender)
        ' Arms the TextChanged reformatting. Selecting the whole text lets the first keystroke
        ' replace it.
        teraz = True
        mebTime(Index).SelectionLength = 0
        mebTime(Index).SelectionLength = Len(mebTime(Index).Text)
    End Sub

    Private Sub mebTime_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebTime.TextChanged
        Dim Index As Short = mebTime.GetIndex(eventSender)
        ' Changes made while teraz is False come from this handler's own Text assignments and are
        ' ignored.
        If teraz = False Then Exit Sub
        teraz = False
        Dim Do1 As Object
        Dim DataCursor As Short
        DataCursor = mebTime(Index).SelectionStart
        Do1 = InStr(mebTime(Index).Text, ":")
        ' Six trailing spaces make sure the Left and Mid calls below always have enough
        ' characters.
        mebTime(Index).Text = mebTime(Index).Text & "      "

        ' No colon: one goes in after two characters ("0730" becomes "07:30"). Colon at 3: only
        ' truncation is needed. Colon elsewhere: it is removed and digits shift, so "7:305" gives
        ' "730" and then "73:0", which the Leave check later rejects.
        Select Case Do1
            Case 0
                mebTime(Index).Text = Microsoft.VisualBasic.Left(mebTime(Index).Text, 2) & ":" & Mid(mebTime(Index).Text, 3, 2)
            Case 3
            Case Else
                Dim TAB01 As String
                TAB01 = Microsoft.VisualBasic.Left(mebTime(Index).Text, Do1 - 1) & Mid(mebTime(Index).Text, Do1 + 1, 2)
                mebTime(Index).Text = Microsoft.VisualBasic.Left(TAB01, 2) & ":" & Mid(TAB01, 3, 2)
        End Select
        ' Cuts the text back to five characters, dropping the padding.
        mebTime(Index).Text = Microsoft.VisualBasic.Left(mebTime(Index).Text, 5)
        mebTime(Index).SelectionStart = DataCursor
        teraz = True
    End Sub
    Private Sub mebTime_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles mebTime.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = mebTime.GetIndex(eventSender)
        ' Digits (48–57), backspace and space pass; any other key is replaced with Chr(0) and
        ' marked handled.
        If (KeyAscii < 48 Or KeyAscii > 57) And (KeyAscii <> 8) And (KeyAscii <> 32) Then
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
        ' The caret never rests just before the colon: the left arrow (37) moves it back to 1, and
        ' any other key moves it past the colon to 3.
        If mebTime(Index).SelectionStart = 2 Then
            If (KeyCode = 37) And (KeyCode <> 8) Then
                mebTime(Index).SelectionStart = 1
            Else
                mebTime(Index).SelectionStart = 3
            End If
        End If
    End Sub
    Private Sub mebTime_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebTime.Leave
        Dim Index As Short = mebTime.GetIndex(eventSender)
        Dim hodiny As Short
        On Error GoTo ERRORIK
        ' Hours come from characters 1–2 and must be 0–23; minutes come from 4–5 and must be 0–59.
        ' Text that is not numeric makes CShort raise an error, which leads to the same handler.
        hodiny = CShort(Microsoft.VisualBasic.Left(mebTime(Index).Text, 2))
        If hodiny < 0 Or hodiny >= 24 Then GoTo ERRORIK
        hodiny = CShort(Mid(mebTime(Index).Text, 4, 2))
        If hodiny < 0 Or hodiny >= 60 Then GoTo ERRORIK
        Exit Sub
ERRORIK:
        ' Focus goes back to the bad field before the text70 message appears.
        mebTime(Index).Focus()
        msgbox1(text70, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
    End Sub

    Private Sub mebTimedo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebTimedo.Click
        Dim Index As Short = mebTimedo.GetIndex(eventSender)
        ' End-time fields repeat the start-time handlers above with the same rules.
        If mebTimedo(Index).SelectionStart = 2 Then mebTimedo(Index).SelectionStart = 3
    End Sub

    Private Sub mebTimedo_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebTimedo.Enter
        Dim Index As Short = mebTimedo.GetIndex(eventSender)
        teraz = True
        mebTimedo(Index).SelectionLength = 0
        mebTimedo(Index).SelectionLength = Len(mebTimedo(Index).Text)
    End Sub

    Private Sub mebTimedo_TextChanged(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles mebTimedo.TextChanged
        Dim Index As Short = mebTimedo.GetIndex(eventSender)
        ' Same guarded reformatting as mebTime_TextChanged, applied to end times.
        If teraz = False Then Exit Sub
        teraz = False
        Dim Do1 As Object
        Dim DataCursor As Short
        DataCursor = mebTimedo(Index).SelectionStart
        Do1 = InStr(mebTimedo(Index).Text, ":")
        mebTimedo(Index).Text = mebTimedo(Index).Text & "      "

        Select Case Do1
            Case 0
                mebTimedo(Index).Text = Microsoft.VisualBasic.Left(mebTimedo(Index).Text, 2) & ":" & Mid(mebTimedo(Index).Text, 3, 2)
            Case 3
            Case Else
                Dim TAB01 As String
                TAB01 = Microsoft.VisualBasic.Left(mebTimedo(Index).Text, Do1 - 1) & Mid(mebTimedo(Index).Text, Do1 + 1, 2)
                mebTimedo(Index).Text = Microsoft.VisualBasic.Left(TAB01, 2) & ":" & Mid(TAB01, 3, 2)
        End Select
        mebTimedo(Index).Text = Microsoft.VisualBasic.Left(mebTimedo(Index).Text, 5)
        mebTimedo(Index).SelectionStart = DataCursor
        teraz = True
    End Sub
    Private Sub mebTimedo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles mebTimedo.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim Index As Short = mebTimedo.GetIndex(eventSender)
        If (KeyAscii < 48 Or KeyAscii > 57) And (KeyAscii <> 8) And (KeyAscii <> 32) Then
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    Private Sub mebTimedo_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles mebTimedo.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim Index As Short = mebTimedo.GetIndex(eventSender)
        If mebTimedo(Index).SelectionStart = 2 Then
            If (KeyCode = 37) And (KeyCode <> 8) Then
                mebTimedo(Index).SelectionStart = 1
            Else
                mebTimedo(Index).SelectionStart = 3
            End If
        End If
    End Sub
    Private Sub mebTimedo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mebTimedo.Leave
        Dim Index As Short = mebTimedo.GetIndex(eventSender)
        Dim hodiny As Short
        On Error GoTo ERRORIK
        ' Same 0–23 hour and 0–59 minute check as for start times.
        hodiny = CShort(Microsoft.VisualBasic.Left(mebTimedo(Index).Text, 2))
        If hodiny < 0 Or hodiny >= 24 Then GoTo ERRORIK
        hodiny = CShort(Mid(mebTimedo(Index).Text, 4, 2))
        If hodiny < 0 Or hodiny >= 60 Then GoTo ERRORIK
        Exit Sub
ERRORIK:
        mebTimedo(Index).Focus()
        msgbox1(text70, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
    End Sub

''' <summary>
''' Updates one Touch database file. Failures are added to chyba instead of being raised, so the
''' caller can go on to the next file. The two handlers tell a failed open apart from a failed
''' write, and only the second one needs to close db2.
''' </summary>
Private Sub upravostatnetouch_budiky(ByRef povrs As DAO.Recordset, ByVal subor As String, ByRef chyba As String)
    Dim db2 As DAO.Database

    On Error GoTo ERRORIK
    db2 = DAODBEngine_definst.OpenDatabase(subor, False, False)
    On Error GoTo ERRORIK2
    ' uprav_touch_budiky gets the local Budiky recordset and runs before update_budiky, both
    ' against the opened file.
    uprav_touch_budiky(povrs, db2, chyba)
    update_budiky(db2)
    db2.Close()
    Exit Sub
ERRORIK2:
    db2.Close()
    chyba = chyba & " Neviem zapisat do  suboru:" & subor & vbNewLine
    Exit Sub
ERRORIK:
    chyba = chyba & " Neviem otvorit subor:" & subor & vbNewLine
End Sub


''' <summary>
''' Walks every row of the Touch table and pushes Budiky into the file named in its Subor field.
''' Per-file errors are gathered into one message shown after the loop, and the form then closes.
''' </summary>
Private Sub Command6_Click()
    Dim servis As DAO.Recordset
    Dim gentouch As DAO.Recordset
    Dim text_chyby As String

    'Prejdem vsetky zaznamnami
    text_chyby = ""
    On Error GoTo ERRORIK
    servis = datadb.OpenRecordset("SELECT * FROM budiky", DAO.RecordsetTypeEnum.dbOpenDynaset)

    gentouch = datadb.OpenRecordset("SELECT * FROM Touch", DAO.RecordsetTypeEnum.dbOpenDynaset)

    Do While gentouch.EOF <> True

        upravostatnetouch_budiky(servis, gentouch.Fields("Subor").Value, text_chyby)
        gentouch.MoveNext()
    Loop
    gentouch.Close()

    If text_chyby <> "" Then msgbox1(text_chyby, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
    servis.Close()
    Me.Close()
    Exit Sub
ERRORIK:
    ' This handler is reached only for errors outside the per-file calls, such as opening the
    ' local Budiky or Touch recordsets.
    msgbox1("Údaje sa nezapísali. Zlyhalo pripojenie na dochádzkový terminál TOUCH. Skontrolujte sieťové pripojenie, alebo cestu k dochádzkovému terminálu v menu: Nastavenie/Terminál TOUCH a skúste to znovu. ", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
    ' servis may still be Nothing when the failure came before it was opened.
    If Not servis Is Nothing Then servis.Close()
    Me.Close()
End Sub
End Class
