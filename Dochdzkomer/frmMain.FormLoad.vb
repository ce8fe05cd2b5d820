' Sets up the main form when it loads. It resets shared state, sends the text "uzavri" to port
' 1621 on the local IP, and reads window, view, port and summary settings from doch.ini by
' matching a fixed 16-character key at the start of each line. It then opens doch.sys through DAO
' and derives a user count and a 16-character padded value from the first karty record, closing
' the form if zisti_druhe_cislo returns 0. With a /nacitaj= argument it runs an unattended open,
' lock and load sequence that logs to a file and then closes the form. Otherwise it opens the
' command-line file or the last file and builds the tree, grids and toolbars.
Imports DAO
Imports System.Drawing.Printing

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

	'---------------------------------------------------------------------------------------
	' Procedure : frmMain_Load()
	' DateTime  : 25.11.2003
	' Purpose   : Pri nacitani formu
	'---------------------------------------------------------------------------------------
	'
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The menu and all four tool strips get the program's renderer classes before
        ' prekresli_menu rebuilds the menu, so that rebuild already paints through them.
        MainMenu1.Renderer = New clsMenuRenderer
        tbToolbar.Renderer = New clsToolstripRenderer
        tbPersons.Renderer = New clsToolstripRenderer
        Toolbar1.Renderer = New clsToolstripRenderer
        Toolbar2.Renderer = New clsToolstripRenderer
        nic_nepis = False
        prekresli_menu()
        pom_GetPrezCaption = ""
        ktory_pod_dovod = -1
        robfotky = False
        ulozfotky = ""
        ' Both lines print the same value, because Me is this frmMain instance.
        Debug.Print("Me.hWnd =" & Me.Handle.ToInt32)
        Debug.Print("frmmain.hWnd =" & Me.Handle.ToInt32)
        Dim i As Short
        Dim datab As dao.Database
        zobrazene_frmnewpec = Nothing
        pocet_nast = 0
        ' If any socket call fails, for example when nothing listens on port 1621, control skips
        ' the rest of the exchange and jumps to L0, so startup still continues.
        On Error GoTo L0
        ' This is a one-shot notification: it connects, sends "uzavri" and closes at once, without
        ' reading any reply.
        Vzajomny_client.RemoteHost = Vzajomny_Server.LocalIP
        Vzajomny_client.RemotePort = 1621
        Vzajomny_client.Connect()
        Vzajomny_client.SendData("uzavri")
        Vzajomny_client.CloseSck()
