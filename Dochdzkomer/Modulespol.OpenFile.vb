' Opens a password-protected DAO database file and leaves it open in the shared datadb, with the
' module state set for it: rights in propravy, login state in stav11 and frmhesloktory, and
' FileName and FileDirty. OpenFile first rejects the open when kontrola_otvorenia reports it
' already open without pr_pc, and compacts the file to the 0x0409 sort order when it does not have
' it yet. It then reopens the file, reads or rebuilds the positional rows of the pristup table and
' runs the login. After that it appends missing fields to several tables according to their field
' counts, rewrites the hesla department string, calls the other table loaders, and ends with a
' one-time settings pass and a backup. Errors go to err_, which reports the file, closes the
' database if this function holds it and calls vrat; errors while the L4 handler is active go to
' L4, which builds a fresh pristup table and resumes at L3.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Compatibility
Imports System.ComponentModel
Imports System

Partial Module Modulespol
    ''' <summary>
    ''' The result is set True near the end of the normal path and also in L4; err_ does not change
    ''' it. Passing bez_hesla as True keeps the login prompt from opening even when the file asks
    ''' for a password. It is ByRef, so the caller's variable is passed in directly.
    ''' </summary>
    Function OpenFile(ByRef Fname As String, Optional ByRef bez_hesla As Boolean = False) As Boolean
        Dim spravhodnota As Boolean
        Dim databperf As DAO.Database
        Dim firm_OpenFile As Object
        Dim otvorene As Boolean
        Dim DAOTabuka As DAO.Recordset
        Dim hl_Fname As String
        Dim pridajhlavnedb As DAO.TableDef
        Dim rc As Short
        Dim rp As Short
        Dim nv_hd As Short
        Dim rs2, rs3, rs6 As DAO.Recordset
        Dim rs7 As DAO.Recordset
        Dim stav_tlacidla As Object
        Dim prve_otvorenie As Object
        Dim befkopiDochdoSYS As Object
        Dim skte() As Short
        Dim prve As Boolean = True
        databperf = Nothing
        firm_OpenFile = True
        ' iba_na_citanie starts True here, so the open guarded by Not iba_na_citanie below runs
        ' only if something in between has cleared it.
        iba_na_citanie = True
        stav_tlacidla = ComctlLib.ValueConstants.tbrPressed
        ' The work state set here is cleared with an empty string at the normal end, in L4 and in
        ' err_.
        SetWorkState(Text7)
        On Error GoTo err_

        Dim pr_pc As Boolean
        Dim token As String = ""

        Dim KKompact As Object
        Dim Array_old As Short
        Dim Array_NewL, Array_NewP, pocet_odd, poz As Short
        Dim prekontruj As Boolean = False
        Dim db_otvorena As Boolean = False
        FileNew = False
        FileDirty = False
        ' FileName takes the requested path now and is set again at both successful ends.
        FileName = Fname

        ' A path that does not exist goes straight to err_ while db_otvorena is still False, so
        ' err_ closes nothing.
        If Not FSys.FileExists(Fname) Then GoTo err_

        otvor_orgin8lne(Fname)
        'pridaj tabulku zmien
        If IsNothing(bez_hesla) Then bez_hesla = False
        ' The change counter is zeroed, and the five change arrays are redimensioned without
        ' Preserve, so each holds two empty slots (indexes 0 and 1) for this file.
        zmenavtabulke_1 = 0
        ReDim Zmenavtabulke_1_0(1)
        ReDim Zmenavtabulke_1_1(1)
        ReDim Zmenavtabulke_1_2(1)
        ReDim Zmenavtabulke_1_3(1)
        ReDim Zmenavtabulke_1_4(1)

        ' datadb is read on the very next lines, so it has to be open at this point whichever way
        ' this condition goes.
        If Not iba_na_citanie Then DBEngineOpenDatabase(Fname, False, True, ";PWD =<DB_PASSWORD_1>")
        db_otvorena = True
        ' 0x0409, the LANGID given to every compaction below, is 1033 in decimal. A file that
        ' already reports collating order 1033 therefore skips compaction and goes straight to
        ' Not_prve_otvorenie.
        spravhodnota = (datadb.CollatingOrder = 1033)
        prerobdatabazu_pristupov()

        nasjdi_prop()
        nacitpouz()
        nacitlentouch()
        ' Array_old keeps the prop_cis property as it was at open time so err_ can hand it to
        ' vrat. If a failure comes before this read, it is still 0.
        Array_old = datadb.Properties(prop_cis).Value
        ' kontrola_otvorenia fills token and pr_pc by reference. A True result with pr_pc False
        ' rejects the open with the count message below, and True with pr_pc set carries on.
        otvorene = kontrola_otvorenia(token, pr_pc)
        If otvorene Then
            If pr_pc Then
            Else
                msgbox1(pouz(2) & CStr(pocet_uzivatelov) & pouz(3) & vbCr & " pretože máte zakúpenú licenciu len na toľkoto počítačov. Pokiaľ chcete otvárať databázu z viacerých počítačov, po otvorení programu slačte tlačidlo ""OBTAVIO"" a objednajte si rozšírenie licencie ", MsgBoxStyle.Critical, "", Nothing, Nothing)
                ' The database is closed here and marked closed, so err_ does not close it a
                ' second time.
                datadb.Close()
                db_otvorena = False
                GoTo err_
            End If


            prve_otvorenie = True
        Else
            prve_otvorenie = False
        End If
        ' DAO's CompactDatabase needs the source file closed, so datadb is released before the
        ' compaction block.
        datadb.Close()
        datadb = Nothing
        If spravhodnota Then GoTo Not_prve_otvorenie  'lebo inak zabere sort order na case insensitive - counstr pre hesla


        ' CompactDatabase will not write over an existing destination, so a leftover temporary
        ' file from an earlier run is deleted first.
        hl_Fname = Fname & "_x"

        If Dir(hl_Fname) <> "" Then Kill(hl_Fname)

        ' The three attempts differ only in the source password. Each failure jumps to the next
        ' label, and only a failure of the last attempt reaches err_.
        On Error GoTo kompress0409
        DAODBEngine_definst.CompactDatabase(Fname, hl_Fname, _
                                 ";LANGID=0x0409;CP=1252;COUNTRY=0", , _
                              ";PWD=<DB_PASSWORD_2>")
        GoTo End_Compress
kompress0409:
        ' On Error GoTo -1 clears the pending error so that the next On Error takes effect;
        ' without it a failure of the second attempt would not reach kompres0415.
        On Error GoTo -1
        On Error GoTo kompres0415
        DAODBEngine_definst.CompactDatabase(Fname, hl_Fname, _
                              ";LANGID=0x0409;CP=1252;COUNTRY=0", , _
                              ";PWD=<DB_PASSWORD_3>")
        GoTo End_Compress
kompres0415:
        On Error GoTo -1
        On Error GoTo err_
        DAODBEngine_definst.CompactDatabase(Fname, hl_Fname, _
                              ";LANGID=0x0409;CP=1252;COUNTRY=0", , _
                              ";PWD=<DB_PASSWORD_1>")

' All three compaction paths meet here, and err_ becomes the handler again.
End_Compress:
        On Error GoTo err_

        ' The original is deleted, the compacted copy is copied under the original name, and then
        ' the temporary name is removed, so only one file remains afterwards.
        Kill(Fname)
        FileCopy(Fname & "_x", Fname)
        Kill(Fname & "_x")

Not_prve_otvorenie:
        KKompact = False

        ' The file is reopened here with the first password, and every later step works on this
        ' handle. db_otvorena is set again so that err_ knows to close it.
        DBEngineOpenDatabase(Fname, False, False, ";PWD =<DB_PASSWORD_1>")
        db_otvorena = True


        ' Until the handler is changed again, any error jumps to L4, which creates pristup and
        ' comes back to L3. Only the login block and the hesla conversion switch to err_ before
        ' the end.
        On Error GoTo L4
L3:
        DAOTabuka = datadb.OpenRecordset("Select * from pristup")
        ' MoveLast makes RecordCount the full row count, which the checks below depend on.
        ' MoveFirst on an empty recordset raises an error, and that also ends in L4.
        DAOTabuka.MoveFirst()
        DAOTabuka.MoveLast(0)
        ' These checks are sequential, not exclusive, because each AddNew raises RecordCount by
        ' one. A table with one row therefore runs every block and ends with eight rows: nie, nie,
        ' ano, proano, proano, proano and ano after the first.
        If DAOTabuka.RecordCount = 1 Then
            DAOTabuka.AddNew()
            DAOTabuka.Fields(0).Value = "nie"
            UncheckOpenWithPassword()
            DAOTabuka.Update()
            posledna_zmena()
            FileDirty = True
        End If

        If DAOTabuka.RecordCount = 2 Then
            DAOTabuka.AddNew()
            DAOTabuka.Fields(0).Value = "nie"
            DAOTabuka.Update()
            posledna_zmena()
            FileDirty = True
        End If

        If DAOTabuka.RecordCount = 3 Then
            DAOTabuka.AddNew()
            DAOTabuka.Fields(0).Value = "ano"
            DAOTabuka.Update()
            posledna_zmena()
            ' The fourth row is added as ano, and CheckShowNamesAndCodes is called to match it.
            CheckShowNamesAndCodes()
            FileDirty = True
        End If

        If DAOTabuka.RecordCount = 4 Then
            DAOTabuka.AddNew()
            DAOTabuka.Fields(0).Value = "proano"
            DAOTabuka.Update()
            posledna_zmena()
            ' Rows five and six set propravy(0) and propravy(1) when they are added. The
            ' positional read below sets both again from the stored values.
            propravy(0) = True
            FileDirty = True
        End If
        If DAOTabuka.RecordCount = 5 Then
            DAOTabuka.AddNew()
            DAOTabuka.Fields(0).Value = "proano"
            DAOTabuka.Update()
            posledna_zmena()
            propravy(1) = True
            FileDirty = True
        End If
        If DAOTabuka.RecordCount = 6 Then
            DAOTabuka.AddNew()
            DAOTabuka.Fields(0).Value = "proano"
            DAOTabuka.Update()
            posledna_zmena()
            FileDirty = True
        End If
        If DAOTabuka.RecordCount = 7 Then
            DAOTabuka.AddNew()
            DAOTabuka.Fields(0).Value = "ano"
            DAOTabuka.Update()
            posledna_zmena()
            FileDirty = True
            ' Zakoduje_hesiel runs only in this function when the eighth row is first created,
            ' either here or in L4.
            Zakoduje_hesiel()
        End If
        ' From here on the pristup rows are read by position. Row 2 is the password flag, row 4
        ' goes to SetShowNamesAndCodes, rows 5 to 7 go to propravy(0..2), and row 3 is the marker checked
        ' after loading.
        DAOTabuka.MoveFirst()
        DAOTabuka.MoveNext()
        ' Only stav11 = 67 opens the login block below. With bez_hesla True, stav11 stays 4 while
        ' the password option is still shown as checked.
        stav11 = 4
        frmhesloktory = 0
        UncheckOpenWithPassword()
        ' Only the exact string ano turns the password option on; nie or any other value leaves it
        ' off.
        If DAOTabuka.Fields(0).Value = "ano" Then
            If Not bez_hesla Then
                stav11 = 67
            End If
            CheckOpenWithPassword()
        End If


        ' The two moves skip row 3 and land on row 4.
        DAOTabuka.MoveNext() : DAOTabuka.MoveNext()

        SetShowNamesAndCodes(DAOTabuka.Fields(0).Value = "ano")
        DAOTabuka.MoveNext()
        ' Any value other than proano, including nie, denies the right.
        If DAOTabuka.Fields(0).Value = "proano" Then
            propravy(0) = True
        Else
            propravy(0) = False
        End If

        DAOTabuka.MoveNext()
        If DAOTabuka.Fields(0).Value = "proano" Then
            propravy(1) = True
        Else
            propravy(1) = False
        End If
        DAOTabuka.MoveNext()
        If DAOTabuka.Fields(0).Value = "proano" Then
            propravy(2) = True
        Else
            propravy(2) = False
        End If

        DAOTabuka.Close()
        DAOTabuka = Nothing

        ' Rights 3 and 4 start granted and are narrowed only inside the password block, when
        ' OpenWithPasswordChecked returns True.
        propravy(3) = True
        propravy(4) = True

        EnableCorrections()

        pridajdatabazuhesiel()
        nacitajheslo()
        ' When a For loop finds no match, rp finishes equal to Count, and that is how the property
        ' is detected as absent. With five properties and none named nacitavanie, the loop leaves
        ' rp = 5. Only nacitavanie is looked up, and its two companions are created together with
        ' it.
        For rp = 0 To datadb.Properties.Count - 1
            If datadb.Properties(rp).Name = "nacitavanie" Then Exit For
        Next
        If rp = datadb.Properties.Count Then
            datadb.Properties.Append(datadb.CreateProperty("nacitavanie", DAO.DataTypeEnum.dbBoolean, False))
            datadb.Properties.Append(datadb.CreateProperty("prevedoprav1", DAO.DataTypeEnum.dbBoolean, False))
            datadb.Properties.Append(datadb.CreateProperty("prevedoprav2", DAO.DataTypeEnum.dbBoolean, False))
        End If
        nacitavanie = CBool(datadb.Properties("nacitavanie").Value)
        ' prevedoprav1 is forced True whatever the stored property holds; only prevedoprav2 is
        ' read back.
        prevedoprav1 = True
        prevedoprav2 = CBool(datadb.Properties("prevedoprav2").Value)
        SetFillAfterStart(nacitavanie)
        For rp = 0 To datadb.Properties.Count - 1
            If datadb.Properties(rp).Name = "zViacerych" Then Exit For
        Next
        If rp = datadb.Properties.Count Then
            datadb.Properties.Append(datadb.CreateProperty("zViacerych", DAO.DataTypeEnum.dbBoolean, False))
        End If
        ' zViacerych is found the same way and created as False if absent.
        zViacerych = datadb.Properties("zViacerych").Value
        SetFillFromSeveral(zViacerych)


        If stav11 = 67 Then
            ' frmhesloktory starts at -1 before the prompt when a password is required and at 0
            ' otherwise. The rights checks below treat 0 differently from every other value.
            frmhesloktory = -1

        End If


        ' The prompt opens only when frmheslopocet is not negative and the file asked for a
        ' password.
        If frmheslopocet >= 0 And stav11 = 67 Then
            ShowLogIn()

            On Error GoTo err_

            ' A stav11 of 1 after ShowLogIn ends the open as failed.
            If stav11 = 1 Then
                CloseDataDb()
                db_otvorena = False
                OpenFile = False
                GoTo err_
            End If
            ' Only index 0 is offered the password change.
            EnableChangePassword(frmhesloktory = 0)
            ' With the password option on, index 0 takes right 4 from propravy(2) and right 3 from
            ' propravy(1), that is rows 7 and 6. Any other index takes right 4 from row 5 and has
            ' right 3 granted. With the option off, both rights keep True.
            If frmhesloktory = 0 And OpenWithPasswordChecked() Then
                propravy(4) = propravy(2)
                propravy(3) = propravy(1)
            End If
            If frmhesloktory <> 0 And OpenWithPasswordChecked() Then
                propravy(4) = propravy(0)
                propravy(3) = True
            End If


            If otvorene And pr_pc And (frmhesloktory = 0 Or frmheslospatny(frmhesloktory) Or frmheslozmeny(frmhesloktory) Or frmheslodopln(frmhesloktory)) Then
            End If
            EnableCorrectionsForMainUser()

            If Not frmheslozmeny(frmhesloktory) And frmhesloktory <> 0 And Not prve Then   'vymazeme property
                If iba_na_citanie Then
                    DBEngineOpenDatabase_(databperf, Fname, False, False, ";PWD=<DB_PASSWORD_2>")
                    On Error GoTo err_
                    databperf.Properties(prop_cis).Value = 0
                    databperf.Properties.Refresh()
                    databperf.Close()
                End If
            End If
            ' stav11 goes back to 67 after the prompt whatever ShowLogIn left in it; the cancel
            ' value 1 has already been handled above.
            stav11 = 67

        End If

        ApplyLogInToMenus()
        rc = 0
        ' The search stops on the name or once rc passes Count. The checks below test the name
        ' again before they use rc.
        Do Until datadb.TableDefs(rc).Name = TABLE1_NAME Or rc > datadb.TableDefs.Count
            rc = rc + 1
        Loop
        If datadb.TableDefs(rc).Name = TABLE1_NAME Then
            For nv_hd = 0 To datadb.TableDefs(rc).Fields.Count - 1
                ' The comparison uses the uppercased name, so in, In and IN are all renamed, but
                ' only the first match is.
                If UCase(datadb.TableDefs(rc).Fields(nv_hd).Name) = "IN" Then
                    datadb.TableDefs(rc).Fields(nv_hd).Name = FIELD1L_NAME
                    Exit For
                End If
            Next
        End If

        'predefinice im sa meno na lend

        If datadb.TableDefs(rc).Name = TABLE1_NAME And datadb.TableDefs(rc).Fields.Count < 38 Then
            ' This block and the ones that follow compare the field count with the width the table
            ' had before each set of fields, and they run in order, so an old table is widened
            ' step by step. A table with 37 fields goes to 38, 39, 42, 48, 57, 59, 64 and 65 and
            ' ends at 66.
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField("xx", DAO.DataTypeEnum.dbBoolean))
            FileDirty = True
        End If

        If datadb.TableDefs(rc).Name = TABLE1_NAME And datadb.TableDefs(rc).Fields.Count < 39 Then
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1prddp_name, DAO.DataTypeEnum.dbCurrency))
            FileDirty = True
        End If

        If datadb.TableDefs(rc).Name = TABLE1_NAME And datadb.TableDefs(rc).Fields.Count < 40 Then
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1md_name, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1pohotovost_name, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1pn2_name, DAO.DataTypeEnum.dbCurrency))
            FileDirty = True
        End If
        If datadb.TableDefs(rc).Name = TABLE1_NAME And datadb.TableDefs(rc).Fields.Count < 43 Then
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x1_name, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x2_name, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x3_name, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x4_name, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x5_name, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x6_name, DAO.DataTypeEnum.dbCurrency))
            FileDirty = True
        End If

        If datadb.TableDefs(rc).Name = TABLE1_NAME And datadb.TableDefs(rc).Fields.Count < 50 Then
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x7_name, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x8_name, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x9_name, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x10_name, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x11_name, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x12_name, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x13_name, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x14_name, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x15_name, DAO.DataTypeEnum.dbMemo))

            ' The last field, x15, has just been appended as memo and gets AllowZeroLength here.
            ' The check after this block does the same for tables that already had the field
            ' without it.
            datadb.TableDefs(rc).Fields(datadb.TableDefs(rc).Fields.Count - 1).AllowZeroLength = True

            'update peciatky
            DAOTabuka = datadb.OpenRecordset("Select smena,nl,nlpv from peciatky where smena=14")
            ' This runs only with the widening to 57 fields, so each peciatky row with smena 14 is
            ' converted once. For example, a row with smena 14 and nl 8 becomes smena 41, nl 0 and
            ' nlpv 8.
            Do Until DAOTabuka.EOF
                DAOTabuka.Edit()
                ' nl is copied to nlpv before it is zeroed, so this order must be kept.
                DAOTabuka.Fields(2).Value = DAOTabuka.Fields(1).Value
                DAOTabuka.Fields(1).Value = 0
                DAOTabuka.Fields(0).Value = 41
                DAOTabuka.Update()
                posledna_zmena()
                DAOTabuka.MoveNext()
            Loop
            DAOTabuka.Close()
            FileDirty = True
        End If

        If datadb.TableDefs(rc).Name = TABLE1_NAME And Not datadb.TableDefs(rc).Fields(FIELD1x15_name).AllowZeroLength Then
            datadb.TableDefs(rc).Fields(FIELD1x15_name).AllowZeroLength = True
            FileDirty = True
        End If
        If datadb.TableDefs(rc).Name = TABLE1_NAME And datadb.TableDefs(rc).Fields.Count < 59 Then
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x16_name, DAO.DataTypeEnum.dbInteger))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x17_name, DAO.DataTypeEnum.dbInteger))
            FileDirty = True
        End If
        If datadb.TableDefs(rc).Name = TABLE1_NAME And datadb.TableDefs(rc).Fields.Count < 64 Then
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x18_name, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x19_name, DAO.DataTypeEnum.dbText, 50))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x20_name, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x21_name, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD1x22_name, DAO.DataTypeEnum.dbByte))
            FileDirty = True
        End If
        If datadb.TableDefs(rc).Name = TABLE1_NAME And datadb.TableDefs(rc).Fields.Count < 65 Then
            Dim p1 As DAO.Field
            p1 = datadb.TableDefs(rc).CreateField(FIELD1x23_name, DAO.DataTypeEnum.dbLong)
            ' Attributes and DefaultValue are set on p1 before Append, because DAO fixes a field's
            ' Attributes once it belongs to a table.
            p1.Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
            datadb.TableDefs(rc).Fields.Append(p1)
            FileDirty = True
        End If
        If datadb.TableDefs(rc).Name = TABLE1_NAME And datadb.TableDefs(rc).Fields.Count < 66 Then
            Dim p1 As DAO.Field
            p1 = datadb.TableDefs(rc).CreateField(FIELD1x24_name, DAO.DataTypeEnum.dbCurrency)
            p1.DefaultValue = 0
            datadb.TableDefs(rc).Fields.Append(p1)
            FileDirty = True
        End If
        rc = 0
        ' rc is reset and the same search is run for TABLE3.
        Do Until datadb.TableDefs(rc).Name = TABLE3_NAME Or rc > datadb.TableDefs.Count
            rc = rc + 1
        Loop
        'vymaz pridany stlpec - hodiny v dochTYP zacate z databazy
        If datadb.TableDefs(rc).Fields.Count >= 59 Then

            Dim p1, p2 As Object

            ' In DAO's DataTypeEnum, dbCurrency is 5. A field at index 58 of another type causes
            ' field 58 and everything after it to be removed: the loop runs Count minus 58 times
            ' and always deletes whatever sits at index 58. With 62 fields it runs from 59 to 62,
            ' four times, and leaves 58.
            If datadb.TableDefs(rc).Fields(58).Type <> 5 Then

                p2 = datadb.TableDefs(rc).Fields.Count - 1
                For p1 = 59 To p2 + 1
                    datadb.TableDefs(rc).Fields.Delete(datadb.TableDefs(rc).Fields(58).Name)
                Next p1
                FileDirty = True
            End If
        End If
        If datadb.TableDefs(rc).Fields.Count >= 60 Then
            Dim p1, p2 As Object
            ' The same test runs at index 59 and then at index 60. The loop from 60 to Count
            ' deletes Count minus 59 fields, which is everything from index 59 on.
            If datadb.TableDefs(rc).Fields(59).Type <> 5 Then
                p2 = datadb.TableDefs(rc).Fields.Count
                For p1 = 60 To p2
                    datadb.TableDefs(rc).Fields.Delete(datadb.TableDefs(rc).Fields(59).Name)
                Next p1
                FileDirty = True
            End If
        End If
        If datadb.TableDefs(rc).Fields.Count >= 61 Then
            Dim p1, p2 As Object
            If datadb.TableDefs(rc).Fields(60).Type <> 5 Then
                p2 = datadb.TableDefs(rc).Fields.Count
                For p1 = 61 To p2
                    datadb.TableDefs(rc).Fields.Delete(datadb.TableDefs(rc).Fields(60).Name)
                Next p1
                FileDirty = True
            End If
        End If
        ' After any removal, these blocks add the fields again in order. From 58 fields, P, R and
        ' Q bring the table to 61, and the next block adds five more.
        If datadb.TableDefs(rc).Name = TABLE3_NAME And datadb.TableDefs(rc).Fields.Count <= 58 Then
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4P_NAME, DAO.DataTypeEnum.dbCurrency))
            FileDirty = True
        End If
        If datadb.TableDefs(rc).Name = TABLE3_NAME And datadb.TableDefs(rc).Fields.Count <= 59 Then
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4R_NAME, DAO.DataTypeEnum.dbCurrency))
            FileDirty = True
        End If
        If datadb.TableDefs(rc).Name = TABLE3_NAME And datadb.TableDefs(rc).Fields.Count <= 60 Then
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4Q_NAME, DAO.DataTypeEnum.dbCurrency))
            FileDirty = True
        End If
        If datadb.TableDefs(rc).Name = TABLE3_NAME And datadb.TableDefs(rc).Fields.Count <= 61 Then
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4S_NAME, DAO.DataTypeEnum.dbDate))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4T_NAME, DAO.DataTypeEnum.dbDate))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4U_NAME, DAO.DataTypeEnum.dbDate))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4V_NAME, DAO.DataTypeEnum.dbDate))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W_NAME, DAO.DataTypeEnum.dbCurrency))
            rs3 = datadb.OpenRecordset("select * from settings")
            ' MoveFirst sits behind the EOF test because it raises an error on an empty recordset,
            ' which would jump to the active handler. Every settings row gets 2.5 in field 65,
            ' once, in the same pass that adds the five fields.
            If Not rs3.EOF Then
                rs3.MoveFirst()
                Do Until rs3.EOF
                    rs3.Edit()
                    rs3.Fields(65).Value = 2.5
                    rs3.Update()
                    posledna_zmena()
                    rs3.MoveNext()
                Loop
            End If
            rs3.Close()
            FileDirty = True
        End If

        If datadb.TableDefs(rc).Name = TABLE3_NAME And datadb.TableDefs(rc).Fields.Count <= 66 Then
            ' Widening then continues from 66 to 67, and later blocks take it to 72, 73, 75, 82,
            ' 83, 84, 110 and 111.
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField("PPTx", DAO.DataTypeEnum.dbBoolean))
            FileDirty = True
        End If

        'oddelenie do prenosu
        If datadb.TableDefs(rc).Name = TABLE3_NAME And datadb.TableDefs(rc).Fields.Count <= 68 Then
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W1_NAME, DAO.DataTypeEnum.dbBoolean))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W2_NAME, DAO.DataTypeEnum.dbBoolean))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W3_NAME, DAO.DataTypeEnum.dbBoolean))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W4_NAME, DAO.DataTypeEnum.dbBoolean))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W5_NAME, DAO.DataTypeEnum.dbBoolean))
            FileDirty = True
        End If

        If datadb.TableDefs(rc).Name = TABLE3_NAME And datadb.TableDefs(rc).Fields.Count <= 72 Then
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W6_NAME, DAO.DataTypeEnum.dbByte))
            FileDirty = True
        End If
        If datadb.TableDefs(rc).Name = TABLE3_NAME And datadb.TableDefs(rc).Fields.Count <= 73 Then
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W7_NAME, DAO.DataTypeEnum.dbBoolean))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W8_NAME, DAO.DataTypeEnum.dbBoolean))
            FileDirty = True
        End If

        If datadb.TableDefs(rc).Name = TABLE3_NAME And datadb.TableDefs(rc).Fields.Count <= 75 Then
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W9_NAME, DAO.DataTypeEnum.dbInteger))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W10_NAME, DAO.DataTypeEnum.dbInteger))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W11_NAME, DAO.DataTypeEnum.dbBoolean))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W12_NAME, DAO.DataTypeEnum.dbInteger))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W13_NAME, DAO.DataTypeEnum.dbBoolean))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W14_NAME, DAO.DataTypeEnum.dbInteger))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W15_NAME, DAO.DataTypeEnum.dbBoolean))
            FileDirty = True
        End If
        If datadb.TableDefs(rc).Name = TABLE3_NAME And datadb.TableDefs(rc).Fields.Count <= 82 Then
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W16_NAME, DAO.DataTypeEnum.dbBoolean))
            FileDirty = True
        End If
        If datadb.TableDefs(rc).Name = TABLE3_NAME And datadb.TableDefs(rc).Fields.Count <= 83 Then
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W17_NAME, DAO.DataTypeEnum.dbBoolean))
            FileDirty = True
            'tuto sme nastavili hodnotu True pri dopl.troch prvkov z firmy
            rs3 = datadb.OpenRecordset("select doplnanieSO from settings")
            ' Only when doplnanieSO is first added does every settings row get True in it; later
            ' opens leave the value as edited.
            Do Until rs3.EOF
                rs3.Edit()
                rs3.Fields(0).Value = True
                rs3.Update()
                posledna_zmena()
                rs3.MoveNext()
            Loop
            rs3.Close()
        End If

        If datadb.TableDefs(rc).Name = TABLE3_NAME And datadb.TableDefs(rc).Fields.Count <= 109 Then
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W18_NAME, DAO.DataTypeEnum.dbBoolean))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W19_NAME, DAO.DataTypeEnum.dbBoolean))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W20_NAME, DAO.DataTypeEnum.dbBoolean))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W21_NAME, DAO.DataTypeEnum.dbBoolean))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W22_NAME, DAO.DataTypeEnum.dbBoolean))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W23_NAME, DAO.DataTypeEnum.dbBoolean))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W24_NAME, DAO.DataTypeEnum.dbBoolean))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W25_NAME, DAO.DataTypeEnum.dbDate))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W26_NAME, DAO.DataTypeEnum.dbDate))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W27_NAME, DAO.DataTypeEnum.dbDate))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W28_NAME, DAO.DataTypeEnum.dbDate))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W29_NAME, DAO.DataTypeEnum.dbDate))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W30_NAME, DAO.DataTypeEnum.dbDate))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W31_NAME, DAO.DataTypeEnum.dbDate))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W32_NAME, DAO.DataTypeEnum.dbDate))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W33_NAME, DAO.DataTypeEnum.dbDate))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W34_NAME, DAO.DataTypeEnum.dbDate))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W35_NAME, DAO.DataTypeEnum.dbDate))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W36_NAME, DAO.DataTypeEnum.dbDate))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W37_NAME, DAO.DataTypeEnum.dbDate))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W38_NAME, DAO.DataTypeEnum.dbDate))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W39_NAME, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W40_NAME, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W41_NAME, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W42_NAME, DAO.DataTypeEnum.dbBoolean))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W43_NAME, DAO.DataTypeEnum.dbBoolean))
            FileDirty = True
            'tuto sme nastavili hodnotu True pri dopl.troch prvkov z firmy
            rs3 = datadb.OpenRecordset("select * from settings")

            ' Each row gets 26 values, as many as the fields appended above: fields 84 to 88 True,
            ' 89 and 90 False, 91 to 104 set to 00:00 with two per weekday as the inline comments
            ' mark, 105 to 107 zero, and 108 and 109 False.
            Do Until rs3.EOF

                rs3.Edit()
                rs3.Fields(84).Value = True
                rs3.Fields(85).Value = True
                rs3.Fields(86).Value = True
                rs3.Fields(87).Value = True
                rs3.Fields(88).Value = True
                rs3.Fields(89).Value = False
                rs3.Fields(90).Value = False
                rs3.Fields(91).Value = TimeValue("00:00") 'pon od
                rs3.Fields(92).Value = TimeValue("00:00")
                rs3.Fields(93).Value = TimeValue("00:00") 'utorok
                rs3.Fields(94).Value = TimeValue("00:00")
                rs3.Fields(95).Value = TimeValue("00:00") 'streda
                rs3.Fields(96).Value = TimeValue("00:00")
                rs3.Fields(97).Value = TimeValue("00:00") 'stvrt
                rs3.Fields(98).Value = TimeValue("00:00")
                rs3.Fields(99).Value = TimeValue("00:00") 'piatok
                rs3.Fields(100).Value = TimeValue("00:00")
                rs3.Fields(101).Value = TimeValue("00:00") 'sobota
                rs3.Fields(102).Value = TimeValue("00:00")
                rs3.Fields(103).Value = TimeValue("00:00") 'nedela
                rs3.Fields(104).Value = TimeValue("00:00")
                rs3.Fields(105).Value = 0
                rs3.Fields(106).Value = 0
                rs3.Fields(107).Value = 0
                rs3.Fields(108).Value = False
                rs3.Fields(109).Value = False
                rs3.Update()
                posledna_zmena()
                rs3.MoveNext()


            Loop
            rs3.Close()
        End If

        If datadb.TableDefs(rc).Name = TABLE3_NAME And datadb.TableDefs(rc).Fields.Count <= 110 Then
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD4W44_NAME, DAO.DataTypeEnum.dbCurrency))
            FileDirty = True
            rs3 = datadb.OpenRecordset("select * from settings")

            ' Field 110 is zeroed in every settings row once, when it is first appended.
            Do Until rs3.EOF

                rs3.Edit()
                rs3.Fields(110).Value = 0
                rs3.Update()
                posledna_zmena()
                rs3.MoveNext()


            Loop
            rs3.Close()

        End If

        rc = 0
        Do Until datadb.TableDefs(rc).Name = TABLE0_NAME Or rc > datadb.TableDefs.Count
            rc = rc + 1
        Loop
        If datadb.TableDefs(rc).Name = TABLE0_NAME And datadb.TableDefs(rc).Fields.Count <= 15 Then    ' treba rozsirit
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField("kodj", DAO.DataTypeEnum.dbText))
            FileDirty = True
        End If

        ' If any of fields 2, 3 or 15 refuses zero-length strings, vytvor_persons(True) runs
        ' before the remaining TABLE0 checks.
        If datadb.TableDefs(rc).Name = TABLE0_NAME And _
           (Not datadb.TableDefs(rc).Fields(2).AllowZeroLength Or _
            Not datadb.TableDefs(rc).Fields(3).AllowZeroLength Or _
            Not datadb.TableDefs(rc).Fields(15).AllowZeroLength) Then  'ak ku nemozno mat zerolength nemat property Nullzerostrin
            ' tak pridaj NullZerostring
            vytvor_persons(True)


        End If

        prerob_angl_na_sl()

        rc = 0
        ' The table is searched for again instead of reusing rc, so rc is current after
        ' vytvor_persons and prerob_angl_na_sl have run.
        Do Until datadb.TableDefs(rc).Name = TABLE0_NAME Or rc > datadb.TableDefs.Count
            rc = rc + 1
        Loop
        ' With 17 fields, the seven appended fields land at 17 to 23, so field 17 defaults to the
        ' current year and 18 to 23 default to 0. Every persons row is then filled to match.
        If datadb.TableDefs(rc).Name = TABLE0_NAME And datadb.TableDefs(rc).Fields.Count <= 18 Then    ' treba rozsirit
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD0m_NAME, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields(17).DefaultValue = Year(Now)
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD0n_NAME, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD0o_NAME, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD0p_NAME, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD0r_NAME, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD0q_NAME, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD0s_NAME, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs(rc).Fields(18).DefaultValue = 0
            datadb.TableDefs(rc).Fields(19).DefaultValue = 0
            datadb.TableDefs(rc).Fields(20).DefaultValue = 0
            datadb.TableDefs(rc).Fields(21).DefaultValue = 0
            datadb.TableDefs(rc).Fields(22).DefaultValue = 0
            datadb.TableDefs(rc).Fields(23).DefaultValue = 0

            ' pridaj hodnoty rokov do personsov
            rs6 = datadb.OpenRecordset("Select rok,NLPVdni,NLPVhodin,RPPVdni,RPPVhodin,ZPDPVdni,ZPDPVhodin from persons ")
            Do Until rs6.EOF
                rs6.Edit()
                rs6.Fields(0).Value = Year(Now)
                rs6.Fields(1).Value = 0
                rs6.Fields(2).Value = 0
                rs6.Fields(3).Value = 0
                rs6.Fields(4).Value = 0
                rs6.Fields(5).Value = 0
                rs6.Fields(6).Value = 0
                rs6.Update()
                posledna_zmena()
                rs6.MoveNext()
            Loop
            rs6.Close()

            FileDirty = True
        End If


        ' From 24 fields, the six appended fields sit at 24 to 29, the indexes whose defaults
        ' follow. The memo and text fields allow zero-length strings and default to an empty
        ' string.
        If datadb.TableDefs(rc).Name = TABLE0_NAME And datadb.TableDefs(rc).Fields.Count < 30 Then    ' treba rozsirit
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD0t1_NAME, DAO.DataTypeEnum.dbMemo))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD0t2_NAME, DAO.DataTypeEnum.dbBoolean))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD0t3_NAME, DAO.DataTypeEnum.dbText, 60))

            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD0t4_NAME, DAO.DataTypeEnum.dbMemo))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD0t5_NAME, DAO.DataTypeEnum.dbBoolean))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD0t6_NAME, DAO.DataTypeEnum.dbText, 60))
            datadb.TableDefs(rc).Fields(24).DefaultValue = ""    'pre prenos
            datadb.TableDefs(rc).Fields(24).AllowZeroLength = True
            datadb.TableDefs(rc).Fields(25).DefaultValue = False    'pre prenos
            datadb.TableDefs(rc).Fields(26).DefaultValue = ""
            datadb.TableDefs(rc).Fields(26).AllowZeroLength = True    'pre prenos
            datadb.TableDefs(rc).Fields(27).DefaultValue = ""    'pre prenos
            datadb.TableDefs(rc).Fields(27).AllowZeroLength = True
            datadb.TableDefs(rc).Fields(28).DefaultValue = False    'pre prenos
            datadb.TableDefs(rc).Fields(29).DefaultValue = ""    'pre prenos
            datadb.TableDefs(rc).Fields(29).AllowZeroLength = True

            FileDirty = True
        End If

        ' These two blocks take the table from 30 to 31 fields and then to 34.
        If datadb.TableDefs(rc).Name = TABLE0_NAME And datadb.TableDefs(rc).Fields.Count < 31 Then
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD0t7_NAME, DAO.DataTypeEnum.dbByte))    ' pre prenos anglicka verzia
            FileDirty = True
        End If

        If datadb.TableDefs(rc).Name = TABLE0_NAME And datadb.TableDefs(rc).Fields.Count < 34 Then    ' pre prenos slov verzia
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD0t8_NAME, DAO.DataTypeEnum.dbBoolean))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD0t9_NAME, DAO.DataTypeEnum.dbBoolean))
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD0t10_NAME, DAO.DataTypeEnum.dbBoolean))
            FileDirty = True
        End If


        rc = 0
        ' This search stops one index lower than the others, and the check after it tests the name
        ' again.
        Do Until datadb.TableDefs(rc).Name = TABLE6_NAME Or rc > datadb.TableDefs.Count - 1
            rc = rc + 1
        Loop

        If datadb.TableDefs(rc).Name = TABLE6_NAME And datadb.TableDefs(rc).Fields.Count < 2 Then    ' treba rozsirit
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(FIELD6B_NAME, DAO.DataTypeEnum.dbDate))
            ' skuise naledovanie hodnot casu
            rs7 = datadb.OpenRecordset("SELECT * FROM BUDIKY", DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' BUDIKY is edited for exactly fifteen rows (rc 0 to 14), so it needs at least fifteen
            ' rows. rc is reused as the counter and is reset by the next search.
            rc = 0
            Do
                rs7.Edit()
                rs7.Fields(1).Value = "00:00:00"
                rs7.Update()
                rs7.MoveNext()
                posledna_zmena()
                rc = rc + 1
            Loop Until rc > 14
            rs7.Close()

            FileDirty = True
        End If

        rc = 0
        ' Exit Do stops the loop once rc reaches Count, and the test below reads rc equal to Count
        ' as not found. With ten tables and no match, rc ends at 10 and the table is created with
        ' its three fields.
        Do Until datadb.TableDefs(rc).Name = TABLE7_NAME Or rc > datadb.TableDefs.Count - 1
            rc = rc + 1
            If rc = datadb.TableDefs.Count Then Exit Do
        Loop
        If rc > datadb.TableDefs.Count - 1 Then
            pridajhlavnedb = datadb.CreateTableDef(TABLE7_NAME)
            pridajhlavnedb.Fields.Append(pridajhlavnedb.CreateField(FIELD7A_NAME, DAO.DataTypeEnum.dbInteger))
            pridajhlavnedb.Fields.Append(pridajhlavnedb.CreateField(FIELD7B_NAME, DAO.DataTypeEnum.dbCurrency))
            pridajhlavnedb.Fields.Append(pridajhlavnedb.CreateField(FIELD7C_NAME, DAO.DataTypeEnum.dbCurrency))
            datadb.TableDefs.Append(pridajhlavnedb)
        End If
        rc = 0
        Do Until datadb.TableDefs(rc).Name = TABLE2_NAME Or rc > datadb.TableDefs.Count
            rc = rc + 1
        Loop

        If datadb.TableDefs(rc).Name = TABLE2_NAME And datadb.TableDefs(rc).Fields.Count <= 2 Then    ' treba rozsirit
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField("kodj", DAO.DataTypeEnum.dbText))

            FileDirty = True
        End If


        If datadb.TableDefs(rc).Name = TABLE2_NAME And datadb.TableDefs(rc).Fields.Count <= 3 Then    ' treba rozsirit

            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(Field24_name, DAO.DataTypeEnum.dbText))
            ' prerob meno
            rs2 = datadb.OpenRecordset("Select * from Oddelenia")
            Do Until rs2.EOF
                rs2.Edit()
                ' Field 3 of each Oddelenia row is filled once from convert1 of field 1, when
                ' Field24 is first added.
                rs2.Fields(3).Value = convert1(CStr(rs2.Fields(1).Value))
                rs2.Update()
                posledna_zmena()
                rs2.MoveNext()
            Loop

            rs2.Close()

            FileDirty = True
        End If


        ' skte is used from index 1 to pocet_odd and holds at most 500 values. It maps a row's
        ' position in name1 order to its field 0 value.
        ReDim skte(500)

        If datadb.TableDefs(rc).Name = TABLE2_NAME And datadb.TableDefs(rc).Fields.Count <= 4 Then
            datadb.TableDefs(rc).Fields.Append(datadb.TableDefs(rc).CreateField(Field25_name, DAO.DataTypeEnum.dbInteger))
            rs2 = datadb.OpenRecordset("Select * from Oddelenia order by name1")
            Array_NewL = 0
            Do Until rs2.EOF
                rs2.Edit()
                rs2.Fields(4).Value = -1
                rs2.Update()
                posledna_zmena()
                ' Every row gets -1 in field 4. Only rows whose field 0 is below 5000 are
                ' collected and move the counter, so skte(1) is the first such row in name1 order.
                If rs2.Fields(0).Value < 5000 Then

                    Array_NewL = Array_NewL + 1
                    skte(Array_NewL) = rs2.Fields(0).Value

                End If

                rs2.MoveNext()
            Loop


            rs2.Close()

            pocet_odd = Array_NewL

            Array_NewL = 0
            ' The code looks for the hesla table and its oddelenie field. If either is absent, the
            ' conversion is skipped through nemazvna, and FileDirty is already set by then.
            Do Until datadb.TableDefs(Array_NewL).Name = "hesla" Or Array_NewL > datadb.TableDefs.Count
                Array_NewL = Array_NewL + 1
            Loop
            FileDirty = True
            If Array_NewL > datadb.TableDefs.Count Then GoTo nemazvna ' nmezna v jestvujucej db
            Array_NewP = 0
            Do Until datadb.TableDefs(Array_NewL).Fields(Array_NewP).Name = "oddelenie" Or Array_NewP > datadb.TableDefs(Array_NewL).Fields.Count
                Array_NewP = Array_NewP + 1
            Loop
            If Array_NewP > datadb.TableDefs(Array_NewL).Fields.Count Then GoTo nemazvna 'nema zmenu v db

            ' The old string stays under oddelenie1 while a new oddelenie memo field is added.
            ' oddelenie1 is dropped once every row has been rewritten.
            datadb.TableDefs(Array_NewL).Fields(Array_NewP).Name = "oddelenie1"  'hodnoty prazdne
            datadb.TableDefs(Array_NewL).Fields.Append(datadb.TableDefs(Array_NewL).CreateField("oddelenie", DAO.DataTypeEnum.dbMemo, 500))

            rs2 = datadb.OpenRecordset("Select oddelenie,oddelenie1  from hesla")

            Array_NewL = 0
            Do Until rs2.EOF
                ' Each new string starts as 500 '1' characters, and character poz of the old
                ' string is written at 1-based position skte(poz) + 1. For example, skte(1) = 3
                ' keeps characters 1 to 3, puts the old first character at 4 and keeps the rest
                ' from 5. A value n therefore ends up at position n + 1, and positions never set
                ' stay '1'.
                token = New String("1"c, 500)
                For poz = 1 To pocet_odd
                    token = Left(token, skte(poz)) & Mid(CStr(rs2.Fields(1).Value), poz, 1) & Mid(token, skte(poz) + 2)
                Next
                rs2.Edit()
                rs2.Fields(0).Value = token
                rs2.Update()
                posledna_zmena()
                rs2.MoveNext()
            Loop
            rs2.Close()
            ' err_ covers the column drop, and the L4 handler is restored after it for the rest of
            ' the open.
            On Error GoTo err_

            datadb.Execute("alter table hesla drop column oddelenie1")
            On Error GoTo L4
nemazvna:

        End If
        nacitprenos()


        pridajdatabazuzmien()
        pridajdatabazupam()
        ' exportpam must exist before its codes are read.
        nacitaj_pamkody()
        pridajdatabazuTouch()
        pridajdatabazuzaloha()
        pridajdatabazuddpd()
        pridajanacitajdatabazudovod(datadb)
        FileNew = False
        FileName = Fname
        SetWorkState("")

        firm_OpenFile = False
        nacitaj_firmu()
        ' OpenFile becomes True before the one-time settings pass and the backup, so a failure
        ' after this point still returns True after err_.
        OpenFile = True
        frmMain.prekresli_menu()
        ' Row 3 of pristup records whether the one-time pass has run. Any value other than nie7
        ' runs updatuj_potrebne_na_5000, and also kontroluj_settings unless the value is nie6, and
        ' then nie7 is stored. A table built by L4 starts with nie2, so both calls run on its
        ' first open.
        DAOTabuka = datadb.OpenRecordset("Select * from pristup", DAO.RecordsetTypeEnum.dbOpenDynaset)
        DAOTabuka.MoveNext()
        DAOTabuka.MoveNext()
        If DAOTabuka.Fields(0).Value <> "nie7" Then
            If DAOTabuka.Fields(0).Value <> "nie6" Then
                kontroluj_settings()
            End If
            updatuj_potrebne_na_5000()
            DAOTabuka.Edit()
            DAOTabuka.Fields(0).Value = "nie7"
            DAOTabuka.Update()
            posledna_zmena()
        End If
        DAOTabuka.Close()
        StartOpenCheck()

        befkopiDochdoSYS = True
        ' Parentheses around Fname pass a copy, so the callee cannot change Fname even through a
        ' ByRef parameter.
        prav_kopiu_doch_zazanam_sys((Fname), Nothing)

        posledna_zmena()
        nacitdatabazaBio()
        ReadBioMode()
        zalohuj_vsetko(False)  ' na starost
        ' Exit Function keeps the normal path from running into L4 and err_.
        Exit Function

L4:
        ' L4 builds pristup with one text field and the eight rows that the positional read at L3
        ' expects: the uppercased ghu registry value, then nie, nie2, nie, three proano and ano.
        pridajhlavnedb = datadb.CreateTableDef("pristup")
        pridajhlavnedb.Fields.Append(pridajhlavnedb.CreateField("cislo", DAO.DataTypeEnum.dbText, 50))
        datadb.TableDefs.Append(pridajhlavnedb)
        DAOTabuka = datadb.OpenRecordset("Select * from pristup", DAO.RecordsetTypeEnum.dbOpenDynaset)
        DAOTabuka.AddNew()
        ' GetSetting returns its default of an empty string when the key is absent, so the first
        ' row can be empty.
        DAOTabuka.Fields(0).Value = UCase(GetSetting(REG_APP_NAME_, "Properties", "ghu", ""))
        DAOTabuka.Update()
        posledna_zmena()

        DAOTabuka.AddNew()
        DAOTabuka.Fields(0).Value = "nie"
        DAOTabuka.Update()
        posledna_zmena()
        UncheckOpenWithPassword()
        DAOTabuka.AddNew()
        DAOTabuka.Fields(0).Value = "nie2"
        DAOTabuka.Update()
        posledna_zmena()
        DAOTabuka.AddNew()
        DAOTabuka.Fields(0).Value = "nie"
        DAOTabuka.Update()
        posledna_zmena()
        DAOTabuka.AddNew()
        DAOTabuka.Fields(0).Value = "proano"
        DAOTabuka.Update()
        posledna_zmena()
        propravy(0) = True
        DAOTabuka.AddNew()
        DAOTabuka.Fields(0).Value = "proano"
        DAOTabuka.Update()
        posledna_zmena()
        DAOTabuka.AddNew()
        DAOTabuka.Fields(0).Value = "proano"
        DAOTabuka.Update()
        posledna_zmena()
        DAOTabuka.AddNew()
        DAOTabuka.Fields(0).Value = "ano"
        DAOTabuka.Update()
        posledna_zmena()

        Zakoduje_hesiel()

        ' All five rights are granted here, but L3 reads rows 5 to 7 back into propravy(0..2) and
        ' sets rights 3 and 4 to True again.
        propravy(0) = True
        propravy(1) = True
        propravy(2) = True
        propravy(3) = True
        propravy(4) = True

        DAOTabuka.Close()
        UncheckShowNamesAndCodes()
        FileNew = False
        ' FileDirty is True because the file now has a new table.
        FileDirty = True
        FileName = Fname
        SetWorkState("")
        nacitaj_firmu()
        OpenFile = True
        firm_OpenFile = False


        frmMain.prekresli_menu()
        On Error GoTo err_
        GoTo L3

err_:
        FileDirty = False
        msgbox1(Text5 & Fname & Text6, MsgBoxStyle.Critical, Text1, Nothing, Nothing)
        ' The database is closed only when db_otvorena shows that this function still holds it.
        ' Paths that have already closed it clear the flag first, so it is not closed twice.
        If db_otvorena And Not datadb Is Nothing Then datadb.Close()
        datadb = Nothing
        ' vrat receives the prop_cis value read at open, or 0 if the failure came before that
        ' read.
        vrat(Fname, Array_old)
        SetWorkState("")
    End Function
End Module
