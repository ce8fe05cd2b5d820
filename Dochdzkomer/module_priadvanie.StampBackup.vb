' Stores, reads, adjusts and deletes TPecs records held in DAO backup databases. uloz_pecitaky
' upgrades three backup tables to the current column set and then appends each incoming entry to
' all three. nacitaj_pecitaky reads zaloha back into a TPecs array, and kolko_je_peciatok counts
' its rows and checks zonline. vymaz_pecitaky empties zaloha, while prerob_peciatky works only on
' an in-memory array and moves entries before a year boundary back one year. All of them except
' prerob_peciatky use the module-level datadb3 handle: uloz_pecitaky and vymaz_pecitaky open and
' close it themselves, and the other two expect it to be open already.
Partial Module module_priadvanie

#Region "nové funkcie pre pečiatky"
    ''' <summary>
    ''' Appends the first Rec entries of Pecs to three tables: zaloha and zaloha1 in the file named
    ''' from Modulespol.FileName, and zaloha1 in doch_zaznam.zal in the application directory.
    ''' Before that it adds any missing zonline, poradie or type_1 column to each table. zonline1 is
    ''' written to every new row, and both databases are closed before returning.
    ''' </summary>
    Sub uloz_pecitaky(ByRef kolko As Short, ByVal Rec As Short, ByRef Pecs() As TPecs, ByVal zonline1 As Boolean)
        Dim vyp As Boolean
        Dim pos As Short, poradie As Integer, poradie1 As Integer, poradie2 As Integer
        Dim zaloha_db As DAO.Database, zaloha_db1 As DAO.Database
        Dim zaloha As DAO.Recordset, zaloha1 As DAO.Recordset, zaloha2 As DAO.Recordset
        ' This assigns the shared datadb3 handle and closes it at the end, so kolko_je_peciatok
        ' and nacitaj_pecitaky cannot use it afterwards until it is opened again.
        datadb3 = UpgradeSupport.DAODBEngine_definst.OpenDatabase(Modulespol.FileName & ".doch_zaznam.zal", False, False)
        zaloha_db1 = UpgradeSupport.DAODBEngine_definst.OpenDatabase(My.Application.Info.DirectoryPath & "\doch_zaznam.zal", False, False)
        zaloha = datadb3.OpenRecordset("SELECT * FROM zaloha")
        vyp = False
        ' Each column check scans Fields by name. When the column is missing, the recordset is
        ' closed before the TableDefs change and reopened afterwards, so its Fields include the
        ' new column.
        For pos = 0 To zaloha.Fields.Count - 1
            If zaloha.Fields.Item(pos).Name = "zonline" Then
                vyp = True
                Exit For
            End If
        Next
        If vyp = False Then
            zaloha.Close()
            datadb3.TableDefs("zaloha").Fields.Append(datadb3.TableDefs("zaloha").CreateField("zonline", DAO.DataTypeEnum.dbBoolean))
            zaloha = datadb3.OpenRecordset("SELECT * FROM zaloha")
        End If
        vyp = False
        For pos = 0 To zaloha.Fields.Count - 1
            If zaloha.Fields.Item(pos).Name = "poradie" Then
                vyp = True
                Exit For
            End If
        Next
        If vyp = False Then
            zaloha.Close()
            datadb3.TableDefs("zaloha").Fields.Append(datadb3.TableDefs("zaloha").CreateField("poradie", DAO.DataTypeEnum.dbLong))
            zaloha = datadb3.OpenRecordset("SELECT * FROM zaloha")
            ' Existing rows get poradie 1, 2, 3… in the order this unsorted SELECT returns them,
            ' so later appends continue an unbroken sequence; for example, three old rows become
            ' 1, 2 and 3.
            If zaloha.EOF = False Then
                poradie = 1
                zaloha.MoveFirst()
                Do Until zaloha.EOF = True
                    zaloha.Edit()
                    zaloha.Fields("poradie").Value = poradie
                    poradie = poradie + 1
                    zaloha.Update()
                    zaloha.MoveNext()
                Loop
                zaloha.Close()
                zaloha = datadb3.OpenRecordset("SELECT * FROM zaloha")
            End If
        End If
        vyp = False
        For pos = 0 To zaloha.Fields.Count - 1
            If zaloha.Fields.Item(pos).Name = "type_1" Then
                vyp = True
                Exit For
            End If
        Next
        If vyp = False Then
            zaloha.Close()
            Dim nfield As DAO.Field
            nfield = datadb3.TableDefs("zaloha").CreateField("type_1", DAO.DataTypeEnum.dbByte)
            ' New rows that leave type_1 unset, such as the marker rows written at the end, get 0.
            nfield.DefaultValue = 0
            datadb3.TableDefs("zaloha").Fields.Append(nfield)
            zaloha = datadb3.OpenRecordset("SELECT * FROM zaloha")
        End If
        ' From here to end_if1, a runtime error in the zaloha1 checks jumps to kontrola. That
        ' handler passes datadb3 to kontrolujdochzaznamsys, reopens zaloha1 and skips whatever
        ' checks remained.
        On Error GoTo kontrola
        zaloha1 = datadb3.OpenRecordset("SELECT * FROM zaloha1")
        vyp = False
        For pos = 0 To zaloha1.Fields.Count - 1
            If zaloha1.Fields.Item(pos).Name = "zonline" Then
                vyp = True
                Exit For
            End If
        Next
        If vyp = False Then
            zaloha1.Close()
            datadb3.TableDefs("zaloha1").Fields.Append(datadb3.TableDefs("zaloha1").CreateField("zonline", DAO.DataTypeEnum.dbBoolean))
            zaloha1 = datadb3.OpenRecordset("SELECT * FROM zaloha1")
        End If
        vyp = False
        For pos = 0 To zaloha1.Fields.Count - 1
            If zaloha1.Fields.Item(pos).Name = "poradie" Then
                vyp = True
                Exit For
            End If
        Next
        If vyp = False Then
            zaloha1.Close()
            datadb3.TableDefs("zaloha1").Fields.Append(datadb3.TableDefs("zaloha1").CreateField("poradie", DAO.DataTypeEnum.dbLong))
            zaloha1 = datadb3.OpenRecordset("SELECT * FROM zaloha1")
            If zaloha1.EOF = False Then
                poradie = 1
                zaloha1.MoveFirst()
                Do Until zaloha1.EOF = True
                    zaloha1.Edit()
                    zaloha1.Fields("poradie").Value = poradie
                    poradie = poradie + 1
                    zaloha1.Update()
                    zaloha1.MoveNext()
                Loop
                zaloha1.Close()
                zaloha1 = datadb3.OpenRecordset("SELECT * FROM zaloha1")
            End If
        End If
        vyp = False
        For pos = 0 To zaloha1.Fields.Count - 1
            If zaloha1.Fields.Item(pos).Name = "type_1" Then
                vyp = True
                Exit For
            End If
        Next
        ' The found path and the GoTo after the append both jump over kontrola, so the handler
        ' runs only after an error.
        If vyp = True Then GoTo end_if1
        zaloha1.Close()
        Dim nfield1 As DAO.Field
        nfield1 = datadb3.TableDefs("zaloha1").CreateField("type_1", DAO.DataTypeEnum.dbByte)
        nfield1.DefaultValue = 0
        datadb3.TableDefs("zaloha1").Fields.Append(nfield1)
        zaloha1 = datadb3.OpenRecordset("SELECT * FROM zaloha1")
        GoTo end_if1
