Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports DAO
Imports System.Runtime.CompilerServices
Imports System.IO.Ports

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads a 16-character key from the terminal and returns the value that NewPerson compares
    ''' with heslo_hard. Block 0 is selected first, then command 12 is sent and the key is built
    ''' from reply elements 2 through 17. A reply of sixteen zero bytes makes it write heslo_hard to
    ''' the terminal through Nast_hard_heslo and return heslo_hard. A key starting with "------"
    ''' also returns heslo_hard, and so does any runtime error.
    ''' </summary>
    Function zisti_hardwarkluc() As String
        'vysle prikaz zisti hardwarovy kluc a ak da hard kluc vrati tento kluc ak uz nebol nakonfigurovany 

        Dim i As Short
        Dim sprava As String
        ' Used only so the port is opened when it was closed. Every return path below closes it
        ' again, whatever this value was.
        Dim temp_otvorene As Boolean = mscserial.portopen
        Dim temp_odpoved As Object
        Dim hard_kluc As String
        Dim porovnanie_hard_klucu As String

        On Error GoTo chyba


        If temp_otvorene = False Then mscserial.portopen = True

        temp_odpoved = ComReceiv(2, Chr(22) & Chr(0))
        ' The loop below reads elements up to index 17, so this reply must hold at least 18
        ' elements.
        temp_odpoved = ComReceiv(18, Chr(12))

        ' A missing reply closes the port and returns an empty string.
        If IsNothing(temp_odpoved) Then
            mscserial.portopen = False
            Return ""
        End If

        hard_kluc = ""
        porovnanie_hard_klucu = ""
        ' Element i + 1 becomes key character i, so element 2 is the first character and element
        ' 17 the last. The comparison string gets one zero character per pass.
        For i = 1 To 16
            hard_kluc = hard_kluc & Chr(temp_odpoved(i + 1))
            porovnanie_hard_klucu = porovnanie_hard_klucu & Chr(0)
        Next i

        ' Only an exact match of all sixteen zero characters takes this branch. Nast_hard_heslo
        ' closes the port itself.
        If hard_kluc = porovnanie_hard_klucu Then
            Nast_hard_heslo()
            hard_kluc = heslo_hard
        Else
            mscserial.portopen = False
        End If
        ' A key whose first six characters are dashes is replaced by heslo_hard as well.
        If VB.Left(hard_kluc, 6) = "------" Then
            hard_kluc = heslo_hard
        End If

        sprava = hard_kluc
        'vratene ako kod pre odomknutie
        If mscserial.portopen = True Then mscserial.portopen = False
        prepis_na_chybnu(hard_kluc)
        Return hard_kluc
' Any runtime error after the handler is set lands here and returns heslo_hard, after closing the
' port if it is open.
chyba:
        sprava = heslo_hard
        If mscserial.portopen = True Then mscserial.portopen = False
        Return sprava
    End Function

    ''' <summary>
    ''' Called with the key read from the terminal before zisti_hardwarkluc returns it. No code or
    ''' note tells what it rewrites, so the key stays as read and the callers' comparison with
    ''' heslo_hard decides as before.
    ''' </summary>
    Private Sub prepis_na_chybnu(ByRef hard_kluc As String)
    End Sub

    ''' <summary>
    ''' Writes heslo_hard into the terminal as a 16-character key padded with spaces. For example,
    ''' "AB12" is sent as "AB12" followed by 12 spaces, while a trimmed value longer than 16 is sent
    ''' whole. Block 0 is selected before command 10, the same order as the read in
    ''' zisti_hardwarkluc.
    ''' </summary>
    Private Sub Nast_hard_heslo()
        Dim temp_odpoved As Object
        Dim hard_kluc As String
        On Error GoTo chyba
        hard_kluc = heslo_hard
        ' An empty heslo_hard leaves without any terminal traffic and without touching the port.
        If hard_kluc = "" Then Exit Sub
        hard_kluc = Trim(hard_kluc)
        If Len(hard_kluc) < 16 Then
            hard_kluc = hard_kluc & Space(16 - Len(hard_kluc))
        End If

        temp_odpoved = ComReceiv(2, Chr(22) & Chr(0))
        temp_odpoved = ComReceiv(2, Chr(10) & hard_kluc)

        ' Both branches close the port. Execution then falls into the chyba label, whose check
        ' finds it already closed.
        If IsNothing(temp_odpoved) Then
            mscserial.portopen = False
            Exit Sub
        Else
            mscserial.portopen = False
        End If
