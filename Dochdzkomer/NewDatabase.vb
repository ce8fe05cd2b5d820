Option Strict Off
Option Explicit On
Partial Module Modulespol
    ''' <summary>
    ''' Súbor - Nový: asks for the name of the new database, makes it with the tables the program
    ''' never creates itself (Persons, Peciatky, Settings, Oddelenia, Sviatky, Display, Budiky) and
    ''' opens it with OpenFile. Peciatky, Settings and Oddelenia get their first columns here; the
    ''' upgrade ladders in OpenFile append the later ones, and OpenFile creates the other tables.
    ''' </summary>
    Public Sub NewDatabase()
        Dim meno As String
        Dim td As DAO.TableDef
        Dim rs As DAO.Recordset
        Dim nazov As String
        Dim i As Short

        meno = GetFileName(True)
        If meno = "" Then Exit Sub
        ' The save dialog has already asked before an existing file is replaced.
        If FSys.FileExists(meno) Then Kill(meno)
        datadb = DAODBEngine_definst.CreateDatabase(meno, ";LANGID=0x0409;CP=1252;COUNTRY=0")

        vytvor_persons()

        ' Peciatky up to Poznamka (37 columns); the ladder in OpenFile starts at 38.
        td = datadb.CreateTableDef(TABLE1_NAME)
        td.Fields.Append(td.CreateField(FIELD11_NAME, DAO.DataTypeEnum.dbLong))
        td.Fields.Append(td.CreateField(FIELD12_NAME, DAO.DataTypeEnum.dbDate))
        td.Fields.Append(td.CreateField(FIELD13_NAME, DAO.DataTypeEnum.dbDate))
        td.Fields.Append(td.CreateField(FIELD14_NAME, DAO.DataTypeEnum.dbInteger))
        td.Fields.Append(td.CreateField(FIELD15_NAME, DAO.DataTypeEnum.dbInteger))
        td.Fields.Append(td.CreateField(FIELD16_NAME, DAO.DataTypeEnum.dbInteger))
        td.Fields.Append(td.CreateField(FIELD17_NAME, DAO.DataTypeEnum.dbDate))
        td.Fields.Append(td.CreateField(FIELD18_NAME, DAO.DataTypeEnum.dbLong))
        For Each nazov In New String() {FIELD19_NAME, FIELD1A_NAME, FIELD1B_NAME, FIELD1C_NAME, FIELD1D_NAME, FIELD1E_NAME, FIELD1F_NAME, FIELD1G_NAME, FIELD1H_NAME, FIELD1I_NAME, FIELD1J_NAME, FIELD1K_NAME, FIELD1L_NAME, FIELD1M_NAME, FIELD1N_NAME, FIELD1O_NAME, FIELD1P_NAME, FIELD1Q_NAME, FIELD1R_NAME, FIELD1S_NAME, FIELD1T_NAME, FIELD1U_NAME, FIELD1V_NAME, FIELD1W_NAME, FIELD1x_name, FIELD1SOP_NAME, FIELD1OOP_NAME, FIELD1NVO_NAME}
            td.Fields.Append(td.CreateField(nazov, DAO.DataTypeEnum.dbCurrency))
        Next
        td.Fields.Append(td.CreateField(FIELD1POZ_NAME, DAO.DataTypeEnum.dbText, 255))
        td.Fields(FIELD1POZ_NAME).AllowZeroLength = True
        datadb.TableDefs.Append(td)

        ' Settings up to DennyNedela (58 columns); the ladder in OpenFile starts at ghui.
        td = datadb.CreateTableDef(TABLE3_NAME)
        td.Fields.Append(td.CreateField(FIELD31_NAME, DAO.DataTypeEnum.dbDate))
        td.Fields.Append(td.CreateField(FIELD32_NAME, DAO.DataTypeEnum.dbDate))
        td.Fields.Append(td.CreateField(FIELD33_NAME, DAO.DataTypeEnum.dbCurrency))
        td.Fields.Append(td.CreateField(FIELD34_NAME, DAO.DataTypeEnum.dbCurrency))
        td.Fields.Append(td.CreateField(FIELD35_NAME, DAO.DataTypeEnum.dbBoolean))
        td.Fields.Append(td.CreateField(FIELD36_NAME, DAO.DataTypeEnum.dbBoolean))
        td.Fields.Append(td.CreateField(FIELD37_NAME, DAO.DataTypeEnum.dbBoolean))
        td.Fields.Append(td.CreateField(FIELD38_NAME, DAO.DataTypeEnum.dbInteger))
        For Each nazov In New String() {FIELD39_NAME, FIELD3A_NAME, FIELD3B_NAME, FIELD3C_NAME, FIELD3D_NAME, FIELD3E_NAME}
            td.Fields.Append(td.CreateField(nazov, DAO.DataTypeEnum.dbDate))
        Next
        td.Fields.Append(td.CreateField(FIELD3F_NAME, DAO.DataTypeEnum.dbInteger))
        For Each nazov In New String() {FIELD3G_NAME, FIELD3H_NAME, FIELD3I_NAME, FIELD3J_NAME, FIELD3K_NAME, FIELD3L_NAME}
            td.Fields.Append(td.CreateField(nazov, DAO.DataTypeEnum.dbDate))
        Next
        td.Fields.Append(td.CreateField(FIELD3M_NAME, DAO.DataTypeEnum.dbLong))
        td.Fields.Append(td.CreateField(FIELD3N_NAME, DAO.DataTypeEnum.dbDate))
        td.Fields.Append(td.CreateField(FIELD3O_NAME, DAO.DataTypeEnum.dbDate))
        For Each nazov In New String() {FIELD3P_NAME, FIELD3Q_NAME, FIELD3R_NAME, FIELD3S_NAME, FIELD3T_NAME}
            td.Fields.Append(td.CreateField(nazov, DAO.DataTypeEnum.dbCurrency))
        Next
        For Each nazov In New String() {FIELD3U_NAME, FIELD3V_NAME, FIELD3W_NAME, FIELD3X_NAME, FIELD3Y_NAME, FIELD3Z_NAME}
            td.Fields.Append(td.CreateField(nazov, DAO.DataTypeEnum.dbDate))
        Next
        For Each nazov In New String() {FIELD41_NAME, FIELD42_NAME, FIELD43_NAME, FIELD44_NAME, FIELD45_NAME, FIELD46_NAME, FIELD47_NAME}
            td.Fields.Append(td.CreateField(nazov, DAO.DataTypeEnum.dbBoolean))
        Next
        td.Fields.Append(td.CreateField(FIELD48_NAME, DAO.DataTypeEnum.dbDate))
        td.Fields.Append(td.CreateField(FIELD49_NAME, DAO.DataTypeEnum.dbDate))
        For Each nazov In New String() {FIELD4A_NAME, FIELD4B_NAME, FIELD4C_NAME, FIELD4D_NAME, FIELD4E_NAME, FIELD4F_NAME, FIELD4G_NAME, FIELD4H_NAME, FIELD4I_NAME, FIELD4J_NAME, FIELD4K_NAME, FIELD4L_NAME, FIELD4M_NAME, FIELD4N_NAME}
            td.Fields.Append(td.CreateField(nazov, DAO.DataTypeEnum.dbBoolean))
        Next
        datadb.TableDefs.Append(td)

        ' Oddelenia: OIndex and Name; the ladder in OpenFile adds kodj, Name1 and Parent.
        td = datadb.CreateTableDef(TABLE2_NAME)
        td.Fields.Append(td.CreateField(FIELD21_NAME, DAO.DataTypeEnum.dbLong))
        td.Fields.Append(td.CreateField(FIELD22_NAME, DAO.DataTypeEnum.dbText, 50))
        datadb.TableDefs.Append(td)

        td = datadb.CreateTableDef(TABLE4_NAME)
        td.Fields.Append(td.CreateField(FIELD4X_NAME, DAO.DataTypeEnum.dbDate))
        td.Fields.Append(td.CreateField(FIELD4Y_NAME, DAO.DataTypeEnum.dbText, 50))
        datadb.TableDefs.Append(td)

        ' Display holds the 27 access windows and Budiky the 15 alarms, matched by row position.
        td = datadb.CreateTableDef(TABLE5_NAME)
        td.Fields.Append(td.CreateField(FIELD5A_NAME, DAO.DataTypeEnum.dbDate))
        td.Fields.Append(td.CreateField(FIELD5B_NAME, DAO.DataTypeEnum.dbDate))
        datadb.TableDefs.Append(td)
        rs = datadb.OpenRecordset("SELECT * FROM " & TABLE5_NAME, DAO.RecordsetTypeEnum.dbOpenDynaset)
        For i = 1 To 27
            rs.AddNew()
            rs.Fields(0).Value = "00:00:00"
            rs.Fields(1).Value = "00:00:00"
            rs.Update()
        Next i
        rs.Close()

        td = datadb.CreateTableDef(TABLE6_NAME)
        td.Fields.Append(td.CreateField(FIELD6A_NAME, DAO.DataTypeEnum.dbDate))
        td.Fields.Append(td.CreateField(FIELD6B_NAME, DAO.DataTypeEnum.dbDate))
        datadb.TableDefs.Append(td)
        rs = datadb.OpenRecordset("SELECT * FROM " & TABLE6_NAME, DAO.RecordsetTypeEnum.dbOpenDynaset)
        For i = 1 To 15
            rs.AddNew()
            rs.Fields(0).Value = "00:00:00"
            rs.Fields(1).Value = "00:00:00"
            rs.Update()
        Next i
        rs.Close()

        ' The computer slots (nast, with property fff), then the database's other properties in
        ' their defaults, among them verzia 200: the tables are made in their current shape, so
        ' OpenFile's conversion of an old file (prerob_angl_na_sl) skips them.
        prerobdatabazu_pristupov()
        dopln_chybajuce()
        datadb.Close()
        datadb = Nothing
        OpenFile(meno)
    End Sub
End Module