kontrola:
        kontrolujdochzaznamsys(datadb3)
        zaloha1 = datadb3.OpenRecordset("SELECT * FROM zaloha1")
end_if1:
        ' The same checks are repeated for zaloha1 in the second file, where kontrola1 handles
        ' errors by passing zaloha_db1 instead.
        On Error GoTo kontrola1
        zaloha2 = zaloha_db1.OpenRecordset("SELECT * FROM zaloha1")
        vyp = False
        For pos = 0 To zaloha2.Fields.Count - 1
            If zaloha2.Fields.Item(pos).Name = "zonline" Then
                vyp = True
                Exit For
            End If
        Next
        If vyp = False Then
            zaloha2.Close()
            zaloha_db1.TableDefs("zaloha1").Fields.Append(zaloha_db1.TableDefs("zaloha1").CreateField("zonline", DAO.DataTypeEnum.dbBoolean))
            zaloha2 = zaloha_db1.OpenRecordset("SELECT * FROM zaloha1")
        End If
        vyp = False
        For pos = 0 To zaloha2.Fields.Count - 1
            If zaloha2.Fields.Item(pos).Name = "poradie" Then
                vyp = True
                Exit For
            End If
        Next
        If vyp = False Then
            zaloha2.Close()
            zaloha_db1.TableDefs("zaloha1").Fields.Append(zaloha_db1.TableDefs("zaloha1").CreateField("poradie", DAO.DataTypeEnum.dbLong))
            zaloha2 = zaloha_db1.OpenRecordset("SELECT * FROM zaloha1")
            If zaloha2.EOF = False Then
                poradie = 1
                zaloha2.MoveFirst()
                Do Until zaloha2.EOF = True
                    zaloha2.Edit()
                    zaloha2.Fields("poradie").Value = poradie
                    poradie = poradie + 1
                    zaloha2.Update()
                    zaloha2.MoveNext()
                Loop
                zaloha2.Close()
                zaloha2 = zaloha_db1.OpenRecordset("SELECT * FROM zaloha1")
            End If
        End If
        vyp = False
        For pos = 0 To zaloha2.Fields.Count - 1
            If zaloha2.Fields.Item(pos).Name = "type_1" Then
                vyp = True
                Exit For
            End If
        Next
        If vyp = True Then GoTo end_if2
        zaloha2.Close()
        Dim nfield2 As DAO.Field
        nfield2 = zaloha_db1.TableDefs("zaloha1").CreateField("type_1", DAO.DataTypeEnum.dbByte)
        nfield2.DefaultValue = 0
        zaloha_db1.TableDefs("zaloha1").Fields.Append(nfield2)
        zaloha2 = zaloha_db1.OpenRecordset("SELECT * FROM zaloha1")
        GoTo end_if2
