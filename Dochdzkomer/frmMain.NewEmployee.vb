' Adds one employee record. The data comes from the current row of the bulk recordset hromadne_rs,
' from an existing row passed as stary_Pindex, or from blank defaults, and outside bulk mode the
' user edits it in frmNewPerson first. The code then checks the limit on active persons, picks a
' person index, can reject a duplicate name, and, unless lentouch is set or the bulk row carries
' its own PINDEX column, sends name, code and restrictions to the terminal over mscserial. Last,
' it appends the row to PersonsRS, carries stamps and settings over when an existing person is
' re-created, and opens follow-up settings or reselects the person in the grid. On Error sends
' failures to chyba3 (terminal stage), chyba1 (capacity) or chyba2 (database write), while the
' label chyba is the normal success tail.
Imports DAO



Partial Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the path reaches the label chyba. Cancel, the limit, a duplicate
    ''' name, a hardware key mismatch, VerifyOnLine and every error handler leave it False. Only
    ''' whether netestuj is Nothing matters: Nothing turns the duplicate-name check on. stary_Pindex
    ''' must be positioned on the row being re-created, because its fields are read by fixed
    ''' position.
    ''' </summary>
    Public Function NewPerson(Optional ByRef stary_Pindex As dao.Recordset = Nothing, Optional ByRef netestuj As Object = Nothing) As Boolean


        Dim i As Short

   
       
   
        Dim zisti1 As Short
        frmNewPerson.title = TEXT26
        frmNewPerson.CodeCheck = True
        frmNewPerson.CodePerson = False

        frmNewPerson.Napln_obmedzenia()

        NewPerson = False

        Dim pomtext As String  'TOUCH
        Dim p As dao.Recordset

        Dim pomrs As dao.Recordset

        ' Takes the group from the first 7 characters of the selected node's tag, or from the
        ' root's first child when the root itself is selected. Leading underscores are stripped
        ' before CShort, so a tag "__5" gives group 5.
        pomtext = Mid(IIf(TreeView1.SelectedNode.Equals(TreeView1.Nodes(0)), TreeView1.Nodes(0).Nodes(0).Tag, TreeView1.SelectedNode.Tag), 1, 7)
        Do While Mid(pomtext, 1, 1) = "_"
            pomtext = Mid(pomtext, 2, 255)
        Loop

        frmNewPerson.Groupset = CShort(pomtext)

        ' Bulk mode fills the form without showing it: field 0 is the name, field 1 the code, and
        ' the remaining fields are matched by column name, case-insensitively.
        If Not hromadne_rs Is Nothing Then
            frmNewPerson.pName = IIf(IsDBNull(hromadne_rs.Fields(0).Value), "", hromadne_rs.Fields(0).Value)
            frmNewPerson.pCode = IIf(IsDBNull(hromadne_rs.Fields(1).Value), "", hromadne_rs.Fields(1).Value)
            For i = 2 To hromadne_rs.Fields.Count - 1
                If UCase(hromadne_rs.Fields(i).Name) = "OSCIS" Then
                    frmNewPerson.kodj = IIf(IsDBNull(hromadne_rs.Fields(i).Value), "", hromadne_rs.Fields(i).Value)
                End If
                ' BIRTH and START are copied only when the value parses as a date, so a bad date
                ' leaves the form's earlier value in place.
                If UCase(hromadne_rs.Fields(i).Name) = "BIRTH" And IsDate(hromadne_rs.Fields(i).Value) Then
                    frmNewPerson.pBirth = IIf(IsDBNull(hromadne_rs.Fields(i).Value), "", hromadne_rs.Fields(i).Value)
                End If
                If UCase(hromadne_rs.Fields(i).Name) = "START" And IsDate(hromadne_rs.Fields(i).Value) Then
                    frmNewPerson.pNastup = IIf(IsDBNull(hromadne_rs.Fields(i).Value), "", hromadne_rs.Fields(i).Value)
                End If
                If UCase(hromadne_rs.Fields(i).Name) = "ODDELENIE" Then
                    frmNewPerson.Groupset1 = IIf(IsDBNull(hromadne_rs.Fields(i).Value), "", hromadne_rs.Fields(i).Value)
                End If
            Next
            frmNewPerson.Dovolenka = 0
        End If

        If hromadne_rs Is Nothing Then

            ' No source record means a fresh person: empty texts, zero day and hour counters, the
            ' current year, and all three day-type flags set.
            If IsNothing(stary_Pindex) Then
                frmNewPerson.pName = ""
                frmNewPerson.pCode = ""
                frmNewPerson.pBirth1 = ""
                frmNewPerson.pNastup1 = ""
                frmNewPerson.Dovolenka = 0

                frmNewPerson.Kolonka1 = ""
                frmNewPerson.Kolonka2 = ""
                frmNewPerson.Kolonka3 = ""
                frmNewPerson.Kolonka4 = ""
                frmNewPerson.Kolonka5 = ""

                frmNewPerson.kodj = ""
                frmNewPerson.Cancel = False
                frmNewPerson.rok = Year(Now)
                With frmNewPerson
                    .nlpvdni = 0
                    .nlpvhodin = 0

                    .RPpvdni = 0
                    .RPpvhodin = 0

                    .ZPDpvdni = 0
                    .ZPDpvhodin = 0

                    .odtl1 = ""
                    .pouz1 = False
                    .CodePerson = False
                    .popis1 = ""
                    .odtl2 = ""
                    .pouz2 = False
                    .popis2 = ""
                    .obmedzenie = 0

                    .pracden = True
                    .Sobota = True
                    .Nedela = True

                End With

            Else
                ' The existing record is copied by fixed column position, and these fields have no
                ' null check, unlike the IIf-guarded ones below.
                frmNewPerson.pName = stary_Pindex.Fields(0).Value
                frmNewPerson.pCode = stary_Pindex.Fields(1).Value
                frmNewPerson.pBirth = stary_Pindex.Fields(2).Value
                frmNewPerson.pNastup = stary_Pindex.Fields(3).Value
                frmNewPerson.Dovolenka = stary_Pindex.Fields(11).Value

                frmNewPerson.Kolonka1 = stary_Pindex.Fields(5).Value
                frmNewPerson.Kolonka2 = stary_Pindex.Fields(6).Value
                frmNewPerson.Kolonka3 = stary_Pindex.Fields(7).Value
                frmNewPerson.Kolonka4 = stary_Pindex.Fields(13).Value
                frmNewPerson.Kolonka5 = stary_Pindex.Fields(14).Value
                frmNewPerson.kodj = IIf(IsDBNull(stary_Pindex.Fields(15).Value), "", stary_Pindex.Fields(15).Value)

                frmNewPerson.Cancel = False
                frmNewPerson.rok = Year(Now)
                With frmNewPerson
                    .rok = stary_Pindex.Fields(17).Value
                    .nlpvdni = stary_Pindex.Fields(18).Value
                    .nlpvhodin = stary_Pindex.Fields(19).Value

                    .RPpvdni = stary_Pindex.Fields(20).Value
                    .RPpvhodin = stary_Pindex.Fields(21).Value

                    .ZPDpvdni = stary_Pindex.Fields(22).Value
                    .ZPDpvhodin = stary_Pindex.Fields(23).Value

                    .odtl1 = IIf(IsDBNull(stary_Pindex.Fields(24).Value), "", stary_Pindex.Fields(24).Value)

                    .pouz1 = stary_Pindex.Fields(25).Value
                    .popis1 = IIf(IsDBNull(stary_Pindex.Fields(26).Value), "", stary_Pindex.Fields(26).Value)

                    .odtl2 = IIf(IsDBNull(stary_Pindex.Fields(27).Value), "", stary_Pindex.Fields(27).Value)
                    .pouz2 = stary_Pindex.Fields(28).Value
                    .popis2 = IIf(IsDBNull(stary_Pindex.Fields(29).Value), "", stary_Pindex.Fields(29).Value)
                    ' A null value falls back to the string "0", which is converted on assignment
                    ' to the numeric or Boolean property, so the flags become False.
                    .obmedzenie = IIf(IsDBNull(stary_Pindex.Fields(30).Value), "0", stary_Pindex.Fields(30).Value)
                    .pracden = IIf(IsDBNull(stary_Pindex.Fields(31).Value), "0", stary_Pindex.Fields(31).Value)
                    .Sobota = IIf(IsDBNull(stary_Pindex.Fields(32).Value), "0", stary_Pindex.Fields(32).Value)
                    .Nedela = IIf(IsDBNull(stary_Pindex.Fields(33).Value), "0", stary_Pindex.Fields(33).Value)

                End With
            End If  ' star_pindex is nothing

            ' The dialog is modal, so the values read back later are the ones the user confirmed;
            ' Cancel aborts before the database or the terminal is touched.
            frmNewPerson.ShowDialog()
            If frmNewPerson.Cancel Then
                Exit Function
            End If

        End If  'hromadne_rs

        p = datadb.OpenRecordset("SELECT * FROM Persons WHERE State = 1 ORDER BY Pindex", dao.RecordsetTypeEnum.dbOpenSnapshot)

        ' A DAO snapshot's RecordCount counts only the rows visited so far, so MoveLast is needed
        ' for the limit check to see every active person.
        If Not p.EOF Then p.MoveLast()
        If p.RecordCount >= pocet_pindex Then
            p.Close()
            msgbox1(error_1 & " " & pocet_pindex & " " & error_2, MsgBoxStyle.OkOnly)
            Exit Function
        End If

        If hromadne_rs Is Nothing Then
            zisti1 = FindFreeIndex(p)
        Else
            ' A bulk row whose third column is named PINDEX supplies the index itself and
            ' overrides Groupset1 with the tree group; otherwise FindFreeIndex chooses one.
            If UCase(hromadne_rs.Fields(2).Name) = "PINDEX" Then
                zisti1 = hromadne_rs.Fields(2).Value
                frmNewPerson.Groupset1 = CShort(pomtext)
            Else
                zisti1 = FindFreeIndex(p)
            End If

        End If
        p.Close()
   

        Dim pName As String, pName2 As Object, pCode As String
        Dim pBirth, pNastup As DateTime
        Dim Dovolenka As Decimal
        Dim Groupset As Short
        Dim popis1 As String
        Dim popis2 As String
        Dim odtl1 As String
        Dim odtl2 As String
        Dim pouz1 As Boolean
        Dim pouz2 As Boolean
        Dim kodj As String
        Dim pracden, Sobota, Nedela As Boolean
        Dim obmedzenie As Byte
        Dim Kolonka(5) As String
        Dim Castdata(7) As Decimal

        pName = frmNewPerson.pName
        pName2 = frmNewPerson.pName2


        pCode = frmNewPerson.pCode
        pBirth = frmNewPerson.pBirth
        pNastup = frmNewPerson.pNastup
        Groupset = frmNewPerson.Groupget
        Dovolenka = frmNewPerson.Dovolenka
        ' Truncates toward zero to one decimal, e.g. 12.37 becomes Fix(123.7)/10 = 12.3.
        Dovolenka = Fix(Dovolenka * 10) / 10

        Kolonka(1) = frmNewPerson.Kolonka1
        Kolonka(2) = frmNewPerson.Kolonka2
        Kolonka(3) = frmNewPerson.Kolonka3
        Kolonka(4) = frmNewPerson.Kolonka4
        Kolonka(5) = frmNewPerson.Kolonka5
        kodj = frmNewPerson.kodj

        With frmNewPerson

            Castdata(0) = .rok
            Castdata(1) = .nlpvdni
            Castdata(2) = .nlpvhodin

            Castdata(3) = .RPpvdni
            Castdata(4) = .RPpvhodin

            Castdata(5) = .ZPDpvdni
            Castdata(6) = .ZPDpvhodin


            odtl1 = .odtl1
            pouz1 = .pouz1
            popis1 = .popis1
            odtl2 = .odtl2
            pouz2 = .pouz2
            popis2 = .popis2
            obmedzenie = .obmedzenie
            pracden = .pracden
            Sobota = .Sobota
            Nedela = .Nedela

        End With



   

        Dim zaciatok As Short

        '***************************

        If IsNothing(netestuj) Then
            ' Compares against the trimmed pName2, with single quotes doubled so that a name
            ' containing an apostrophe stays inside the SQL literal.
            pomrs = datadb.OpenRecordset("SELECT * FROM Persons WHERE State = 1  and TRIM(name)  ='" & Replace(Trim(pName2), "'", "''") & "'")
            If Not pomrs.EOF Then  '####role
                msgbox1("Pracovník s menom " & pName2 & " už existuje", MsgBoxStyle.OkOnly)
                Exit Function
            End If
        End If

        bol_newperson = True


        Dim meno As Object
        Dim pom As String
        meno = pName

        '12345678901234567890'
        pom = IIf(Len(pName) < 16, pName & Space(16 - Len(pName)), Strings.Left(pName, 16))
        ' pom is the name padded with spaces, or cut, to exactly 16 characters; "Novak" gets 11
        ' trailing spaces before convert. meno keeps the unconverted name for previest.
        pName = CStr(convert(pom))
        ' Bulk rows with their own PINDEX, and lentouch mode, skip the terminal entirely and go
        ' straight to the database write at q.
        If Not hromadne_rs Is Nothing Then
            If UCase(hromadne_rs.Fields(2).Name) = "PINDEX" Then
                GoTo q
            End If
        End If

        '   touch'
        If lentouch Then GoTo q
        ' From here to q, any runtime error lands in chyba3, which closes the port if it was open.
        On Error GoTo chyba3

        If zisti_hardwarkluc() <> heslo_hard Then
            msgbox1(neplatnyharkluc, MsgBoxStyle.OkOnly)
            Exit Function
        End If

        mscserial.portopen = True  'touch(obnovuje sa vo vlakne)
        ' A True result from VerifyOnLine aborts the function with the port left as it is.
        If VerifyOnLine() Then
            Exit Function


        End If

        '#######berie len 7 person bez crc   
        Dim pocet As Short
        ' pocet is the slot count per terminal bank and is the divisor of every bank and slot
        ' calculation below; in lentouch mode it is never used.
        Zisti_verziu(pocet)
        Dim pomdat As Object, pomzaciatok, pomkoniec As Short

        '####end
        pomdat = ComReceiv(3, Chr(23))
        ' Command 23 returns the bank count in element 2, so capacity is that times pocet; with 3
        ' banks and pocet 7, any index from 21 up goes to chyba1.
        If zisti1 >= pomdat(2) * pocet Then GoTo chyba1
        ' Index 17 with pocet 7 selects bank 17 \ 7 = 2 (command 22), then writes the 16-character
        ' name to slot 17 Mod 7 = 3 (command 14).
        pomdat = ComReceiv(2, Chr(22) & Chr(zisti1 \ pocet))
        pomdat = ComReceiv(2, Chr(14) & Chr(zisti1 Mod pocet) & pName)

        ' With databazaBIO the port is closed around Posli_nastav_code and reopened for the
        ' commands that follow; otherwise the code goes out as command 13.
        If databazaBIO Then
            mscserial.portopen = False
            Posli_nastav_code(zisti1, pouz1, odtl1, popis1, pouz2, odtl2, popis2)
            mscserial.portopen = True
        Else
            pomdat = ComReceiv(2, Chr(13) & Chr(zisti1 Mod pocet) & MakeCode(pCode))
        End If

        If obmedznia Then

            Dim pomcislo As Short

            ' The restriction byte is obmedzenie plus bit values 16 (workday), 32 (Saturday) and
            ' 64 (Sunday), e.g. 3 with workday and Sunday set gives 83. An obmedzenie of 0 sends 0
            ' whatever the flags.
            pomcislo = IIf(pracden, 16, 0)

            pomcislo = pomcislo + IIf(Sobota, 32, 0)
            pomcislo = pomcislo + IIf(Nedela, 64, 0)

            pomdat = ComReceiv(2, Chr(29) & Chr(zisti1 Mod pocet) & Chr(IIf(obmedzenie = 0, 0, obmedzenie + pomcislo)))

        End If

        pomdat = ComReceiv(3, Chr(21)) 'nastavenia na bio

        '*************
q:
        ' Columns follow the same fixed layout read from stary_Pindex above; text fields are cut
        ' to the column's Size so the update does not overflow.
        On Error GoTo chyba2
        PersonsRS.AddNew()
        PersonsRS.Fields(0).Value = Mid(pName2, 1, PersonsRS.Fields(0).Size)
        ' An empty code is stored as one space; the Kolonka values get a trailing space for the
        ' same reason, so no stored text is empty.
        PersonsRS.Fields(1).Value = IIf(Len(pCode) = 0, " ", pCode)


        PersonsRS.Fields(2).Value = pBirth
        PersonsRS.Fields(3).Value = pNastup

        PersonsRS.Fields(5).Value = Mid(Kolonka(1) & " ", 1, PersonsRS.Fields(5).Size)
        PersonsRS.Fields(6).Value = Mid(Kolonka(2) & " ", 1, PersonsRS.Fields(6).Size)
        PersonsRS.Fields(7).Value = Mid(Kolonka(3) & " ", 1, PersonsRS.Fields(7).Size)

        PersonsRS.Fields(13).Value = Mid(Kolonka(4) & " ", 1, PersonsRS.Fields(13).Size)
        PersonsRS.Fields(14).Value = Mid(Kolonka(5) & " ", 1, PersonsRS.Fields(14).Size)
        PersonsRS.Fields(8).Value = 0
        PersonsRS.Fields(9).Value = zisti1
        PersonsRS.Fields(10).Value = 1
        PersonsRS.Fields(11).Value = Dovolenka
        PersonsRS.Fields(12).Value = Groupset
        PersonsRS.Fields(15).Value = IIf(IsDBNull(kodj) Or Len(Trim(kodj)) = 0, " ", kodj)
        ' Column 16 is derived from the name as stored, after truncation, not from pName.
        PersonsRS.Fields(16).Value = convert1(CStr(PersonsRS.Fields(0).Value))

        PersonsRS.Fields(17).Value = Castdata(0)
        PersonsRS.Fields(18).Value = Castdata(1)
        PersonsRS.Fields(19).Value = Castdata(2)

        PersonsRS.Fields(20).Value = Castdata(3)
        PersonsRS.Fields(21).Value = Castdata(4)

        PersonsRS.Fields(22).Value = Castdata(5)
        PersonsRS.Fields(23).Value = Castdata(6)

        PersonsRS.Fields(24).Value = odtl1
        PersonsRS.Fields(25).Value = pouz1
        PersonsRS.Fields(26).Value = popis1

        PersonsRS.Fields(27).Value = odtl2
        PersonsRS.Fields(28).Value = pouz2
        PersonsRS.Fields(29).Value = popis2
        PersonsRS.Fields(30).Value = obmedzenie
        PersonsRS.Fields(31).Value = pracden
        PersonsRS.Fields(32).Value = Sobota
        PersonsRS.Fields(33).Value = Nedela


        PersonsRS.Update()
        posledna_zmena()
        PersonsRS.Close()
        ' A new person gets default settings for the whole date range. A re-created person has its
        ' peciatky and Settings rows moved from the old index to zisti1, and only then is the old
        ' persons row deleted, so nothing is orphaned in between.
        If IsNothing(stary_Pindex) Then
            default_settings(zisti1, "1.1.1900", "1.1.2999")
        Else
            datadb.Execute("update peciatky set pindex=" & zisti1 & " where pindex=" & stary_Pindex.Fields("pindex").Value)
            datadb.Execute("update Settings set pindex=" & zisti1 & " where pindex=" & stary_Pindex.Fields("pindex").Value)
            datadb.Execute("delete from persons where pindex=" & stary_Pindex.Fields("pindex").Value)
        End If

        synchronizujtouchpersons()

        ' Despite its name, chyba is the success exit; bulk rows with PINDEX jump there after
        ' saving, without further terminal commands.
        If Not hromadne_rs Is Nothing Then
            If UCase(hromadne_rs.Fields(2).Name) = "PINDEX" Then
                GoTo chyba
            End If
        End If

        If lentouch Then GoTo koniec
        ' The bank holding the new index spans [pomzaciatok, pomkoniec). For index 17 and pocet 7
        ' that is 14 to 20, and the query lists its active persons.
        pomzaciatok = (zisti1 \ pocet) * pocet
        pomkoniec = pomzaciatok + pocet
        p = datadb.OpenRecordset("SELECT * FROM Persons WHERE State = 1 AND PIndex >= " & pomzaciatok & " AND PIndex < " & pomkoniec & " ORDER BY PIndex", dao.RecordsetTypeEnum.dbOpenSnapshot)

        If Not p.BOF Then
            p.MoveLast()
            ' Sends command 20 with the highest used slot in the bank plus one, e.g. 6 when the
            ' last index is 19; an empty bank sends 0.
            zaciatok = p.Fields(9).Value Mod pocet + 1
        Else
            zaciatok = 0
        End If
        pomdat = ComReceiv(2, Chr(20) & Chr(zaciatok))
        p.Close()

        FileDirty = True
        mscserial.portopen = False

koniec:
        previest = meno

' Reached by fall-through on success, and directly for bulk rows with PINDEX; it marks success and
' picks the follow-up step.
chyba:

        me1 = 1
        NewPerson = True

        If hromadne_rs Is Nothing Then
            If IsNothing(stary_Pindex) Then
                ' A brand-new interactive person goes straight to frmNastav with nastav_pindex
                ' pointing at the new index.
                nastav_pindex = zisti1
                frmNastav.frmNastav_Load()
                frmNastav.ShowDialog()
            Else

                SDatabase = 2
                ShowGroups()
                Call TreeView1_AfterSelect(TreeView1, Nothing)

                ' After the groups and tree are reloaded, the grid row with the same name
                ' (case-insensitive) is selected; setting i to Rows ends the loop at the first
                ' match.
                For i = 0 To dbgPersons.Rows - 1
                    If UCase(pName2) = UCase(dbgPersons.TextArray(i * dbgPersons.Cols + 0)) Then
                        dbgPersons.Row = i
                        dbgPersons.ColSel = dbgPersons.Cols - 1
                        i = dbgPersons.Rows
                    End If
                Next


            End If


        End If

        ' previest is cleared once the follow-up step has used it.
        previest = ""
        '#########

        Exit Function

' Reached when the PersonsRS write fails after the terminal may already have the person; it closes
' the port and reports the error.
chyba2:
        If mscserial.portopen Then mscserial.portopen = False
        msgbox1(TEXT22, MsgBoxStyle.Critical, Text1)


        Exit Function
chyba3:
        ' Closes the port if the error came after it was opened. Port number 100 is displayed as
        ' " ServerCommport ".
        If mscserial.portopen Then mscserial.portopen = False
        msgbox1(TEXT23 & IIf(mscserial.CommPort = 100, " ServerCommport ", mscserial.CommPort) & TEXT18, MsgBoxStyle.Critical, Text1)
        Exit Function
' Reports terminal capacity as bank count times pocet, the same value used in the check above.
chyba1:

        If mscserial.portopen Then mscserial.portopen = False
        msgbox1("Dochádzkomer je pre " & pomdat(2) * pocet & " zamestnancov", MsgBoxStyle.Critical, Text1)

        Exit Function
    End Function
End Class
