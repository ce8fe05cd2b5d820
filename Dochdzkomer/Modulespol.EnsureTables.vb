' Makes sure the database held in datadb has the tables, columns and database property that the
' rest of the program reads, fills in missing values, and loads the export codes. Each
' pridajdatabazu… routine tries to open its table and, if the open raises, builds the table in its
' error handler. pridajdatabazupam also adds missing flag columns to an older exportpam and seeds
' 53 blank rows in a new one. nacitaj_pamkody reads those rows into pamkody and trebapodnoch, and
' it fails at once if exportpam cannot be opened, so pridajdatabazupam has to run before it.
' kontroluj_settings replaces each null in Settings with a default chosen by column position.
Option Strict Off
Option Explicit On

Partial Module Modulespol


    '========================================================

    Public Sub nacitaj_pamkody()
        ' Any error jumps to Oprav, which repairs the table and restarts at Nacitaj. pamkody must
        ' be able to hold indices up to 56.
        On Error GoTo Oprav
Nacitaj:
        Dim rs As DAO.Recordset
        Dim i As Int16
        ' A dynaset is opened so that the repair code can edit existing rows and add new ones
        ' through this same recordset.
        rs = datadb.OpenRecordset("Select * from exportpam", DAO.RecordsetTypeEnum.dbOpenDynaset)
        i = 0

        rs.MoveFirst()
        ' Stores the first column of rows 0–31 in pamkody(0..31). The loop stops when i reaches 32
        ' or when the table runs out first.
        Do Until rs.EOF Or i > 31
            pamkody(i) = CType(rs.Fields(0).Value, String)
            If rs.EOF = False Then rs.MoveNext()
            i = i + 1
        Loop
        ' Row 32 supplies only its second column, a flag: True gives trebapodnoch = 10 and False
        ' gives 20. If the table had fewer than 33 rows, the cursor is at EOF here, the read
        ' raises, and the repair code runs.
        trebapodnoch = IIf(CType(rs.Fields(1).Value, Boolean) = True, 10, 20)
        rs.MoveNext()
        ' The next 20 rows, positions 33–52, go to pamkody 40, 39, 38 and 37 and then 41–56, so
        ' indices 32–36 are never filled here. Example: with 40 rows, pamkody(43) takes row 39,
        ' and the read for pamkody(44) hits EOF. The handler then pads the table to 58 rows, and
        ' the retry succeeds.
        pamkody(40) = CType(rs.Fields(0).Value, String)
        rs.MoveNext()
        pamkody(39) = CType(rs.Fields(0).Value, String)
        rs.MoveNext()
        pamkody(38) = CType(rs.Fields(0).Value, String)
        rs.MoveNext()
        pamkody(37) = CType(rs.Fields(0).Value, String)
        rs.MoveNext()
        pamkody(41) = CType(rs.Fields(0).Value, String)
        rs.MoveNext()
        pamkody(42) = CType(rs.Fields(0).Value, String)
        rs.MoveNext()
        pamkody(43) = CType(rs.Fields(0).Value, String)
        rs.MoveNext()
        pamkody(44) = CType(rs.Fields(0).Value, String)
        rs.MoveNext()
        pamkody(45) = CType(rs.Fields(0).Value, String)
        rs.MoveNext()
        pamkody(46) = CType(rs.Fields(0).Value, String)
        rs.MoveNext()
        pamkody(47) = CType(rs.Fields(0).Value, String)
        rs.MoveNext()
        pamkody(48) = CType(rs.Fields(0).Value, String)
        rs.MoveNext()
        pamkody(49) = CType(rs.Fields(0).Value, String)
        rs.MoveNext()
        pamkody(50) = CType(rs.Fields(0).Value, String)
        rs.MoveNext()
        pamkody(51) = CType(rs.Fields(0).Value, String)
        rs.MoveNext()
        pamkody(52) = CType(rs.Fields(0).Value, String)
        rs.MoveNext()
        pamkody(53) = CType(rs.Fields(0).Value, String)
        rs.MoveNext()
        pamkody(54) = CType(rs.Fields(0).Value, String)
        rs.MoveNext()
        pamkody(55) = CType(rs.Fields(0).Value, String)
        rs.MoveNext()
        pamkody(56) = CType(rs.Fields(0).Value, String)

        rs.Close()
        Exit Sub