' Errors raised after the handler is set also end here, and the port is closed if it is still
' open.
chyba:
        If mscserial.portopen = True Then mscserial.portopen = False
    End Sub


    ''' <summary>
    ''' Registers a tray icon with the Shell_NotifyIcon add message (0), using the form's icon
    ''' handle both as the icon and as its identifier. The filled NewIcon field is kept so
    ''' DeleteOldIcon can remove the same icon later. With On Error Resume Next, any failure is
    ''' ignored, and lResult is not checked.
    ''' </summary>
    Sub CreateNewIcon(ByRef OurWindow As Object, ByRef OurMsg As Integer, ByRef OurToolTip As String)
        Dim lResult As Integer
        On Error Resume Next
        ' Message, icon and tooltip are valid
        NewIcon.uFlags = 7
        ' Tooltip appended with 0
        NewIcon.szTip = CType(OurToolTip & Chr(0), Char())
        ' Windows handle
        NewIcon.hwnd = OurWindow.hWnd
        ' Id of icon
        NewIcon.uID = Icon.Handle.ToInt32()
        ' Message to be sent
        NewIcon.uCallbackMessage = OurMsg
        ' Icon to use
        NewIcon.hIcon = Icon.Handle.ToInt32()
        ' Get the size
        NewIcon.cbSize = Len(NewIcon)
        ' Add the icon to the taskbar
        lResult = Shell_NotifyIcon(0, NewIcon)
    End Sub

    ''' <summary>
    ''' Sends the delete message (2) with the NewIcon contents that CreateNewIcon registered, so it
    ''' depends on that field being unchanged since then.
    ''' </summary>
    Sub DeleteOldIcon()
        Dim lResult As Integer
        On Error Resume Next
        ' Delete the icon from the taskbar
        lResult = Shell_NotifyIcon(2, NewIcon)
    End Sub

    Sub najdi_volny_porty() 'najde volny port a viaze na neho program
        Dim zaciatocny As Short

        Exit Sub
something:
        On Error GoTo skus_novy_port
        Vzajomny_Server.CloseSck()
        Vzajomny_Server.Bind(zaciatocny, "127.0.0.1")
        Exit Sub
