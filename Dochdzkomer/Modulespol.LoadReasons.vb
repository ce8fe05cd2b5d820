' Makes sure the DAO database has a "dovod" table with ten columns in a fixed order, then loads
' its rows into five module-level arrays, one per group of reasons. If the table is missing it is
' created and seeded with five empty group header rows. An older table lacking the export columns
' gets them appended and back-filled. Reading is purely positional: each group is a header row
' followed by its item rows, and a failed load can, with the user's consent, wipe the table and
' reseed it. A separate routine ensures three transfer properties exist on the database.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module Modulespol
    ''' <summary>
    ''' Leaves datadovod_1 open on the first row when it reaches L2, so loading always starts at the
    ''' first header row, typ 1.
    ''' </summary>
    Sub pridajanacitajdatabazudovod(ByRef datadb_1 As DAO.Database)

        ' Until L2, an error (for example OpenRecordset failing because the table does not exist)
        ' jumps to L0, which builds the table from scratch.
        On Error GoTo L0

        Dim datadovod_1 As DAO.Recordset = datadb_1.OpenRecordset("Select * from dovod")


        ' pridanie nových premenných
        Dim k As Short

        ' If export_option2 already exists, the table has the current layout, and control jumps to
        ' loading with the recordset still on its first row.
        For k = 0 To datadovod_1.Fields.Count - 1
            If datadovod_1.Fields.Item(k).Name = "export_option2" Then GoTo L2
        Next k

        ' The recordset is closed before the table's schema is altered.
        datadovod_1.Close()

        k = 0

        ' Linear scan for the index of the "dovod" TableDef, which the appends below address by k.
        While datadb_1.TableDefs.Item(k).Name <> "dovod" And k <= datadb_1.TableDefs.Count
            k = k + 1
        End While

        ' The four appended columns take positions 6 to 9 after the original six, matching the
        ' field indexes used in every read and write below.
        datadb_1.TableDefs.Item(k).Fields.Append(datadb_1.TableDefs.Item(k).CreateField("export_option2", DAO.DataTypeEnum.dbBoolean))
        datadb_1.TableDefs.Item(k).Fields.Append(datadb_1.TableDefs.Item(k).CreateField("export_option1", DAO.DataTypeEnum.dbBoolean))
        datadb_1.TableDefs.Item(k).Fields.Append(datadb_1.TableDefs.Item(k).CreateField("export_check1", DAO.DataTypeEnum.dbBoolean))
        datadb_1.TableDefs.Item(k).Fields.Append(datadb_1.TableDefs.Item(k).CreateField("export_Text1", DAO.DataTypeEnum.dbText, 50))
        ' Index 9 is export_Text1; it must accept "" because the back-fill below stores an empty
        ' string there.
        datadb_1.TableDefs.Item(k).Fields.Item(9).AllowZeroLength = True

        datadovod_1 = datadb_1.OpenRecordset("Select * from dovod")

        ' Existing rows get explicit defaults for the new columns, so later reads find False and
        ' "" in them.
        While datadovod_1.EOF = False

            datadovod_1.Edit()
            datadovod_1.Fields.Item(6).Value = False
            datadovod_1.Fields.Item(7).Value = False
            datadovod_1.Fields.Item(8).Value = False
            datadovod_1.Fields.Item(9).Value = ""
            datadovod_1.Update()
            posledna_zmena()

            datadovod_1.MoveNext()
        End While
        datadovod_1.MoveFirst()

        datadovod_1.Close()
        ' Reopened so the cursor sits on the first row again for the load at L2.
        datadovod_1 = datadb_1.OpenRecordset("Select * from dovod")
        FileDirty = True
        GoTo L2