' Any failure after the open fills null cells in the first two columns (a blank code, flag off),
' appends 18 blank rows, marks the file changed and reads again from the start. This includes an
' empty table at MoveFirst and running out of rows; each pass adds rows until the 53 are there.
' A failed open is passed on to the caller.
Oprav:
        ' rs is still Nothing only when OpenRecordset itself failed, because no row has been read
        ' yet. That is how this handler tells a failed open apart from a short table.
        If rs Is Nothing Then Err.Raise(Err.Number, Err.Source, Err.Description)
        ' MoveFirst raises on an empty recordset, and an error inside this handler would go
        ' straight to the caller. The BOF/EOF test skips that case.
        If Not (rs.BOF And rs.EOF) Then rs.MoveFirst()
        Do Until rs.EOF
            ' Null cells are filled so that the CType conversions at the top no longer raise on
            ' the next pass.
            If IsDBNull(rs.Fields(0).Value) Or IsDBNull(rs.Fields(1).Value) Then
                rs.Edit()
                If IsDBNull(rs.Fields(0).Value) Then rs.Fields(0).Value = " "
                If IsDBNull(rs.Fields(1).Value) Then rs.Fields(1).Value = False
                rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                posledna_zmena()
            End If
            rs.MoveNext()
        Loop
        ' Example: an empty table grows to 18, then 36, then 54 rows over three failed passes, and
        ' the fourth pass reads all 53 rows it needs.
        For i = 1 To 18
            rs.AddNew()
            rs.Fields(0).Value = " "
            rs.Fields(1).Value = False
            rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
            posledna_zmena()
        Next i
        FileDirty = True
        rs.Close()
        ' rs is reset so that if the reopen fails on the next pass, the Nothing test above
        ' re-raises instead of working on a closed recordset.
        rs = Nothing
        Resume Nacitaj
    End Sub

    Public Sub pridajdatabazuzmien()
        ' Opening the table works as an existence check. Any error from the open, not only a
        ' missing table, leads to the table being built.
        On Error GoTo hadze_chybu

        Dim rs As DAO.Recordset
        rs = datadb.OpenRecordset("Select * from zmeny")
        rs.Close()
        Exit Sub

hadze_chybu:
        Dim tdf As DAO.TableDef
        ' If a table named zmeny already exists, Append raises inside the handler, and that error
        ' reaches the caller. This routine does not set FileDirty.
        tdf = datadb.CreateTableDef("zmeny")
        tdf.Fields.Append(tdf.CreateField("uzivatel", DAO.DataTypeEnum.dbText, 50))
        tdf.Fields.Append(tdf.CreateField("datumopravy", DAO.DataTypeEnum.dbDate))
        tdf.Fields.Append(tdf.CreateField("ukoho", DAO.DataTypeEnum.dbText, 50))
        tdf.Fields.Append(tdf.CreateField("den", DAO.DataTypeEnum.dbDate))
        tdf.Fields.Append(tdf.CreateField("popis", DAO.DataTypeEnum.dbText, 150))

        datadb.TableDefs.Append(tdf)
    End Sub

    Public Sub pridajdatabazuTouch()
        On Error GoTo hadze_chybu

        Dim rs As DAO.Recordset
        ' The check opens the table by the literal name Touch, while the creation below uses
        ' TABLE9_NAME and two field-name constants.
        rs = datadb.OpenRecordset("Select * from Touch")
        rs.Close()
        Exit Sub

hadze_chybu:
        Dim tdf As DAO.TableDef
        tdf = datadb.CreateTableDef(TABLE9_NAME)
        tdf.Fields.Append(tdf.CreateField("Subor", DAO.DataTypeEnum.dbText))
        tdf.Fields.Append(tdf.CreateField(FIELD9B_NAME, DAO.DataTypeEnum.dbDate))
        tdf.Fields.Append(tdf.CreateField(FIELD9C_NAME, DAO.DataTypeEnum.dbDate))
        datadb.TableDefs.Append(tdf)
    End Sub

    Public Sub pridajdatabazuzaloha()
        On Error GoTo hadze_chybu

        Dim rs As DAO.Recordset
        rs = datadb.OpenRecordset("Select * from zaloha")
        rs.Close()
        Exit Sub

