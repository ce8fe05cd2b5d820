Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.VisualBasic.Compatibility
Imports AxMSFlexGridLib
Imports Scripting

Partial Module Modulespol

    ''' <summary>
    ''' One FileSystemObject is created when the module is first used and shared by every caller.
    ''' </summary>
    Public FSys As Scripting.FileSystemObject = New Scripting.FileSystemObjectClass()

    Public typy1(32) As String
    Public rsaq(150) As String

    Public recentfiles(3) As String

    Public default_Font As String = ""

    ''' <summary>
    ''' A fixed-length string always holds exactly 20 characters: shorter text is padded with spaces
    ''' and longer text is cut off.
    ''' </summary>
    Public VP36 As New VB6.FixedLengthString(20)

    Public propravy(5) As Boolean
    Public pouz(5) As String
    Public nazstlpc(33) As String

    Public tabodchod(38) As String
    Public tabsum(47) As String

    ''' <summary>
    ''' Element 0 of each of these five arrays carries the count pocet, which nulujTSX uses to size
    ''' the matching per-type totals.
    ''' </summary>
    Public typodchodovSC(1) As dovododchodu
    Public typodchodovPV(1) As dovododchodu
    Public typodchodovNPV(1) As dovododchodu
    Public typodchodovPrestavka(1) As dovododchodu
    Public typodchodovPracovne(1) As dovododchodu

    ''' <summary>
    ''' The upper bound 61 leaves room for index 56, the highest slot nacitaj_pamkody fills.
    ''' </summary>
    Public pamkody(61) As String
    Public frmzobrazsumar(20) As Short
    Public frmzobrazsumar2(25) As Short

    Public SumarizeCerp_dats(32) As Decimal

    Public pozicia_rows(100) As Short

    Public ViewCell(8) As Boolean

    ''' <summary>
    ''' 900 flags, indexed 0 to 899.
    ''' </summary>
    Public PecChanged(899) As Boolean



    ''' <summary>
    ''' Reads the next row of the recordset it is given, so the caller must position rs first. The
    ''' row's field 0 goes through zakoduj and is converted to a date. Returns 1 when DateDiff1 from
    ''' that date to today is zero or less. When DateDiff1, measured from one month before that date
    ''' to today, is also positive, it shows frmlicencia with the date before returning. In every
    ''' other case control reaches chyba, which shows the message and returns 0.
    ''' </summary>
    Public Function zisti_druhe_cislo(ByRef rs As DAO.Recordset) As Short
        Dim den_prev As Date
        On Error GoTo chyba

        rs.MoveNext()
        den_prev = zakoduj(CStr(rs.Fields(0).Value))

        Dim datum_kontroly As Date ' ak je tento datum vacsi alebo rovny sa vola refresh kontroly
        'datum na kontrolu vyprsania
        datum_kontroly = den_prev

        ' When this test fails, no Return is reached, so execution runs on into the chyba block
        ' below.
        If DateDiff1(VB.DateInterval.Day, datum_kontroly, VB.DateAndTime.Today) <= 0 Then 'dátum nie je väčší ako aktuálny dátum
            If DateDiff1(VB.DateInterval.Day, DateAdd(DateInterval.Month, -1, datum_kontroly), VB.DateAndTime.Today) > 0 Then
                frmlicencia.label_text = "Licencia vám končí " + CStr(den_prev)
                frmlicencia.ShowDialog()
            End If

            Return 1
        End If


