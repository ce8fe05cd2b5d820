' Builds the Persons table in the module's DAO database and rewrites the in-memory reason-type
' lists. vytvor_persons defines every column, its defaults and its zero-length rules, adds a
' unique primary index on PIndex and a plain index on OIndex, then appends the table. It can also
' move rows across from an existing table renamed to Personstemp. kontroluj_dovods makes
' descriptions unique across the five typodchodov lists by suffixing later duplicates, inserts a
' "PV 60%" entry at the head of the PV list if none exists, and saves through uloz_dovod when
' anything changed. Every list loop runs from index 1 to element 0's pocet + 1.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module Modulespol
    
     Public Sub vytvor_persons(Optional ByRef kopiruj As Boolean = False)
        ' Any failing DAO call, such as appending a table whose name already exists, is skipped
        ' silently and execution continues with the next line.
        On Error Resume Next
        Dim index As short
        Dim I As Short
        Dim newtable As DAO.TableDef
        Dim newindex As DAO.Index
        Dim rs_old As DAO.Recordset
        Dim rs_new As DAO.Recordset
        ' Because the parameter is ByRef, this also sets the caller's variable to False.
        kopiruj = False
        If kopiruj = True Then
            index = 0
            Do Until datadb.TableDefs(index).Name = TABLE0_NAME And index <= datadb.TableDefs.Count
                index = index + 1
            Loop
            If datadb.TableDefs(index).Name <> TABLE0_NAME Then Exit Sub
            ' Renaming the existing table frees TABLE0_NAME for the new definition, while its rows
            ' stay readable under Personstemp for the copy below.
            datadb.TableDefs(index).Name = "Personstemp"
        End If
        newtable = datadb.CreateTableDef(TABLE0_NAME)

        newtable.Fields.Append(newtable.CreateField("Name", DAO.DataTypeEnum.dbText, 50) )
        newtable.Fields.Append(newtable.CreateField(FIELD02_NAME, DAO.DataTypeEnum.dbText, 16) )
        newtable.Fields.Append(newtable.CreateField(FIELD03_NAME, DAO.DataTypeEnum.dbDate) )
        newtable.Fields.Append(newtable.CreateField(FIELD04_NAME, DAO.DataTypeEnum.dbDate) )
        newtable.Fields.Append(newtable.CreateField(FIELD05_NAME, DAO.DataTypeEnum.dbDate) )
        newtable.Fields.Append(newtable.CreateField(FIELD06_NAME, DAO.DataTypeEnum.dbText, 50) )
        newtable.Fields.Append(newtable.CreateField(FIELD07_NAME, DAO.DataTypeEnum.dbText, 50) )
        newtable.Fields.Append(newtable.CreateField(FIELD08_NAME, DAO.DataTypeEnum.dbText, 50) )
        newtable.Fields.Append(newtable.CreateField(FIELD09_NAME, DAO.DataTypeEnum.dbInteger) )
        newtable.Fields.Append(newtable.CreateField("PIndex", DAO.DataTypeEnum.dbLong) )
        newtable.Fields.Append(newtable.CreateField(FIELD0B_NAME, DAO.DataTypeEnum.dbInteger) )
        newtable.Fields.Append(newtable.CreateField(FIELD0C_NAME, DAO.DataTypeEnum.dbSingle) )
        newtable.Fields.Append(newtable.CreateField("OIndex", DAO.DataTypeEnum.dbLong) )
        newtable.Fields.Append(newtable.CreateField(FIELD0J_NAME, DAO.DataTypeEnum.dbText, 50) )
        newtable.Fields.Append(newtable.CreateField(FIELD0K_NAME, DAO.DataTypeEnum.dbText, 50) )
        newtable.Fields.Append(newtable.CreateField("kodj", DAO.DataTypeEnum.dbText) )
        newtable.Fields.Append(newtable.CreateField(Field24_name, DAO.DataTypeEnum.dbText, 100) )
        newtable.Fields.Append(newtable.CreateField(FIELD0m_NAME, DAO.DataTypeEnum.dbLong) )
        newtable.Fields.Append(newtable.CreateField(FIELD0n_NAME, DAO.DataTypeEnum.dbLong) )
        newtable.Fields.Append(newtable.CreateField(FIELD0o_NAME, DAO.DataTypeEnum.dbLong) )
        newtable.Fields.Append(newtable.CreateField(FIELD0p_NAME, DAO.DataTypeEnum.dbLong) )
        newtable.Fields.Append(newtable.CreateField(FIELD0r_NAME, DAO.DataTypeEnum.dbLong) )
        newtable.Fields.Append(newtable.CreateField(FIELD0q_NAME, DAO.DataTypeEnum.dbLong) )
        newtable.Fields.Append(newtable.CreateField(FIELD0s_NAME, DAO.DataTypeEnum.dbLong) )
        newtable.Fields.Append(newtable.CreateField(FIELD0t1_NAME, DAO.DataTypeEnum.dbMemo) )
        newtable.Fields.Append(newtable.CreateField(FIELD0t2_NAME, DAO.DataTypeEnum.dbBoolean) )
        newtable.Fields.Append(newtable.CreateField(FIELD0t3_NAME, DAO.DataTypeEnum.dbText, 60) )
        newtable.Fields.Append(newtable.CreateField(FIELD0t4_NAME, DAO.DataTypeEnum.dbMemo) )
        newtable.Fields.Append(newtable.CreateField(FIELD0t5_NAME, DAO.DataTypeEnum.dbBoolean) )
        newtable.Fields.Append(newtable.CreateField(FIELD0t6_NAME, DAO.DataTypeEnum.dbText, 60) )
        newtable.Fields.Append(newtable.CreateField(FIELD0t7_NAME, DAO.DataTypeEnum.dbInteger) )
        newtable.Fields.Append(newtable.CreateField(FIELD0t8_NAME, DAO.DataTypeEnum.dbBoolean) )
        newtable.Fields.Append(newtable.CreateField(FIELD0t9_NAME, DAO.DataTypeEnum.dbBoolean) )
        newtable.Fields.Append(newtable.CreateField(FIELD0t10_NAME, DAO.DataTypeEnum.dbBoolean) )

        ' Fields are addressed by zero-based append position, so index 24 is the FIELD0t1_NAME
        ' memo, 26 the FIELD0t3_NAME text and 29 the FIELD0t6_NAME text; inserting or reordering
        ' an append above silently retargets all of these settings.
        newtable.Fields(24).DefaultValue = ""
        newtable.Fields(24).AllowZeroLength = True
        newtable.Fields(25).DefaultValue = False
        newtable.Fields(26).DefaultValue = ""
        newtable.Fields(26).AllowZeroLength = True
        newtable.Fields(27).DefaultValue = "0.0"
        newtable.Fields(27).AllowZeroLength = True
        newtable.Fields(28).DefaultValue = False
        newtable.Fields(29).DefaultValue = ""
        newtable.Fields(29).AllowZeroLength = True
        ' ochrana proti null stringram
        newtable.Fields(5).AllowZeroLength = True
        newtable.Fields(6).AllowZeroLength = True
        newtable.Fields(7).AllowZeroLength = True
        newtable.Fields(13).AllowZeroLength = True
        newtable.Fields(14).AllowZeroLength = True
        newtable.Fields(2).AllowZeroLength = True
        newtable.Fields(3).AllowZeroLength = True
        newtable.Fields(15).AllowZeroLength = True
        newtable.Fields(16).DefaultValue = 0

        ' The primary, unique index on PIndex means every person row needs a distinct PIndex, and
        ' a duplicate makes Update fail.
        newindex = newtable.CreateIndex("PersonIndex")
        newindex.Primary = True
        newindex.Unique = True
        newindex.Fields.Append(newindex.CreateField("PIndex"))
        newtable.Indexes.Append(newindex)

        ' Not unique, so any number of rows may share one OIndex value.
        newindex = newtable.CreateIndex("OddelenieIndex")
        newindex.Fields.Append(newindex.CreateField("OIndex"))
        newtable.Indexes.Append(newindex)

        ' The table only exists in the database from this append on, so every field property and
        ' index must be set before it.
        datadb.TableDefs.Append(newtable)

        If kopiruj = True Then
            rs_old = datadb.OpenRecordset("select * from Personstemp")
            rs_new = datadb.OpenRecordset("select * from Persons")
            Do Until rs_old.EOF
                rs_new.AddNew()
                For I = 0 To rs_old.Fields.Count() - 1
                    ' Values are matched by column name, not position, so old columns map
                    ' correctly even if the column order differs; a column the new table lacks
                    ' raises an error that On Error Resume Next skips.
                    rs_new.Fields(rs_old.Fields(I).Name).Value = rs_old.Fields(I).Value
                Next I
                rs_new.Update
                posledna_zmena()
                rs_old.MoveNext()
            Loop
            rs_new.Close()
            rs_old.Close()
            ' Marks the open database as modified, since rows were rewritten.
            FileDirty = True
            ' The temporary copy is dropped only after both recordsets are closed.
            datadb.Execute("drop table  Personstemp")
        End If
    End Sub
    ''' <summary>
    ''' Returns True when no description needed renaming and no "PV 60%" entry had to be added;
    ''' otherwise it saves the lists to datadb_1 and returns False.
    ''' </summary>
    private Function kontroluj_dovody(byref datadb_1 as DAO.Database ) as Boolean
        'vrati true ak netreba ulozit 
        Dim I as short
        Dim J as short
	Dim nasiel as boolean
	Dim ulozit_dovody as boolean
	ulozit_dovody = FALSE
	' Lists are checked in the order SC, PV, NPV, Prestavka, Pracovne. Each entry is compared with
	' later entries of its own list and with every entry of the lists after it. The earlier entry
	' keeps its text and the later one gets a list suffix plus its own reprezentovane code.
	For i = 1 To typodchodovSC(0).pocet + 1
		For j = I + 1 To typodchodovSC(0).pocet + 1
			If typodchodovSC(I).popis = typodchodovSC(J).popis Then
				typodchodovSC(J).popis = typodchodovSC(J).popis & FIELD1J_NAME & CStr(typodchodovSC(J).reprezentovane)
				ulozit_dovody = true
			End If
		Next j
		For j = 1 To typodchodovPV(0).pocet + 1
			If typodchodovSC(I).popis = typodchodovPV(J).popis Then
				' For example, an SC entry "Lekar" and a PV entry "Lekar" with code 7 leave the PV
				' entry as "LekarPV7".
				typodchodovPV(J).popis = typodchodovPV(J).popis & "PV" & CStr(typodchodovPV(J).reprezentovane)
				ulozit_dovody = true
			End If
		Next j
		For j = 1 To typodchodovNPV(0).pocet + 1
			If typodchodovSC(I).popis = typodchodovNPV(J).popis Then
				typodchodovNPV(J).popis = typodchodovNPV(J).popis & "NPV" & CStr(typodchodovNPV(J).reprezentovane)
				ulozit_dovody = true
			End If
		Next j
        For j = 1 To typodchodovPrestavka(0).pocet + 1
            If typodchodovSC(I).popis = typodchodovPrestavka(J).popis Then
                typodchodovPrestavka(J).popis = typodchodovPrestavka(J).popis & "PR" & CStr(typodchodovPrestavka(J).reprezentovane)
                ulozit_dovody = True
            End If
        Next j
        For j = 1 To typodchodovPracovne(0).pocet + 1
            If typodchodovSC(I).popis = typodchodovPracovne(J).popis Then
                typodchodovPracovne(J).popis = typodchodovPracovne(J).popis & "PC" & CStr(typodchodovPracovne(J).reprezentovane)
                ulozit_dovody = True
            End If
        Next j
 
    Next i
    ' PV entries are checked only against later PV entries and the lists after PV, because SC was
    ' already compared with them above.
    For i = 1 To typodchodovPV(0).pocet + 1
        For j = I + 1 To typodchodovPV(0).pocet + 1
            If typodchodovPV(I).popis = typodchodovPV(J).popis Then
                typodchodovPV(J).popis = typodchodovPV(J).popis & "PV" & CStr(typodchodovPV(J).reprezentovane)
                ulozit_dovody = True
            End If
        Next j
        For j = 1 To typodchodovNPV(0).pocet + 1
            If typodchodovPV(I).popis = typodchodovNPV(J).popis Then
                typodchodovNPV(J).popis = typodchodovNPV(J).popis & "NPV" & CStr(typodchodovNPV(J).reprezentovane)
                ulozit_dovody = True
            End If
        Next j
        For j = 1 To typodchodovPrestavka(0).pocet + 1
            If typodchodovPV(I).popis = typodchodovPrestavka(J).popis Then
                typodchodovPrestavka(J).popis = typodchodovPrestavka(J).popis & "PR" & CStr(typodchodovPrestavka(J).reprezentovane)
                ulozit_dovody = True
            End If
        Next j
        For j = 1 To typodchodovPracovne(0).pocet + 1
            If typodchodovPV(I).popis = typodchodovPracovne(J).popis Then
                typodchodovPracovne(J).popis = typodchodovPracovne(J).popis & "PC" & CStr(typodchodovPracovne(J).reprezentovane)
                ulozit_dovody = True
            End If
        Next j
    Next i
    ' Comparisons use texts already suffixed in earlier passes, so a renamed entry no longer
    ' matches its original.
    For i = 1 To typodchodovNPV(0).pocet + 1
        For j = I + 1 To typodchodovNPV(0).pocet + 1
            If typodchodovNPV(I).popis = typodchodovNPV(J).popis Then
                typodchodovNPV(J).popis = typodchodovNPV(J).popis & "NPV" & CStr(typodchodovNPV(J).reprezentovane)
                ulozit_dovody = True
            End If
        Next j
        For j = 1 To typodchodovPrestavka(0).pocet + 1
            If typodchodovNPV(I).popis = typodchodovPrestavka(J).popis Then
                typodchodovPrestavka(J).popis = typodchodovPrestavka(J).popis & "PR" & CStr(typodchodovPrestavka(J).reprezentovane)
                ulozit_dovody = True
            End If
        Next j
        For j = 1 To typodchodovPracovne(0).pocet + 1
            If typodchodovNPV(I).popis = typodchodovPracovne(J).popis Then
                typodchodovPracovne(J).popis = typodchodovPracovne(J).popis & "PC" & CStr(typodchodovPracovne(J).reprezentovane)
                ulozit_dovody = True
            End If
        Next j
    Next i
    ' Same check for Prestavka, which is compared only against itself and Pracovne.
    For i = 1 To typodchodovPrestavka(0).pocet + 1
        For j = I + 1 To typodchodovPrestavka(0).pocet + 1
            If typodchodovPrestavka(I).popis = typodchodovPrestavka(J).popis Then
                typodchodovPrestavka(J).popis = typodchodovPrestavka(J).popis & FIELD34_NAME & CStr(typodchodovPrestavka(J).reprezentovane)
                ulozit_dovody = True
            End If
        Next j
        For j = 1 To typodchodovPracovne(0).pocet + 1
            If typodchodovPrestavka(I).popis = typodchodovPracovne(J).popis Then
                typodchodovPracovne(J).popis = typodchodovPracovne(J).popis & "PC" & CStr(typodchodovPracovne(J).reprezentovane)
                ulozit_dovody = True
            End If
        Next j
  Next i
  ' Pracovne is the last list, so only duplicates inside it remain to be renamed.
  For i = 1 To typodchodovPracovne(0).pocet + 1
        For j = I + 1 To typodchodovPracovne(0).pocet + 1
            If typodchodovPracovne(I).popis = typodchodovPracovne(J).popis Then
                typodchodovPracovne(J).popis = typodchodovPracovne(J).popis & FIELD1x24_name & CStr(typodchodovPracovne(J).reprezentovane)
                ulozit_dovody = True
            End If
        Next j
    Next i
	nasiel = FALSE
    ' pridajme pv60
	Dim lasti as short
	Dim glasti as short
	' Only an exact "PV 60%" text counts; if one exists, its code is stored in
	' PV60_reprezentovane.
	For i = 1 To typodchodovPV(0).pocet + 1
		If typodchodovPV(I).popis = "PV 60%" Then
			nasiel = true
			PV60_reprezentovane = typodchodovPV(I).reprezentovane
		End If
	Next i
	
    If nasiel = false Then 
		' Raises the upper bound to pocet + 3, which leaves slot pocet + 2 free to receive the
		' last entry after the shift.
		ReDim Preserve typodchodovPV(typodchodovPV(0).pocet + 3)
		
		' Copies run from the top down, so each entry moves up one slot before its old slot is
		' overwritten, freeing index 1. With pocet = 2, entries 1..3 move to 2..4.
		For i = typodchodovPV(0).pocet + 2 To 2 step - 1
			
			typodchodovPV(I).poznamka  = typodchodovPV(I - 1).poznamka 
			typodchodovPV(I).reprezentovane = typodchodovPV(I - 1).reprezentovane 
			typodchodovPV(I).popis = typodchodovPV(I - 1).popis 
			typodchodovPV(I).pv_Renamed = typodchodovPV(I - 1).pv_Renamed 
			typodchodovPV(I).export_option2 = typodchodovPV(I - 1).export_option2
            typodchodovPV(I).export_option1 = typodchodovPV(I - 1).export_option1
            typodchodovPV(I).export_check1 = typodchodovPV(I - 1).export_check1
			typodchodovPV(I).export_Text1 = typodchodovPV(I - 1).export_Text1
		Next i
		lasti = 1
		' Looks for the smallest code from 1 upward that no PV entry (slots 1..pocet + 2) and no
		' Prestavka entry uses. With codes 1, 2 and 4 taken, lasti ends at 3. If every code up to
		' 254 is taken, the loop ends with lasti at 255.
		Do 
			nasiel = false
            For glasti = 1 To typodchodovPV(0).pocet + 2
                If lasti = typodchodovPV(glasti).reprezentovane Then
                    nasiel = true
                    Exit For
                End If
            Next glasti
            For glasti = 1 To typodchodovPrestavka(0).pocet + 1
                If lasti = typodchodovPrestavka(glasti).reprezentovane Then
                    nasiel = true
                    Exit For
                End If
            Next glasti
            If nasiel = false Then Exit Do
			lasti = lasti + 1
		Loop While lasti <= 254
        ' Raising the count makes the usual 1..pocet + 1 loops include the shifted last entry.
        typodchodovPV(0).pocet = typodchodovPV(0).pocet + 1
		' Slot 1 still holds a copy of the old first entry, so every field of the new entry is
		' overwritten here.
		typodchodovPV(1).poznamka  = " Automaticky pridane"  
		typodchodovPV(1).reprezentovane = lasti
		typodchodovPV(1).popis = "PV 60%"  
		typodchodovPV(1).pv_Renamed = true
		typodchodovPV(1).export_option2 = FALSE
		typodchodovPV(1).export_option1 = FALSE
		typodchodovPV(1).export_check1 = FALSE
		typodchodovPV(1).export_Text1 = " "
		ulozit_dovody = True
	End If
	' Rewrites the saved lists only when a rename or an insertion happened.
	if ulozit_dovody = True then uloz_dovod(datadb_1)
    kontroluj_dovody = Not ulozit_dovody
End Function
end module