kontrola1:
        kontrolujdochzaznamsys(zaloha_db1)
        zaloha2 = zaloha_db1.OpenRecordset("SELECT * FROM zaloha1")
end_if2:
        On Error GoTo 0
        ' Each table's next poradie is the last row's poradie plus 1 in recordset order, or 1 when
        ' the table is empty; for example, a last row with 7 makes the new rows 8, 9 and so on.
        ' MoveLast also lets RecordCount below count every row.
        poradie = 1
        If zaloha.EOF = False Then
            zaloha.MoveLast()
            poradie = zaloha.Fields.Item("poradie").Value
            poradie = poradie + 1
        End If
        poradie1 = 1
        If zaloha1.EOF = False Then
            zaloha1.MoveLast()
            poradie1 = zaloha1.Fields.Item("poradie").Value
            poradie1 = poradie1 + 1
        End If
        poradie2 = 1
        If zaloha2.EOF = False Then
            zaloha2.MoveLast()
            poradie2 = zaloha2.Fields.Item("poradie").Value
            poradie2 = poradie2 + 1
        End If
        ' This is read before any AddNew, so kolko returns the number of rows zaloha held before
        ' this call.
        kolko = zaloha.RecordCount
        ' Types 192 to 223 are skipped in all three tables, so Rec = 3 with the middle type at 200
        ' adds two rows to each table. Each table keeps its own counter, so the same entry can get
        ' a different poradie in each table.
        For pos = 0 To Rec - 1
            If Pecs(pos).Type >= 192 And Pecs(pos).Type <= 223 Then Continue For
            zaloha.AddNew()
            ' Columns 0 to 4 are set by position, which relies on the first five columns holding,
            ' in turn, pindex, type, time, zonline and poradie.
            zaloha.Fields.Item(0).Value = Pecs(pos).pindex
            zaloha.Fields.Item(1).Value = Pecs(pos).Type
            zaloha.Fields.Item(2).Value = Pecs(pos).time
            zaloha.Fields.Item(3).Value = zonline1
            zaloha.Fields.Item(4).Value = poradie
            zaloha.Fields.Item("type_1").Value = Pecs(pos).Type_1
            poradie = poradie + 1
            zaloha.Update()
            posledna_zmena()
            zaloha1.AddNew()

            zaloha1.Fields.Item(0).Value = Pecs(pos).pindex
            zaloha1.Fields.Item(1).Value = Pecs(pos).Type
            zaloha1.Fields.Item(2).Value = Pecs(pos).time
            zaloha1.Fields.Item(3).Value = zonline1
            zaloha1.Fields.Item(4).Value = poradie1
            zaloha1.Fields.Item("type_1").Value = Pecs(pos).Type_1
            poradie1 = poradie1 + 1
            zaloha1.Update()
            posledna_zmena()

            zaloha2.AddNew()
            zaloha2.Fields.Item(0).Value = Pecs(pos).pindex
            zaloha2.Fields.Item(1).Value = Pecs(pos).Type
            zaloha2.Fields.Item(2).Value = Pecs(pos).time
            zaloha2.Fields.Item(3).Value = zonline1
            zaloha2.Fields.Item(4).Value = poradie2
            zaloha2.Fields.Item("type_1").Value = Pecs(pos).Type_1
            poradie2 = poradie2 + 1
            zaloha2.Update()
            posledna_zmena()
        Next
        ' After the loop, one extra row with pindex -1, type 0 and the current time is added to
        ' zaloha1 and zaloha2 but not to zaloha. It takes the next poradie of its table and is
        ' written even when Rec is 0 or every entry was skipped.
        zaloha1.AddNew()
        zaloha1.Fields.Item(0).Value = -1
        zaloha1.Fields.Item(1).Value = 0
        zaloha1.Fields.Item(2).Value = Now()
        zaloha1.Fields.Item(3).Value = zonline1
        zaloha1.Fields.Item(4).Value = poradie1
        zaloha1.Update()
        posledna_zmena()
        zaloha1.Close()
        zaloha2.AddNew()
        zaloha2.Fields.Item(0).Value = -1
        zaloha2.Fields.Item(1).Value = 0
        zaloha2.Fields.Item(2).Value = Now()
        zaloha2.Fields.Item(3).Value = zonline1
        zaloha2.Fields.Item(4).Value = poradie2
        zaloha2.Update()
        posledna_zmena()
        zaloha2.Close()
        ' The recordsets are closed before the databases that own them.
        zaloha.Close()
        datadb3.Close()
        zaloha_db1.Close()
        zaloha = Nothing
        zaloha = Nothing
        zaloha2 = Nothing
    End Sub
    '----------------------------------------------------------------------------------------
    '================================================
    Sub prerob_peciatky(ByVal Rec As Short, ByRef Pecs() As TPecs)
        Dim trinastapeciatka As Boolean
        Dim sekvencia As Object
        ' Scans backward from the second-to-last entry for the latest index s where s is in
        ' December and s+1 in January, or both are in January and s has the later year. Entries s
        ' down to 0 are then moved one year earlier. Nothing changes when verzia_nova is True, Rec
        ' is below 2, or no such pair exists and sekvencia reaches -1.
        sekvencia = Rec - 2
        If verzia_nova = True Then Exit Sub
        If sekvencia < 0 Then Exit Sub
        ' True when "29.02." followed by the previous year's number parses as a date; each shifted
        ' entry then also moves back one extra day.
        trinastapeciatka = IsDate("29.02." & Year(Now) - 1)

        ' Example with Rec = 4 and times Dec 30, Dec 31, Jan 1, Jan 2: at s = 2 both dates are
        ' January of the same year, so the scan moves on. At s = 1 December meets January, so
        ' entries 1 and 0 go back one year.
        Do Until (DatePart(DateInterval.Month, Pecs(sekvencia).time) = 12 And DatePart(DateInterval.Month, Pecs(sekvencia + 1).time) = 1) Or (DatePart(DateInterval.Month, Pecs(sekvencia).time) = 1 And DatePart(DateInterval.Month, Pecs(sekvencia + 1).time) = 1 And DatePart(DateInterval.Year, Pecs(sekvencia).time) > DatePart(DateInterval.Year, Pecs(sekvencia + 1).time))
            sekvencia -= 1
            If sekvencia = -1 Then GoTo skonci
        Loop
        GoTo skonci
