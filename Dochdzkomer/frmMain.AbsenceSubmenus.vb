' Menu, toolbar and timer handlers of the main form. Most of them pass the work to shared routines
' such as mnuDataShow_Click and tbToolbar_Butto, sometimes after setting pom_podmienka to narrow
' the next data view. Two handlers talk to the device over mscserial through ComReceiv: they open
' the port first and let VerifyOnLine stop them before any request is sent. The export handler
' reopens the current database, sets its password and removes a table and two fields.
' posli_vsetkym packs a length-prefixed message and sends it to each peer listed in a side
' database, and menu toggles write their state into datadb properties and set FileDirty.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' If the file opens with the first password, the code jumps straight to red1, so the table and
    ''' field removal is skipped. Otherwise two other passwords are tried in turn, and after a
    ''' successful open the password is changed to the first one before the removal.
    ''' </summary>
    Public Sub mnuexport2003_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuexport2003.Click

        Dim expdat As DAO.Database
        Dim FileName_temp As String

        ' With FileNew set, the handler does nothing.
        If FileNew Then

            Exit Sub

        End If

        If msgbox1("Chcete prejsť na nižšiu verziu programu 2003, 2001 ?", MsgBoxStyle.YesNo, "", Nothing, Nothing) = MsgBoxResult.No Then Exit Sub

        ' The opens below use this copy, because FileName itself is cleared before the form
        ' closes.
        FileName_temp = FileName


        ' A failed open with the first password goes on at heslo1.
        On Error GoTo heslo1

        expdat = DAODBEngine_definst.OpenDatabase(FileName_temp, False, False, ";PWD=SFREYUKL452LK")

        GoTo red1

heslo1:
        ' Inside a handler a new error is not trapped until the current one is cleared, so GoTo -1
        ' must run before the next handler is armed.
        On Error GoTo -1
        On Error GoTo heslo0
        ' The second argument opens the file exclusively, which NewPassword requires.
        expdat = DAODBEngine_definst.OpenDatabase(FileName_temp, True, False, ";PWD =SFREYUKL452LM")
        ' The file now carries the first password, so later opens succeed on the first try.
        expdat.NewPassword("SFREYUKL452LM", "SFREYUKL452LK")
        GoTo red0
heslo0:
        On Error GoTo -1
        ' If this third password also fails, the user gets the message at chyba.
        On Error GoTo chyba
        expdat = DAODBEngine_definst.OpenDatabase(FileName_temp, True, False, ";PWD =SFREYUKL452LL")
        expdat.NewPassword("SFREYUKL452LL", "SFREYUKL452LK")

red0:

        ' This removes table hesla and two fields of Peciatky; a missing table or field raises an
        ' error here.
        expdat.TableDefs.Delete("hesla")

        expdat.TableDefs("Peciatky").Fields.Delete("Dodvodprer")
        expdat.TableDefs("Peciatky").Fields.Delete("Dodvodine")


        ' The database is closed before the form is closed.
        expdat.Close()
red1:

        ' Runs after either open, so the form closes with no file name set.
        FileName = ""

        Me.Close()
        Exit Sub

' A file that opens with none of the passwords is reported; the window and the file stay as they
' were.
chyba:
        msgbox1(TEXT13, MsgBoxStyle.Critical, Text1)
    End Sub
    ''' <summary>
    ''' These three fund items reuse the toolbar's handler by passing the matching button key.
    ''' </summary>
    Public Sub mnufondnaviac_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnufondnaviac.Click
        tbToolbar_Butto("FOND NAVIAC")
    End Sub
    Public Sub mnufondneodprac_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnufondneodprac.Click
        tbToolbar_Butto("FONDNEOPR")
    End Sub
    Public Sub mnufondodprac_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnufondodprac.Click
        tbToolbar_Butto("FONDODP")
    End Sub
    ''' <summary>
    ''' The device is read block by block: the block count comes first, then for each block a record
    ''' count and then replies of up to four records each. LoadData fills dataDoch from each reply,
    ''' and the block is then converted and saved.
    ''' </summary>
    Public Sub mnunacitatdoyalohy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnunacitatdoyalohy.Click
        Dim poc As Short
        Dim pocdoch As Short
        Dim i As Short
        Dim k As Short

        ' The array starts empty; it is resized only for a block that has records, so a block with
        ' zero records leaves the earlier size as it was.
        Dim dataDoch(-1) As TPecs



        ' datfromdohodd is set only when verzia_nova is set; otherwise it keeps the default Date.
        Dim datfromdohodd As Date

        Dim Syst As System.DateTime
        Dim CountComands As Short
        Dim dati As Object

        If msgbox1(mnunacitatdoyalohy_text, 4, "", Nothing, Nothing) = MsgBoxResult.No Then
            Exit Sub
        End If
        Syst = Now
        Debug.Print("nacitanie do doch")

        SetWorkState("Prebieha dopnenie z dochádzkomera do zálohy")
        mscserial.portopen = True

        ' A True result from VerifyOnLine ends the handler here.
        If VerifyOnLine() Then
            Exit Sub
        End If

        dati = ComReceiv(3, Chr(23))

        ' CountComands is passed to Zisti_verziu and then to every LoadData call.
        Call Zisti_verziu(CountComands)

        dati = ComReceiv(3, Chr(23))

        ' The third byte of the reply is the number of blocks to read.
        poc = dati(2)
        For k = 0 To poc - 1
            On Error GoTo porouch
            If verzia_nova Then
                datfromdohodd = GetDateTime(ComReceiv(7, Chr(28)))
            End If

            ' Chr(k) selects block k, so the block number must fit in one character code.
            dati = ComReceiv(2, Chr(22) & Chr(k))

            dati = ComReceiv(4, Chr(7))
            ' The record count is two bytes, high byte first; for example, 1 and 44 give 1*256+44
            ' = 300 records.
            pocdoch = dati(2) * 256 + dati(3)

            If pocdoch > 0 Then ReDim dataDoch(pocdoch - 1)
            ' This rounds up to whole groups of four. With 300 records there are (303)\4 = 75
            ' replies; with 301 there are 76, and the IIf then loads 301-75*4 = 1 record into the
            ' last one at offset 300.
            For i = 0 To (pocdoch + 3) \ 4 - 1

                dati = ComReceiv(18, Chr(8))

                Call LoadData(dataDoch, k, dati, IIf(pocdoch - i * 4 > 4, 4, pocdoch - i * 4), i * 4, datfromdohodd, CountComands)
            Next

            ' From here on, a failure first closes datadb3 at porouch2 and then shows the same
            ' message as a read failure.
            On Error GoTo porouch2
            prerob_peciatky(pocdoch, dataDoch)
            ' i still holds the value the loop left, (pocdoch+3)\4, for example 75 for 300
            ' records.
            If pocdoch > 0 Then uloz_pecitaky(i, pocdoch, dataDoch, True)
            dati = ComReceiv(2, Chr(18))
        Next
        ' A normal end skips both error labels.
        GoTo porouch3

porouch2:


        ' Only an open datadb3 is closed, and the variable is cleared either way before the code
        ' falls through to the message.
        If Not (datadb3 Is Nothing) Then

            datadb3.Close()

        End If

        datadb3 = Nothing


porouch:
        Call msgbox1(" Chyba pri pridavani", MsgBoxStyle.Critical, Text1, Nothing, Nothing)

porouch3:
        ' The port opened above is closed on every way out, after an error too.
        If mscserial.portopen Then mscserial.portopen = False
        SetWorkState("")

        Exit Sub

    End Sub
    Public Sub mnuneplatvo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuneplatvo.Click
        ' Item 0 shows data view 4 as it is. Item 1 first sets pom_podmienka, a condition fragment
        ' ending in "and " that keeps only rows whose Dodvodine is null or zero.
        Dim Index As Short = mnuneplatvo.GetIndex(eventSender)
        If Index = 0 Then


            mnuDataShow_Click(mnudatashow.Item(6), New System.EventArgs())
        End If
        If Index = 1 Then
            pom_podmienka = "(isnull(Dodvodine) or Dodvodine = 0 ) and "
            mnuDataShow_Click(mnudatashow.Item(6), New System.EventArgs())
        End If
    End Sub
	Public Sub mnunepritomnz_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnunepritomnz.Click
		mnu_pritomny_novsi(False)
	End Sub
    Public Sub mnuplatvo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuplatvo.Click
        ' This uses the same pattern as mnuneplatvo_Click, applied to data view item 4.
        Dim Index As Short = mnuplatvo.GetIndex(eventSender)


        If Index = 0 Then

            mnuDataShow_Click(mnudatashow.Item(4), New System.EventArgs())
        End If
        If Index = 1 Then
            pom_podmienka = "(isnull(Dodvodine) or Dodvodine = 0 ) and "
            mnuDataShow_Click(mnudatashow.Item(4), New System.EventArgs())
        End If

    End Sub
    Public Sub mnupoh__Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnupoh_.Click
        Dim Index As Short = mnupoh_.GetIndex(eventSender)

        ' Items 1 to 3 map to views 51 to 53; any other index does nothing.
        If Index = 1 Then
            mnuDataShow_Click(51)
        End If
        If Index = 2 Then
            mnuDataShow_Click(52)
        End If
        If Index = 3 Then
            mnuDataShow_Click(53)
        End If
    End Sub
	Public Sub mnuPresun_zam_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPresun_zam.Click
        Dim ttt As DAO.Recordset



        ' Only persons with State 0 are searched.
        ttt = datadb.OpenRecordset("SELECT * FROM Persons WHERE State = 0 ORDER BY name1", DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Apostrophes in the grid text are doubled so the criteria string stays valid; for
        ' example, O'Hara becomes O''Hara.
        ttt.FindFirst("Name = '" & Replace(dbgPersons.Text, "'", "''") & "'")

        If ttt.NoMatch Then
            Exit Sub

        End If

        Debug.Print(ttt.Fields("name").Value)

        ' The employee card lists the departments of the tree, so the current ones are shown first.
        ShowGroups(Nothing, 2)
        ' If NewPerson returns False, the tree is rebuilt in its default form and the selection
        ' handler runs again to refresh the view.
        If Not NewPerson(ttt, Nothing) Then ShowGroups() : TreeView1_AfterSelect(TreeView1, Nothing)

	End Sub
    Public Sub mnusluz_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnusluz.Click
        Dim Index As Short = mnusluz.GetIndex(eventSender)

        If Index = 0 Then
            mnuDataShow_Click(mnudatashow.Item(10), New System.EventArgs())
        End If
        If Index = 1 Then
            pom_podmienka = "(isnull(Dodvodine) or Dodvodine = 0 ) and "
            mnuDataShow_Click(mnudatashow.Item(10), New System.EventArgs())
        End If

    End Sub
	Public Sub mnuTouch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTouch.Click
		frmTouch.ShowDialog()
	End Sub
    ''' <summary>
    ''' state_temp records whether this handler opened the port, so that only then does ddd close it
    ''' again. Any error also jumps to ddd.
    ''' </summary>
    Public Sub mnuverziapristroja_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuverziapristroja.Click

        Dim state_temp As Boolean
        Dim data As Object
        state_temp = False

        On Error GoTo ddd
        If Not mscserial.portopen Then
            state_temp = True
            mscserial.portopen = True

        End If

        If VerifyOnLine() Then
            Exit Sub

        End If
        data = ComReceiv(4, Chr(1))

        ' An empty reply closes the port even if it was already open before the handler ran.
        If IsNothing(data) Then
            mscserial.portopen = False
            Exit Sub
        End If

        ' data(2) picks the model text and data(3) gives the minor number. Str adds a leading
        ' space, so 2 and 5 show as " 2. 5"; values outside 1 to 4 show no message.
        If data(2) = 1 Then
            MsgBox("Obtavio Dochádzkomer 2001 - verzia " & Str(data(2)) & "." & Str(data(3)))
        End If

        If data(2) = 2 Then
            MsgBox("Obtavio Dochádzkomer 2003 - verzia " & Str(data(2)) & "." & Str(data(3)))
        End If

        If data(2) = 3 Then
            MsgBox("Obtavio Dochádzkomer 2008 - verzia " & Str(data(2)) & "." & Str(data(3)))
        End If

        If data(2) = 4 Then
            MsgBox("Obtavio Dochádzkomer 2008 BIO - verzia " & Str(data(2)) & "." & Str(data(3)))
        End If

ddd:
        If state_temp And mscserial.portopen Then
            mscserial.portopen = False
        End If



    End Sub
    Private Sub usercontrol11_DropDown(ByVal Sender As Object, ByVal e As System.EventArgs) Handles UserControl11.DropDown
        ' The top adds the offsets of the form, toolbar, ScrollBoxX4 and fraDoch to the control's
        ' own top and height, so the list opens just below the control. The left is built from the
        ' same chain, and 5 is added to each as a margin.
        UserControl11.show_s(Me.Top + 5 + Me.tbToolbar.Height + Me.ScrollBoxX4.Top + Me.fraDoch.Top + Me.UserControl11.Top + Me.UserControl11.Height, Me.ScrollBoxX4.Left + Me.fraDoch.Left + Me.UserControl11.Left + Me.Left + 5, Nothing)


    End Sub
    Private Sub dbgSumar_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dbgSumar.Scroll
        Debug.Print(dbgSumar.TopRow)

    End Sub
    Private Sub frmMain_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Debug.Print(dbgSumar.TopRow)

    End Sub
	Public Sub frmhodiny_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles frmhodiny.Click
        ' The two items behave as a pair: item 0 checks itself, and any other index checks item 1.
        ' The current view is then drawn again.
        Dim Index As Short = frmhodiny.GetIndex(eventSender)

        If Index = 0 Then
            frmhodiny(0).Checked = True
            frmhodiny(1).Checked = False
        Else
            frmhodiny(0).Checked = False
            frmhodiny(1).Checked = True
        End If
        If PrintingType = 1 Then Prezeranie()
        If PrintingType = 2 Then
            If cmdB Then
                ShowVedladnes(DochSQLex)
            Else
                ShowPeciatky2(DochSQL, "f", posldatum)
            End If
        End If
	End Sub
    Private Sub kontr_otvorenia_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles kontr_otvorenia.Tick
        ' This broadcasts "mozezobrat" only if more than posledna_zmen_sec seconds have passed
        ' since posledna_zmen_date and posledna_zmen_nacit is False. For example, with a limit of
        ' 30 and 45 seconds elapsed, "mozezobrat" is sent; otherwise "zakazzobrat" goes out, in
        ' each case followed by the host name.
        If iba_na_citanie And Not otvorene AndAlso Not nepovol1 Then
            Call posli_vsetkym(IIf(DateDiff1(DateInterval.Second, posledna_zmen_date, Now) > posledna_zmen_sec And Not posledna_zmen_nacit, "mozezobrat", "zakazzobrat") + Vzajomny_Server.LocalHostName)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' cislo_zrus is set while sending and cleared at vyskoc, both on success and on error, so a
    ''' call made while another is still sending returns at once.
    ''' </summary>
    Public Sub posli_vsetkym(ByRef co As String)

        Dim state As DAO.Database
        Dim Table As DAO.Recordset
        Dim command As String
        Dim poc As String

        On Error GoTo vyskoc
        If cislo_zrus Then
            Exit Sub

        End If

        If FileName = "" Then
            Exit Sub

        End If
1:
        cislo_zrus = True
        ' The file name, IP and port are each sent as a four-character right-aligned length
        ' followed by the value; for example, an 8-character name gives "   8" plus the name. For
        ' co only the length goes here and its text comes last. A length over four digits makes
        ' Space fail, and the code then goes to vyskoc.
        command = CStr(Len(FileName))
        command = Space(4 - Len(command)) & command & FileName

        poc = CStr(Len(Vzajomny_Server.LocalIP))
        poc = Space(4 - Len(poc)) & poc & Vzajomny_Server.LocalIP

        command = command & poc

        poc = CStr(Len(CStr(Vzajomny_Server.LocalPort)))
        poc = Space(4 - Len(poc)) & poc & CStr(Vzajomny_Server.LocalPort)

        command = command & poc

        poc = CStr(Len(co))
        poc = Space(4 - Len(poc)) & poc

        command = command & poc


        command = command & co

        ' The peer list is kept in a side database named after the current file.
        state = DAODBEngine_definst.OpenDatabase(FileName & ".doch_zaznam.zal", False, False, ";PWD =SFREYUKL452LK")
        ' Rows that match this instance in both address and port are excluded, so no message is
        ' sent back to itself.
        Table = state.OpenRecordset("SELECT * FROM localIP where uzivatel<>""" & Replace(Vzajomny_Server.LocalIP, """", """""") & """ or  port<>" & CStr(Vzajomny_Server.LocalPort), DAO.RecordsetTypeEnum.dbOpenDynaset)
        Do Until Table.EOF
            Vzajomny_client.RemoteHost = Table.Fields("uzivatel").Value
            Vzajomny_client.RemotePort = Table.Fields("port").Value
            ' Each peer gets a connect, a send and a close. An error with one peer jumps to
            ' vyskoc, so the peers after it receive nothing.
            Vzajomny_client.Connect()
            Vzajomny_client.SendData(command)
            Vzajomny_client.CloseSck()

            Table.MoveNext()

        Loop

        Table.Close()
        state.Close()
vyskoc:
        cislo_zrus = False

    End Sub
    Private Sub Kontr_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Kontr.Tick

    End Sub
	Public Sub mnuAutom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuAutom.Click
		frmAutom.ShowDialog()
	End Sub
	Public Sub mnuDataShow1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataShow1.Click
		Dim Index As Short = mnuDataShow1.GetIndex(eventSender)
		' Index n shows view n+29, so 3 gives 32, while index 11 is sent to view 40.
		If Not Index = 11 Then
			mnuDataShow_Click((Index + 29))
		Else
			mnuDataShow_Click(40)
		End If
	End Sub
	Public Sub mnuDataShow2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDataShow2.Click
		Dim Index As Short = mnuDataShow2.GetIndex(eventSender)
		' This is a fixed table: 15 maps to 37, 16 to 38, 17 to 44, 18 to 45, 19 to 39, 20 to 46
		' and 21 to 47; any other index does nothing.
		If Index = 15 Then
			mnuDataShow_Click(37)
		End If
		If Index = 16 Then
			mnuDataShow_Click(38)
		End If
        If Index = 17 Then

            mnuDataShow_Click(44)
        End If
        If Index = 18 Then

            mnuDataShow_Click(45)
        End If

        If Index = 19 Then

            mnuDataShow_Click(39)
        End If
        If Index = 20 Then
            mnuDataShow_Click(46)
        End If
        If Index = 21 Then
            mnuDataShow_Click(47)
        End If
	End Sub
	Private Sub mnuddd_Click()
		Call Vypocitaj_sumar()
	End Sub
	Public Sub mnudoplnpootvoreni_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnudoplnpootvoreni.Click


        ' The property is written before the check flips, so it gets the state the menu item is
        ' about to show. FileDirty marks the change for saving.
        datadb.Properties("nacitavanie").Value = Not mnudoplnpootvoreni.Checked

        mnudoplnpootvoreni.Checked = Not mnudoplnpootvoreni.Checked

        FileDirty = True

	End Sub
	Public Sub mnuZviacerych_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuZviacerych.Click


        datadb.Properties("zViacerych").Value = Not mnuZviacerych.Checked

        mnuZviacerych.Checked = Not mnuZviacerych.Checked
        ' The zViacerych variable mirrors the new check state, so later code can read it without
        ' the database property.
        zViacerych = mnuZviacerych.Checked

        FileDirty = True


    End Sub
End Class