L0:
        ' Column order here fixes the indexes used throughout: 0 typ, 1 pocet, 2 reprezentovane, 3
        ' popis, 4 poznamka, 5 PV, 6 to 9 export fields.
        Dim novatab0 As DAO.TableDef = datadb_1.CreateTableDef("dovod")
        novatab0.Fields.Append(novatab0.CreateField("typ", DAO.DataTypeEnum.dbInteger))
        novatab0.Fields.Append(novatab0.CreateField("pocet", DAO.DataTypeEnum.dbInteger))
        novatab0.Fields.Append(novatab0.CreateField("reprezentovane", DAO.DataTypeEnum.dbInteger))
        novatab0.Fields.Append(novatab0.CreateField("popis", DAO.DataTypeEnum.dbText, 50))
        novatab0.Fields.Append(novatab0.CreateField("poznamka", DAO.DataTypeEnum.dbText, 50))
        novatab0.Fields.Append(novatab0.CreateField("PV", DAO.DataTypeEnum.dbBoolean))
        novatab0.Fields.Append(novatab0.CreateField("export_option2", DAO.DataTypeEnum.dbBoolean))
        novatab0.Fields.Append(novatab0.CreateField("export_option1", DAO.DataTypeEnum.dbBoolean))
        novatab0.Fields.Append(novatab0.CreateField("export_check1", DAO.DataTypeEnum.dbBoolean))
        novatab0.Fields.Append(novatab0.CreateField("export_Text1", DAO.DataTypeEnum.dbText, 50))

        ' The three text columns (popis, poznamka, export_Text1) allow zero length because seeded
        ' rows store "" in them.
        novatab0.Fields.Item(3).AllowZeroLength = True
        novatab0.Fields.Item(4).AllowZeroLength = True
        novatab0.Fields.Item(9).AllowZeroLength = True
        datadb_1.TableDefs.Append(novatab0)
' Seeds one header row for each of the five groups, typ 1 to 5. A pocet of -1 marks a group with
' no items. This label is also the target after L3 has emptied the table.
L1:
        datadovod_1 = datadb_1.OpenRecordset("Select * from dovod")
        FileDirty = True
        datadovod_1.AddNew()
        datadovod_1.Fields.Item(0).Value = 1
        datadovod_1.Fields.Item(1).Value = -1
        datadovod_1.Fields.Item(2).Value = 0
        datadovod_1.Fields.Item(3).Value = ""
        datadovod_1.Fields.Item(4).Value = "Prazdne"
        datadovod_1.Fields.Item(5).Value = False
        datadovod_1.Fields.Item(6).Value = False
        datadovod_1.Fields.Item(7).Value = False
        datadovod_1.Fields.Item(8).Value = False
        datadovod_1.Fields.Item(9).Value = ""
        datadovod_1.Update()
        posledna_zmena()

        datadovod_1.AddNew()
        datadovod_1.Fields.Item(0).Value = 2
        datadovod_1.Fields.Item(1).Value = -1
        datadovod_1.Fields.Item(2).Value = 0
        datadovod_1.Fields.Item(3).Value = ""
        datadovod_1.Fields.Item(4).Value = "Prazdne"
        datadovod_1.Fields.Item(5).Value = False
        datadovod_1.Fields.Item(6).Value = False
        datadovod_1.Fields.Item(7).Value = False
        datadovod_1.Fields.Item(8).Value = False
        datadovod_1.Fields.Item(9).Value = ""
        datadovod_1.Update()
        posledna_zmena()

        datadovod_1.AddNew()
        datadovod_1.Fields.Item(0).Value = 3
        datadovod_1.Fields.Item(1).Value = -1
        datadovod_1.Fields.Item(2).Value = 0
        datadovod_1.Fields.Item(3).Value = ""
        datadovod_1.Fields.Item(4).Value = "Prazdne"
        datadovod_1.Fields.Item(5).Value = False
        datadovod_1.Fields.Item(6).Value = False
        datadovod_1.Fields.Item(7).Value = False
        datadovod_1.Fields.Item(8).Value = False
        datadovod_1.Fields.Item(9).Value = ""
        datadovod_1.Update()
        posledna_zmena()

        datadovod_1.AddNew()
        datadovod_1.Fields.Item(0).Value = 4
        datadovod_1.Fields.Item(1).Value = -1
        datadovod_1.Fields.Item(2).Value = 0
        datadovod_1.Fields.Item(3).Value = ""
        datadovod_1.Fields.Item(4).Value = "Prazdne PV"
        datadovod_1.Fields.Item(5).Value = False
        datadovod_1.Fields.Item(6).Value = False
        datadovod_1.Fields.Item(7).Value = False
        datadovod_1.Fields.Item(8).Value = False
        datadovod_1.Fields.Item(9).Value = ""
        datadovod_1.Update()
        posledna_zmena()

        datadovod_1.AddNew()
        datadovod_1.Fields.Item(0).Value = 5
        datadovod_1.Fields.Item(1).Value = -1
        datadovod_1.Fields.Item(2).Value = 0
        datadovod_1.Fields.Item(3).Value = ""
        datadovod_1.Fields.Item(4).Value = "Prazdne pracovne"
        datadovod_1.Fields.Item(5).Value = False
        datadovod_1.Fields.Item(6).Value = False
        datadovod_1.Fields.Item(7).Value = False
        datadovod_1.Fields.Item(8).Value = False
        datadovod_1.Fields.Item(9).Value = ""
        datadovod_1.Update()
        posledna_zmena()

        datadovod_1.Close()
        ' The fresh recordset starts on the typ 1 header, which the load below expects.
        datadovod_1 = datadb_1.OpenRecordset("Select * from dovod")

