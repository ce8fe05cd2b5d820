' Exports attendance records for the persons checked in List2 under the selected TreeView1 node,
' either into dBASE III tables through DAO or into a text file through Scripting.FileSystemObject.
' Both export handlers first turn the checked items into a comma-separated id list with
' urob_zoznam and stop if it is empty. They then run showpeciatky, ShowSumar_exp, spocitaj and
' ShowSumar1 in a fixed order. The form-level flags dotext, dopam and prvykrat and the objects db,
' tbl and ts decide where that output goes. The co array must hold the column names before
' vytvor_dat or zapis1 reads them.
Option Strict Off
Option Explicit On

Imports System.windows.forms
Imports VB = Microsoft.VisualBasic
Partial Friend Class Frmexport
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Pairs each row of the query with the List2 item at the same position, so List2 must list the
	''' same persons in the same name1 order. The pindex range depends on frmMain.mnuDBase(2), and
	''' the node Tag from its eighth character on is appended as a SQL condition. For example, rows
	''' 12, 40 and 7 with items 0 and 2 checked give "12,7". With nothing checked it returns "",
	''' which both callers treat as a cancel.
	''' </summary>
	Private Function urob_zoznam() As String
		Dim a As Object
		Dim rs As Object
        Dim x As String
        x = ""

        rs = datadb.OpenRecordset("select pindex,name from Persons  where (pindex" & IIf(frmMain.mnuDBase(2).Checked, "<", ">=") & "5000)  and " & Mid(TreeView1.SelectedNode.Tag, 8) & " order by name1 ", DAO.RecordsetTypeEnum.dbOpenSnapshot)
		If Not rs.EOF Then
            a = 0
			While Not rs.EOF
				If List2.GetItemChecked(a) Then
                    ' IIf puts a comma before every id except the first.
                    x = IIf(x = "", "", x & ",") & CShort(rs(0).value)
				End If
                rs.MoveNext()
                a = a + 1
			End While
		End If
        rs.Close()
        If Mid(x, 1, 1) = "," Then x = Mid(x, 2, Len(x))
        urob_zoznam = x
    End Function

    ''' <summary>
    ''' Fills the co column names for the summary block. In text mode the positions shift by
    ''' zobrazpamkod, and frmzobrazsumar(7) = 1 inserts an extra column. For example, zobrazpamkod =
    ''' 1 with frmzobrazsumar(7) = 1 gives co(1) "Summár ", co(2) "Dni", co(3) "Hodiny", co(4)
    ''' "Prepocet" and co(5) "". In dBase mode three fixed names are used, because vytvor_dat with
    ''' pol 2 reads only co(0) to co(2).
    ''' </summary>
    Private Sub zapisprevesumar()
        If dotext Then
            co(0) = "Kódy PAM"
            co(0 + zobrazpamkod) = "Summár "

            If frmzobrazsumar(7) = 1 Then
                co(1 + zobrazpamkod) = "Dni"
            End If
            co(1 + frmzobrazsumar(7) + zobrazpamkod) = "Hodiny"
            co(2 + frmzobrazsumar(7) + zobrazpamkod) = "Prepocet"
            co(3 + frmzobrazsumar(7) + zobrazpamkod) = ""
        Else
            co(0) = "a"
            co(1) = "Summar"
            co(2) = "prepocet"
        End If
    End Sub
    ''' <summary>
    ''' Fills co(0) to co(10) for the eleven-column daily layout. The second assignment to co(3)
    ''' replaces the blank set just above it. co(2) stays empty, which matches vytvor_dat skipping
    ''' index 2 when pol is 10.
    ''' </summary>
    Private Sub zapisprve_()
        co(0) = "Dátum"
        co(1) = "Príchod-Odchod"
        co(2) = ""
        co(3) = ""
        co(0) = "Dátum"
        co(3) = "Dôvod odchodu"
        co(4) = "Typ doch."
        co(5) = "Riad. sm."
        co(6) = "Odpr. sp."
        co(7) = "Iné"
        co(8) = "Poč. h."
        co(9) = "- NV"
        co(10) = "Poznámky"
    End Sub
    ''' <summary>
    ''' Maps a column index to a width. Index 2, the empty column, gives 0. Indices with no Case,
    ''' such as 9, fall through and return the default 0.
    ''' </summary>
    Private Function kolko1(ByVal i As Short) As Short 'koľko max rozmerov
        Select Case i
            Case 0, 4
                kolko1 = 11
            Case 1
                kolko1 = 20
            Case 3
                kolko1 = 17
            Case 2
                kolko1 = 0
            Case 5, 6, 8
                kolko1 = 9
            Case 7
                kolko1 = 13
            Case 10
                kolko1 = 25
        End Select
    End Function
''' <summary>
''' Creates or truncates a fixed file and writes an empty string to it. It then reopens the file for
''' reading and returns its first line.
''' </summary>
Public Function TextStreamTest()
	Const ForReading As Short = 1
	Const ForWriting As Short = 2
	
	Const TristateUseDefault As Short = -2
	
	Dim a As Object
	fso = CreateObject("Scripting.FileSystemObject")
	
	' Create a text file on drive C
    fso.CreateTextFile("c:\test1.txt").Close()
	
	' Get a handle to the File object
    f = fso.GetFile("c:\test1.txt")
	
	' Open a file as a Textstream object with write access
	ts = f.OpenAsTextStream(ForWriting, TristateUseDefault)
	ts.Write("")
	ts.Close()
	
	' Open a file as a Textstream object with read access
	ts = f.OpenAsTextStream(ForReading, TristateUseDefault)
	
	' Read the first line of data
	a = ts.ReadLine
	ts.Close()
	TextStreamTest = a
	
End Function


    ''' <summary>
    ''' Runs the dBASE export. Each table is created in the folder of the file chosen in the save
    ''' dialog.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        chyba1 = False
        SetWorkState("Prebieha  exportovanie do dbase formatu")
        Dim dbtype As String
        Dim dbpath As String
        Dim priecinok As String
        Dim zoz As String
        zoz = urob_zoznam()
        If zoz = "" Then
            SetWorkState("")
            Exit Sub
        End If

        CommonDialog1Open.InitialDirectory = My.Application.Info.DirectoryPath
        CommonDialog1Save.InitialDirectory = My.Application.Info.DirectoryPath

        CommonDialog1Open.ShowReadOnly = False
        CommonDialog1Save.OverwritePrompt = True
        CommonDialog1Open.CheckPathExists = True
        CommonDialog1Save.CheckPathExists = True
        CommonDialog1Open.Title = exportdbf
        CommonDialog1Save.Title = exportdbf

        CommonDialog1Save.ShowDialog()
        CommonDialog1Open.FileName = CommonDialog1Save.FileName
        If CommonDialog1Open.FileName = "" Then
            SetWorkState("")
            Exit Sub
        End If
        ' Strips the file name back to its folder, because the dBASE III driver opens a directory
        ' as the database. For example, "C:\data\x.dbf" becomes "C:\data".
        priecinok = CommonDialog1Open.FileName
        While (priecinok <> "") And (Mid(priecinok, Len(priecinok), 1) <> "\")
            priecinok = VB.Left(priecinok, Len(priecinok) - 1)
        End While
        If Mid(priecinok, Len(priecinok), 1) = "\" Then priecinok = VB.Left(priecinok, Len(priecinok) - 1)
        dbpath = priecinok
        dbname1 = priecinok
        dbtype = "dBASE III"
        db = DAODBEngine_definst.OpenDatabase(dbpath, False, False, dbtype)
        dopam = False
        dotext = False

        prvykrat = True
        ' Any error from here on jumps to ch1, which closes tbl and db.
        On Error GoTo ch1
        Call showpeciatky("", zoz)
        tbl.Close()

        Call zapisprevesumar()
        ' The "s" prefix plus the person's name is cut to 8 characters to fit the dBASE table name
        ' limit.
        vytvor_dat(VB.Left("s" & poslednemeno, 8), 2)

        '* tu je totiž zásadný rozdiel, že tu sa vydáva celkovi zasumar 
        Call ShowSumar_exp("sss")
        tbl.Close()
        ' The summary headers are written again before the department totals computed by spocitaj.
        Call zapisprevesumar()
        Call spocitaj()
        vytvor_dat("summar", 2)
        Call ShowSumar1()
        tbl.Close()
        db.Close()
        SetWorkState("")
        Exit Sub
ch1:
        ' Clearing the active error first lets Resume Next apply while the cleanup calls run.
        ' chyba1 keeps the message to a single showing.
        On Error GoTo -1
        On Error Resume Next
        tbl.Close()
        db.Close()
        If Not chyba1 Then msgbox1("chyba pri zápise do súboru")
        chyba1 = True
        SetWorkState("")
    End Sub
    ''' <summary>
    ''' Returns at once when dopam is set. Otherwise it loops until Nazov matches no existing table,
    ''' comparing names without regard to case. An empty answer deletes the existing table, and any
    ''' other answer is cut to 8 characters and checked again. With pol 10 it creates ten
    ''' 30-character text fields from co, skipping co(2). Any other pol creates three 40-character
    ''' fields from co(0) to co(2). The new table is opened into the shared tbl.
    ''' </summary>
    Private Sub vytvor_dat(ByRef Nazov As String, ByRef pol As Short)
        If dopam Then Exit Sub
        Dim a As Boolean
        a = False
        While Not a
            a = True
            For Each tdf As Object In db.TableDefs
                If UCase(tdf.Name) = UCase(Nazov) Then a = False
            Next
            If a = False Then
                Dim x
                x = InputBox("Databáza " & Nazov & "uz existuje Zadajte nový názov Prázdný box znamená vymazanie")
                If x = "" Then
                    a = False
                    db.TableDefs.Delete(Nazov)
                Else
                    Nazov = VB.Left(x, 8)
                End If
            End If
        End While
        Dim NewTbl As Object, i As Object

        ' Create the TableDef.
        NewTbl = db.CreateTableDef(Nazov)


        ' Add fields using programmatic syntax.
        With NewTbl
            If pol = 10 Then
                For i = 0 To 10
                    If i <> 2 Then .Fields.Append(.CreateField(co(i), DAO.DataTypeEnum.dbText, 30))
                Next
            Else
                For i = 0 To 2
                    .Fields.Append(.CreateField(co(i), DAO.DataTypeEnum.dbText, 40))
                Next
            End If
        End With
        db.TableDefs.Append(NewTbl)
        tbl = db.OpenRecordset("select * from [" & Nazov & "]")
    End Sub
    ''' <summary>
    ''' Runs the text export. Every section is written to one stream, ts, which must stay open until
    ''' the end.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        chyba1 = False
        SetWorkState("Prebieha  exportovanie do textového  formátu")
        Me.Cursor = Cursors.WaitCursor
        Dim zoz As String
        zoz = urob_zoznam()
        If zoz = "" Then
            SetWorkState("")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        On Error GoTo ch1
        CommonDialog1Open.InitialDirectory = My.Application.Info.DirectoryPath
        CommonDialog1Save.InitialDirectory = My.Application.Info.DirectoryPath

        CommonDialog1Open.ShowReadOnly = False
        CommonDialog1Save.OverwritePrompt = True
        CommonDialog1Open.CheckPathExists = True
        CommonDialog1Save.CheckPathExists = True
        CommonDialog1Open.Title = exporttxt
        CommonDialog1Save.Title = exporttxt

        CommonDialog1Save.ShowDialog()
        CommonDialog1Open.FileName = CommonDialog1Save.FileName
        If CommonDialog1Open.FileName = "" Then
            SetWorkState("")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        dotext = True
        dopam = False

        fso = CreateObject("Scripting.FileSystemObject")
        fso.CreateTextFile(CommonDialog1Open.FileName).Close()

        f = fso.GetFile(CommonDialog1Open.FileName)

        ' The arguments 2 and -2 are the ForWriting and TristateUseDefault values used in
        ' TextStreamTest.
        ts = f.OpenAsTextStream(2, -2)

        ts.Write("Výpis pečiatok pre oddelenie " & TreeView1.SelectedNode.Text & vbCrLf)
        ts.Write(New String("=", 100) & vbCrLf)
        ' prvykrat is reset before each showpeciatky run, as in the dBase export.
        prvykrat = True

        Call showpeciatky("", zoz)

        ts.Write(New String("-", 100) & vbCrLf)
        ts.Write("Summár " & vbCrLf)
        ' zapis1 follows zapisprevesumar so that it writes the summary headers just placed in co.
        Call zapisprevesumar()
        Call zapis1()
        ts.Write(New String("-", 100) & vbCrLf)

        '* tu je totiž zásadný rozdiel, že tu sa vydáva celkovi zasumar 
        Call ShowSumar_exp("sss")
        ts.Write(New String("=", 100) & vbCrLf)
        Call spocitaj()
        ts.Write("Summár celého oddelenia" & vbCrLf)
        Call zapisprevesumar()
        Call zapis1()
        ts.Write(New String("-", 100) & vbCrLf)
        Call ShowSumar1()
        ts.Close()

        SetWorkState("")
        Me.Cursor = Cursors.Default
        Exit Sub
ch1:
        On Error GoTo -1
        On Error Resume Next
        ts.Close()
        If Not chyba1 Then
            msgbox1("chyba pri zápise do súboru")
        End If
        chyba1 = True
        SetWorkState("")
        Me.Cursor = Cursors.Default
    End Sub
   
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        SetWorkState("")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens frmhiststat1 modally in mode 2, then resets prepni to 0 and shows its vypisat result
    ''' in Label3.
    ''' </summary>
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        frmhiststat1.prepni = 2
        frmhiststat1.ShowDialog()
        frmhiststat1.prepni = 0
        Label3.Text = frmhiststat1.vypisat
    End Sub
    ''' <summary>
    ''' Uppercases the line and turns a ".READLINE" read into a ".Writeline(...)" call on what came
    ''' before it. For example, "ts.ReadLine" gives a = 3 and s1 = "TS", which yields
    ''' ".Writeline(TS)". A line that starts with ".READLINE" gets the fixed placeholder text
    ''' instead. A line without ".READLINE" comes back only uppercased.
    ''' </summary>
    Public Function prerob(ByRef se As String) As String
        Dim a As Object
        Dim s1, s2 As Object
        Dim s As String

        s = se
        s = UCase(s)
        a = InStr(s, ".READLINE")
        If a <> 0 Then
            If a <> 1 Then
                s1 = VB.Left(s, a - 1)
            Else
                s1 = """;Treba zapisa5"""
            End If
            If s1 = "" Then s1 = """;Treba zapisa5"""
            ' When the second-to-last character of s1 is "=", the last character is dropped.
            If Len(s1) > 1 AndAlso Mid(s1, Len(s1) - 1, 1) = "=" Then
                s1 = Mid(s1, 1, Len(s1) - 1)
            End If
            s2 = Mid(s, a + Len(".readline"), Len(s))
            s = ".Writeline(" & s1 & ")" & s2
        End If
        prerob = s
    End Function
End Class
