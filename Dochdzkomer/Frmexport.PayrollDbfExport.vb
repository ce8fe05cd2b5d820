' Exports data into a dBASE file chosen by the user, and also handles two smaller buttons on the
' export form. The export runs from the save dialog in Command6_Click to vytvor_databazu1, which
' builds the table from column rows in the exportpam table. prerob_dbf then patches the written
' .dbf header, and showpeciatky and zapis3 fill the new table through rsw. The shared flag
' vyslzapis3 starts True, and a failing step clears it so the later steps are skipped. Another
' button rewrites 1.lng into 2.lng through prerob, and a third opens the export help page.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
Partial Friend Class Frmexport
	Inherits System.Windows.Forms.Form
	
	Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
		' 2.lng is created or overwritten. Each line of 1.lng passes through prerob and is written
		' in the same order.
		TStream1 = FSys.OpenTextFile(My.Application.Info.DirectoryPath & "\2.lng", Scripting.IOMode.ForWriting, True, Scripting.Tristate.TristateFalse)
		TStream = FSys.OpenTextFile(My.Application.Info.DirectoryPath & "\1.lng", Scripting.IOMode.ForReading, True, Scripting.Tristate.TristateFalse)
		Dim a As String
		With TStream
			Do While Not .AtEndOfStream
				a = .ReadLine
				a = prerob(a)
				TStream1.WriteLine(a)
			Loop 
			.Close()
		End With
		TStream1.Close()
	End Sub
	
	Private Sub vytvor_databazu1(ByRef Nazov As String)
		' Creates a table definition, new.
		Dim a As String
		Dim a2 As String
		Dim j As Boolean
		Dim apokus As DAO.Recordset
		Dim dbs As Object
		Dim Table1 As Object
		Dim testnazov As Object
		Dim i As Object
		On Error GoTo err1
		
		'nacitanie paramentrov
		With db
			' Repeats the case-insensitive name check until no table has that name. An empty
			' answer deletes the existing table and forces one more pass. Any other answer is cut
			' to 8 characters and checked again.
			Do While Not j
				j = True
				For Each testnazov In .TableDefs
					If UCase(testnazov.Name) = UCase(Nazov) Then
						j = False
					End If
				Next 
				If Not j Then
					a = InputBox("Databáza " & Nazov & "uz existuje Zadajte nový názov Prázdný box znamená vymazanie")
					If a = "" Then
						j = False
						.TableDefs.Delete(Nazov)
					Else
						Nazov = Microsoft.VisualBasic.Left(a, 8)
					End If
				End If
			Loop
		End With
		dbs = db.CreateTableDef(Nazov) ' Create a table definition.
		
		Table1 = dbs 'Set table to definition.
		apokus = datadb.OpenRecordset("Select * from exportpam")
		apokus.MoveFirst()
		' The column layout starts at the 22nd row of exportpam: MoveFirst plus 21 MoveNext calls
		' skip rows 1 to 21.
		For i = 0 To 20
			apokus.MoveNext()
		Next 
		' Slots with no column keep 255 in x1.
		For i = 0 To 10
			x1(i) = 255
		Next 
		' Reads up to 10 column rows, and a False in field 1 ends the list early. Field 0 is fixed
		' width: 1 character for x1 (an underscore gives 255), 8 for the field name, 1 for the
		' type, 3 for the length and the rest for the decimals. For example, "1MENO    00102"
		' gives name MENO, type 0, length 10 and decimals 2.
		For i = 0 To 9
			If apokus.Fields(1).Value = False Then Exit For
			a = apokus.Fields(0).Value
			If a <> "" Then
				x1(i) = IIf(Microsoft.VisualBasic.Left(a, 1) = "_", 255, Microsoft.VisualBasic.Left(a, 1))
				a = Microsoft.VisualBasic.Mid(a, 2)
				a2 = Trim(Microsoft.VisualBasic.Left(a, 8))
				a = Microsoft.VisualBasic.Mid(a, 9)
				typ1(i) = Microsoft.VisualBasic.Left(a, 1)
				a = Microsoft.VisualBasic.Mid(a, 2)
				dlzka1(i) = Microsoft.VisualBasic.Left(a, 3)
				a = Microsoft.VisualBasic.Mid(a, 4)
				dlzk2(i) = CShort(a)
				
				' Type 1 columns are always one character wide.
				If typ1(i) = 1 Then dlzka1(i) = 1
				
				Table1.Fields.Append(Table1.CreateField(a2, DAO.DataTypeEnum.dbText, dlzka1(i)))
			End If
			apokus.MoveNext()
		Next 
		' If the loop runs to its end, i is 10, so PocetStlpcov is 9. An early exit at i = k gives
		' k - 1.
		PocetStlpcov = i - 1
		' Skips the unused column slots so the cursor ends 10 rows past the first column row,
		' whether or not the loop exited early. Field 2 of the row after that is then read.
		For i = i To 9
			apokus.MoveNext()
		Next 
		apokus.MoveNext()
		Prenasthlavicku = apokus.Fields(2).Value
		apokus.MoveNext()
		apokus.Close()
		
		On Error GoTo err2
		db.TableDefs.Append(Table1)
		
		' The database is closed before prerob_dbf opens the file itself. It is then reopened as
		' dBASE III to get rsw for the new table.
		db.Close()
		prerob_dbf(dbname1 & "\" & Nazov)
		a = dbname1
		a2 = "dBASE III"
		db = DAODBEngine_definst.OpenDatabase(a, False, False, a2)
		rsw = db.OpenRecordset(Nazov)
		Exit Sub
err2: 
		vyslzapis3 = False
		msgbox1("Chyba pri prepísaní databázy", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
		Exit Sub
err1: 
		vyslzapis3 = False
		msgbox1("Chyba pri vytváraní databázy", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
	End Sub
	
	Private Sub prerob_dbf(ByRef ktory As String)
		Dim x As Short
		Dim x1 As Byte
		Dim x2 As Short
		' Record length 1 makes each record number a 1-based byte position. The loop walks the
		' 32-byte field descriptors after the 32-byte header until it meets byte 13.
		FileOpen(1, ktory, OpenMode.Random, OpenAccess.Default, OpenShare.Default, 1)
		' len prerobic prve data
		'nezapisovat vsetky ale ako pozicii polozky nahradit hexcast
		x = 0
		FileGet(1, x1, 32 + 1)
		Do While Not (x1 = 13)
			x = x + 32
			x2 = 12 + x
			FileGet(1, x1, x2)
			' The column index is x \ 32 - 1, so the first descriptor (x = 32) is column 0, and
			' its type byte sits at position 44. Text fields whose typ1 is 0 become numeric, with
			' dlzk2 written as the decimal count at position 18 + x.
			If Chr(x1) = "C" And typ1(x \ 32 - 1) = 0 Then
				x1 = 78
				FilePut(1, x1, x2)
				x2 = 18 + x
				x1 = dlzk2(x \ 32 - 1)
				FilePut(1, x1, x2)
			End If
			' Reads the first byte of the next descriptor, which is 13 after the last field.
			x2 = 33 + x
			FileGet(1, x1, x2)
		Loop 
		FileClose(1)
	End Sub
	
	Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
		chyba1 = False
		Dim scheck3 As String
		Dim cesta As String
		Dim zoznam As String
		Dim sName As String
		Dim sType As String
		SetWorkState("Prebieha  exportovanie do dbase Pam formatu")
		vyslzapis3 = True
		zoznam = urob_zoznam()
		If zoznam = "" Then
			SetWorkState("")
			Exit Sub
		End If
		
		CommonDialog2Open.InitialDirectory = My.Application.Info.DirectoryPath
		CommonDialog2Save.InitialDirectory = My.Application.Info.DirectoryPath
		CommonDialog2Open.ShowReadOnly = False
		CommonDialog2Save.OverwritePrompt = True
		CommonDialog2Open.CheckPathExists = True
		CommonDialog2Save.CheckPathExists = True
		CommonDialog2Open.Title = exportdbf
		CommonDialog2Save.Title = exportdbf
		CommonDialog2Save.ShowDialog()
		CommonDialog2Open.FileName = CommonDialog2Save.FileName
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		
		sType = "dBASE III"
		sName = CommonDialog2Open.FileName
		fso = CreateObject("Scripting.FileSystemObject")
		On Error GoTo chyba
		' Deletes any existing file. A failure jumps to chyba, which is also where execution
		' continues after a successful delete.
		fso.DeleteFile(CommonDialog2Open.FileName, True)
chyba: 
		If sName = "" Then
			Me.Cursor = System.Windows.Forms.Cursors.Default
			SetWorkState("")
			Exit Sub
		End If
		' Trims characters off the end until a backslash is reached, leaving the folder. DAO opens
		' that folder as the dBASE database.
		Do While Not (sName = "") And Not (Microsoft.VisualBasic.Mid(sName, Len(sName), 1) = "\")
			If sName = "" Then
				Me.Cursor = System.Windows.Forms.Cursors.Default
				SetWorkState("")
				Exit Sub
			End If
			sName = Microsoft.VisualBasic.Left(sName, Len(sName) - 1)
		Loop
		
		If (Microsoft.VisualBasic.Mid(sName, Len(sName), 1) = "\") Then
			sName = Microsoft.VisualBasic.Left(sName, Len(sName) - 1)
		End If
		scheck3 = sName
		dbname1 = sName
		sType = "dBASE IV"
		db = DAODBEngine_definst.OpenDatabase(scheck3, False, False, sType)
		' cesta is the file name after the folder and its backslash, used as the table name.
		cesta = Microsoft.VisualBasic.Mid(CommonDialog2Open.FileName, Len(scheck3) + 2)
		
		vytvor_databazu1(cesta)
		If Not vyslzapis3 Then
			Me.Cursor = System.Windows.Forms.Cursors.Default
			SetWorkState("")
			Exit Sub
		End If
		
		' dopam and prvykrat are set before showpeciatky runs on the list. zapis3 runs only while
		' vyslzapis3 is still True.
		dopam = True
		prvykrat = True
		On Error GoTo chyba3
		showpeciatky((""), zoznam)
		If vyslzapis3 Then zapis3(posldatum1)
		If Not vyslzapis3 Then GoTo koniec
		If Not (db Is Nothing) Then db.Close()
		SetWorkState("")
		Me.Cursor = System.Windows.Forms.Cursors.Default
		
		Exit Sub
chyba3: 
		msgbox1("Chyba pri zápise do databázy", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
koniec: 
		db.Close()
		SetWorkState("")
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	
	Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
		On Error GoTo err1
		WebString = "\Help\Okna\export.htm"
		
		frmHelp.zobraz_help()
		' The help window is sized to 5500 by 3500 twips, converted to pixels, and shown modally.
		frmHelp.Width = VB6.TwipsToPixelsX(5500)
		frmHelp.Height = VB6.TwipsToPixelsY(3500)
		frmHelp.ShowDialog()
		Exit Sub
err1: 
		msgbox1(text69, MsgBoxStyle.OkOnly, "", Nothing, Nothing)
	End Sub
End Class