L2:
        ' nacitanie textov dovodov

        Do
            ' From here on, any load error goes to L3. L3 shows it and, only if the user agrees,
            ' deletes every row and reseeds the five empty groups.
            On Error GoTo L3
            ' Header row of the first group. Upper bound pocet+2 leaves index 0 for the header and
            ' room for pocet+1 items. Example: pocet 2 gives bound 4, and items fill 1 to 3; pocet
            ' -1 gives bound 1 and no items.
            ReDim typodchodovSC(CInt(datadovod_1.Fields.Item(1).Value + 2))
            ' The header's popis and poznamka come from tabodchod entries, not from the table row.
            typodchodovSC(0).popis = tabodchod(13)
            typodchodovSC(0).poznamka = tabodchod(3)
            typodchodovSC(0).poradie = 0
            typodchodovSC(0).reprezentovane = 0
            typodchodovSC(0).pocet = datadovod_1.Fields.Item(1).Value
            typodchodovSC(0).export_option2 = datadovod_1.Fields.Item(6).Value
            typodchodovSC(0).export_option1 = datadovod_1.Fields.Item(7).Value
            typodchodovSC(0).export_check1 = datadovod_1.Fields.Item(8).Value
            typodchodovSC(0).export_Text1 = datadovod_1.Fields.Item(9).Value

            ' Reads exactly pocet+1 rows after the header as items. The next group's header is
            ' only found if the recordset returns rows in stored order with no extra or missing
            ' item rows.
            For k = 1 To typodchodovSC(0).pocet + 1
                datadovod_1.MoveNext()
                typodchodovSC(k).popis = CType(datadovod_1.Fields.Item(3).Value, String)
                typodchodovSC(k).poznamka = CType(datadovod_1.Fields.Item(4).Value, String)
                typodchodovSC(k).reprezentovane = CType(datadovod_1.Fields.Item(2).Value, Integer)
                typodchodovSC(k).export_option2 = datadovod_1.Fields.Item(6).Value
                typodchodovSC(k).export_option1 = datadovod_1.Fields.Item(7).Value
                typodchodovSC(k).export_check1 = datadovod_1.Fields.Item(8).Value
                typodchodovSC(k).export_Text1 = datadovod_1.Fields.Item(9).Value
            Next k

            ' Steps past the last item of the previous group onto the next header row. The same
            ' pattern repeats for every group.
            datadovod_1.MoveNext()
            ReDim typodchodovPV(CInt(datadovod_1.Fields.Item(1).Value + 2))
            typodchodovPV(0).popis = tabodchod(14)
            typodchodovPV(0).poznamka = tabodchod(31)
            typodchodovPV(0).poradie = 0
            typodchodovPV(0).reprezentovane = 0
            typodchodovPV(0).pocet = datadovod_1.Fields.Item(1).Value
            typodchodovPV(0).export_option2 = datadovod_1.Fields.Item(6).Value
            typodchodovPV(0).export_option1 = datadovod_1.Fields.Item(7).Value
            typodchodovPV(0).export_check1 = datadovod_1.Fields.Item(8).Value
            typodchodovPV(0).export_Text1 = datadovod_1.Fields.Item(9).Value

            For k = 1 To typodchodovPV(0).pocet + 1
                datadovod_1.MoveNext()
                typodchodovPV(k).popis = CType(datadovod_1.Fields.Item(3).Value, String)
                typodchodovPV(k).poznamka = CType(datadovod_1.Fields.Item(4).Value, String)
                typodchodovPV(k).reprezentovane = CType(datadovod_1.Fields.Item(2).Value, Integer)
                typodchodovPV(k).export_option2 = datadovod_1.Fields.Item(6).Value
                typodchodovPV(k).export_option1 = datadovod_1.Fields.Item(7).Value
                typodchodovPV(k).export_check1 = datadovod_1.Fields.Item(8).Value
                typodchodovPV(k).export_Text1 = datadovod_1.Fields.Item(9).Value
            Next k

            datadovod_1.MoveNext()
            ReDim typodchodovNPV(CInt(datadovod_1.Fields.Item(1).Value + 2))
            typodchodovNPV(0).popis = tabodchod(11)
            typodchodovNPV(0).poznamka = tabodchod(32)
            typodchodovNPV(0).poradie = 0
            typodchodovNPV(0).reprezentovane = 0
            typodchodovNPV(0).pocet = datadovod_1.Fields.Item(1).Value
            typodchodovNPV(0).export_option2 = datadovod_1.Fields.Item(6).Value
            typodchodovNPV(0).export_option1 = datadovod_1.Fields.Item(7).Value
            typodchodovNPV(0).export_check1 = datadovod_1.Fields.Item(8).Value
            typodchodovNPV(0).export_Text1 = datadovod_1.Fields.Item(9).Value

            For k = 1 To typodchodovNPV(0).pocet + 1
                datadovod_1.MoveNext()
                typodchodovNPV(k).popis = CType(datadovod_1.Fields.Item(3).Value, String)
                typodchodovNPV(k).poznamka = CType(datadovod_1.Fields.Item(4).Value, String)
                typodchodovNPV(k).reprezentovane = CType(datadovod_1.Fields.Item(2).Value, Integer)
                typodchodovNPV(k).export_option2 = datadovod_1.Fields.Item(6).Value
                typodchodovNPV(k).export_option1 = datadovod_1.Fields.Item(7).Value
                typodchodovNPV(k).export_check1 = datadovod_1.Fields.Item(8).Value
                typodchodovNPV(k).export_Text1 = datadovod_1.Fields.Item(9).Value
            Next k

            datadovod_1.MoveNext()
            ' Only the header of this group gets no popis assigned.
            ReDim typodchodovPrestavka(CInt(datadovod_1.Fields.Item(1).Value + 2))
            typodchodovPrestavka(0).poznamka = tabodchod(4)
            typodchodovPrestavka(0).poradie = 0
            typodchodovPrestavka(0).reprezentovane = 0
            typodchodovPrestavka(0).pocet = datadovod_1.Fields.Item(1).Value
            typodchodovPrestavka(0).export_option2 = datadovod_1.Fields.Item(6).Value
            typodchodovPrestavka(0).export_option1 = datadovod_1.Fields.Item(7).Value
            typodchodovPrestavka(0).export_check1 = datadovod_1.Fields.Item(8).Value
            typodchodovPrestavka(0).export_Text1 = datadovod_1.Fields.Item(9).Value

            For k = 1 To typodchodovPrestavka(0).pocet + 1
                datadovod_1.MoveNext()
                typodchodovPrestavka(k).popis = CType(datadovod_1.Fields.Item(3).Value, String)
                typodchodovPrestavka(k).poznamka = CType(datadovod_1.Fields.Item(4).Value, String)
                typodchodovPrestavka(k).reprezentovane = CType(datadovod_1.Fields.Item(2).Value, Integer)
                ' Only this group's items read the PV column (index 5).
                typodchodovPrestavka(k).pv_Renamed = CType(datadovod_1.Fields.Item(5).Value, Boolean)
                typodchodovPrestavka(k).export_option2 = datadovod_1.Fields.Item(6).Value
                typodchodovPrestavka(k).export_option1 = datadovod_1.Fields.Item(7).Value
                typodchodovPrestavka(k).export_check1 = datadovod_1.Fields.Item(8).Value
                typodchodovPrestavka(k).export_Text1 = datadovod_1.Fields.Item(9).Value
            Next k

            ' A table that ends after four groups has no fifth header. The missing header is
            ' appended here with pocet -1, so that group loads as empty.
            datadovod_1.MoveNext()
            If datadovod_1.EOF = True Then
                datadovod_1.AddNew()
                datadovod_1.Fields.Item(0).Value = 5
                datadovod_1.Fields.Item(1).Value = -1
                datadovod_1.Fields.Item(2).Value = 0
                datadovod_1.Fields.Item(3).Value = ""
                datadovod_1.Fields.Item(4).Value = "Prazdne pracovne"
                datadovod_1.Fields.Item(5).Value = False
                datadovod_1.Fields.Item(6).Value = False
                datadovod_1.Fields.Item(7).Value = False
                datadovod_1.Fields.Item(8).Value = False
                datadovod_1.Fields.Item(9).Value = ""
                datadovod_1.Update()
                posledna_zmena()

                ' MoveLast places the cursor on the row just added, so its pocet and export fields
                ' are read below.
                datadovod_1.MoveLast()

            End If

            ReDim typodchodovPracovne(CInt(datadovod_1.Fields.Item(1).Value + 2))
            typodchodovPracovne(0).popis = tabodchod(37)
            typodchodovPracovne(0).poznamka = tabodchod(36)
            typodchodovPracovne(0).poradie = 0
            typodchodovPracovne(0).reprezentovane = 0
            typodchodovPracovne(0).pocet = datadovod_1.Fields.Item(1).Value
            typodchodovPracovne(0).export_option2 = datadovod_1.Fields.Item(6).Value
            typodchodovPracovne(0).export_option1 = datadovod_1.Fields.Item(7).Value
            typodchodovPracovne(0).export_check1 = datadovod_1.Fields.Item(8).Value
            typodchodovPracovne(0).export_Text1 = datadovod_1.Fields.Item(9).Value

            For k = 1 To typodchodovPracovne(0).pocet + 1
                datadovod_1.MoveNext()
                typodchodovPracovne(k).popis = CType(datadovod_1.Fields.Item(3).Value, String)
                typodchodovPracovne(k).poznamka = CType(datadovod_1.Fields.Item(4).Value, String)
                typodchodovPracovne(k).reprezentovane = CType(datadovod_1.Fields.Item(2).Value, Integer)
                typodchodovPracovne(k).export_option2 = datadovod_1.Fields.Item(6).Value
                typodchodovPracovne(k).export_option1 = datadovod_1.Fields.Item(7).Value
                typodchodovPracovne(k).export_check1 = datadovod_1.Fields.Item(8).Value
                typodchodovPracovne(k).export_Text1 = datadovod_1.Fields.Item(9).Value
            Next k

            ' The recordset is released before kontroluj_dovody gets the database.
            datadovod_1.Close()
            datadovod_1 = Nothing

            ' Loading finishes only when kontroluj_dovody returns True; otherwise the table is
            ' reopened and all five groups are read again from the first row.
            If kontroluj_dovody(datadb_1) = True Then Exit Do
            datadovod_1 = datadb_1.OpenRecordset("Select * from dovod")

        Loop
        Exit Sub
