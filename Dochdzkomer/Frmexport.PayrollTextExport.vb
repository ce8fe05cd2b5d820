' Exports the selected attendance records to a fixed-width text file, using a dBASE IV table as an
' intermediate store. Command8_Click asks for the target file and opens that file's folder as a
' DAO dBASE database. It creates a .dbf with the same base name and calls showpeciatky and zapis3
' with dopam set. It then reads the table back, padding each column to its dlzka1 width, with
' typ1, x1 and dlzk2 choosing alignment, date form and decimals. novy_zamestnanec and zapis use
' the shared flags dopam, dotext and prvykrat to send rows to the table, to the text stream ts or
' to per-employee tables.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class Frmexport
	Inherits System.Windows.Forms.Form

   Private Sub Command8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command8.Click
        Dim hh As Short
        Dim exp_typsuboru As String
        Dim exp_nazovsuboru As String
        Dim exp_adresarsuboru As String
        Dim exp_adresarsuboru1 As String
        Dim zoznam1 As String
        Dim strworkspace As String
        Dim i As Short
        Dim mym As String
        Dim i1 As Object
        Dim p As Short
        Dim piscisla As String
        Dim d As DAO.Recordset
        Dim oddelovac As String
        Dim h As Short
        Dim s As Short

        ' Finds the locale's decimal separator by formatting 1.1 as text: "1.1" gives "." and
        ' "1,1" gives ",". Numeric columns are later padded around this character.
        oddelovac = ""
        exp_adresarsuboru = CStr(1.1)
        h = InStr(exp_adresarsuboru, ".")
        If h > 0 Then oddelovac = "."
        h = InStr(exp_adresarsuboru, ",")
        If h > 0 Then oddelovac = ","
        chyba1 = False
        ' vyslzapis3 is checked after vytvor_databazu1, showpeciatky and zapis3, and the export
        ' stops if any of them leaves it False.
        vyslzapis3 = True

        SetWorkState("Prebieha  exportovanie do textového formatu")
        zoznam1 = urob_zoznam()
        If zoznam1 = "" Then
            SetWorkState("")
            Exit Sub
        End If

        CommonDialog1Open.InitialDirectory = My.Application.Info.DirectoryPath
        CommonDialog1Save.InitialDirectory = My.Application.Info.DirectoryPath
        CommonDialog1Open.ShowReadOnly = False
        CommonDialog1Save.OverwritePrompt = True
        CommonDialog1Open.CheckPathExists = True
        CommonDialog1Save.CheckPathExists = True
        CommonDialog1Open.Title = "Export do textového formátu "
        CommonDialog1Save.Title = "Export do textového formátu "


        CommonDialog1Save.ShowDialog()
        ' The open dialog's FileName carries the chosen path from here on; if the save dialog is
        ' cancelled, it is empty and the export ends below.
        CommonDialog1Open.FileName = CommonDialog1Save.FileName
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        exp_typsuboru = "dBASE III"
        exp_adresarsuboru = CommonDialog1Open.FileName
        fso = CreateObject("Scripting.FileSystemObject")
        ' Deletes any existing target file; any error here, such as a missing file, jumps to label
        ' 1 and is ignored.
        On Error GoTo 1
        fso.DeleteFile(CommonDialog1Open.FileName, True)
