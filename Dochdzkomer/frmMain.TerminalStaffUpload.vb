' Handles several main-window menu commands: uploading the staff list from the persons table to a
' serially attached terminal, with an optional memory wipe first; printing and previewing;
' toggling a stored password flag; and switching the interface language. The upload stops both
' form timers and claims the shared cakaj_Serialport flag. It then drives the terminal through
' ComReceiv by selecting a bank of byte_count records and writing into slots inside it, and ends
' by writing each bank's record count. The cancel, error and completion paths put back the timers,
' work state and flag. Printing depends on strana_2 being reset to 0 before Print, so the first
' PrintPage call differs from later ones, and the language items each load a .lng file and then
' keep one check mark.
#Region "Imports"

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Math


#End Region

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Runs the upload. It saves and stops both timers and checks the persons count against
    ''' pocet_pindex. It then lets the user choose in frmposielaniemena, optionally clears the
    ''' terminal, and writes each person's name, code and limits into bank pindex \ byte_count, slot
    ''' pindex Mod byte_count. Finally it sets per-bank record counts and synchronises touch
    ''' persons.
    ''' </summary>
    Public Sub mnuprenos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrenos.Click
        Dim polaPrac As DAO.Recordset
        Dim zaokruhlenie As Short
        Dim info As Object
        Dim timteraz As Boolean
        Dim byte_count As Short = 100
        Dim pp1, pp2 As Short
        Dim pp As Short


        Dim pomBool As Boolean
        Dim pomTIME As Boolean
        Dim lentouch1 As Object

        ' The timer states are captured before disabling, so the exits can put back the earlier
        ' values instead of turning both timers on.
        timteraz = timDoch.Enabled
        pomTIME = timTime.Enabled
        timDoch.Enabled = False
        timTime.Enabled = False

        ' In touch mode the work-state change and the port busy check are skipped, and the flag is
        ' not claimed here.
        If lentouch = True Then GoTo l1
		SetWorkState("pp")

		' Leaves when another operation holds the port and the server flag is set; otherwise the
		' flag is claimed for the rest of the upload.
		If (cakaj_Serialport And mscserial.zoserveru = True) Then Exit Sub
		cakaj_Serialport = True

l1:
		' From here on, any runtime error transfers to begin, which reports the port and closes
		' it.
		On Error GoTo begin
		Dim porcia As frmposielaniemena
		porcia = New frmposielaniemena
		
		
		polaPrac = datadb.OpenRecordset("Select Name,kode,pindex,PouzOdtl1,Odtl1,PoisOdtl1,PouzOdtl2,Odtl2,PoisOdtl2,Obmedzovac,Pracden,Sobota,Nedela from persons where pindex<5000 order by pindex", DAO.RecordsetTypeEnum.dbOpenDynaset)
		' MoveLast makes DAO read every row, so RecordCount is the full count on this dynaset
		' rather than only the rows visited so far; MoveFirst later returns the cursor before
		' sending.
		If Not polaPrac.EOF Then polaPrac.MoveLast()
		' Refuses the upload when there are pocet_pindex or more persons below pindex 5000: with a
		' limit of 500 and 500 rows, the message is shown and nothing is sent.
		If polaPrac.RecordCount >= pocet_pindex Then
			
            polaPrac.Close()

            msgbox1(error_1 & " " & Modulespol.pocet_pindex & " " & error_2, MsgBoxStyle.OkOnly, "")
			timDoch.Enabled = timteraz : timTime.Enabled = pomTIME : SetWorkState("") : cakaj_Serialport = False
			Exit Sub
		End If
		
		' A result of 1 cancels, 2 clears the terminal and then uploads, and any other value goes
		' straight to the upload.
		porcia.vysledok = - 1
        porcia.ShowDialog()
        If porcia.vysledok = 1 Then 'vymazania nepritomni
            timDoch.Enabled = timteraz
            timTime.Enabled = pomTIME
            SetWorkState("")
            cakaj_Serialport = False

            Exit Sub
        Else

            If porcia.vysledok = 2 Then 'vymazani pamate

                ' For touch terminals the jump skips both the clearing and the upload and goes
                ' straight to synchronising touch persons.
                If lentouch = True Then GoTo vymazatouch

                ' The port's previous open state is kept so it can be restored once clearing ends.
                pomBool = mscserial.portopen
                If pomBool = False Then
                    mscserial.portopen = True
                End If
                If VerifyOnLine = True Then timDoch.Enabled = timteraz : timTime.Enabled = pomTIME : SetWorkState("") : cakaj_Serialport = False : Exit Sub

                ' Only replies to mode 3 calls are read; info(2) of the &H17 reply gives the
                ' number of banks walked below.
                info = ComReceiv((0 Or 3), Chr(&H17))

                Dim server_count As Short


                server_count = (info(2))
                ' Zisti_verziu receives byte_count, the records-per-bank figure used by the loops
                ' and by the slot arithmetic in the upload.
                Zisti_verziu(byte_count)

                For pp1 = 0 To server_count - 1


                    For pp2 = 0 To byte_count - 1

                        ' Progress is record position over total: with byte_count 100 and 4 banks
                        ' the divisor is 4, so bank 1, record 50 gives 150 / 4 = 37.5, which
                        ' CShort rounds to 38.
                        stbStatus.Panels.Item(1).Text = "Mazem pamate " & CShort(((pp1 * byte_count) + pp2) / ((byte_count / 100) * server_count)) & " %"

                        info = ComReceiv((0 Or 2), Chr(&H16) & Chr(pp1))
                        ' Overwrites slot pp2 of the selected bank with sixteen zero bytes, the
                        ' same width as the sixteen characters taken from a name during upload.
                        info = ComReceiv((0 Or 2), Chr(&HE) & Chr(pp2) & Chr(0) & Chr(0) & Chr(0) & Chr(0) & Chr(0) & Chr(0) & Chr(0) & Chr(0) & Chr(0) & Chr(0) & Chr(0) & Chr(0) & Chr(0) & Chr(0) & Chr(0) & Chr(0))
                        ' DoEvents lets the status text repaint during the long loop, and it also
                        ' lets other window events run in the meantime.
                        System.Windows.Forms.Application.DoEvents()
                    Next

                    stbStatus.Panels.Item(1).Text = ""

                    info = ComReceiv((0 Or 2), Chr(&H12))
                    info = ComReceiv((3 Or 0), Chr(&H14) & Chr(byte_count))

                Next


                mscserial.portopen = pomBool

            End If

        End If

        ' The upload opens the port whatever its state, remembering the old state so the
        ' completion path can put it back.
        pomBool = mscserial.portopen
        mscserial.portopen = True

        Dim tocislo As Short
        ' tocislo ends as the number of persons sent: it is reset to 1 after the first person and
        ' incremented once per later one, so 237 persons leave it at 237.
        tocislo = 1
        If Not polaPrac.EOF Then
            polaPrac.MoveFirst()
            If VerifyOnLine = True Then GoTo 3

            Zisti_verziu(byte_count)
            ' Bank is pindex \ byte_count and slot is pindex Mod byte_count, so pindex 237 with
            ' byte_count 100 goes to bank 2, slot 37.
            info = ComReceiv(&H0 Or 2, Chr(&H16) & Chr(polaPrac("pindex").Value \ byte_count))
            ' The name is space-padded and then cut to exactly 16 characters before conversion, so
            ' short names are filled with spaces and long ones are truncated.
            info = ComReceiv(&H0 Or 2, Chr(&HE) & Chr(polaPrac("pindex").Value Mod byte_count) + convert(VB.Left(polaPrac("Name").Value & Space(20), 16)))

            ' With databazaBIO, the codes go through Posli_nastav_code with the port closed around
            ' the call; NULL code fields are passed as empty strings.
            If databazaBIO = True Then
                mscserial.portopen = False
                Posli_nastav_code(polaPrac("pindex").Value, polaPrac("PouzOdtl1").Value, IIf(IsDBNull(polaPrac("Odtl1").Value), "", polaPrac("Odtl1").Value), IIf(IsDBNull(polaPrac("PoisOdtl1").Value), "", polaPrac("PoisOdtl1").Value), polaPrac("PouzOdtl2").Value, IIf(IsDBNull(polaPrac("Odtl2").Value), "", polaPrac("Odtl2").Value), IIf(IsDBNull(polaPrac("PoisOdtl2").Value), "", polaPrac("PoisOdtl2").Value))
                mscserial.portopen = True
            Else
                ' Otherwise MakeCode encodes the kode field, which is written to the same slot
                ' with command &HD.
                info = ComReceiv((0 Or 2), Chr(&HD) & Chr(polaPrac("pindex").Value Mod byte_count) + MakeCode(polaPrac("kode").Value))

            End If


            If obmedznia = True Then

                ' A NULL Obmedzovac sends 0 for this slot.
                If IsDBNull(polaPrac("Obmedzovac").Value) = True Then
                    info = ComReceiv((0 Or 2), Chr(&H1D) & Chr(polaPrac("pindex").Value Mod byte_count) & Chr(0))
                Else
                    ' The limit byte is Obmedzovac plus day flags: 16 for Pracden, the archive
                    ' attribute constant for Sobota and 64 for Nedela, each added when the field
                    ' is True or NULL. For example, Obmedzovac 5 with Pracden True, Sobota False
                    ' and Nedela NULL gives 5 + 16 + 64 = 85.
                    zaokruhlenie = 0

                    If IsDBNull(polaPrac("Pracden").Value) = True Then
                        zaokruhlenie = zaokruhlenie + 16
                    Else
                        zaokruhlenie = zaokruhlenie + IIf(polaPrac("Pracden").Value = True, 16, 0)
                    End If
                    If IsDBNull(polaPrac("Sobota").Value) = True Then
                        zaokruhlenie = zaokruhlenie + FILE_ATTRIBUTE_ARCHIVE
                    Else
                        zaokruhlenie = zaokruhlenie + IIf(polaPrac("Sobota").Value = True, FILE_ATTRIBUTE_ARCHIVE, 0)
                    End If
                    If IsDBNull(polaPrac("Nedela").Value) = True Then
                        zaokruhlenie = zaokruhlenie + 64
                    Else
                        zaokruhlenie = zaokruhlenie + IIf(polaPrac("Nedela").Value = True, 64, 0)
                    End If
                    ' An Obmedzovac of 0 sends 0 whatever the day flags are.
                    info = ComReceiv((0 Or 2), Chr(&H1D) & Chr(polaPrac("pindex").Value Mod byte_count) & Chr(IIf((polaPrac("Obmedzovac").Value = 0), 0, polaPrac("Obmedzovac").Value + (zaokruhlenie))))

                End If
            End If

            tocislo = tocislo + 1
            stbStatus.Panels.Item(1).Text = "Pridavam pracovnika cislo " & polaPrac("pindex").Value
            tocislo = 1


            ' The first person is sent before the loop, so each pass starts with MoveNext, and
            ' reaching EOF jumps to 3 to write the bank counts.
            While Not polaPrac.EOF

                polaPrac.MoveNext()

                If polaPrac.EOF Then

                    GoTo 3
                End If

                Debug.Print(polaPrac("Name").Value & " " & polaPrac("pindex").Value)
                ' VerifyOnLine is checked before each person; True jumps to 3, which checks it
                ' again and aborts with timers, work state and flag restored.
                If VerifyOnLine = True Then GoTo 3
                info = ComReceiv((0 Or 2), Chr(&H16) & Chr(polaPrac("pindex").Value \ byte_count))
                info = ComReceiv((0 Or 2), Chr(&HE) & Chr(polaPrac("pindex").Value Mod byte_count) + convert(VB.Left(polaPrac("Name").Value & Space(20), 16)))

                If databazaBIO = True Then
                    mscserial.portopen = False
                    Posli_nastav_code(polaPrac("pindex").Value, polaPrac("PouzOdtl1").Value, IIf(IsDBNull(polaPrac("Odtl1").Value), "", polaPrac("Odtl1").Value), IIf(IsDBNull(polaPrac("PoisOdtl1").Value), "", polaPrac("PoisOdtl1").Value), polaPrac("PouzOdtl2").Value, IIf(IsDBNull(polaPrac("Odtl2").Value), "", polaPrac("Odtl2").Value), IIf(IsDBNull(polaPrac("PoisOdtl2").Value), "", polaPrac("PoisOdtl2").Value))
                    mscserial.portopen = True
                Else
                    info = ComReceiv((0 Or 2), Chr(&HD) & Chr(polaPrac("pindex").Value Mod byte_count) + MakeCode(polaPrac("kode").Value))

                End If

                ' These are the same steps as for the first person above, so a change to one copy
                ' must also be made in the other.
                If obmedznia = True Then
                    If IsDBNull(polaPrac("Obmedzovac").Value) = True Then
                        info = ComReceiv((0 Or 2), Chr(&H1D) & Chr(polaPrac("pindex").Value Mod byte_count) & Chr(0))
                    Else
                        zaokruhlenie = 0
                        If IsDBNull(polaPrac("Pracden").Value) = True Then
                            zaokruhlenie = zaokruhlenie + 16
                        Else
                            zaokruhlenie = zaokruhlenie + IIf(polaPrac("Pracden").Value = True, 16, 0)
                        End If
                        If IsDBNull(polaPrac("Sobota").Value) = True Then
                            zaokruhlenie = zaokruhlenie + FILE_ATTRIBUTE_ARCHIVE
                        Else
                            zaokruhlenie = zaokruhlenie + IIf(polaPrac("Sobota").Value = True, FILE_ATTRIBUTE_ARCHIVE, 0)
                        End If
                        If IsDBNull(polaPrac("Nedela").Value) = True Then
                            zaokruhlenie = zaokruhlenie + 64
                        Else
                            zaokruhlenie = zaokruhlenie + IIf(polaPrac("Nedela").Value = True, 64, 0)
                        End If
                        info = ComReceiv((0 Or 2), Chr(&H1D) & Chr(polaPrac("pindex").Value Mod byte_count) & Chr(IIf((polaPrac("Obmedzovac").Value = 0), 0, polaPrac("Obmedzovac").Value + (zaokruhlenie))))
                    End If
                End If

                tocislo = tocislo + 1
                stbStatus.Panels.Item(1).Text = "Pridavam pracovnika cislo " & polaPrac("pindex").Value

            End While


        End If


3:

        If VerifyOnLine = True Then timDoch.Enabled = timteraz : timTime.Enabled = pomTIME : SetWorkState("") : cakaj_Serialport = False : Exit Sub
        ' The bank count is read again from a new &H17 reply, independently of the clearing step.
        info = ComReceiv(&H0 Or 3, Chr(&H17))
        Dim velkost As Short

        velkost = (info(2))

        ' Gives (count \ byte_count + 1) whole banks: with byte_count 100, 237 becomes 2 * 100 +
        ' 100 = 300, and 200 also becomes 300.
        tocislo = (tocislo \ byte_count) * byte_count + byte_count


        For pp = 0 To velkost - 1

            info = ComReceiv((0 Or 2), Chr(&H16) & Chr(pp))


            ' Banks inside the rounded count get byte_count as their record count and the rest get
            ' 0, so with tocislo 300 and byte_count 100 only banks 0 to 2 are filled.
            If ((pp + 1) * byte_count) <= tocislo Then


                info = ComReceiv((0 Or 2), Chr(&H14) & Chr(byte_count))

            Else

                info = ComReceiv((0 Or 2), Chr(&H14) & Chr(0))
            End If

        Next

        ' The touch jump from the clearing step lands below these lines, so on that path the port
        ' state and flag are left as they were.
        mscserial.portopen = pomBool
        cakaj_Serialport = False

vymazatouch:
        ' synchronizujtouchpersons is called with Nothing both after an upload and after the touch
        ' jump.
        lentouch1 = Nothing
        synchronizujtouchpersons(lentouch1)

        ' The completion message is shown only in touch mode.
        If lentouch = True Then msgbox1("Prenos ukončený", MsgBoxStyle.OkOnly, "")
        stbStatus.Panels.Item(1).Text = ""

        timDoch.Enabled = timteraz
        timTime.Enabled = pomTIME
        SetWorkState("")

        Exit Sub
begin:
        ' The message names the port number, or the text ServerCommport when CommPort equals &H64.
        msgbox1(Text23 & IIf(mscserial.CommPort = &H64, " ServerCommport ", mscserial.CommPort) & Text18, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Modulespol.Text1)

        ' On error the port is left closed whatever its earlier state.
        If mscserial.portopen = True Then

            mscserial.portopen = False
        End If
        SetWorkState("")
        timDoch.Enabled = timteraz
        timTime.Enabled = pomTIME
        SetWorkState("")
        cakaj_Serialport = False

    End Sub

    Public Sub mnuprepocet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuprepocet.Click
        Frmprepocet.ShowDialog()

    End Sub
    Public Sub mnuPrevedenieOpravy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrevedenieOpravy.Click
        PrevedenieOpravy.ShowDialog()


    End Sub
    Public Sub mnuPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPreview.Click

        frmPreview.ShowDialog()
        ' Disposing the default instance after the modal dialog closes means the next preview
        ' opens a fresh form.
        frmPreview.Dispose()
        Exit Sub
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage


        ZOOM = 15
        ZOOM1 = 40
        ' v PrintPage procedure, use the PrintEventArgs to set the HasMorePages property:
        e.HasMorePages = ShowPreview(e.Graphics, 1, 1, strana_2)
        strana_2 = 1

    End Sub
    Public Sub mnuPrint1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrint1.Click
        zacni = 0
        zacni1 = 0

        ' Anything but OK from the print dialog cancels without printing, after zacni and zacni1
        ' have already been zeroed.
        If Not PrintWin.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            Exit Sub

        End If

        ' priradenie jednotlivych parametrov tlacidiel Print Settings ku dialogu
        Try
            With PrintDocument1
                .PrinterSettings = PrintWin.PrinterSettings
                .DocumentName = "Obtavio Dochádzkomer 2012"

                psyrka = .DefaultPageSettings.PrintableArea.Width
                Pvyska = .DefaultPageSettings.PrintableArea.Height
                ' Mono reports no printable area (0 x 0); the page's size stands in for it.
                If psyrka = 0 Then psyrka = .DefaultPageSettings.Bounds.Width : Pvyska = .DefaultPageSettings.Bounds.Height
                strana_2 = 0
                ' Print raises PrintPage once per page until HasMorePages is False; any exception
                ' in this block is shown in a message box.
                .Print()

            End With
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub
    Public Sub mnuPritomny1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPritomny1.Click
        mnu_pritomny_novsi()


    End Sub
    ''' <summary>
    ''' Pritomne is passed on to mnuPritomny_Click only; this routine does not change it.
    ''' </summary>
    Private Sub mnuPritomny2_Click(ByRef Pritomne As Boolean)
        If (cakaj_Serialport And mscserial.zoserveru = True) Then Exit Sub


        ' mnuDataAdd_Click takes and releases the port flag itself.
        ukonciprogram = False
        mnuDataAdd_Click(True)
        ' When mnuDataAdd_Click sets ukonciprogram, FileName is cleared before mnuQuit_Click runs,
        ' and the flag is released.
        If ukonciprogram = True Then
            Modulespol.FileName = ""
            mnuQuit_Click(mnuQuit, New System.EventArgs())
            cakaj_Serialport = False
            Exit Sub
        Else
            ' mnuPritomny_Click runs only if the port was left open, and the port is closed just
            ' before it.
            If mscserial.portopen = True Then
                mscserial.portopen = False
                mnuPritomny_Click(Pritomne)
            End If
        End If

        cakaj_Serialport = False

    End Sub
    Public Sub mnusheslom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnusheslom.Click
        Dim rs As DAO.Recordset
        mnusheslom.Checked = Not mnusheslom.Checked
        ' The flag lives in the first field of the second pristup row in recordset order, so the
        ' table must hold at least two rows for MoveNext and Edit to succeed.
        rs = datadb.OpenRecordset("Select * from pristup", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.MoveFirst()
        rs.MoveNext()
        rs.Edit()
        If mnusheslom.Checked = True Then
            rs.Fields(0).Value = "ano"

        Else
            rs.Fields(0).Value = "nie"

        End If
        rs.Update()
        posledna_zmena()

        rs.Close()
        ' posledna_zmena is called and FileDirty set so the change counts as unsaved.
        FileDirty = True

    End Sub
    Public Sub mnuSkorydchodPrest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSkorydchodPrest.Click

        ' This item and the next both open mnuDataShow_Click, differing only in passing 14 or 15.
        mnuDataShow_Click(14)
    End Sub
    Public Sub mnuOneskPrichodPrest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOneskPrichodPrest.Click
        mnuDataShow_Click(15)
    End Sub
    Public Sub ToolStripMenuItem3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripMenuItem3.Click

    End Sub
    ''' <summary>
    ''' Clears the check on all twelve language items. Each language handler calls it after loading
    ''' its file and before checking its own item, which leaves one item checked.
    ''' </summary>
    Private Sub enabled_jazyk()

        mnuslov.Checked = False
        mnucesky.Checked = False
        mnuanglicky.Checked = False
        mnuNemecký.Checked = False
        mnuFrancúzsky.Checked = False
        mnuMaďarský.Checked = False
        mnuTalianský.Checked = False
        mnuŠpanielsky.Checked = False
        mnuHolanský.Checked = False
        mnuDánsky.Checked = False
        mnuŠvédsky.Checked = False
        mnuFínsky.Checked = False
    End Sub

    Public Sub mnuslov_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuslov.Click
        ' Language files are read from the application's directory; the twelve handlers differ
        ' only in the file name and the item they check.
        nastavjak(My.Application.Info.DirectoryPath & "\SK2.lng")
        enabled_jazyk()
        mnuslov.Checked = True
    End Sub
    Public Sub mnucesky_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnucesky.Click
        nastavjak(My.Application.Info.DirectoryPath & "\CZ2.lng")
        enabled_jazyk()
        mnucesky.Checked = True

    End Sub
    Public Sub mnuanglicky_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuanglicky.Click
        nastavjak(My.Application.Info.DirectoryPath & "\GB2.lng")
        enabled_jazyk()
        mnuanglicky.Checked = True
    End Sub
    Public Sub mnuNemecký_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNemecký.Click
        nastavjak(My.Application.Info.DirectoryPath & "\DE2.lng")
        enabled_jazyk()
        mnuNemecký.Checked = True
    End Sub
    Public Sub mnuFrancúzsky_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFrancúzsky.Click
        nastavjak(My.Application.Info.DirectoryPath & "\FR2.lng")
        enabled_jazyk()
        mnuFrancúzsky.Checked = True
    End Sub
    Public Sub mnuMaďarský_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMaďarský.Click
        nastavjak(My.Application.Info.DirectoryPath & "\HU2.lng")
        enabled_jazyk()
        mnuMaďarský.Checked = True
    End Sub
    Public Sub mnuTalianský_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTalianský.Click
        nastavjak(My.Application.Info.DirectoryPath & "\IT2.lng")
        enabled_jazyk()
        mnuTalianský.Checked = True
    End Sub
    Public Sub mnuŠpanielsky_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuŠpanielsky.Click
        nastavjak(My.Application.Info.DirectoryPath & "\ES2.lng")
        enabled_jazyk()
        mnuŠpanielsky.Checked = True
    End Sub
    Public Sub mnuHolanský_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHolanský.Click
        nastavjak(My.Application.Info.DirectoryPath & "\NL2.lng")
        enabled_jazyk()
        mnuHolanský.Checked = True
    End Sub
    Public Sub mnuDánsky_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDánsky.Click
        nastavjak(My.Application.Info.DirectoryPath & "\DK2.lng")
        enabled_jazyk()
        mnuDánsky.Checked = True
    End Sub
    Public Sub mnuŠvédsky_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuŠvédsky.Click
        nastavjak(My.Application.Info.DirectoryPath & "\SW2.lng")
        enabled_jazyk()
        mnuŠvédsky.Checked = True
    End Sub
    Public Sub mnuFínsky_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFínsky.Click
        nastavjak(My.Application.Info.DirectoryPath & "\FI2.lng")
        enabled_jazyk()
        mnuFínsky.Checked = True
    End Sub
  
    Public Sub mnuStat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnustat.Click

    End Sub

End Class