L3:
        ' The recordset may already be Nothing if the error came from kontroluj_dovody or from the
        ' reopen after it.
        If datadovod_1 Is Nothing = False Then
            datadovod_1.Close()
            datadovod_1 = Nothing

        End If
        ' Without the user's Yes the table keeps its rows as they are.
        If msgbox1(Err.Description & vbCr & "Dôvody odchodu sa nedajú načítať. Nahradiť ich prázdnymi?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "") <> MsgBoxResult.Yes Then Exit Sub
        ' After the user's Yes, every row is deleted so the reseed at L1 starts from an empty
        ' table and loading runs again on the five empty groups.
        datadovod_1 = datadb_1.OpenRecordset("Select * from dovod")
        While datadovod_1.EOF = False
            datadovod_1.Delete()
            datadovod_1.MoveNext()
        End While
        datadovod_1.Close()
        GoTo L1
    End Sub
	'   načitanie prenosov do roku
	Sub nacitprenos()
		Dim k As Short

		' Any failure reading the property is taken to mean the set is missing and leads to L0.
		On Error GoTo L0

		k = datadb.Properties.Item("prenosako").value
		GoTo L999

        ' chyba
L0:
        ' Creates all three properties at once with defaults 0, 0 and False, so later reads of any
        ' of them succeed.
        datadb.Properties.Append(datadb.CreateProperty("prenosako", DAO.DataTypeEnum.dbInteger, 0))
        datadb.Properties.Append(datadb.CreateProperty("prenospoko", DAO.DataTypeEnum.dbInteger, 0))
        datadb.Properties.Append(datadb.CreateProperty("prenostreba", DAO.DataTypeEnum.dbBoolean, False))
L999:

	End Sub


End Module
