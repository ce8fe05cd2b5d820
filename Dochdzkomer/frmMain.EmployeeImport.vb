' Handles menu commands of the main form: two bulk employee imports, several dialog and view
' launchers, and a recursive routine that writes the department tree into a grid. Both imports
' walk the shared recordset hromadne_rs and call NewPerson once per row. After each addition they
' reopen PersonsRS, and they refresh the tree through TreeView1_AfterSelect when they finish. The
' device import first copies names and codes from the serial-port terminal into a helper table
' hromadne in datadb. The spreadsheet import checks a sheet named zosit$ and then reads it
' directly.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO.Ports
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports staff from the attendance device, but only into an open, empty database that already
    ''' has departments. It creates or clears the helper table hromadne, stores every occupied
    ''' device slot in it, then turns each helper row into a person through NewPerson.
    ''' </summary>
    Public Sub mnuimportdoch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuimportdoch.Click
        Dim datadbstring As String
        Dim Fld As Object
        Dim x As String
        Dim citaj, koniec As Short
        Dim hromTable As DAO.TableDef
        Dim mscr1, move1 As DAO.Recordset
        Dim k As Object
        Dim i, pocet_pracov, j As Short
        Dim text1 As String
        Dim kod1 As Object
        Dim x1 As TreeNode
        Dim vaha As Short
        datadbstring = "Prajete si načitať a vložit pracovníkov z dochádzkomera do databázi"
        If (msgbox1(datadbstring, MsgBoxStyle.YesNo, "", Nothing, Nothing)) = MsgBoxResult.No Then Exit Sub
        'a treba skontrolovat ci je otvorena databza a teda je mozny program pouzit
        'pritom sa kontroluje z pointy vhladu
        If datadb Is Nothing Then
            datadbstring = "Nie je otvorená žiadna databáza vytvorte novú"
            Call msgbox1(datadbstring, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
            Exit Sub
        End If
        'ak je databaza otvorena treba skontrolovat aj ci uz nie sa pracuje s ludmi

        If Not PersonsRS.EOF Then
            datadbstring = "V databáze už existuje pracovník"
            Call msgbox1(datadbstring, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
            Exit Sub
        End If
        'v tretom rade skontrolovat ci existuju oddelenia lebo pri dochadzkomerovich vzniknu automaticky nove osigurovny 
        'teraz vyrobi pomocnu tabulku do ktorej zavede pracovnikov z dochadzkomera
        'vyrobit tabulku
        If TreeView1.GetNodeCount(True) = 1 Then
            datadbstring = "Musíte vytvoriť nijaké oddelenie "
            Call msgbox1(datadbstring, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
            Exit Sub
        End If
        ' If the helper table already exists, CreateTableDef or Append raises an error and control
        ' jumps to ret1, so the existing table is reused and its rows are cleared below.
        On Error GoTo ret1
        hromTable = datadb.CreateTableDef("hromadne")

        hromTable.Fields.Append(hromTable.CreateField("name", DAO.DataTypeEnum.dbText, 50))
        hromTable.Fields.Append(hromTable.CreateField("kod", DAO.DataTypeEnum.dbText, 16))
        hromTable.Fields.Append(hromTable.CreateField("pindex", DAO.DataTypeEnum.dbInteger))
        datadb.TableDefs.Append(hromTable)
ret1:
        'vymaza starne obsah pomocnej tabulky
        On Error GoTo -1
        On Error GoTo ret2
        hromadne_rs = datadb.OpenRecordset("select name,kod,pindex from hromadne")
        ' Empties the helper table so rows from an earlier import are not added again; the
        ' recordset is then reopened empty to receive the new rows.
        Do While Not hromadne_rs.EOF
            hromadne_rs.Delete()
            hromadne_rs.MoveNext()
        Loop
        hromadne_rs.Close()
        hromadne_rs = datadb.OpenRecordset("select name,kod,pindex from hromadne")
        mscserial.portopen = True
        'tuto musi selektovat
        If verifyOnLine() Then hromadne_rs.Close() : hromadne_rs = Nothing : Exit Sub
        'zistenie ci je tam nejake zariadenie
        i = 0
        ' From here on, any error, including one while adding persons, jumps to pokracuj1,
        ' which reports it to the user. Persons already added stay in the database.
        On Error GoTo pokracuj1
        ' vaha is the block size for pindex: with 100, slot 7 of group 2 gets pindex 2*100+7 =
        ' 207. It is handed to Zisti_verziu before this use.
        vaha = 100
        text1 = "zistenie uzivatelov"
        Call SetWorkState(text1)
        ' Element 2 of the reply to command &H17 gives the number of groups to walk. After a group
        ' is selected with &H16, element 2 of the &H15 reply gives its number of slots.
        kod1 = ComReceiv(3, Chr(&H17))
        koniec = kod1(2)
        Call Zisti_verziu(vaha)
        '
        On Error GoTo pokracuj1
        For i = 0 To koniec - 1
            kod1 = ComReceiv(2, Chr(&H16) & Chr(i))
            kod1 = ComReceiv(3, Chr(&H15))
            pocet_pracov = kod1(2)
            For k = 0 To pocet_pracov - 1
                kod1 = ComReceiv(19, Chr(&H6) & Chr(k))
                ' A value of 255 in element 2 of the slot reply marks a slot that is skipped.
                ' Every other slot gets a name from GetText, starting at element 3, and a code
                ' from the &H5 request for the same slot.
                If kod1(2) <> 255 Then
                    text1 = GetText(kod1, 3)
                    kod1 = ComReceiv(18, Chr(&H5) & Chr(k))
                    kod1 = GetCode(kod1)
                    hromadne_rs.AddNew()
                    hromadne_rs.Fields(0).Value = text1
                    hromadne_rs.Fields(1).Value = kod1
                    hromadne_rs.Fields(2).Value = i * vaha + k
                    hromadne_rs.Update(, False)
                End If
            Next k
        Next i
        hromadne_rs.Close()
        ' Reopening the helper recordset restarts reading from its first row once all device rows
        ' are stored.
        hromadne_rs = datadb.OpenRecordset("select name,kod,pindex from hromadne")
        '
        'teraz v cykle zavesit vsetkych pracovnikov
        Do While Not hromadne_rs.EOF
            text1 = "Prebieha prenos pracovníka " & hromadne_rs.Fields(0).Value
            Call SetWorkState(text1)

            ' NewPerson is called with hromadne_rs positioned on the current helper row. A False
            ' result stops the import, and persons added before it stay in the database with
            ' FileDirty set.
            If Not NewPerson(Nothing, True) Then
                datadbstring = "Pracovnika " & hromadne_rs.Fields(0).Value & " sa nepodarilo pridat"
                Call msgbox1(datadbstring, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
                hromadne_rs.Close()
                hromadne_rs = Nothing
                FileDirty = True
                Exit Sub
            End If
            FileDirty = True
            ' PersonsRS is reopened after each addition, sorted by Name1, so it includes the
            ' person just added.
            PersonsRS = datadb.OpenRecordset("SELECT * FROM Persons ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenDynaset)
            hromadne_rs.MoveNext()
        Loop
        hromadne_rs.Close()
        hromadne_rs = Nothing
        Call SetWorkState("")
        Call TreeView1_AfterSelect(TreeView1, Nothing)
        Exit Sub
' On this path the tree view is not refreshed.
pokracuj1:
        datadbstring = "Načítanie pracovníkov z dochádzkomera bolo prerušené" & vbCr & vbLf & Err.Description
        Call msgbox1(datadbstring, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
        hromadne_rs.Close()
        hromadne_rs = Nothing
        Call SetWorkState("")
        Exit Sub

' Reached when opening or clearing the helper table, or opening the serial port, fails.
ret2:
        hromadne_rs = Nothing
        datadbstring = "Neviem vymazať pomocnú tabuľku"
        Call msgbox1(datadbstring, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
        Call SetWorkState("")

    End Sub
    ''' <summary>
    ''' Imports staff from a spreadsheet whose sheet zosit$ has columns meno and kod. Every row with
    ''' both filled needs a unique 16-character hexadecimal code not yet held by a person with
    ''' pindex below 5000; otherwise nothing is imported.
    ''' </summary>
    Public Sub mnuhromadne_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuhromadne.Click
        Dim odkial As String
        Dim datadbstring, odkialfile, dboDatabaseName, vaha As String
        ' preniesť pracovnika
        ' prenesenie spravím trošku ináč a nebudem dávať súbor samostatný
        ' bude ale treba špecifikovať v ktorom to je strane
        ' preniesť pracovnika je vždy hromadne aj po jednom a dôjjde k otvoreniu
        'excelu-
        ' v ňom si budem navigovať a predpokladá sa približne takáto štruktúra:
        '  prvý stĺpec meno  druhý rodné číslo alebo kod
        ' na prvom riadku idú hlavičky stĺpcov
        ' predpokladom je všetkým zavesiť naraz. vzťahy zrejme špecifikovať nebudem
        'rekurzne
        ' zistovať.
        ' zavesovať buď v celom rozsahu
        ' zakladať pomocnú tabuľku akýsi buffer kedy zo súboru do nej preneniem a kontrolujem najskôr
        ' chybne , alebo duplicitne kódy, prip. čitatelnosť. tak oznámim a ne
        Dim db As DAO.Database
        Dim MenoSveta, MenoSub, koniec As String
        Dim ExcelOK As Boolean
        Dim MenoStlpci, MenoStlpciSped, MenoStlpciKod As Boolean
        Dim recordsets As DAO.Recordset
        Dim rc As Short
        Dim stlpec As Short
        Dim pripojenie As String
        Dim moze_zacat As Boolean
        MenoSveta = ""
        datadbstring = "Prebieha hromadné prenášanie pracovníkov "
        Call SetWorkState(datadbstring)

        '''''pomocny subor dohladaj sa na errory

        'cez commondialog vytvarame prenasaci filer
        CommonDialog2Open.InitialDirectory = My.Application.Info.DirectoryPath
        CommonDialog2Save.InitialDirectory = My.Application.Info.DirectoryPath
        CommonDialog2Open.ShowReadOnly = False
        CommonDialog2Save.OverwritePrompt = True
        CommonDialog2Open.CheckPathExists = True
        CommonDialog2Save.CheckPathExists = True
        CommonDialog2Open.Title = "Import zamestnancov"
        CommonDialog2Save.Title = "Import zamestnancov"
        CommonDialog2Open.ShowDialog()
        CommonDialog2Save.FileName = CommonDialog2Open.FileName
        odkialfile = ""
        odkial = CommonDialog2Open.FileName
        If odkial = "" Then
            Call SetWorkState("")
            Exit Sub
        End If
        ' Jumps into the loop below, which trims characters from the end of the chosen path until
        ' it ends in a backslash, leaving the folder. A path with no backslash is trimmed to empty
        ' and ends the command.
        GoTo vybral
        'vysanim adresara dostanem docasny pracovny adresar

nasledujuci1:
        If odkial = "" Then
            Call SetWorkState("")
            Exit Sub
        End If
        'zo stringu odstranujem kúsok od konca
        odkial = VB.Left(odkial, Len(odkial) - 1)
vybral:
        'hladam posledny lomitko
        If odkial <> "" And Mid(odkial, Len(odkial), 1) <> "\" Then GoTo nasledujuci1
        'odstranenie lomitka
        If Mid(odkial, Len(odkial), 1) = "\" Then odkial = VB.Left(odkial, Len(odkial) - 1)
        dboDatabaseName = odkial
        'vz z posledneho \ # rozdieloch pod\"databazy"
        vaha = Mid(CommonDialog2Open.FileName, Len(dboDatabaseName) + 2)
        rc = InStr(vaha, ".")

        ' The spreadsheet is opened through DAO with the Excel 5.0 connect string. A failure there
        ' goes to nemozno, and any later error, including one in the checks or in NewPerson, goes
        ' to nemozno2.
        pripojenie = "Excel 5.0"

        datadbstring = "Prebieha načitavanie pracovníkov "
        Call SetWorkState(datadbstring)

        On Error GoTo nemozno
        db = UpgradeSupport.DAODBEngine_definst.OpenDatabase(CommonDialog2Open.FileName, False, False, pripojenie)
        On Error GoTo nemozno2
        ' Rows where meno or the trimmed kod is blank are ignored by every query on the sheet.
        recordsets = db.OpenRecordset("select meno,trim(kod) from [zosit$] where trim(MENO)<>'' AND TRIM(KOD)<>''")
        Do While Not recordsets.EOF
            If Len(recordsets.Fields(1).Value) <> 16 Then
                datadbstring = "Pracovník " & recordsets.Fields(0).Value & " nemá 16 miestbý kód"
                Call msgbox1(datadbstring, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
                recordsets.Close()
                GoTo ukonci
            Else
                MenoSveta = UCase(recordsets.Fields(1).Value)
                ' Codes are upper-cased before the test, so lowercase a to f pass. The first row
                ' that fails the length or character test stops the command with a message naming
                ' that row.
                For rc = 1 To 16
                    If Mid(MenoSveta, rc, 1) >= "0" And Mid(MenoSveta, rc, 1) <= "9" Or Mid(MenoSveta, rc, 1) >= "A" And Mid(MenoSveta, rc, 1) <= "F" Then
                    Else
                        datadbstring = "Pracovník " & recordsets.Fields(0).Value & " má chybný kód"
                        Call msgbox1(datadbstring, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
                        recordsets.Close()
                        GoTo ukonci
                    End If
                Next rc
                datadbstring = "Prebieha kontrola údajov u pracovníka " & CStr(recordsets.Fields(0).Value)
                Call SetWorkState(datadbstring)
                ' Builds the quoted, comma-separated list for the IN clause below; for codes X and
                ' Y it becomes 'X','Y' once the trailing comma is cut. Codes are added as read,
                ' not upper-cased.
                odkialfile = odkialfile & "'" & recordsets.Fields(1).Value + "',"
                recordsets.MoveNext()
            End If
        Loop
        If Len(odkialfile) > 0 Then odkialfile = VB.Left(odkialfile, Len(odkialfile) - 1)
        ' Each code that appears more than once is listed with its count in one message, and the
        ' import stops.
        recordsets = db.OpenRecordset("select trim(kod),count(*)  from [zosit$] where TRIM(KOD)<>'' group by trim(kod) having count(*)>1")
        If recordsets.EOF Then
        Else
            MenoSveta = ""
            Do While Not recordsets.EOF
                MenoSveta = MenoSveta & "Kód " & recordsets.Fields(0).Value & " je spomenutý " & recordsets.Fields(1).Value & " krát" & vbCr & vbLf
                recordsets.MoveNext()
            Loop
            datadbstring = MenoSveta
            Call msgbox1(datadbstring, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
            recordsets.Close()
            GoTo ukonci
        End If
        ' Only persons with pindex below 5000 are checked for codes already in use; every clash is
        ' listed and the import stops.
        recordsets = datadb.OpenRecordset("select kode from persons where pindex<5000 and kode in (" & odkialfile & ")")
        If recordsets.EOF Then
        Else
            MenoSveta = ""
            Do While Not recordsets.EOF
                MenoSveta = MenoSveta & "Kód " & recordsets.Fields(0).Value & " je už použitý " & vbCr & vbLf
                recordsets.MoveNext()
            Loop
            datadbstring = MenoSveta
            Call msgbox1(datadbstring, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
            recordsets.Close()
            GoTo ukonci
        End If
        ' The search for zosit$ exits the loop with rc on that table's index, which the column
        ' scan below relies on.
        ExcelOK = False
        For rc = 0 To db.TableDefs.Count - 1
            If UCase(db.TableDefs(rc).Name) = UCase("zosit$") Then ExcelOK = True : Exit For
        Next rc
        MenoStlpciSped = False
        MenoStlpci = False
        MenoStlpciKod = False
        moze_zacat = False
        If ExcelOK Then
            MenoSveta = "select meno,trim(kod)"
            ' The optional columns OSCIS, BIRTH, START and ODDELENIE are matched by trimmed,
            ' case-insensitive name and appended in that fixed order after meno and kod. Their
            ' positions in hromadne_rs therefore shift with which ones exist: with only BIRTH and
            ' ODDELENIE, they are fields 2 and 3.
            For stlpec = 0 To db.TableDefs(rc).Fields.Count - 1
                If UCase(Trim(db.TableDefs(rc).Fields(stlpec).Name)) = "OSCIS" Then MenoStlpciKod = True
                If UCase(Trim(db.TableDefs(rc).Fields(stlpec).Name)) = "BIRTH" Then MenoStlpci = True
                If UCase(Trim(db.TableDefs(rc).Fields(stlpec).Name)) = "START" Then MenoStlpciSped = True
                If UCase(Trim(db.TableDefs(rc).Fields(stlpec).Name)) = "ODDELENIE" Then moze_zacat = True
            Next stlpec
            If MenoStlpciKod Then MenoSveta = MenoSveta & ",oscis"
            If MenoStlpci Then MenoSveta = MenoSveta & ",birth"
            If MenoStlpciSped Then MenoSveta = MenoSveta & ",start"
            If moze_zacat Then MenoSveta = MenoSveta & ",oddelenie"
        End If
        MenoSveta = MenoSveta & " from [zosit$] where trim(MENO)<>'' AND TRIM(KOD)<>''"
        ' hromadne_rs now holds spreadsheet rows rather than helper-table rows. NewPerson is
        ' called on each current row with Nothing as its second argument, where the device import
        ' passes True.
        hromadne_rs = db.OpenRecordset(MenoSveta)
        'teraz v cykle zavesit vsetkych pracovnikov
        Do While Not hromadne_rs.EOF
            datadbstring = "Prebieha prenos pracovníka " & hromadne_rs.Fields(0).Value
            Call SetWorkState(datadbstring)

            If Not NewPerson(Nothing, Nothing) Then
                datadbstring = "Pracovnika " & hromadne_rs.Fields(0).Value & " sa nepodarilo preniest"
                Call msgbox1(datadbstring, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
                hromadne_rs.Close()
                hromadne_rs = Nothing
                FileDirty = True
                GoTo ukonci
            End If
            FileDirty = True
            PersonsRS = datadb.OpenRecordset("SELECT * FROM Persons ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenDynaset)
            hromadne_rs.MoveNext()
        Loop
        hromadne_rs.Close()
        hromadne_rs = Nothing
        GoTo ukonci
nemozno:
        datadbstring = "Súbor " & CommonDialog2Open.FileName & " sa nedá otvoriť"
        Call msgbox1(datadbstring, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
        GoTo ukonci
nemozno2:
        datadbstring = "Súbor " & CommonDialog2Open.FileName & " sa má chybnú štruktúru"
        Call msgbox1(datadbstring, MsgBoxStyle.OkOnly, "", Nothing, Nothing)

' Every path past the file choice ends here: the spreadsheet is closed if it was opened, PersonsRS
' is reloaded and the tree view is refreshed, even after a failed check.
ukonci:
        If db IsNot Nothing Then db.Close()

        PersonsRS = datadb.OpenRecordset("SELECT * FROM Persons ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Call TreeView1_AfterSelect(TreeView1, Nothing)
        Call SetWorkState("")
    End Sub
    Public Sub mnunastserver_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnunastserver.Click
        Nastserv.ShowDialog()
    End Sub

    Public Sub mnunayovfirmy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnunayovfirmy.Click
        frmnazovfirmy.ShowDialog()
    End Sub

    ''' <summary>
    ''' Asks for the first day of the period. Cancel or an empty answer leaves prvyDen unchanged,
    ''' and a non-numeric answer or one outside 1 to 31 asks again. A valid answer makes mnuObdobie
    ''' the only checked item among mnuMesiac, mnuTyzden and mnuObdobie.
    ''' </summary>
    Public Sub mnuObdobie_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuObdobie.Click