L0:
        ' An error that jumped to L0 (SendData before the connection is up) leaves its handler
        ' active, and Resume Next would not catch later errors (e.g. a missing doch.sys); GoTo -1
        ' ends it.
        On Error GoTo -1
        ' From here on, runtime errors are ignored and execution moves to the next statement. A
        ' malformed INI value or a failed call therefore leaves the affected variable at the
        ' default set below instead of stopping the load.
        On Error Resume Next

        ' Each of the five change arrays is sized to indices 0..1, and Zmenavtabulke_1 is zeroed
        ' further down, before any file is opened.
        ReDim Zmenavtabulke_1_0(1)
        ReDim Zmenavtabulke_1_1(1)
        ReDim Zmenavtabulke_1_2(1)
        ReDim Zmenavtabulke_1_3(1)
        ReDim Zmenavtabulke_1_4(1)
        posledna_zmen_nacit = False
        znovu_nacitanie = False
        ul_combo1 = ""
        ul_edtheslo1 = ""
        automatickespustanie = True
        ' The print range defaults to items 1 through 999.
        tlac_od = 1
        tlac_do = 999
        Zmenavtabulke_1 = 0
        bol_newperson = False
        nastav_pindex = -1
        cakaj_Serialport = False
        zdopln = True
        nacitaj_treba = False

        ' maxpouz sizes all seven per-user arrays together, giving indices 0..50 (51 slots each),
        ' so changing it resizes every one of them.
        maxpouz = 50
        ReDim frmheslomena(maxpouz)
        ReDim frmheslohesla(maxpouz)
        ReDim frmheslozmeny(maxpouz)
        ReDim frmheslospatny(maxpouz)
        ReDim frmhesloodd(maxpouz)
        ReDim frmheslodopln(maxpouz)
        ReDim frmhesloakt(maxpouz)


        ' These defaults survive only when doch.ini lacks the matching Port1, Port2, Port3 or
        ' PortB key; najdi_volny_porty runs only after the INI has been read.
        port1 = 1551 'default port pre prmalu komunikaciu s programom
        port2 = 1552 'default port pre komunikaciu s unitami c.1
        port3 = 1553 'default port pre komunikaciu s  unitami c.2
        PortB = 1554 'default port pre mysle servery LAN sietovych unit
        interval1 = 2 'default 2 sekundova perioda prehravania prikazov
        Interval2 = 3 'default 3 sekundova perioda prehravania udajov
        ' A posledna_zmena_= line in the INI overrides this 300 default.
        posledna_zmen_sec = 300
        server = "localhost"

        xxxx = False
        sio = False

        nastav_pov()
        ' The Slovak captions for columns 0 to 11 are set here, before nastavjak loads the
        ' language file further down.
        nazstlpc(0) = "Dátum"
        nazstlpc(1) = "Príchod"
        nazstlpc(2) = "Odchod"
        nazstlpc(3) = "Dôvod odchodu"
        nazstlpc(4) = "Typ doch."
        nazstlpc(5) = "Riad. sm."
        nazstlpc(6) = "Odpr. sp."
        nazstlpc(7) = "Iné"
        nazstlpc(8) = "Poč. h."
        nazstlpc(9) = "- NV"
        nazstlpc(10) = "Poznámky"
        nazstlpc(11) = "Meno zamestnanca"

        textvsetky = "Všetky"
        pomer = 0.6
        prvykrat1 = False
        ' The title is Text1 plus " 2012 ", with " BIO " appended only when databazaBIO is True.
        Me.Text = Text1 & " 2012 " & IIf(databazaBIO, " BIO ", "")
        ' This creates TempPath if needed, then a TMPDOCH1 folder inside it, and leaves TempPath
        ' ending in a backslash so callers can append a file name directly; for example, C:\Temp
        ' becomes C:\Temp\TMPDOCH1\.
        If Len(Dir$(TempPath, FileAttribute.Directory)) = 0 Then MkDir(TempPath)
        TempPath = TempPath & "\TMPDOCH1"
        If Len(Dir$(TempPath, FileAttribute.Directory)) = 0 Then MkDir(TempPath)
        TempPath = TempPath & "\"
        ' This switches the current directory to the executable's folder, so relative paths used
        ' later resolve there.
        ChDir(My.Application.Info.DirectoryPath)

        ' All seven view cells start visible; ViewCell1..ViewCell7 keys in the INI can turn
        ' individual cells off.
        For i = 1 To 7
            ViewCell(i) = True
        Next

        ' When frmhesloktory is -1, password change and both BIO items are disabled. A value of 0
        ' or -1 enables mnusheslom, and any positive value disables it.
        If frmhesloktory <= 0 Then

            If frmhesloktory = -1 Then
                mnuzmenitheslo.Enabled = False
                mnuBIO(0).Enabled = False
                mnuBIO(1).Enabled = False
            End If
            mnusheslom.Enabled = True
        Else
            mnusheslom.Enabled = False
        End If
        ' When stav11 is 67, mnusheslom is checked and the BIO items are enabled only for
        ' frmhesloktory = 0. Any other stav11 disables password change and both BIO items,
        ' whatever the block above set.
        If stav11 = 67 Then
            mnusheslom.Checked = True
            mnuBIO(0).Enabled = (frmhesloktory = 0)
            mnuBIO(1).Enabled = (frmhesloktory = 0)
        Else
            mnusheslom.Checked = False
            mnuzmenitheslo.Enabled = False


            mnuBIO(0).Enabled = False
            mnuBIO(1).Enabled = False
        End If

        suborsjaz = ""
        mnuMesiac.Checked = False
        mnuTyzden.Checked = False
        mnuObdobie.Checked = False
        zobranie = False
        ' This opens doch.ini beside the executable as ASCII for reading. The True argument
        ' creates the file when it is absent, so a first run reads an empty stream and keeps every
        ' default.
        TStream = FSys.OpenTextFile(My.Application.Info.DirectoryPath & "\doch.ini", Scripting.IOMode.ForReading, True, Scripting.Tristate.TristateFalse)

        ' Every slot gets a Tzaznam instance before any file is read: indices 0..101 in zaznamy0
        ' and zaznamy1, and 0..200 in zaznamyP.
        For i = 0 To 101
            zaznamy0(i) = New Tzaznam
            zaznamy1(i) = New Tzaznam

        Next
        For i = 0 To 200
            zaznamyP(i) = New Tzaznam
        Next

        Dim pomocpocet As String
        With TStream
            ' Each line is matched on exactly its first 16 characters, so keys are space-padded up
            ' to an "=" in column 16, and ReadLine then returns the value after it. A key with
            ' different padding falls to Case Else, and that line is skipped.
            Do While Not .AtEndOfStream
                Select Case .Read(16)
                    Case "posledna_zmena_="
                        posledna_zmen_sec = CShort(.ReadLine())
                    Case "WinState       ="
                        Me.WindowState = CShort(.ReadLine())
                    Case "SerialPort     ="
                        Serialport = CShort(.ReadLine())
                    Case "SelDatabase    ="
                        SDatabase = CShort(.ReadLine())
                    Case "LastDate       ="
                        ' bDataAdded is True only when the stored LastDate falls on today's date;
                        ' times of day are ignored.
                        bDataAdded = (DateValue(CStr(Now())) = DateValue(.ReadLine()))
                    Case "MainTop        ="
                        Me.Top = CInt(.ReadLine())
                    Case "MainLeft       ="
                        Me.Left = CInt(.ReadLine())

                    Case "MainHeight     ="
                        Me.Height = CInt(.ReadLine())
                    Case "MainWidth      ="
                        Me.Width = CInt(.ReadLine())

                    Case "OnLineSek      ="
                        OnLineSek = CShort(.ReadLine())
                    Case "Trvale         ="
                        ' For Trvale, Zvuk and automatickespus, the value "0" gives True and any
                        ' other text gives False.
                        If .ReadLine() = "0" Then
                            Trvale = True
                        Else
                            Trvale = False
                        End If
                    Case "Zvuk           ="
                        If .ReadLine() = "0" Then
                            zvuk = True
                        Else
                            zvuk = False
                        End If
                    Case "automatickespus="
                        If .ReadLine() = "0" Then
                            automatickespustanie = True
                        Else
                            automatickespustanie = False
                        End If
                    Case "Hodiny         ="
                        ' The stored choice is applied by calling the click handler with
                        ' frmhodiny(0) for "0" and frmhodiny(1) otherwise.
                        If .ReadLine() = "0" Then
                            frmhodiny_Click(frmhodiny(0), New System.EventArgs())
                        Else
                            frmhodiny_Click(frmhodiny(1), New System.EventArgs())
                        End If
                    Case "robfotky       ="
                        robfotky = (.ReadLine() = "1")
                    Case "ulozfotky      ="
                        ulozfotky = .ReadLine()
                    Case "Jazyk          ="

                        suborsjaz = (.ReadLine())

                    ' The value is trimmed before the test, so "0" with surrounding spaces still
                    ' checks mnuLastfile.
                    Case "OpenLastFile   =" 'stary riadok
                        Dim pom As String
                        pom = .ReadLine()
                        pom = Trim(pom)
                        If pom = "0" Then
                            mnuLastfile.Checked = True
                        Else
                            mnuLastfile.Checked = False
                        End If

                    Case "VisControl1    ="
                        ButtonsVisible = CBool(.ReadLine())
                    Case "VisControl2    ="
                        StatusVisible = CBool(.ReadLine())
                    Case "VisControl3    ="
                        ' VisControl3 checks either month or week. VisControle clears both, checks
                        ' the period item and stores the first day in prvyden.
                        If CBool(.ReadLine()) Then
                            mnuMesiac.Checked = True
                        Else
                            mnuTyzden.Checked = True
                        End If
                    Case "VisControle    ="
                        mnuMesiac.Checked = False
                        mnuTyzden.Checked = False
                        mnuObdobie.Checked = True
                        prvyden = CShort(.ReadLine())
                    Case "ViewCell1      ="
                        ViewCell(1) = CBool(.ReadLine())
                    Case "ViewCell2      ="
                        ViewCell(2) = CBool(.ReadLine())
                    Case "ViewCell3      ="
                        ViewCell(3) = CBool(.ReadLine())
                    Case "ViewCell4      ="
                        ViewCell(4) = CBool(.ReadLine())
                    Case "ViewCell5      ="
                        ViewCell(5) = CBool(.ReadLine())
                    Case "ViewCell6      ="
                        ViewCell(6) = CBool(.ReadLine())
                    Case "ViewCell7      ="
                        ViewCell(7) = CBool(.ReadLine())
                    Case "Zobranie       ="
                        zobranie = CBool(.ReadLine())
                    Case "LastFile       ="
                        LastFile = .ReadLine()
                    Case "Port1          ="
                        port1 = CInt((.ReadLine()))
                    Case "Port2          ="
                        port2 = CInt((.ReadLine()))
                    Case "Port3          ="
                        port3 = CInt((.ReadLine()))
                    Case "PortB          ="
                        PortB = CInt((.ReadLine()))
                    Case "Interval1      ="
                        interval1 = CInt((.ReadLine()))
                    Case "Interval2      ="
                        Interval2 = CInt((.ReadLine()))
                    Case "Server         ="
                        server = .ReadLine()
                    Case "RecenFile1     ="
                        recentfiles(0) = .ReadLine()
                    Case "RecenFile2     ="
                        recentfiles(1) = .ReadLine()
                    Case "RecenFile3     ="
                        recentfiles(2) = .ReadLine()
                    Case "RecenFile4     ="
                        recentfiles(3) = .ReadLine()

                    ' The count is followed by that many lines, stored at indices 1..count. For
                    ' example, "3" consumes the next three lines into elements 1 to 3. A
                    ' non-numeric count becomes 0, so no further lines are read and the array
                    ' keeps only index 0.
                    Case "frmautom_pocet ="
                        pomocpocet = .ReadLine()
                        frmautom_pocet = CShort(If(IsNumeric(pomocpocet), CShort(pomocpocet), 0))
                        ReDim frmautom_jednotlive(frmautom_pocet)
                        For i = 1 To frmautom_pocet
                            frmautom_jednotlive(i) = .ReadLine()

                        Next
                    Case "frmautom_subor ="
                        frmautom_ktory_subor = .ReadLine()


                    ' A non-numeric value gives 0 instead of raising an error; dovolenkanulov2
                    ' follows the same rule.
                    Case "dovolenkanulove="
                        pomocpocet = .ReadLine()

                        If IsNumeric(pomocpocet) Then
                            frmzobrazdovolenkanulove = CShort(pomocpocet)
                        Else
                            frmzobrazdovolenkanulove = 0
                        End If
                    Case "dovolenkanulov2="

                        pomocpocet = .ReadLine()

                        If IsNumeric(pomocpocet) Then
                            frmzobrazdovolenkanulove2 = CShort(pomocpocet)
                        Else
                            frmzobrazdovolenkanulove2 = 0
                        End If

                    ' This reads a count, then that many reader names into nazovcit, starting at
                    ' index 1.
                    Case "pocetcitaciek  ="
                        frmcitackypocet = CShort((.ReadLine()))
                        For i = 1 To frmcitackypocet
                            nazovcit(i) = .ReadLine
                        Next
                    ' The rest of the key line is discarded, and a fixed sequence of lines
                    ' follows. Flags 0 to 5 store -1 (True in VB) for "1" and 0 for anything else.
                    ' Entries 6 and 7 are numbers, then come zobrazpamkod, numeric entry 8 and
                    ' flag 9.
                    Case "Zobrazvsummar  ="
                        .ReadLine()
                        For i = 0 To 5
                            frmzobrazsumar(i) = CShort(IIf(.ReadLine() = "1", -1, 0))
                        Next
                        frmzobrazsumar(6) = CShort(.ReadLine())
                        frmzobrazsumar(7) = CShort(.ReadLine())
                        zobrazpamkod = CShort(.ReadLine())
                        frmzobrazsumar(8) = CShort(.ReadLine())
                        frmzobrazsumar(9) = CShort(IIf(.ReadLine() = "1", -1, 0))

                        ' Next come flags 10 to 15, then frmzobrazsumar2 flags 0 to 12, numbers 13
                        ' to 17 and flags 18 to 20, and finally numeric frmzobrazsumar entries 16
                        ' to 20. Lines must appear in exactly this order, because nothing is
                        ' matched by name inside the block.
                        For i = 10 To 15
                            frmzobrazsumar(i) = CShort(IIf(.ReadLine() = "1", -1, 0))
                        Next
                        For i = 0 To 12
                            frmzobrazsumar2(i) = CShort(IIf(.ReadLine() = "1", -1, 0))
                        Next
                        For i = 13 To 17
                            frmzobrazsumar2(i) = CShort(.ReadLine())
                        Next
                        For i = 18 To 20
                            frmzobrazsumar2(i) = CShort(IIf(.ReadLine() = "1", -1, 0))
                        Next
                        frmzobrazsumar(16) = CShort(.ReadLine())
                        frmzobrazsumar(17) = CShort(.ReadLine())
                        frmzobrazsumar(18) = CShort(.ReadLine())
                        frmzobrazsumar(19) = CShort(.ReadLine())
                        frmzobrazsumar(20) = CShort(.ReadLine())
                        ' Entries 24 and 25 are read only while the stream has lines left, so
                        ' files without them still load. Unlike the other flags, these store 1
                        ' rather than -1 for "1".
                        For i = 24 To 25
                            If Not .AtEndOfStream Then
                                frmzobrazsumar2(i) = CShort(IIf(.ReadLine() = "1", 1, 0))
                            End If
                        Next
                    Case "Zobranie_zak_Su="

                        zobrazene_zakazky_sumar = CBool(.ReadLine())
                    Case "Zobranie_zak   ="
                        zobrazene_zakazky = CBool(.ReadLine())
                    Case Else
                        ' Unknown keys consume the rest of their line, so the next Read(16) starts
                        ' at the following line.
                        .SkipLine()


                End Select
            Loop
            .Close()
        End With

        posledna_zmen_date = Now
        ' This runs only after port1, port2, port3 and PortB hold their final INI values.
        najdi_volny_porty()
        ' doch.sys is opened non-exclusive and read-only with a connect string. With Resume Next
        ' active, a failure here makes the following recordset calls fail silently.
        datab = DAODBEngine_definst.OpenDatabase(My.Application.Info.DirectoryPath & "\" & "doch.sys", False, True, ";PWD =DB_PASSWORD_PLACEHOLDER")

        Dim snime As dao.Recordset
        snime = datab.OpenRecordset("select * from karty")
        snime.MoveFirst()
        ' Field 0 of the first karty record goes through zakoduj, and the result is expected in
        ' the form "<count>_<rest>".
        heslo_hard = zakoduj(snime.Fields(0).Value)
        ' The text is split at the first underscore: the part before it becomes pocet_uzivatelov
        ' and the part after it is kept. For example, "25_ABC" gives 25 and "ABC". With no
        ' underscore, InStr gives 0 and Left receives -1, which raises an error that Resume Next
        ' skips.
        i = InStr(heslo_hard, "_")
        pomocpocet = Strings.Left(heslo_hard, i - 1)
        pocet_uzivatelov = pomocpocet

        heslo_hard = Mid(heslo_hard, i + 1)

        ' This right-pads the value with spaces to exactly 16 characters; "ABC" gains 13 spaces. A
        ' value already longer than 16 makes Space get a negative length, and the line is skipped
        ' under Resume Next.
        heslo_hard = heslo_hard & Space(16 - Len(heslo_hard))

        vertia = True


        ' A zero result ends startup: the recordset, database, serial control and frmLoad are
        ' closed and this form closes itself. vertia returns to False only on this path.
        If zisti_druhe_cislo(snime) = 0 Then
            snime.Close()
            datab.Close()
            vertia = False

            mscserial.Close()
            frmLoad.Close()
            Me.Close()
            Exit Sub
        End If


        ' This must run before snime.Close, because zisti_tretie_cislo reads the still-open
        ' recordset.
        pocet_pindex = zisti_tretie_cislo(snime)

        snime.Close()

        datab.Close()
        On Error Resume Next

        enabled_jazyk()
        ' The language file named in the INI wins; without one, SK2.lng beside the executable is
        ' used.
        If suborsjaz = "" Then
            suborsjaz = My.Application.Info.DirectoryPath & "\SK2.lng"
        End If

        nastavjak(suborsjaz)
        ' Only the last seven characters of the path are compared, case-insensitively. For
        ' example, any path ending in "de2.LNG" checks the German item, and a file with another
        ' ending checks no language item.
        If UCase$(Microsoft.VisualBasic.Right(suborsjaz, 7)) = UCase("SK2.lng") Then mnuslov.Checked = True
        If UCase$(Microsoft.VisualBasic.Right(suborsjaz, 7)) = UCase("CZ2.lng") Then mnucesky.Checked = True
        If UCase$(Microsoft.VisualBasic.Right(suborsjaz, 7)) = UCase("GB2.lng") Then mnuanglicky.Checked = True
        If UCase$(Microsoft.VisualBasic.Right(suborsjaz, 7)) = UCase("DK2.lng") Then mnuDánsky.Checked = True
        If UCase$(Microsoft.VisualBasic.Right(suborsjaz, 7)) = UCase("FI2.lng") Then mnuFínsky.Checked = True
        If UCase$(Microsoft.VisualBasic.Right(suborsjaz, 7)) = UCase("FR2.lng") Then mnuFrancúzsky.Checked = True
        If UCase$(Microsoft.VisualBasic.Right(suborsjaz, 7)) = UCase("ES2.lng") Then mnuŠpanielsky.Checked = True
        If UCase$(Microsoft.VisualBasic.Right(suborsjaz, 7)) = UCase("SW2.lng") Then mnuŠvédsky.Checked = True
        If UCase$(Microsoft.VisualBasic.Right(suborsjaz, 7)) = UCase("IT2.lng") Then mnuTalianský.Checked = True
        If UCase$(Microsoft.VisualBasic.Right(suborsjaz, 7)) = UCase("HU2.lng") Then mnuMaďarský.Checked = True
        If UCase$(Microsoft.VisualBasic.Right(suborsjaz, 7)) = UCase("DE2.lng") Then mnuNemecký.Checked = True
        If UCase$(Microsoft.VisualBasic.Right(suborsjaz, 7)) = UCase("NL2.lng") Then mnuHolanský.Checked = True
        ' From here an error, such as varu having no element 1, jumps to L4 and skips both
        ' argument branches below.
        On Error GoTo L4
        ' In unattended mode the path starts at character 10, right after the nine-character
        ' "/nacitaj=". For example, "/nacitaj=C:\data\x" processes "C:\data\x".
        If Strings.Left(varu(1), 9) = "/nacitaj=" Then
            On Error Resume Next
            frmLoad.Label1.Text = "Prebieha automatické doplnenie"
            SOUBOR = Mid(varu(1), 10)
            aut_doplnenie = True
            autom_fso = CreateObject("Scripting.FileSystemObject")
            ' CreateTextFile with overwrite False fails if SOUBOR.log already exists, and Resume
            ' Next ignores that. The file is then opened for appending (8) in the system default
            ' format (-2), so every run adds to the same log.
            autom_fso.CreateTextFile(SOUBOR & ".log", False).Close()
            autom_f = autom_fso.GetFile(SOUBOR & ".log")
            autom_ts = autom_f.OpenAsTextStream(8, -2)
            autom_ts.Write("Automaticke doplnenie:" & Now & vbCrLf)
            autom_chyba = False
            Dim autom_kolk As Integer
            autom_kolk = WM_MOUSEMOVE
            autom_ukon = False
            CreateNewIcon(frmLoad, autom_kolk, "Automaticke doplnanie udajov ")
            frmLoad.Label1.Visible = True
            frmLoad.Label1.Text = "Prebieha otvorenie súboru "


            ' OpenFile returns True on success, which ends the loop. On failure, the code logs the
            ' error, removes the icon created above, closes the form and exits.
            While autom_chyba = False And autom_ukon = False
                autom_chyba = OpenFile(SOUBOR, True)
                If autom_chyba = False Then
                    mnuvypis.Text = "neda sa otvorit subor"
                    frmLoad.Label1.Text = "Súbor sa nepodarilo otvoriť.Ďalší poku o otvorenie " & DateAdd(DateInterval.Second, 300, Now)
                    autom_ts.Write("Súbor sa nepodarilo otvoriť")
                    Sleep(100)
                    DeleteOldIcon()
                    Me.Close()
                    Exit Sub
                End If
            End While
            msgbox1("otvoreny")
            autom_chyba = False
            ' autom_chyba is preset to True, so one pass ends the loop unless the handler resets
            ' it. If mnuzober is still enabled-state False after the attempt, that counts as
            ' failing to get write access, and the run stops with a log entry.
            While autom_chyba = False And autom_ukon = False And otvorene = True
                autom_chyba = True
                If mnuzober.Enabled = True Then
                    mnuzober_Click(mnuzober, New System.EventArgs())
                End If

                If mnuzober.Enabled = False Then
                    mnuvypis.Text = "niekto ma chytene"
                    frmLoad.Label1.Text = "Súbor sa nepodarilo otvoriť na zápis.Ďalší poku o otvorenie " & DateAdd(DateInterval.Second, 300, Now)
                    autom_ts.Write("Súbor sa nepodarilo otvoriť na zápis")
                    Sleep(100)
                    DeleteOldIcon()
                    Me.Close()
                    Exit Sub
                End If
            End While
            ' The group list and tree are refreshed only when autom_ukon has not been set during
            ' the steps above.
            If autom_ukon = False Then
                msgbox1(" otvoreny exkluzivne ")
                ShowGroups()
                TreeView1_AfterSelect(TreeView1, Nothing)
            End If
            autom_chyba = False
            frmLoad.Label1.Text = "Prebieha načítanie údajov"
            While autom_chyba = False And autom_ukon = False

                ' The preset True counts as success. Only when mnuDataAdd_Click sets autom_chyba
                ' to False is the load treated as failed, logged, and the form closed.
                autom_chyba = True
                mnuDataAdd_Click()
                If autom_chyba = False Then
                    frmLoad.Label1.Text = "Nepodarilo sa načítať údaje z Dochádzkomera.Ďalší pokus bude " & DateAdd(DateInterval.Second, 300, Now)

                    mnuvypis.Text = "Chyba pri nacitani"
                    autom_ts.Write("Nepodarilo sa načítať údaje z Dochádzkomera")
                    Sleep(100)
                    DeleteOldIcon()
                    Me.Close()
                    Exit Sub
                End If
            End While

            ' After all three stages succeed, the form closes and exits, so unattended mode never
            ' reaches the interactive setup below.
            msgbox1(" nacitanie ukoncene ")
            DeleteOldIcon()
            Me.Close()
            Exit Sub


        End If
        ' Any other first argument becomes the file to open below. With "/update", SOUBOR keeps
        ' its earlier value.
        If varu(1) <> "/update" Then
            SOUBOR = varu(1)
            aut_doplnenie = False
        End If

L4:
        ' The current bounds, already restored from the MainTop/MainLeft/MainHeight/MainWidth keys
        ' if present, are stored in twips after converting from pixels and rounding.
        Topmin = System.Math.Round(Compatibility.VB6.PixelsToTwipsY(CDbl(Me.Top)))
        Leftmin = System.Math.Round(Compatibility.VB6.PixelsToTwipsX(CDbl(Me.Left)))
        Heightmin = System.Math.Round(Compatibility.VB6.PixelsToTwipsY(CDbl(Me.Height)))
        Widthmin = System.Math.Round(Compatibility.VB6.PixelsToTwipsX(CDbl(Me.Width)))
        ShowRecentFiles()
        For i = 1 To 7
            mnuViewCell(i).Checked = ViewCell(i)
        Next

        PersControls = False

        ' Toolbar item 1 stays disabled unless a file opens successfully below.
        tbPersons.Items(1).Enabled = False

        ' A command-line file takes precedence over LastFile, and only it is added to the
        ' recent-files menu. If the open fails, the sub exits here and skips all grid and toolbar
        ' setup that follows.
        If (mnuLastfile.Checked And LastFile <> "") Or SOUBOR <> "" Then


            If SOUBOR = "" Then
                If Not OpenFile(LastFile, False) Then
                    tbPersons.Items(1).Enabled = False

                    Exit Sub
                Else
                    tbPersons.Items(1).Enabled = True
                    Me.Text = Text1 & " 2012 " & IIf(databazaBIO, " BIO ", "") & " - " & "[" & LastFile & "]" & IIf(iba_na_citanie = True, "", " (iba na čítanie)")
                End If

            Else
                If Not OpenFile(SOUBOR, False) Then
                    tbPersons.Items(1).Enabled = False
                    Exit Sub
                Else
                    tbPersons.Items(1).Enabled = True
                    Me.Text = Text1 & " 2012 " & IIf(databazaBIO, " BIO ", "") & " - " & "[" & SOUBOR & "]" & IIf(iba_na_citanie = True, "", " (iba na čítanie)")
                    updateFileMenu(SOUBOR)
                End If
            End If


            FileControls = True

            uprav_combo1_combo2_combo4(combo1, UserControl11, combo4)
            ShowGroups()
            TreeView1_AfterSelect(TreeView1, Nothing)
            ' The row count is used as a condition, so any non-zero count enables toolbar item 9.
            ' Item 10 is enabled exactly when lentouch is False.
            If dbgPersons.Rows Then
                tbToolbar.Items(9).Enabled = True
            End If
            tbToolbar.Items(10).Enabled = Not lentouch

        End If
        MenuCells()
        ' LastType 99, LastCol 0 and LastRow 1 are the starting values for the current type and
        ' cell before any user selection.
        LastType = 99
        LastCol = 0
        LastRow = 1
        SumarV = True
        OnLineSek = 5
        Trvale = False
        ' Toolbar2 starts with item 1 checked and item 3 unchecked, matching cmdB = True set just
        ' after.
        CType(Toolbar2.Items(1), System.Windows.Forms.ToolStripButton).Checked = True
        CType(Toolbar2.Items(3), System.Windows.Forms.ToolStripButton).Checked = False
        cmdB = True
        ' After frmNewPec configures dbgDoch, columns 1 and 2 are merged visually. Column 1 takes
        ' both widths, column 2 is hidden at width 0, and the header shows both captions joined by
        ' "-"; for example, widths 800 and 700 become 1500 and 0.
        frmNewPec.dbgDochView(dbgDoch)
        With dbgDoch
            .set_ColWidth(1, .get_ColWidth(1) + .get_ColWidth(2))
            .set_ColWidth(2, 0)
            .Row = 0
            .Col = 1
            .Text = .get_TextArray(1) & "-" & .get_TextArray(2)
        End With
        ' The summary grid is prepared only after dbgDoch has its final column layout.
        dbgSumarView()

        CloseDochWin()


        ' From here on, errors jump to L5, which shows a message naming Softkey.sys.
        On Error GoTo L5
        me1 = 0

        Exit Sub
L5:
        msgbox1(" Chýba súbor Softkey.sys ")

    End Sub
End Class