' Reached both by a runtime error (no next row, or decoded text that is not a date) and by falling
' through from the date test.
chyba:
        msgbox1("Neoprávnená licencia" & Chr(13) & "Kópia tohoto programu vo vašom počítači je používaná neoprávnene. Ak si chcete program zlegalizovať, nakontaktujte sa na výrobcu tohoto programu. Ak nie, odinštalujte program z počítača. ", MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, "")
        Return 0

    End Function

    ''' <summary>
    ''' Moves to the next row and returns its decoded field 0 as a number. Option Strict is off, so
    ''' the decoded string is converted to Short implicitly. Text that does not convert, or a
    ''' missing row, ends at chyba and yields 100.
    ''' </summary>
    Public Function zisti_tretie_cislo(ByRef rs As DAO.Recordset) As Short
        Dim cislo As Short
        On Error GoTo chyba

        rs.MoveNext()

        cislo = zakoduj(CStr(rs.Fields(0).Value))
        Return cislo

chyba:
        Return 100
    End Function
    ''' <summary>
    ''' Puts a TSx back to all-zero totals. The per-type arrays are recreated with upper bound
    ''' pocet+1 from the current typodchod* counts, so call this again after those counts change.
    ''' Example: typodchodovSC(0).pocet = 3 gives jednotlive_SC indexes 0 to 4, and the loop clears
    ''' 1 to 4.
    ''' </summary>
    Public Sub nulujTSX(ByRef tsx1 As TSx)
        Dim i As Short

        tsx1.smena1 = 0
        tsx1.Smena2 = 0
        tsx1.Smena3 = 0
        tsx1.PS = 0
        tsx1.RD = 0
        tsx1.PN = 0
        tsx1.OCR = 0
        tsx1.NV = 0
        tsx1.NVO = 0
        tsx1.NVN = 0
        tsx1.SC = 0
        tsx1.NC = 0
        tsx1.IN_Renamed = 0
        tsx1.NL = 0
        tsx1.Sum = 0
        tsx1.HVRS = 0
        tsx1.PPO = 0
        tsx1.PNO = 0
        tsx1.PNA = 0
        tsx1.PSO = 0
        tsx1.PNE = 0
        tsx1.PSV = 0
        tsx1.prddpp = 0
        tsx1.MD = 0
        tsx1.pohotovost = 0
        'cast pracovneho casu
        'pracovny cas
        tsx1.PN2 = 0
        tsx1.prncpo = 0
        tsx1.prncno = 0
        tsx1.prncso = 0
        tsx1.prncne = 0
        tsx1.prncsv = 0
        tsx1.prncddpp = 0
        tsx1.nlmd = 0
        tsx1.nlpv = 0
        tsx1.nlnpv = 0
        tsx1.rppv = 0
        tsx1.rpnpv = 0
        tsx1.zpdpv = 0
        tsx1.zpdnpv = 0
        tsx1.pn3 = 0
        tsx1.Pohotovostdoma = 0

        ' ReDim without Preserve makes a new array, so values from earlier use of the same TSx are
        ' dropped.
        ReDim tsx1.jednotlive_SC(typodchodovSC(0).pocet + 1)
        For i = 1 To typodchodovSC(0).pocet + 1
            tsx1.jednotlive_SC(i) = 0
        Next i


        ReDim tsx1.jednotlive_Pracovne(typodchodovPracovne(0).pocet + 1)
        For i = 1 To typodchodovPracovne(0).pocet + 1
            tsx1.jednotlive_Pracovne(i) = 0
        Next i

        ReDim tsx1.jednotlive_PV(typodchodovPV(0).pocet + 1)
        For i = 1 To typodchodovPV(0).pocet + 1
            tsx1.jednotlive_PV(i) = 0
        Next i

        ReDim tsx1.jednotlive_NPV(typodchodovNPV(0).pocet + 1)
        For i = 1 To typodchodovNPV(0).pocet + 1
            tsx1.jednotlive_NPV(i) = 0
        Next i

        ReDim tsx1.jednotlive_Prestavka(typodchodovPrestavka(0).pocet + 1)
        For i = 1 To typodchodovPrestavka(0).pocet + 1
            tsx1.jednotlive_Prestavka(i) = 0
        Next i

        tsx1.pocet_zak = 0
        ' Zaknaz and Zakcas shrink to a single element, matching pocet_zak = 0.
        ReDim tsx1.Zaknaz(0)
        ReDim tsx1.Zakcas(0)
        tsx1.pracovne = 0
        ' This also clears the module-level hod_cez_sob, not only the structure passed in.
        hod_cez_sob = 0

    End Sub
    ''' <summary>
    ''' Opens the subkey under HKEY_LOCAL_MACHINE read-only and returns the named value as text. A
    ''' missing key makes Registry Nothing, so the call fails and the handler returns an empty
    ''' string. A missing value gives Nothing, and CStr turns it into an empty string.
    ''' </summary>
    Public Function RegGetValue_LocalMachine(ByVal SubKey As String, ByVal Value As String) As String
        Dim ValueString As String = ""
        Dim Registry As Microsoft.Win32.RegistryKey

        'In case of error
        On Error GoTo GetValue_Error

        Registry = My.Computer.Registry.LocalMachine.OpenSubKey(SubKey, False)
        Return CStr(Registry.GetValue(Value))