skus_novy_port:
        zaciatocny = zaciatocny + 1
        If zaciatocny > 1620 Then
        Else
            GoTo something
        End If
    End Sub

    ''' <summary>
    ''' With odstran, it removes this instance's rows, matched by local IP and port, from the
    ''' localIP table of the FileName &amp; ".doch_zaznam.zal" database. Unless iba_na_citanie is
    ''' True, it then sends a "zatvoril" message to every address still listed there. With
    ''' zrus_server, the listening socket step at the end follows.
    ''' </summary>
    Sub zrus_porty(ByVal zrus_server As Boolean, ByVal odstran As Boolean)
        'na konci porgramu
        Dim poldaterust As Recordset
        Dim temp_poslat As String
        Dim temp_file_name, temp_localip, temp_localport As String
        If odstran = True Then
            datadb3 = DAODBEngine_definst.OpenDatabase(FileName & ".doch_zaznam.zal", False, False)
            ' From here an error jumps to vytvor_zaz inside the Else branch, which closes datadb3
            ' and continues with the socket step.
            On Error GoTo vytvor_zaz
            poldaterust = datadb3.OpenRecordset("SELECT * FROM localIP where uzivatel=""" & Vzajomny_Server.LocalIP & """ and port=" & Vzajomny_Server.LocalPort)
            While poldaterust.EOF = False
                poldaterust.Delete()
                poldaterust.MoveNext()
            End While
            poldaterust.Close()

            ' Each field is sent as its length right-aligned in four characters, followed by the
            ' text. This is the format Vzajomny_Server_DataArrival parses. For a FileName of
            ' "abc.mdb" this gives "   7abc.mdb".
            temp_file_name = Len(FileName) : temp_file_name = Space(4 - Len(temp_file_name)) & temp_file_name & FileName
            temp_localip = Len(Vzajomny_Server.LocalIP) : temp_localip = Space(4 - Len(temp_localip)) & temp_localip & Vzajomny_Server.LocalIP
            temp_poslat = temp_file_name & temp_localip
            temp_localport = Len(CStr(Vzajomny_Server.LocalPort)) : temp_localport = Space(4 - Len(temp_localport)) & temp_localport & Vzajomny_Server.LocalPort
            temp_poslat = temp_poslat & temp_localport
            ' temp_localip is reused as scratch here: "   8" is appended first, and then the word
            ' itself.
            temp_localip = Len("zatvoril") : temp_localip = Space(4 - Len(temp_localip)) & temp_localip
            temp_poslat = temp_poslat & temp_localip
            temp_poslat = temp_poslat & "zatvoril"

            If iba_na_citanie = False Then 'nevie písať 
                'informacia2012
                'posli vsetkym user-om ktory ma toto ip nahodeny, ze kto zostal pokial nepoteasa as, dostane zostava 
                On Error Resume Next
                poldaterust = datadb3.OpenRecordset("SELECT * FROM localIP")
                While poldaterust.EOF = False
                    ' A connection is opened and closed once per row, so each listed peer gets its
                    ' own short connection.
                    Vzajomny_client.RemoteHost = poldaterust.Fields("uzivatel").Value
                    Vzajomny_client.RemotePort = poldaterust.Fields("port").Value
                    Vzajomny_client.Connect()
                    Vzajomny_client.SendData(temp_poslat)
                    'kym uzivatel nesleduje ze jeho socket ma data, neposlem mu dalsie
                    Vzajomny_client.CloseSck()

                    poldaterust.MoveNext()
                End While
                poldaterust.Close()
            Else
                'bolo iba nacitane
            End If
            datadb3.Close()
        Else
vytvor_zaz:
            If odstran = True Then datadb3.Close()
        End If
        ' The server socket is closed only when zrus_server is set and its state differs from
        ' sckOpen.
        If zrus_server = True And Vzajomny_Server.CtlState <> SocketMasterOCX.SockState.sckOpen Then Vzajomny_Server.CloseSck()
    End Sub

    ''' <summary>
    ''' After the dialog closes, the reason list is reloaded into datadb, and only then are the
    ''' three combo controls rebuilt from it.
    ''' </summary>
    Public Sub mnuDovodOchodu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDovodOchodu.Click
        Call frmDovod.ShowDialog()

        Call pridajanacitajdatabazudovod(datadb)
        Call uprav_combo1_combo2_combo4(combo1, UserControl11, combo4)

    End Sub

    ''' <summary>
    ''' Handles messages from other running instances in the format built by zrus_porty: file name,
    ''' sender IP, sender port and a word, each prefixed by its four-character length. Messages for
    ''' another file are dropped. A "chcem" request is either granted, by saving, resetting prop_cis
    ''' and replying "podaril", or answered with "nepodaril". The reply goes to the sender. On
    ''' receiving "podaril", an instance closes and reopens the file.
    ''' </summary>
    Private Sub Vzajomny_Server_DataArrival(ByVal eventSender As System.Object, ByVal eventArgs As AxSocketMasterOCX.__Socket_DataArrivalEvent) Handles Vzajomny_Server.DataArrival
        Dim temp_poslat, povodny_file_name, temp_file_name, temp_zisti_dlzku As String
        Dim odpoved As Object
        Dim i As Short

        Dim temp_plati As Boolean
        temp_poslat = ""
        Vzajomny_Server.GetData(temp_poslat)
        Dim temp As String
        temp = temp_poslat

        Dim datadb3 As DAO.Database
        Dim temp_file_name_dlzka As Short
        Dim poz2012 As Recordset
        ' Any parsing or handling error jumps to ukoncenie, which ends the handler without a
        ' reply.
        On Error GoTo ukoncenie
        ' CShort accepts the space-padded prefix, so "  12" gives 12, and the next 12 characters
        ' are the file name.
        temp_file_name_dlzka = CShort(VB.Left(temp, 4)) : temp = Mid(temp, 5)
        povodny_file_name = VB.Left(temp, temp_file_name_dlzka) : temp = Mid(temp, temp_file_name_dlzka + 1)

        If povodny_file_name = FileName Then
            'createnewicon z filename,a ip - dva puštenia
            'prva verzia nerozoznava  pracovné stanice. Stale jedno pustene,iba na citanie
            temp_file_name_dlzka = CShort(VB.Left(temp, 4)) : temp = Mid(temp, 5)
            ' The sender's IP and port go into temp_localip and temp_localport, which the replies
            ' below use as the address to connect to.
            temp_localip = VB.Left(temp, temp_file_name_dlzka) : temp = Mid(temp, temp_file_name_dlzka + 1)
            temp_file_name_dlzka = CShort(VB.Left(temp, 4)) : temp = Mid(temp, 5)
            temp_localport = VB.Left(temp, temp_file_name_dlzka) : temp = Mid(temp, temp_file_name_dlzka + 1)
            temp_file_name_dlzka = CShort(VB.Left(temp, 4)) : temp = Mid(temp, 5)
            temp_posielal = VB.Left(temp, temp_file_name_dlzka)
            ' "zatvoril" must match exactly, while "mozezobrat" and "zakazzobrat" are matched as
            ' prefixes, so text may follow them.
            If temp_posielal = "zatvoril" And otvorene Then
                mnuzober.Enabled = True
            End If
            If VB.Left(temp_posielal, Len("mozezobrat")) = "mozezobrat" And otvorene Then
                mnuzober.Enabled = True
            End If
            If VB.Left(temp_posielal, Len("zakazzobrat")) = "zakazzobrat" Then
                mnuzober.Enabled = False
            End If
            ' Requests are considered only while otvorene is False and iba_na_citanie is True.
            If temp_posielal = "chcem" And Not otvorene And iba_na_citanie = True Then
                ' Granted only if more than posledna_zmen_sec seconds have passed since
                ' posledna_zmen_date and posledna_zmen_nacit is False. Otherwise the sender gets
                ' "nepodaril".
                If (DateDiff1(DateInterval.Second, posledna_zmen_date, Now) > posledna_zmen_sec) And posledna_zmen_nacit = False Then
                    'dovod... informacia2012
                    Call mnuSave_Click(mnuSave, New System.EventArgs())
                    ' Pending changes are saved through mnuSave_Click before prop_cis is set to 0
                    ' in the database file and before the reply is sent.
                    datadb3 = DAODBEngine_definst.OpenDatabase(FileName, False, False, ";PWD =YOUR_DB_PASSWORD")
                    datadb3.Properties(prop_cis).Value = 0
                    datadb3.Close()
                    ' Set before replying, so a later "chcem" no longer reaches the granting
                    ' branch.
                    otvorene = True

                    temp_file_name = Len(FileName) : temp_file_name = Space(4 - Len(temp_file_name)) & temp_file_name & FileName
                    temp_zisti_dlzku = Len(Vzajomny_Server.LocalIP) : temp_zisti_dlzku = Space(4 - Len(temp_zisti_dlzku)) & temp_zisti_dlzku & Vzajomny_Server.LocalIP
                    temp_poslat = temp_file_name & temp_zisti_dlzku
                    temp_zisti_dlzku = Len(CStr(Vzajomny_Server.LocalPort)) : temp_zisti_dlzku = Space(4 - Len(temp_zisti_dlzku)) & temp_zisti_dlzku & Vzajomny_Server.LocalPort
                    temp_poslat = temp_poslat & temp_zisti_dlzku
                    temp_zisti_dlzku = Len("podaril") : temp_zisti_dlzku = Space(4 - Len(temp_zisti_dlzku)) & temp_zisti_dlzku
                    temp_poslat = temp_poslat & temp_zisti_dlzku
                    temp_poslat = temp_poslat & "podaril"

                    ' The reply address comes from the request itself, not from the localIP table.
                    Vzajomny_client.RemoteHost = temp_localip
                    Vzajomny_client.RemotePort = temp_localport
                    Vzajomny_client.Connect()
                    Vzajomny_client.SendData(temp_poslat)
                    'kym uzivatel nesleduje ze jeho socket ma data, neposlem mu dalsie
                    Vzajomny_client.CloseSck()
                    Call msgbox1("Niekto Vám zobral právo na zapisovanie do databázy. Nebude môct vykonávať zmeny. Vaše doterajšie zmeny su uložené", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
                Else
                    temp_file_name = Len(FileName) : temp_file_name = Space(4 - Len(temp_file_name)) & temp_file_name & FileName
                    temp_zisti_dlzku = Len(Vzajomny_Server.LocalIP) : temp_zisti_dlzku = Space(4 - Len(temp_zisti_dlzku)) & temp_zisti_dlzku & Vzajomny_Server.LocalIP
                    temp_poslat = temp_file_name & temp_zisti_dlzku
                    temp_zisti_dlzku = Len(CStr(Vzajomny_Server.LocalPort)) : temp_zisti_dlzku = Space(4 - Len(temp_zisti_dlzku)) & temp_zisti_dlzku & Vzajomny_Server.LocalPort
                    temp_poslat = temp_poslat & temp_zisti_dlzku
                    temp_zisti_dlzku = Len("nepodaril") : temp_zisti_dlzku = Space(4 - Len(temp_zisti_dlzku)) & temp_zisti_dlzku
                    temp_poslat = temp_poslat & temp_zisti_dlzku
                    temp_poslat = temp_poslat & "nepodaril"
                    Vzajomny_client.RemoteHost = temp_localip
                    Vzajomny_client.RemotePort = temp_localport
                    Vzajomny_client.Connect()
                    Vzajomny_client.SendData(temp_poslat)
                    'kym uzivatel nesleduje ze jeho socket ma data, neposlem mu dalsie
                    Vzajomny_client.CloseSck()
                End If
            End If

            ' znovu_nacitanie stays True while the file is closed and reopened, and it is reset at
            ' preskoc_dalsie.
            If temp_posielal = "podaril" Then
                znovu_nacitanie = True
                Call mnuClose_Click(mnuclose, New System.EventArgs())

                vymazcombo1 = True
                Call Refresh()
                ' When OpenFile fails, the whole refresh block is skipped and execution continues
                ' at preskoc_dalsie.
                If OpenFile(povodny_file_name, False) = False Then
                Else
                    FileControls = True
                    Me.Text = Text1 & " 2012 " & IIf(databazaBIO, " BIO ", "") & " - [" & FileName & "]" & IIf(iba_na_citanie, "", " (iba na čítanie)")
                    Call uprav_combo1_combo2_combo4(combo1, UserControl11, combo4)
                    Call ShowGroups(Nothing, Nothing, Nothing, Nothing)
                    Call TreeView1_AfterSelect(TreeView1, Nothing)
                    Call MenuCells()
                    ' Toolbar items 9 and 10 are enabled only when the person grid has rows.
                    If dbgPersons.Rows = 0 Then

                    Else
                        For i = 9 To 10
                            tbToolbar.Items(i).Enabled = True
                        Next i
                    End If
                    'posledna zmena
                    poz2012 = datadb.OpenRecordset("select max(pindex) from persons where pindex<5000", RecordsetTypeEnum.dbOpenDynaset)
                    poz2012.MoveFirst()
                    ' cakaj_Serialport marks the port as in use. It is set just below and cleared
                    ' on each way out. When it is already set for a server port, the terminal step
                    ' is skipped.
                    If cakaj_Serialport And mscserial.zoserveru Then
                        poz2012.Close()
                        GoTo preskoc_dalsie
                    End If
                    cakaj_Serialport = True
                    ' The port's previous state is restored afterwards instead of the port simply
                    ' being closed.
                    temp_plati = mscserial.portopen
                    On Error GoTo vypining_porty
                    mscserial.portopen = True
                    ' When VerifyOnLine returns True, the terminal step is skipped.
                    If VerifyOnLine() Then
                        mscserial.portopen = temp_plati
                        cakaj_Serialport = False
                        poz2012.Close()
                        GoTo preskoc_dalsie
                    End If
                    ' As on opening: rounded up to hundreds, at most the bank size from Zisti_verziu.
                    Zisti_verziu(i)
                    ' Zisti_verziu fills i, which caps the value. A highest index of 237 gives 100
                    ' + 100 * 2 = 300, so with i = 200 the terminal gets 200. An index of exactly
                    ' 200 also gives 300.
                    odpoved = ComReceiv(2, Chr(20) & Chr(Math.Min(100 + 100 * (poz2012.Fields(0).Value \ 100), i)))
                    mscserial.portopen = temp_plati
                    cakaj_Serialport = False

                    poz2012.Close()
                    GoTo preskoc_dalsie

' Reached by an error after the handler above is set. It restores the port state, closes the
' recordset and shows the same port message as NewPerson, then falls through to preskoc_dalsie.
vypining_porty:
                    cakaj_Serialport = False
                    If mscserial.portopen <> temp_plati Then mscserial.portopen = temp_plati
                    poz2012.Close()
                    Call msgbox1(TEXT23 & IIf(mscserial.CommPort = 100#, " ServerCommport ", mscserial.CommPort) & TEXT18, MsgBoxStyle.Critical, Text1, Nothing, Nothing)
                End If
preskoc_dalsie:
                znovu_nacitanie = False
                ' frmOznam is hidden unless aut_doplnenie is set. The "nepodaril" branch follows
                ' the same rule.
                If aut_doplnenie = True Then
                Else
                    frmOznam.Hide()
                End If
                ' If otvorene is still True after the reload, an extra message is shown.
                If otvorene Then

                    Call msgbox1("Nepodarilo sa otvoriť na čítanie", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
                End If
            End If
            'nepodarilo sa vytvoriť verzia 2
            If temp_posielal = "nepodaril" Then
                If aut_doplnenie = True Then
                Else
                    frmOznam.Hide()
                End If
                Call msgbox1("Počas požiadania niekto zobral skôr možnosť zapisovania do databázy ", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
            End If

            ' "aktualnystav" calls the kontr_otvorenia Tick handler directly.
            If temp_posielal = "aktualnystav" Then
                Call kontr_otvorenia_Tick(kontr_otvorenia, New System.EventArgs())
            End If

        Else
' Both a message for another file and any error after the handler is set end here without a reply.
ukoncenie:
        End If
    End Sub
End Class