hadze_chybu:
        Dim tdf As DAO.TableDef
        tdf = datadb.CreateTableDef("zaloha")
        ' In DAO, dbInteger is a 16-bit integer and dbByte is a single unsigned byte.
        tdf.Fields.Append(tdf.CreateField("pindex", DAO.DataTypeEnum.dbInteger))
        tdf.Fields.Append(tdf.CreateField("type", DAO.DataTypeEnum.dbByte))
        tdf.Fields.Append(tdf.CreateField(FIELD8C_NAME, DAO.DataTypeEnum.dbDate))

        datadb.TableDefs.Append(tdf)
    End Sub

    Public Sub pridajdatabazupam()
        ' The same error label covers both the open check and the column checks below, so an error
        ' in either of them builds a new exportpam.
        On Error GoTo Vytvor_Sobre

        Dim rs As DAO.Recordset
        Dim tdf As DAO.TableDef
        Dim i As Int16

        rs = datadb.OpenRecordset("Select * from exportpam")
        rs.Close()

        i = 0
        ' This is a linear search of TableDefs for exportpam by name. The open above succeeded, so
        ' the table exists and the loop stops on it.
        Do Until (datadb.TableDefs(i).Name = "exportpam") Or (i > datadb.TableDefs.Count)
            i = i + 1
        Loop

        ' This upgrades older layouts. A table with only two columns gets dnialebohod here, which
        ' brings its count to 3, so the next test also adds dnialebohod2 in the same call.
        If datadb.TableDefs(i).Name = "exportpam" And datadb.TableDefs(i).Fields.Count <= 2 Then
            datadb.TableDefs(i).Fields.Append(datadb.TableDefs(i).CreateField("dnialebohod", DAO.DataTypeEnum.dbBoolean))
            FileDirty = True
        End If
        If datadb.TableDefs(i).Name = "exportpam" And datadb.TableDefs(i).Fields.Count <= 3 Then
            datadb.TableDefs(i).Fields.Append(datadb.TableDefs(i).CreateField("dnialebohod2", DAO.DataTypeEnum.dbBoolean))
            FileDirty = True
        End If

        Exit Sub

Vytvor_Sobre:
        ' The new table gets the four-column layout that the upgrade above produces. It is then
        ' seeded with 53 rows: the 32 + 1 + 20 rows that nacitaj_pamkody reads.
        tdf = datadb.CreateTableDef("exportpam")

        tdf.Fields.Append(tdf.CreateField("cislo", DAO.DataTypeEnum.dbText, 50))
        tdf.Fields.Append(tdf.CreateField("check", DAO.DataTypeEnum.dbBoolean))
        tdf.Fields.Append(tdf.CreateField("dnialebohod", DAO.DataTypeEnum.dbBoolean))
        tdf.Fields.Append(tdf.CreateField("dnialebohod2", DAO.DataTypeEnum.dbBoolean))

        datadb.TableDefs.Append(tdf)

        ' The table is reopened by name right after TableDefs.Append, so the rows go into the
        ' table that was just created.
        rs = datadb.OpenRecordset("Select * from exportpam")
        ' Seeds 53 blank rows with all flags off, for nacitaj_pamkody to read from.
        For i = 0 To 52
            rs.AddNew()
            rs.Fields(0).Value = " "
            rs.Fields(1).Value = False
            rs.Fields(2).Value = False
            rs.Fields(3).Value = False
            rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
            posledna_zmena()
        Next i
        rs.Close()
    End Sub

    Public Sub pridajdatabazuddpd()
        On Error GoTo Vytvor_Sobre

        Dim rs As DAO.Recordset
        Dim idx As DAO.Index
        rs = datadb.OpenRecordset("Select * from ddpd")
        rs.Close()
        Exit Sub

Vytvor_Sobre:
        'ak nemáme tabulku
        Dim tdf As DAO.TableDef
        tdf = datadb.CreateTableDef("ddpd")
        tdf.Fields.Append(tdf.CreateField("den", DAO.DataTypeEnum.dbDate))
        tdf.Fields.Append(tdf.CreateField("popis", DAO.DataTypeEnum.dbText, 50))
        ' The primary, unique index on den allows one popis per date. Adding a second row with a
        ' date already in the table fails.
        idx = tdf.CreateIndex("ddpdIndex")
        idx.Primary = True
        idx.Unique = True
        idx.Fields.Append(idx.CreateField("den"))
        tdf.Indexes.Append(idx)
        datadb.TableDefs.Append(tdf)
        FileDirty = True
    End Sub

    Public Sub nacitdatabazaBio()
        On Error GoTo hadze_chybu

        Dim vystup_db_bio As Object
        ' Reading an absent database property raises an error, and that error jumps to the handler
        ' that creates the property.
        vystup_db_bio = datadb.Properties("databazaBIO").Value
        Exit Sub