nacitaj:
        Dim odpoved As String
        odpoved = InputBox(modDennyPracCas.mnuObdobie_caption, , prvyDen, , )
        If odpoved = "" Then Exit Sub
        If Not IsNumeric(odpoved) Then GoTo nacitaj
        If odpoved <= 0 Or odpoved > 31 Then GoTo nacitaj
        prvyDen = odpoved
        Me.mnuMesiac.Checked = False
        Me.mnuTyzden.Checked = False
        Me.mnuObdobie.Checked = True
    End Sub

    ''' <summary>
    ''' Menu item 0 of the array calls mnuDataShow_Click with 77; the other items pass 47 plus their
    ''' index, so item 1 passes 48 and item 2 passes 49.
    ''' </summary>
    Public Sub mnuPn_spolu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPn_spolu.Click
        Dim Index As Short = mnuPn_spolu.GetIndex(eventSender)
        If Index = 0 Then mnuDataShow_Click(77) Else mnuDataShow_Click(47 + Index)
    End Sub

    Public Sub mnuPrenos_odpr_casu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrenos_odpr_casu.Click
        frmprenos.ShowDialog()
    End Sub

    ''' <summary>
    ''' The two summary commands share mnuspolsumar_predtym and differ only in its first argument:
    ''' False here, True for mnuspolsumodd.
    ''' </summary>
    Public Sub mnuspolsumar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuspolsumar.Click
        mnuspolsumar_predtym(False, Nothing)
    End Sub

    Public Sub mnuspolsumodd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuspolsumodd.Click
        mnuspolsumar_predtym(True, Nothing)
    End Sub
    ''' <summary>
    ''' Writes the subtree under x1 into the first column of dbgDoch, one row per node in
    ''' depth-first preorder. counter is ByRef, so it carries the next free row through the
    ''' recursion and ends one past the last row written.
    ''' </summary>
    Private Sub vykresli_strukturu(ByRef uroven As String, ByVal x1 As System.Windows.Forms.TreeNode, ByRef otec As String, ByRef counter As Short)
        Dim i As Short
        Dim kod As String
        Dim Node1 As System.Windows.Forms.TreeNode
        Dim slovo As String
        Node1 = x1.FirstNode
        For i = 1 To x1.GetNodeCount(False)
            ' The grid grows by one row whenever counter reaches its row count.
            If counter >= dbgDoch.Rows Then dbgDoch.Rows = counter + 1
            ' Each row starts with a 7-character key built from the node Name with leading
            ' underscores removed and padded with spaces: __12 becomes 12 followed by five spaces.
            slovo = VB.Left(Node1.Name, 7)
            Do While VB.Left(slovo, 1) = "_" And slovo <> ""
                slovo = Mid(slovo, 2)
            Loop
            slovo = slovo & "         "
            slovo = VB.Left(slovo, 7)
            ' TextArray is flat, so counter*Cols addresses the first cell of row counter.
            dbgDoch.set_TextArray(counter * dbgDoch.Cols, slovo & otec & uroven & Node1.Text)
            ' The row number, padded or cut to five characters, becomes otec for the children, so
            ' each child row shows its parent's row number. uroven gains four spaces per level for
            ' indentation.
            kod = counter & "      "
            kod = VB.Left(kod, 5)
            counter += 1
            vykresli_strukturu(uroven & "    ", Node1, kod, counter)
            Node1 = Node1.NextNode
        Next i
    End Sub
End Class