1:
        If exp_adresarsuboru = "" Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
            SetWorkState("")
            Exit Sub
        End If
        ' Drops characters from the end until a backslash remains, leaving the folder:
        ' "C:\exp\out.txt" becomes "C:\exp\", and then "C:\exp" on the next line.
        Do While (exp_adresarsuboru <> "") And Mid(exp_adresarsuboru, Len(exp_adresarsuboru), 1) <> "\"
            If exp_adresarsuboru = "" Then
                Me.Cursor = System.Windows.Forms.Cursors.Default
                SetWorkState("")
                Exit Sub
            End If
            exp_adresarsuboru = VB.Left(exp_adresarsuboru, Len(exp_adresarsuboru) - 1)
        Loop
        If Mid(exp_adresarsuboru, Len(exp_adresarsuboru), 1) = "\" Then exp_adresarsuboru = VB.Left(exp_adresarsuboru, Len(exp_adresarsuboru) - 1)

        strworkspace = exp_adresarsuboru
        dbname1 = exp_adresarsuboru
        exp_typsuboru = "dBASE IV"
        ' Under the dBASE ISAM, the folder is the database and each .dbf file in it is a table.
        db = UpgradeSupport.DAODBEngine_definst.OpenDatabase(strworkspace, False, False, exp_typsuboru)
        ' Skips the folder and its backslash, so "C:\exp\out.txt" gives "out.txt".
        exp_nazovsuboru = Mid(CommonDialog1Open.FileName, Len(strworkspace) + 2)
        exp_adresarsuboru1 = exp_nazovsuboru
        ' Cuts at the first dot: "out.txt" becomes "out.dbf" and "a.b.txt" becomes "a.dbf". A name
        ' without a dot is kept unchanged.
        hh = InStr(exp_nazovsuboru, ".")
        If hh > 0 Then
            exp_nazovsuboru = VB.Left(exp_nazovsuboru, hh - 1)
            exp_nazovsuboru = exp_nazovsuboru & ".dbf"
        End If
        ' If deleting the old .dbf fails, control jumps to label 3 and creation goes ahead anyway.
        On Error GoTo 3
        If Not fso.FileExists(exp_adresarsuboru & "\" & exp_nazovsuboru) Then
        Else
            fso.DeleteFile(exp_adresarsuboru & "\" & exp_nazovsuboru, True)

        End If
3:
        vytvor_databazu1(exp_nazovsuboru)
        If Not vyslzapis3 Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
            SetWorkState("")
            Exit Sub
        End If
        ' With dopam True, novy_zamestnanec takes its table-append branch and zapis returns at
        ' once while the table is being filled.
        dopam = True
        prvykrat = True

        ' A runtime error while filling goes to label 4, which reports it and closes db. A cleared
        ' vyslzapis3 goes to label 5, which closes db without a message.
        On Error GoTo 4
        showpeciatky("", zoznam1)
        If Not vyslzapis3 Then GoTo 5
        zapis3(posldatum1)
        If Not vyslzapis3 Then GoTo 5
        On Error GoTo 6
        fso = CreateObject("Scripting.FileSystemObject")

        'nastaví sa súbor kam sa bude zapisovat, ak neexistuje vytovri sa !
        fso.CreateTextFile(CommonDialog1Open.FileName).Close()

        'nastaví sa návačová premenná na zápis
        f = fso.GetFile(CommonDialog1Open.FileName)
        ' Uses FileSystemObject constants: 2 opens the file for writing, and -2 uses the system
        ' default encoding.
        ts = f.OpenAsTextStream(2, -2)

        d = db.OpenRecordset("select * from  " & exp_nazovsuboru)
        ' Header names use the same widths as the data. x1 = 6 or typ1 = 2 gives left alignment,
        ' typ1 = 1 gives one character, and typ1 = 0 gives right alignment.
        If Prenasthlavicku Then
            piscisla = ""
            For i1 = 0 To PocetStlpcov

                If x1(i1) = 6 Then
                    piscisla = piscisla & VB.Left(d.Fields(i1).Name & New String(" "c, dlzka1(i1)), dlzka1(i1))
                Else
                    If typ1(i1) = 1 Then
                        piscisla = piscisla & VB.Left(d.Fields(i1).Name & " ", 1)
                    End If
                    If typ1(i1) = 2 Then
                        piscisla = piscisla & VB.Left(d.Fields(i1).Name & New String(" "c, dlzka1(i1)), dlzka1(i1))
                    End If
                    If typ1(i1) = 0 Then
                        piscisla = piscisla & VB.Right(New String(" "c, dlzka1(i1)) & d.Fields(i1).Name, dlzka1(i1))
                    End If
                End If
            Next
            ts.Write(piscisla & vbCrLf)
        End If 'hlavicka sa prenasa

        Do While Not d.EOF

            piscisla = ""
            For i1 = 0 To PocetStlpcov
                ' An x1 = 7 column is written as day.month.year with two-digit day and month, so
                ' day 5 of month 3 starts "05.03.", and the result is cut to dlzka1. A null value
                ' gives dlzka1 spaces.
                If x1(i1) = 7 Then

                    If IsDBNull(d.Fields(i1).Value) Then
                        piscisla = piscisla & VB.Left(CStr(IIf(IsDBNull(d.Fields(i1).Value), "", d.Fields(i1).Value)) & New String(" "c, dlzka1(i1)), dlzka1(i1))
                    Else
                        i = DatePart(DateInterval.Day, d.Fields(i1).Value)
                        p = DatePart(DateInterval.Month, d.Fields(i1).Value)
                        s = DatePart(DateInterval.Year, d.Fields(i1).Value)
                        piscisla = piscisla & VB.Left(IIf(i <= 9, "0", "") & i & "." & IIf(p <= 9, "0", "") & p & "." & s, dlzka1(i1))
                    End If
                Else
                    If typ1(i1) = 1 Then
                        piscisla = piscisla & VB.Left(CStr(IIf(IsDBNull(d.Fields(i1).Value), "", d.Fields(i1).Value)), 1)
                    End If
                    If typ1(i1) = 2 Then
                        piscisla = piscisla & VB.Left(CStr(IIf(IsDBNull(d.Fields(i1).Value), "", d.Fields(i1).Value)) & New String(" "c, dlzka1(i1)), dlzka1(i1))
                    End If
                    If typ1(i1) = 0 Then
                        ' Forces dlzk2 decimal places. With "," as separator and dlzk2 = 2, "12"
                        ' becomes "12,00" and "12,5" becomes "12,50". exp_adresarsuboru briefly
                        ' holds the integer part and separator.
                        mym = IIf(IsDBNull(d.Fields(i1).Value), "", d.Fields(i1).Value)
                        If Len(mym) > 0 Then
                            h = InStr(mym, oddelovac)
                            If h = 0 And dlzk2(i1) > 0 Then
                                mym = mym & oddelovac & New String("0"c, dlzk2(i1))
                            End If
                            If h > 0 And dlzk2(i1) > 0 Then
                                exp_adresarsuboru = VB.Left(mym, h - 1)
                                exp_adresarsuboru = exp_adresarsuboru & oddelovac
                                mym = Mid(mym, h + 1)
                                mym = VB.Left(mym & New String("0"c, dlzk2(i1)), dlzk2(i1))
                                mym = exp_adresarsuboru & mym
                            End If
                        End If
                        ' Right-aligns within dlzka1. With a width of 8, "12,50" becomes "
                        ' 12,50"; a longer value loses its leading characters.
                        piscisla = piscisla & VB.Right(New String(" "c, dlzka1(i1)) & mym, dlzka1(i1))
                    End If
                End If
            Next
            ts.Write(piscisla & vbCrLf)


            d.MoveNext()

        Loop
        ts.Close()

        d.Close()

        db.Close()
        SetWorkState("")
        Me.Cursor = System.Windows.Forms.Cursors.Default

        Exit Sub


4:
        ' After the message, control falls through into label 5's cleanup.
        msgbox1("Chyba pri zápise do databázy", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
5:

        db.Close()
        SetWorkState("")
        Me.Cursor = System.Windows.Forms.Cursors.Default

        Exit Sub
6:

        ' Label 6 handles errors raised after the text file was created; ts and d are closed only
        ' if they were set.
        msgbox1("Chyba pri zápise do databázy", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
        If Not ts Is Nothing Then ts.Close()
        If Not d Is Nothing Then d.Close()
        db.Close()
        SetWorkState("")
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub Frmexport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        'neimplmentovane
    End Sub
    ''' <summary>
    ''' Returns exactly kolko characters by truncating or padding with spaces: dopln("abc", 5) gives
    ''' "abc  ".
    ''' </summary>
    Private Function dopln(ByVal co1 As String, ByVal kolko As Short) As String
        Dim mym12 As String
        mym12 = VB.Left(co1, kolko)
        mym12 = mym12 & New String(" "c, kolko - Len(mym12))
        dopln = mym12
    End Function
    ''' <summary>
    ''' Called at each change of employee. dopam selects table append, dotext selects a text report,
    ''' and otherwise separate detail and summary tables are kept per employee.
    ''' </summary>
    Private Sub novy_zamestnanec(ByVal meno As String, ByVal dtm As String)

        If dopam Then 'pripad append struktura tiacich zamestnancov

            ' The condition is always True, so this branch runs on every call, including the
            ' first. trebapodnoch = 10 selects zapis3, and any other value selects ShowSumar_exp.
            If True Or Not prvykrat Then

                If trebapodnoch = 10 Then
                    zapis3(dtm)
                Else
                    ShowSumar_exp(dtm)
                End If

            End If
            prvykrat = False
            Exit Sub
        End If

        If dotext Then

            ' An empty poslednemeno means there is no previous employee, so no summary block
            ' precedes the first one.
            If poslednemeno <> "" Then
                ts.Write(New String("="c, 100) & vbCrLf)
                ts.Write("Summár " & vbCrLf)
                zapisprevesumar()
                zapis1()
                ts.Write(New String("-"c, 100) & vbCrLf)
                ShowSumar_exp(dtm)
                ts.Write(New String("="c, 100) & vbCrLf)
            End If

            prvykrat = False
            ts.Write("Dochádzka pre zamestnanec:" & meno & vbCrLf)
            ts.Write(New String("-"c, 100) & vbCrLf)
            zapisprve_()
            zapis()
            ts.Write(New String("-"c, 100) & vbCrLf)
        Else
            ' On a later employee, the previous employee's detail table is closed before that
            ' employee's summary is written.
            If Not prvykrat Then
                ' zapisanie dat do summara
                tbl.Close()
                zapisprevesumar()

                ' zapisanie dat do dochadzky: the previous person's summary, under that person's name
                vytvor_dat(VB.Left("s" & poslednemeno, 8), 2)

                ' zapisanie summara do vystupu
                ShowSumar_exp(dtm)
                ' Closes the summary table that vytvor_dat opened for ShowSumar_exp.
                tbl.Close()


            End If
            ' Table names are cut to 8 characters, so an employee "Abcdefgh" gets the detail table
            ' "dAbcdefg".
            prvykrat = False

            ' začiatok zápisu dochádzky zamestnanca
            zapisprve_()

            ' vytvorenie tabulky zamestnanca
            vytvor_dat(VB.Left("d" & meno, 8), 10)

        End If
    End Sub
    ''' <summary>
    ''' Writes the row held in co() and then clears the slots it used. It writes nothing when dopam
    ''' is set.
    ''' </summary>
    Private Sub zapis()
        Dim i As Object
        On Error GoTo 1
        Dim mym As String
        mym = ""
        If dopam Then 'pripad append struktura tiacich zamestnancov
            Exit Sub
        End If

        If dotext Then 'pripad zapis do textoveho suboru

            ' Text mode joins slots 0 to 10, skipping slot 2, with each slot padded by dopln to
            ' its kolko1 width.
            For i = 0 To 10
                If i <> 2 Then
                    mym = mym & dopln(co(i), kolko1(i))
                End If
                co(i) = ""
            Next
            ts.Write(mym & vbCrLf)
            Exit Sub
        End If
        ' Table mode writes co(0) and co(1) to fields 0 and 1, and co(3) to co(10) to fields 2 to
        ' 9. co(2) is not stored.
        tbl.AddNew()
        For i = 0 To 1
            tbl.Fields(i).Value = co(i)
            co(i) = ""
        Next
        For i = 3 To 10
            tbl.Fields(i - 1).Value = co(i)
            co(i) = ""
        Next

        tbl.Update()
        ' posledna_zmena runs after each stored row.
        posledna_zmena()

        Exit Sub
1:
        ' Any failure while adding or updating the row ends here, with a message that points to a
        ' value too large.
        msgbox1("chyba pri zápise do tabuľky " & crlf & " Veľké číslo", MsgBoxStyle.OkOnly, "", Nothing, Nothing)

    End Sub
End Class