hadze_chybu:
        ' The property is created as a Boolean with the value False and saved in the database's
        ' Properties collection.
        datadb.Properties.Append(datadb.CreateProperty("databazaBIO", DAO.DataTypeEnum.dbBoolean, False))
        vystup_db_bio = False
        FileDirty = True
    End Sub

    Public Sub kontroluj_settings()
        Dim i As Short
        Dim pomoc As String
        Dim setrs As DAO.Recordset

        pomoc = "Prebiehe kontola integrity databázy"
        ' The status text stays visible for the whole scan and is cleared by the empty string at
        ' the end.
        SetWorkState(pomoc)

        ' A dynaset is used so that each row can be edited while the scan walks through it.
        setrs = datadb.OpenRecordset("Select * from Settings", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Do Until setrs.EOF
            ' Every column of every row is checked. Each null cell gets its own Edit/Update cycle
            ' and its own posledna_zmena call.
            For i = 0 To setrs.Fields.Count - 1
                If IsDBNull(setrs.Fields(i).Value) Then
                    setrs.Edit()
                    Select Case i
                        ' Defaults are chosen by column position, not by column name. Column 21,
                        ' and any column after 109, has no case, so a null there is left null,
                        ' although the row is still edited and saved.
                        Case 0 : setrs.Fields(0).Value = "1.1.1900"
                        Case 1 : setrs.Fields(1).Value = "1.1.2999"
                        Case 2 : setrs.Fields(2).Value = 8D
                        Case 3 : setrs.Fields(3).Value = 0.5D
                        Case 4 : setrs.Fields(4).Value = False
                        Case 5 : setrs.Fields(5).Value = False
                        Case 6 : setrs.Fields(6).Value = True
                        Case 7 : setrs.Fields(7).Value = 0
                        Case 8 : setrs.Fields(8).Value = TimeValue("07:00")
                        Case 9 : setrs.Fields(9).Value = TimeValue("00:00")
                        Case 10 : setrs.Fields(10).Value = TimeValue("00:00")
                        Case 11 : setrs.Fields(11).Value = TimeValue("15:00")
                        Case 12 : setrs.Fields(12).Value = TimeValue("00:00")
                        Case 13 : setrs.Fields(13).Value = TimeValue("00:00")
                        Case 14 : setrs.Fields(14).Value = 30
                        Case 15 : setrs.Fields(15).Value = TimeValue("11:30")
                        Case 16 : setrs.Fields(16).Value = TimeValue("00:00")
                        Case 17 : setrs.Fields(17).Value = TimeValue("00:00")
                        Case 18 : setrs.Fields(18).Value = TimeValue("12:00")
                        Case 19 : setrs.Fields(19).Value = TimeValue("00:00")
                        Case 20 : setrs.Fields(20).Value = TimeValue("00:00")
                        ' Columns 22–23, 29–34 and 42–43 get time text as strings, while other
                        ' time columns get TimeValue dates. The field's own type decides how each
                        ' value is stored.
                        Case 22 : setrs.Fields(22).Value = "22:00"
                        Case 23 : setrs.Fields(23).Value = "05:00"
                        Case 24 : setrs.Fields(24).Value = 1D
                        Case 25 : setrs.Fields(25).Value = 30D
                        Case 26 : setrs.Fields(26).Value = 8D
                        Case 27 : setrs.Fields(27).Value = 0D
                        Case 28 : setrs.Fields(28).Value = 0D
                        Case 29 : setrs.Fields(29).Value = "0:00:00"
                        Case 30 : setrs.Fields(30).Value = "0:00:00"
                        Case 31 : setrs.Fields(31).Value = "0:00:00"
                        ' Column 32 is addressed through KEY_CREATE_LINK rather than through its
                        ' number.
                        Case 32 : setrs.Fields(KEY_CREATE_LINK).Value = "0:00:00"
                        Case 33 : setrs.Fields(33).Value = "0:00:00"
                        Case 34 : setrs.Fields(34).Value = "0:00:00"
                        Case 35 : setrs.Fields(35).Value = False
                        Case 36 : setrs.Fields(36).Value = False
                        Case 37 : setrs.Fields(37).Value = False
                        Case 38 : setrs.Fields(38).Value = False
                        Case 39 : setrs.Fields(39).Value = False
                        Case 40 : setrs.Fields(40).Value = False
                        Case 41 : setrs.Fields(41).Value = False
                        Case 42 : setrs.Fields(42).Value = "00:00"
                        Case 43 : setrs.Fields(43).Value = "00:00"
                        Case 44 : setrs.Fields(44).Value = False
                        Case 45 : setrs.Fields(45).Value = False
                        Case 46 : setrs.Fields(46).Value = False
                        Case 47 : setrs.Fields(47).Value = False
                        Case 48 : setrs.Fields(48).Value = False
                        Case 49 : setrs.Fields(49).Value = False
                        Case 50 : setrs.Fields(50).Value = False
                        Case 51 : setrs.Fields(51).Value = True
                        Case 52 : setrs.Fields(52).Value = True
                        Case 53 : setrs.Fields(53).Value = True
                        Case 54 : setrs.Fields(54).Value = True
                        Case 55 : setrs.Fields(55).Value = True
                        Case 56 : setrs.Fields(56).Value = False
                        Case 57 : setrs.Fields(57).Value = False
                        Case 58 : setrs.Fields(58).Value = 30D
                        Case 59 : setrs.Fields(59).Value = 4.5D
                        Case 60 : setrs.Fields(60).Value = 0.5D
                        Case 61 : setrs.Fields(61).Value = TimeValue("06:00")
                        Case 62 : setrs.Fields(62).Value = TimeValue("18:00")
                        Case 63 : setrs.Fields(63).Value = TimeValue("10:00")
                        Case 64 : setrs.Fields(64).Value = TimeValue("14:00")
                        Case 65 : setrs.Fields(65).Value = 2.5D
                        Case 66 : setrs.Fields(66).Value = False
                        Case 67 : setrs.Fields(67).Value = True
                        Case 68 : setrs.Fields(68).Value = True
                        Case 69 : setrs.Fields(69).Value = True
                        Case 70 : setrs.Fields(70).Value = False
                        Case 71 : setrs.Fields(71).Value = True
                        Case 72 : setrs.Fields(72).Value = 3
                        Case 73 : setrs.Fields(73).Value = True
                        Case 74 : setrs.Fields(74).Value = True
                        Case 75 : setrs.Fields(i).Value = 10
                        ' A null in column 76 also sets column 77 to True and overwrites any value
                        ' already there. Columns 78 and 80 do the same for 79 and 81. Example: if
                        ' 76 is null and 77 is False, the row ends up with 7 and True.
                        Case 76 : setrs.Fields(i).Value = 7 : setrs.Fields(i + 1).Value = True
                        Case 77 : setrs.Fields(i).Value = True
                        Case 78 : setrs.Fields(i).Value = 7 : setrs.Fields(i + 1).Value = True
                        Case 79 : setrs.Fields(i).Value = True
                        Case 80 : setrs.Fields(i).Value = 10 : setrs.Fields(i + 1).Value = True
                        Case 81 : setrs.Fields(i).Value = True
                        Case 82 : setrs.Fields(i).Value = False
                        Case 83 : setrs.Fields(i).Value = True
                        Case 84 : setrs.Fields(i).Value = True
                        Case 85 : setrs.Fields(i).Value = True
                        Case 86 : setrs.Fields(i).Value = True
                        Case 87 : setrs.Fields(i).Value = True
                        Case 88 : setrs.Fields(i).Value = True
                        Case 89 : setrs.Fields(i).Value = False
                        Case 90 : setrs.Fields(i).Value = False
                        Case 91 : setrs.Fields(i).Value = TimeValue("00:00")
                        Case 92 : setrs.Fields(i).Value = TimeValue("00:00")
                        Case 93 : setrs.Fields(i).Value = TimeValue("00:00")
                        Case 94 : setrs.Fields(i).Value = TimeValue("00:00")
                        Case 95 : setrs.Fields(i).Value = TimeValue("00:00")
                        Case 96 : setrs.Fields(i).Value = TimeValue("00:00")
                        Case 97 : setrs.Fields(i).Value = TimeValue("00:00")
                        Case 98 : setrs.Fields(i).Value = TimeValue("00:00")
                        Case 99 : setrs.Fields(i).Value = TimeValue("00:00")
                        Case 100 : setrs.Fields(i).Value = TimeValue("00:00")
                        Case 101 : setrs.Fields(i).Value = TimeValue("00:00")
                        Case 102 : setrs.Fields(i).Value = TimeValue("00:00")
                        Case 103 : setrs.Fields(i).Value = TimeValue("00:00")
                        Case 104 : setrs.Fields(i).Value = TimeValue("00:00")
                        Case 105 : setrs.Fields(i).Value = 0D
                        Case 106 : setrs.Fields(i).Value = 0D
                        Case 107 : setrs.Fields(i).Value = 0D
                        Case 108 : setrs.Fields(i).Value = False
                        Case 109 : setrs.Fields(i).Value = False
                    End Select
                    ' Update saves the edited row, and the loop then goes on to the next column of
                    ' the same row.
                    setrs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                    posledna_zmena()
                End If
            Next i
            setrs.MoveNext()
        Loop
        setrs.Close()
        setrs = Nothing

        pomoc = ""
        SetWorkState(pomoc)
    End Sub

End Module