GetValue_Error:
        Return ValueString

    End Function
    ''' <summary>
    ''' Reads through the Win32 registry API. MainKey must fall in the range of the predefined root
    ''' handles, or the result stays empty. Any failed open or query returns an empty string.
    ''' </summary>
    Public Function RegGetValue(ByRef MainKey As Integer, ByRef SubKey As String, ByRef Value As String) As String
        'Returns "" if fails
        Dim hKey As Integer
        Dim Lenght As Integer
        Dim ValueString As String = ""
        Dim ValueLong As Integer
        Dim LongResult As Integer
        Dim ValueType As Integer

        RegGetValue = ""
        If MainKey >= HKEY_CLASSES_ROOT And MainKey <= &H80000006 Then 'Checks if MainKey holds a valid value
            LongResult = RegOpenKeyExA(MainKey, SubKey, 0, KEY_READ, hKey) 'Then opens thru the specified key
            If LongResult <> ERROR_SUCCESS Then 'If it fail, return ""
                RegGetValue = ""
            Else
                ' On input Lenght is the buffer size, and on return the API has put the number of
                ' bytes written in it, including the terminating null.
                Lenght = 255 'Dim String to the appropiate size
                ValueString = Space(Lenght)
                LongResult = RegQueryValueExA(hKey, Value, 0, ValueType, ValueString, Lenght) 'Then query the value

                If LongResult <> ERROR_SUCCESS Then 'If it fails return ""
                    RegGetValue = ""
                ElseIf ValueType = REG_DWORD Then 'It contains a DWORD, convert it

                    ' A DWORD is read a second time straight into an Integer and returned as
                    ' decimal text.
                    LongResult = RegQueryValueEx(hKey, Value, 0, ValueType, ValueLong, REG_DWORD)
                    If LongResult = ERROR_SUCCESS Then RegGetValue = CStr(ValueLong)

                Else 'If not, it is a REG_SZ
                    ' Lenght counts the terminator, so dropping one character removes the null.
                    RegGetValue = Left(ValueString, Lenght - 1)
                End If

                ' The key is closed only on this branch, where the open succeeded.
                LongResult = RegCloseKey(hKey) 'Finally close the registry key

            End If
        End If

    End Function
    ''' <summary>
    ''' Returns True and fills KeyVal when the open and the query both succeed. It returns False
    ''' with KeyVal empty otherwise. Only REG_SZ and REG_DWORD change KeyVal; for any other type it
    ''' is left as passed in, yet the result is still True.
    ''' </summary>
    Public Function GetKeyValue(ByRef KeyRoot As Integer, ByRef KeyName As String, ByRef SubKeyRef As String, ByRef KeyVal As String) As Boolean
        ' there are 3 basic structures of registry keys:
        ' Value (eg: ExeFile)= s (eg: "Executable File")
        ' Value (eg: HKEY_CLASSES_ROOT\CAB File)= ms Cabinet file
        ' I will only be covering the case of retrieving String Values (Regsz)

        Dim retInt As Integer
        Dim hKey As Integer
        Dim i As Integer

        ' Open subkey
        retInt = RegOpenKeyEx(KeyRoot, KeyName, 0, 131135, hKey)

        If retInt = 0 Then ' Continue on success, else bail out with a null string value

            ' get ready for the next Windows call
            ' WM_USER is the allocated size
            Dim tmpVal As New String(Chr(0), WM_USER)
            Dim KeyValType As Integer
            Dim tmpValSize As Integer

            'The first step read the query value
            tmpValSize = WM_USER

            retInt = RegQueryValueEx(hKey, SubKeyRef, 0, KeyValType, tmpVal, tmpValSize) ' get/create Key value

            ' --- begin Error checking and string manipulation 

            If retInt = 0 Then ' Successfull call to the dll API
                ' tmpValSize now holds the returned length, so the character at that position is
                ' the last one written.
                If Asc(Mid(tmpVal, tmpValSize, 1)) = 0 Then ' value returned has to allow for NULL terminated C strings
                    tmpVal = Left(tmpVal, tmpValSize - 1) ' Null found, extract from string
                Else
                    tmpVal = Left(tmpVal, tmpValSize) ' if no NULL found use entire string
                End If

                ' --- End Error checking and string manipulating

                'This two Select Case are used because is possible create registry
                'values with REG_DWORD, REG_BINARY and others types values.

                Select Case KeyValType
                    Case REG_SZ
                        ' String data 
                        KeyVal = tmpVal
                    Case REG_DWORD
                        ' Double Work data convert to String
                        For i = Len(tmpVal) To 1 Step -1
                            KeyVal = KeyVal + Hex(Asc(Mid(tmpVal, i, 1)))
                        Next
                        KeyVal = VB6.Format("&h" + KeyVal)
                End Select
                GetKeyValue = True
                retInt = RegCloseKey(hKey)

                Exit Function
            End If
        End If

        KeyVal = ""
        GetKeyValue = False
        retInt = RegCloseKey(hKey)

    End Function
    Public Function getcomputername() As String
        Dim strname As String = ""
        Dim retval As String

        On Error GoTo computernameasdefault
        ' The key and value names come from the g1REGKEYSYSINFO and g1REGVALSYSINFO constants.
        ' strname receives the text through GetKeyValue's ByRef KeyVal.
        retval = GetKeyValue(HKEY_LOCAL_MACHINE, g1REGKEYSYSINFO, g1REGVALSYSINFO, strname)
        GoTo strName1
computernameasdefault:
        retval = "default"
        Exit Function
strName1:
        getcomputername = CStr(strname)
        ' An empty name becomes a single space.
        If getcomputername = "" Then getcomputername = " "
    End Function
    ''' <summary>
    ''' XORs each character of s2 with the character at the same position in a fixed 16-character
    ''' key, restarting the key at every 16-character block. XOR undoes itself, so
    ''' zakoduj(zakoduj(t)) = t, and one function both encodes and decodes. Example: a 20-character
    ''' input runs blocks i = 0 (characters 1 to 16) and i = 1 (characters 17 to 20, against key
    ''' characters 1 to 4).
    ''' </summary>
    Public Function zakoduj(ByVal s2 As String) As String
        'zakoduje bud slovo alebo cislo
        Dim p, i As Short
        Dim p1 As String
        Dim x As String
        Dim s As String
        s = "-p" + Chr(5) + Chr(245) + " X" + Chr(225) + "-" + Chr(145) + Chr(245) + Chr(14) + Chr(247) + Chr(24) + "N" + Chr(147) + "s"
        x = ""
        For i = 0 To (Len(s2) \ 16)
            p1 = Mid(s2, i * 16 + 1, 16)
            For p = 1 To Len(p1)
                'menit sa to nesmie inak sa to bude medzi dvoma assembly
                x = x & Chr(Asc(Mid(s, p, 1)) Xor Asc(Mid(p1, p, 1)))
            Next
        Next

        zakoduj = x
    End Function
    ''' <summary>
    ''' Every write in this module calls this to record the time of the last database change.
    ''' </summary>
    Public Sub posledna_zmena()
        posledna_zmen_date = VB.DateAndTime.Now
    End Sub
    ''' <summary>
    ''' Finds the position of the database property fff and keeps it in prop_cis. If fff is absent,
    ''' dopln_chybajuce runs and the search is repeated. prop_cis stays -1 when the second search
    ''' fails too. kontrola_otvorenia indexes Properties with prop_cis, so this must run before it.
    ''' </summary>
    Public Sub nasjdi_prop()
        Dim i As Short
        prop_cis = -1

        For i = 0 To datadb.Properties.Count - 1
            If datadb.Properties(i).Name = "fff" Then
                prop_cis = i
                Exit For
            End If
        Next
        If prop_cis = -1 Then
            dopln_chybajuce()
            For i = 0 To datadb.Properties.Count - 1
                If datadb.Properties(i).Name = "fff" Then
                    prop_cis = i
                    Exit For
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Checks this computer against the encoded names in table nast. When property fff holds a row
    ''' number N, rows 1 to N-1 are skipped, and the result is True unless row N decodes to this
    ''' computer's name; meno receives the decoded name. When fff is 0, the rows are scanned: the
    ''' first blank row is claimed by writing this computer's encoded name, and a row already
    ''' holding that name is accepted. Both cases return False with nepovol True. If neither is
    ''' found, nepovol becomes False and the result True.
    ''' </summary>
    Public Function kontrola_otvorenia(ByRef meno As String, ByRef nepovol As Boolean) As Object
        'A je prvy zaznam na B je posledny zaznam na 0 je okamžity
        Dim i As Short

        Dim ci_prepisovat As Boolean
        Dim ide_user As Object
        Dim vyvolat_updat As Object
        Dim druha_vert As Object
        Dim rs As DAO.Recordset

        ci_prepisovat = False
        ide_user = False
        vyvolat_updat = False
        nepovol = True
        druha_vert = False
        rs = datadb.OpenRecordset("Select * from nast")


        ' Moving N-1 times from the first row lands on row N, so N counts rows from 1.
        If datadb.Properties(prop_cis).Value <> 0 Then
            ' v indexe pre porovnavanie racunam z nejakeho starsiho aby som mohol porovnat ci je to ten isty


            For i = 1 To datadb.Properties(prop_cis).Value - 1
                rs.MoveNext()
            Next
            'nutno aby to zapisalo nie je vymazane

            meno = zakoduj(CStr(rs.Fields(0).Value))

            ide_user = True
            vyvolat_updat = True


            If meno = getcomputername() Then
                ide_user = False
                vyvolat_updat = False
            End If
            rs.Close()
        Else
            i = 1
            ' i keeps the 1-based number of the current row, matching the numbering used for fff
            ' above.
            Do While Not rs.EOF  'End of file is true when he is at the end of file
                If Trim(rs.Fields(0).Value) = "" Then
                    rs.Edit()
                    rs.Fields(0).Value = zakoduj(getcomputername())
                    rs.Update()
                    posledna_zmena()
                    druha_vert = True
                    If ci_prepisovat = True Then
                        datadb.Properties(prop_cis).Value = i
                    End If

                    datadb.Properties.Refresh()

                    GoTo zatvor

                End If
                ' The comparison is made on encoded text, matching how the name is written in the
                ' branch above.
                If rs.Fields(0).Value = zakoduj(getcomputername()) Then
                    If ci_prepisovat = True Then
                        datadb.Properties(prop_cis).Value = i
                    End If
                    datadb.Properties.Refresh()
                    GoTo zatvor
                End If
                rs.MoveNext()
                i = i + 1
            Loop
            If datadb.Properties(prop_cis).Value = 0 Then
                nepovol = False
                ide_user = True
                GoTo koniec
            End If
            nepovol = False
zatvor:
            rs.Close()
        End If

koniec:
        kontrola_otvorenia = ide_user
    End Function
    ''' <summary>
    ''' Returns True when den's month and day match any row in Sviatky or ddpd, ignoring the year,
    ''' so a stored date recurs every year. Example: den 24.12. of any year matches a stored
    ''' 24.12.1999. A match in ddpd also sets the module flag zisti_ci_je_ddpp, which is reset on
    ''' entry. Every row of both tables is read, with no early exit.
    ''' </summary>
    Public Function zisti_ci_je_sviatok(ByVal den As Date) As Boolean
        Dim rs As DAO.Recordset
        Dim vysledok As Boolean

        vysledok = False
        zisti_ci_je_ddpp = False
        rs = datadb.OpenRecordset("SELECT * FROM Sviatky ORDER BY Datum")


        If Not rs.EOF Then

            rs.MoveFirst()
            Do While Not rs.EOF
                ' The mm.dd. format reduces each date to month and day only.
                If VB6.Format(rs.Fields(0), "mm.dd.") = VB6.Format(den, "mm.dd.") Then
                    vysledok = True
                End If
                rs.MoveNext()
            Loop
        End If

        rs.Close()
        rs = datadb.OpenRecordset("SELECT * FROM ddpd ORDER BY den")

        If rs.EOF = False Then

            rs.MoveFirst()
            Do While Not rs.EOF
                If VB6.Format(rs.Fields(0), "mm.dd.") = VB6.Format(den, "mm.dd.") Then
                    vysledok = True
                    zisti_ci_je_ddpp = True

                End If
                rs.MoveNext()
            Loop

        End If

        rs.Close()

        zisti_ci_je_sviatok = vysledok
    End Function
    ''' <summary>
    ''' Creates table hesla with one initial user whose password is stored through zakoduj, and
    ''' copies that user into the in-memory frmheslo arrays as entry 0. Then it creates table
    ''' pristup with one row holding the ghu registry setting. Any error leaves the sub silently at
    ''' chyba, skipping the remaining steps.
    ''' </summary>
    Public Sub vytvordatabazu()
        Dim tdf As DAO.TableDef
        On Error GoTo chyba
        Dim rs As DAO.Recordset

        tdf = datadb.CreateTableDef("hesla")
        tdf.Fields.Append(tdf.CreateField("meno", DAO.DataTypeEnum.dbText, 50))

        tdf.Fields.Append(tdf.CreateField("heslo", DAO.DataTypeEnum.dbText, 50))

        tdf.Fields.Append(tdf.CreateField("zmeny", DAO.DataTypeEnum.dbBoolean))
        tdf.Fields.Append(tdf.CreateField("oddelenie", DAO.DataTypeEnum.dbMemo, 500))
        tdf.Fields.Append(tdf.CreateField("spatny", DAO.DataTypeEnum.dbBoolean))
        tdf.Fields.Append(tdf.CreateField("doplnanie", DAO.DataTypeEnum.dbBoolean))
        tdf.Fields.Append(tdf.CreateField("aktualizuj", DAO.DataTypeEnum.dbBoolean))

        datadb.TableDefs.Append(tdf)


        rs = datadb.OpenRecordset("Select * from hesla")
        rs.AddNew()
        rs.Fields(0).Value = "OBTAVIO"
        rs.Fields(1).Value = zakoduj("OBTAVIO")
        rs.Fields(2).Value = True
        rs.Fields(3).Value = New String("1", 500)
        rs.Fields(4).Value = True
        rs.Fields(5).Value = False
        rs.Fields(6).Value = False

        rs.Update()
        posledna_zmena()
        frmheslohesla(0) = "OBTAVIO"
        frmheslomena(0) = "OBTAVIO"
        frmheslozmeny(0) = True
        frmhesloodd(0) = New String(Chr(1), 500)
        frmheslospatny(0) = True
        frmheslodopln(0) = False
        frmhesloakt(0) = False
        frmheslopocet = 0

        tdf = datadb.CreateTableDef("pristup")
        tdf.Fields.Append(tdf.CreateField("cislo", DAO.DataTypeEnum.dbText, 50))

        datadb.TableDefs.Append(tdf)
        rs = datadb.OpenRecordset("Select * from pristup", DAO.RecordsetTypeEnum.dbOpenDynaset)

        rs.AddNew()
        rs.Fields(0).Value = VB.GetSetting(REG_APP_NAME_, "Properties", "ghu", "")

        rs.Update()
        posledna_zmena()
        rs.Close()

        FileDirty = True
        Exit Sub

chyba:
    End Sub
    ''' <summary>
    ''' Finds hesla and adds the columns that older files lack, judging only by column count. A
    ''' three-column table gets oddelenie and spatny here, and then doplnanie and aktualizuj in the
    ''' next block, because its count has by then reached five. If hesla is missing, the scan
    ''' reaches i = Count, TableDefs(i) raises an error, and chyba builds the whole table through
    ''' vytvordatabazu.
    ''' </summary>
    Public Sub pridajdatabazuhesiel()
        On Error GoTo chyba
        Dim i As Short
        Dim rs As DAO.Recordset
        i = 0
        Do While datadb.TableDefs(i).Name <> "hesla" And i <= datadb.TableDefs.Count
            i = i + 1
        Loop

        If datadb.TableDefs(i).Name = "hesla" And datadb.TableDefs(i).Fields.Count <= 4 Then

            ' FileDirty serves here as a marker for whether oddelenie was added in this pass. Only
            ' then are all rows given the 500-character access string.
            FileDirty = False
            If datadb.TableDefs(i).Fields.Count <= 3 Then
                datadb.TableDefs(i).Fields.Append(datadb.TableDefs(i).CreateField("oddelenie", DAO.DataTypeEnum.dbMemo, 500))
                FileDirty = True
            End If
            datadb.TableDefs(i).Fields.Append(datadb.TableDefs(i).CreateField("spatny", DAO.DataTypeEnum.dbBoolean))
            rs = datadb.OpenRecordset("Select meno,heslo,zmeny,oddelenie,spatny from hesla")
            Do While rs.EOF = False
                rs.Edit()
                If FileDirty = True Then
                    rs.Fields(3).Value = New String("1", 500)
                End If
                rs.Fields(4).Value = True
                rs.Update()
                posledna_zmena()
                rs.MoveNext()
            Loop
            rs.Close()
            FileDirty = True
        End If
        ' Existing users get doplnanie and aktualizuj set to False.
        If datadb.TableDefs(i).Name = "hesla" And datadb.TableDefs(i).Fields.Count <= 5 Then
            datadb.TableDefs(i).Fields.Append(datadb.TableDefs(i).CreateField("doplnanie", DAO.DataTypeEnum.dbBoolean))
            datadb.TableDefs(i).Fields.Append(datadb.TableDefs(i).CreateField("aktualizuj", DAO.DataTypeEnum.dbBoolean))
            rs = datadb.OpenRecordset("Select meno,heslo,zmeny,oddelenie,spatny,doplnanie,aktualizuj from hesla")
            Do While rs.EOF = False
                rs.Edit()
                rs.Fields(5).Value = False
                rs.Fields(6).Value = False
                rs.Update()
                posledna_zmena()
                rs.MoveNext()
            Loop
            rs.Close()
            FileDirty = True

        End If
        Exit Sub
chyba:
        vytvordatabazu()
        FileDirty = True

    End Sub

    ''' <summary>
    ''' Reads the user count pocet and the zmenit flag from database properties. zmenit equal to 1
    ''' means pouzzmena is True. When reading fails, the defaults 0 and True are used and both
    ''' properties are appended.
    ''' </summary>
    Public Sub nacitpouz()

        On Error GoTo chyba

        pouzpoc = datadb.Properties("pocet").Value
        If datadb.Properties("zmenit").Value = 1 Then
            pouzzmena = True
        Else
            pouzzmena = False
        End If
        Exit Sub

chyba:
        pouzpoc = 0
        pouzzmena = True
        datadb.Properties.Append(datadb.CreateProperty("pocet", DAO.DataTypeEnum.dbInteger, 0))
        datadb.Properties.Append(datadb.CreateProperty("zmenit", DAO.DataTypeEnum.dbInteger, 1))
    End Sub
    ''' <summary>
    ''' Reads the lentouch property. If the read fails, the property is created as False.
    ''' </summary>
    Public Sub nacitlentouch()
        On Error GoTo chyba
        lentouch = CBool(datadb.Properties("lentouch").Value)
        Exit Sub
chyba:
        lentouch = False
        datadb.Properties.Append(datadb.CreateProperty("lentouch", DAO.DataTypeEnum.dbBoolean, False))
    End Sub
    ''' <summary>
    ''' Lays out the summary grid header. Column positions shift with zobrazpamkod and
    ''' frmzobrazsumar(7), so later widths and titles can overwrite earlier ones. Example: with both
    ''' 0, column 0 ends at width 2570 with title frmmain_Sumar_4, column 1 at 1070 with
    ''' frmmain_Sumar_5, column 2 at 1070 with frmmain_Sumar_6, and columns 3 to 5 stay hidden. With
    ''' both 1, five columns show: widths 800, 2570, 870, 1070 and 1070.
    ''' </summary>
    Public Sub dbgSumarView()
        Dim frmMSFlexGridLoc As AxMSFlexGridLib.AxMSFlexGrid = Nothing
        GetSummaryGrid(frmMSFlexGridLoc)

        With frmMSFlexGridLoc
            .Cols = 6
            .Row = 0
            .set_ColAlignment(0, 1)
            .set_ColAlignment(1, 1)
            .set_ColAlignment(2, 1)
            .set_ColAlignment(3, 1)
            .set_ColAlignment(4, 1)
            .set_ColAlignment(5, 1)
            .set_ColWidth(3, 0)
            .set_ColWidth(4, 0)

            .set_ColWidth(0, 800)
            .set_ColWidth(0 + zobrazpamkod, 2570)

            .set_ColWidth(1 + zobrazpamkod, 870)
            .set_ColWidth(1 + zobrazpamkod + frmzobrazsumar(7), 1070)
            .set_ColWidth(2 + zobrazpamkod + frmzobrazsumar(7), 1070)
            .set_ColWidth(5, 0)
            .Col = 0
            .Text = frmmain_Sumar_3
            .Col = 0 + zobrazpamkod
            .Text = frmmain_Sumar_4
            .Col = 1 + zobrazpamkod
            .Text = frmzobrazsumcapcheck2
            .Col = 1 + zobrazpamkod + frmzobrazsumar(7)
            .Text = frmmain_Sumar_5
            .Col = 2 + zobrazpamkod + frmzobrazsumar(7)
            .Text = frmmain_Sumar_6
            ' The grid is left on row 1, the first data row.
            .Row = 1

        End With
    End Sub
End Module