praveprerob:
        ' The jumps between praveprerob and skonci form a loop that walks sekvencia down to 0,
        ' changing each entry in place in the caller's array.
        Pecs(sekvencia).time = DateAdd(DateInterval.Year, -1, Pecs(sekvencia).time)
        If trinastapeciatka = True Then
            Pecs(sekvencia).time = DateAdd(DateInterval.Day, -1, Pecs(sekvencia).time)
        End If

        sekvencia -= 1
skonci:

        If sekvencia >= 0 Then GoTo praveprerob
    End Sub
    '================================================
    '================================================
    Function kolko_je_peciatok(ByRef nasiel As Boolean, Optional ByRef select1 As Object = Nothing) As Short
        ' Returns the row count of zaloha, or of the select1 query when one is given. nasiel ends
        ' True only when the result has a zonline column and no row has zonline false; otherwise
        ' it ends False.
        Dim pos As Short, kolko As Short
        Dim zaloha As DAO.Recordset

        zaloha = datadb3.OpenRecordset(IIf(IsNothing(select1), "SELECT * FROM zaloha", select1))
        If zaloha.EOF = False Then
            ' MoveLast comes before RecordCount because DAO counts only the rows visited so far.
            ' An empty result leaves the count at 0.
            zaloha.MoveLast()
        End If
        kolko = zaloha.RecordCount
        nasiel = False
        For pos = 0 To zaloha.Fields.Count - 1
            If zaloha.Fields.Item(pos).Name = "zonline" Then
                nasiel = True
                Exit For
            End If
        Next
        If nasiel = True Then
            zaloha.FindFirst("zonline=false")
            nasiel = zaloha.NoMatch
        End If

        zaloha.Close()
        zaloha = Nothing
        kolko_je_peciatok = kolko
    End Function
    '================================================
    '================================================
    Sub nacitaj_pecitaky(ByRef Rec As Short, ByRef Pecs() As TPecs, Optional ByRef select1 As Object = Nothing)
        ' Loads the rows of zaloha, ordered by DATE and then poradie, or the rows of the select1
        ' query into Pecs, and returns the row count in Rec. Only without select1 does it first
        ' add missing poradie and type_1 columns. With select1 the query must itself return a
        ' type_1 column.
        Dim pos As Short, poradie As Integer, vyp As Boolean
        Dim zaloha As DAO.Recordset
        If IsNothing(select1) Then
            zaloha = datadb3.OpenRecordset("SELECT * FROM zaloha")
            vyp = False
            For pos = 0 To zaloha.Fields.Count - 1
                If zaloha.Fields.Item(pos).Name = "poradie" Then
                    vyp = True
                    Exit For
                End If
            Next
            If vyp = False Then
                zaloha.Close()
                datadb3.TableDefs("zaloha").Fields.Append(datadb3.TableDefs("zaloha").CreateField("poradie", DAO.DataTypeEnum.dbLong))
                zaloha = datadb3.OpenRecordset("SELECT * FROM zaloha")
                If zaloha.EOF = False Then
                    poradie = 1
                    zaloha.MoveFirst()
                    Do Until zaloha.EOF = True
                        zaloha.Edit()
                        zaloha.Fields("poradie").Value = poradie
                        poradie = poradie + 1
                        zaloha.Update()
                        zaloha.MoveNext()
                    Loop
                End If
                zaloha.Close()
            Else
                zaloha.Close()
            End If
            vyp = False
            zaloha = datadb3.OpenRecordset("SELECT * FROM zaloha")
            For pos = 0 To zaloha.Fields.Count - 1
                If zaloha.Fields.Item(pos).Name = "type_1" Then
                    vyp = True
                    Exit For
                End If
            Next
            If vyp = False Then
                zaloha.Close()
                Dim nfield As DAO.Field
                nfield = datadb3.TableDefs("zaloha").CreateField("type_1", DAO.DataTypeEnum.dbByte)
                nfield.DefaultValue = 0
                datadb3.TableDefs("zaloha").Fields.Append(nfield)
            Else
                zaloha.Close()
            End If
            zaloha = datadb3.OpenRecordset("SELECT * FROM zaloha ORDER BY DATE,poradie ")
        Else
            zaloha = datadb3.OpenRecordset(select1, DAO.RecordsetTypeEnum.dbOpenDynaset)
        End If
        If zaloha.EOF = False Then
            zaloha.MoveLast()
        End If
        Rec = zaloha.RecordCount
        ' ReDim Pecs(Rec) creates Rec + 1 elements, so 5 rows fill indexes 0 to 4 and Pecs(5)
        ' keeps default values.
        ReDim Pecs(Rec)
        If zaloha.EOF = False Then
            zaloha.MoveFirst()
        End If
        pos = 0
        Do Until zaloha.EOF = True
            Pecs(pos).pindex = zaloha.Fields.Item(0).Value
            Pecs(pos).Type = zaloha.Fields.Item(1).Value
            Pecs(pos).time = zaloha.Fields.Item(2).Value
            ' A Null type_1 is read as 0, which covers rows stored before the column existed.
            Pecs(pos).Type_1 = IIf(IsDBNull(zaloha.Fields.Item("type_1").Value), 0, zaloha.Fields.Item("type_1").Value)
            pos = pos + 1
            zaloha.MoveNext()
        Loop
        zaloha.Close()
        zaloha = Nothing
    End Sub
    '================================================
    '================================================

    Sub vymaz_pecitaky()
        ' Deletes every row of zaloha in the file named from Modulespol.FileName, opening and
        ' closing datadb3 itself. The zaloha1 tables are left untouched.
        Dim zaloha As DAO.Recordset


        Call SetWorkState("prebieha vymazanie pečiatok")


        '==========================================
        'Zmazanie pečiatok v zálohovanej databáze
        '==========================================

        datadb3 = UpgradeSupport.DAODBEngine_definst.OpenDatabase(Modulespol.FileName & ".doch_zaznam.zal", False, False)
        zaloha = datadb3.OpenRecordset("SELECT * FROM zaloha")
        ' After Delete the current row is gone, so MoveNext steps to the following row, and the
        ' loop stops at EOF.
        Do Until zaloha.EOF = True
            zaloha.Delete()
            zaloha.MoveNext()
        Loop
        zaloha.Close()
        datadb3.Close()
        zaloha = Nothing

    End Sub

#End Region

End Module
