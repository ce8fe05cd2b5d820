' Keeps a database file and its companion file up to date and backed up. zalohuj_vsetko first
' calls prav_kopiu_doch_zazanam_sys so the companion file exists. It then writes the pending
' change arrays into the companion's zmeny table, deletes old backups next to FileName and writes
' a new dated backup, with WinRAR if it is registered and otherwise with a shell file copy. CSng1
' parses number text, and dopln_chybajuce adds missing properties to the open datadb database.
' Module-level state ties these together: FileName, datadb, datadb3 and the Zmenavtabulke arrays
' with their count zmenavtabulke_1.
Imports AxSocketMasterOCXLib
Imports DAO

Partial Module Modulespol

    ''' <summary>
    ''' musi decides whether a backup is forced. When it is False, only suffix 100 is tried, and the
    ''' sub returns without a new backup if that name already exists, so unforced calls make at most
    ''' one backup per day.
    ''' </summary>
    Public Sub zalohuj_vsetko(ByRef musi As Boolean)
        On Error Resume Next
        ' An error while preparing or opening the companion file jumps straight to cleanup and
        ' pruning, so the change arrays are not written.
        On Error GoTo pokračuj
        prav_kopiu_doch_zazanam_sys(FileName)
        Dim datback As Database
        datback = DAODBEngine_definst.OpenDatabase(FileName + doch_zaznam_sys)
        Dim rst3 As Recordset
        Dim tdf1 As TableDef
        ' Opening zmeny fails when the table is missing, and that error leads to nieje, which
        ' creates the table with the five columns the loop below fills by index.
        On Error GoTo nieje
        rst3 = datback.OpenRecordset("SELECT * FROM zmeny")
        GoTo f1
nieje:
        On Error GoTo pokračuj
        tdf1 = datback.CreateTableDef("zmeny")
        tdf1.Fields.Append(tdf1.CreateField("uzivatel", DAO.DataTypeEnum.dbText, 50))
        tdf1.Fields.Append(tdf1.CreateField("datumopravy", DAO.DataTypeEnum.dbDate))
        tdf1.Fields.Append(tdf1.CreateField("ukoho", DAO.DataTypeEnum.dbText, 50))
        tdf1.Fields.Append(tdf1.CreateField("den", DAO.DataTypeEnum.dbDate))
        tdf1.Fields.Append(tdf1.CreateField("popis", DAO.DataTypeEnum.dbText, 150))
        datback.TableDefs.Append(tdf1)
        rst3 = datback.OpenRecordset("SELECT * FROM zmeny")
f1:
        ' A write error shows Chyba_4 and skips the reset below, so the pending entries stay in
        ' the arrays for the next call.
        On Error GoTo opravy
        Dim z As Short
        ' Entries 0 to zmenavtabulke_1 - 1 of the five parallel arrays each become one row, and
        ' their order must match the table's column order.
        For z = 0 To zmenavtabulke_1 - 1
            rst3.AddNew()
            rst3.Fields(0).Value = Zmenavtabulke_1_0(z)
            rst3.Fields(1).Value = Zmenavtabulke_1_1(z)
            rst3.Fields(2).Value = Zmenavtabulke_1_2(z)
            rst3.Fields(3).Value = Zmenavtabulke_1_3(z)
            rst3.Fields(4).Value = Zmenavtabulke_1_4(z)
            rst3.Update()
            posledna_zmena()
        Next z
        zmenavtabulke_1 = 0
        ' The count of 0 marks the arrays as empty, and ReDim shrinks them back to a minimal size.
        ReDim Zmenavtabulke_1_0(1), Zmenavtabulke_1_1(1), Zmenavtabulke_1_2(1), Zmenavtabulke_1_3(1), Zmenavtabulke_1_4(1)
        GoTo pokračuj
opravy:
        msgbox1("Chyba_4")
pokračuj:
        If Not rst3 Is Nothing Then rst3.Close()
        If Not datback Is Nothing Then datback.Close()
        SetWorkState("Vymazávaju zálohové databázy staršie ako 3 mesiace")
        Dim mesiac As Double
        ' Counts months as year*12 + month, so differences work across year boundaries. A backup
        ' four months older gives 4 and is deleted, while one exactly three months older gives 3
        ' and is kept.
        mesiac = DatePart(DateInterval.Month, Now) + (DatePart(DateInterval.Year, Now) * 12)
        Dim nazovbackup As String
        Dim rok As String, mesiaczal As String
        Dim cesta As String, nazov As String
        nazovbackup = Dir(FileName + "*")
        cesta = FSys.GetParentFolderName(FileName)
        nazov = FSys.GetFileName(FileName)
        ' Backup names are the file name, then " Zaloha z " (10 characters), then dd, a separator,
        ' MM, a separator and yyyy. The month therefore starts 14 characters and the year 17
        ' characters after the bare file name, which fits both naming forms used below. Files with
        ' no digits at those positions, the database itself included, are left alone.
        mesiaczal = Mid(nazovbackup, Len(nazov) + 14, 2)
        rok = Mid(nazovbackup, Len(nazov) + 17, 4)
        If IsNumeric(mesiaczal) And IsNumeric(rok) Then
            If mesiac - CShort(mesiaczal) - (CShort(rok) * 12) > 3 Then
                Kill(cesta + "\" + nazovbackup)
            End If
        End If
        ' Dir() with no arguments continues the listing started above. After the last match it
        ' returns an empty string, which fails IsNumeric and ends the loop.
        Do Until nazovbackup = ""
            nazovbackup = Dir()
            mesiaczal = Mid(nazovbackup, Len(nazov) + 14, 2)
            rok = Mid(nazovbackup, Len(nazov) + 17, 4)
            If IsNumeric(mesiaczal) And IsNumeric(rok) Then
                If mesiac - CShort(mesiaczal) - (CShort(rok) * 12) > 3 Then
                    Kill(cesta + "\" + nazovbackup)
                End If
            End If
        Loop
        SetWorkState("Vytvára sa  zálohové databáza ")
        Dim raradesta As String
        Dim nazov1 As String
        ' The default value of WinRAR's App Paths key holds its executable path. An empty result
        ' takes the shell-copy branch at vymysli.
        raradesta = RegGetValue_LocalMachine("SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\WinRAR.exe", "")
        If Len(Trim(raradesta)) <> 0 Then
            nazov1 = FileName & " Zaloha z " & IIf(DatePart(DateInterval.Day, Now) < 10, "0", "") & CStr(DatePart(DateInterval.Day, Now)) & "." & IIf(DatePart(DateInterval.Month, Now) < 10, "0", "") & CStr(DatePart(DateInterval.Month, Now)) & "." & DatePart(DateInterval.Year, Now) & "-"
            nazov = ""
            ' From here on, errors also fall back to the plain copy.
            On Error GoTo vymysli
            Dim i1 As Short
            ' Tries suffixes -100 to -200 and stops at the first archive name that is not on disk.
            For i1 = 100 To 200
                nazov = nazov1 & CStr(i1) & ".rar"
                If Not FSys.FileExists(nazov) Then
                    Exit For
                End If
                If Not (musi) Then
                    SetWorkState("")
                    Exit Sub
                End If
            Next i1
            SetWorkState("Vytvára sa  zálohové databáza " + nazov)
            ' Starts WinRAR hidden to add FileName to the archive, logging to log.txt. Shell
            ' returns once the process has started, so the archive can still be in progress when
            ' the sub exits.
            nazovbackup = Shell("""" + raradesta + """ a -dh -ibck -ilog[log.txt] """ + nazov + """ """ + FileName + """", AppWinStyle.Hide)
            SetWorkState("")
            Exit Sub
        End If
vymysli:
        nazov = ""
        ' This name has "-" before the year and no extension, but it keeps the same character
        ' positions, so the pruning above still reads its month and year.
        nazov1 = FileName & " Zaloha z " & IIf(DatePart(DateInterval.Day, Now) < 10, "0", "") & CStr(DatePart(DateInterval.Day, Now)) & "." & IIf(DatePart(DateInterval.Month, Now) < 10, "0", "") & CStr(DatePart(DateInterval.Month, Now)) & "-" & DatePart(DateInterval.Year, Now) & "-"
        Dim operation As SHFILEOPSTRUCT
        Dim i As Short
        For i = 100 To 200
            nazov = nazov1 & CStr(i)
            If Not FSys.FileExists(nazov) Then Exit For
            If Not (musi) Then
                SetWorkState("")
                Exit Sub
            End If
        Next i
        SetWorkState("Vytvára sa  zálohové databáza " + nazov)
        With operation
            ' wFunc 2 is the shell's copy operation. Both paths end in two null characters because
            ' the shell API reads them as null-separated lists.
            .wFunc = 2
            .pTo = nazov & vbNullChar & vbNullChar
            .pFrom = FileName & vbNullChar & vbNullChar
            .fFlags = FOF_SIMPLEPROGRESS
        End With
        SHFileOperation(operation)
        SetWorkState("")
    End Sub
    ''' <summary>
    ''' Parses s1 as a non-negative Single. An empty string becomes 0, the first "." is turned into
    ''' "," before the culture-dependent CSng, negative results become 0, and any conversion error
    ''' returns x1. Because s1 is ByRef, the caller's string changes too; for example, "" becomes
    ''' "0".
    ''' </summary>
    Public Function CSng1(ByRef s1 As String, ByRef x1 As Single) As Single
        On Error GoTo subchyba
        If s1 = "" Then s1 = "0"
        Dim sanz As Short
        sanz = InStr(s1, ".")
        If sanz <> 0 Then
            s1 = Left(s1, sanz - 1) + "," + Mid(s1, sanz + 1, Len(s1))
        End If
        CSng1 = CSng(s1)
        If CSng1 < 0 Then CSng1 = 0
        Exit Function
subchyba:
        CSng1 = x1
    End Function


    ''' <summary>
    ''' Makes sure the companion file Fname + doch_zaznam_sys exists, records this peer in its
    ''' localIP table and makes sure the TABLE8_NAME table exists. dalsia names a file to copy
    ''' instead of the bundled doch_zaznam.zal template, but it is ignored when FileNew is set.
    ''' </summary>
    Public Sub prav_kopiu_doch_zazanam_sys(ByRef Fname As String, Optional ByRef dalsia As Object = Nothing)
        Dim nazov1 As String
        If Not FSys.FileExists(Fname + doch_zaznam_sys) Then
            nazov1 = Fname + doch_zaznam_sys
            On Error GoTo chybafile
            FileCopy(IIf(IsNothing(dalsia) Or FileNew, My.Application.Info.DirectoryPath & "\doch_zaznam.zal", dalsia), Fname + doch_zaznam_sys)
            GoTo neexportuj
chybafile:
            msgbox1("Chyba prekopírovania súboru potrebného na otvorenie")
            Exit Sub
        End If
neexportuj:
        ' Without a peer server port, both the peer row and the table checks below are skipped.
        If PeerServerHasNoPort() Then Exit Sub
        datadb3 = DAODBEngine_definst.OpenDatabase(IIf(FileNew, TempPath, "") & Fname & doch_zaznam_sys)
        Dim rst1 As Recordset
        Dim tdf1 As TableDef
        On Error GoTo subchybaodrop
        ' Each call appends one localIP row. On first use the table is created with a 20-character
        ' user column and an integer port column.
        rst1 = datadb3.OpenRecordset("SELECT * FROM localIP")
        GoTo f1
subchybaodrop:
        On Error GoTo pokračuj
        tdf1 = datadb3.CreateTableDef("localIP")
        tdf1.Fields.Append(tdf1.CreateField("uzivatel", DAO.DataTypeEnum.dbText, 20))
        tdf1.Fields.Append(tdf1.CreateField("port", DAO.DataTypeEnum.dbInteger))
        datadb3.TableDefs.Append(tdf1)
        rst1 = datadb3.OpenRecordset("SELECT * FROM localIP")
f1:
        rst1.AddNew()
        WritePeerAddress(rst1)
        rst1.Update()
        posledna_zmena()
        rst1.Close()
pokračuj:
        ' Opening TABLE8_NAME only checks that the table exists. If it is missing, it is created
        ' with a file path column, an integer index column and a date column.
        On Error GoTo subchybā1
        rst1 = datadb3.OpenRecordset("SELECT * FROM " + TABLE8_NAME)
        GoTo f3
subchybā1:
        tdf1 = datadb3.CreateTableDef(TABLE8_NAME)
        tdf1.Fields.Append(tdf1.CreateField("Subor", DAO.DataTypeEnum.dbText, 250))
        tdf1.Fields.Append(tdf1.CreateField("PIndex", DAO.DataTypeEnum.dbInteger))
        tdf1.Fields.Append(tdf1.CreateField(FIELD8C_NAME, DAO.DataTypeEnum.dbDate))
        datadb3.TableDefs.Append(tdf1)
f3:
        datadb3.Close()
    End Sub

    Private Sub dopln_chybajuce()
        ' Appending a property whose name already exists raises an error, and Resume Next skips
        ' it. Existing values are therefore kept, and only missing properties get these defaults.
        On Error Resume Next
        datadb.Properties.Append(datadb.CreateProperty(PROP1_NAME, DAO.DataTypeEnum.dbText, " "))
        datadb.Properties.Append(datadb.CreateProperty(PROP2_NAME, DAO.DataTypeEnum.dbText, " "))
        datadb.Properties.Append(datadb.CreateProperty(PROP3_NAME, DAO.DataTypeEnum.dbText, " "))
        datadb.Properties.Append(datadb.CreateProperty(PROP4_NAME, DAO.DataTypeEnum.dbText, " "))
        datadb.Properties.Append(datadb.CreateProperty(PROP5_NAME, DAO.DataTypeEnum.dbText, " "))
        datadb.Properties.Append(datadb.CreateProperty(PROP6_NAME, DAO.DataTypeEnum.dbText, " "))
        datadb.Properties.Append(datadb.CreateProperty(PROP7_NAME, DAO.DataTypeEnum.dbInteger, 1998))
        datadb.Properties.Append(datadb.CreateProperty(PROP8_NAME, DAO.DataTypeEnum.dbInteger, 0))
        datadb.Properties.Append(datadb.CreateProperty(PROP9_NAME, DAO.DataTypeEnum.dbCurrency, 0))
        datadb.Properties.Append(datadb.CreateProperty("verzia", DAO.DataTypeEnum.dbCurrency, 200))
        datadb.Properties.Append(datadb.CreateProperty("pocet", DAO.DataTypeEnum.dbInteger, 0))
        datadb.Properties.Append(datadb.CreateProperty("zmenit", DAO.DataTypeEnum.dbInteger, 1))
        datadb.Properties.Append(datadb.CreateProperty("nacitavanie", DAO.DataTypeEnum.dbBoolean, False))
        datadb.Properties.Append(datadb.CreateProperty("prevedoprav1", DAO.DataTypeEnum.dbBoolean, False))
        datadb.Properties.Append(datadb.CreateProperty("prevedoprav2", DAO.DataTypeEnum.dbBoolean, False))
        datadb.Properties.Append(datadb.CreateProperty("prenosako", DAO.DataTypeEnum.dbInteger, 0))
        datadb.Properties.Append(datadb.CreateProperty("prenospoko", DAO.DataTypeEnum.dbInteger, 0))
        datadb.Properties.Append(datadb.CreateProperty("prenostreba", DAO.DataTypeEnum.dbBoolean, False))
        datadb.Properties.Append(datadb.CreateProperty("firmanazov", DAO.DataTypeEnum.dbText, " "))
        datadb.Properties.Append(datadb.CreateProperty("firmaIco", DAO.DataTypeEnum.dbText, " "))
        datadb.Properties.Append(datadb.CreateProperty("Firmaco", DAO.DataTypeEnum.dbBoolean, False))
        datadb.Properties.Append(datadb.CreateProperty("zViacerych", DAO.DataTypeEnum.dbBoolean, False))
        datadb.Properties.Append(datadb.CreateProperty("databazaBIO", DAO.DataTypeEnum.dbBoolean, False))
        datadb.Properties.Append(datadb.CreateProperty("lentouch", DAO.DataTypeEnum.dbBoolean, False))
        datadb.Properties.Append(datadb.CreateProperty("datum1", DAO.DataTypeEnum.dbText, " "))
        datadb.Properties.Append(datadb.CreateProperty("datum2", DAO.DataTypeEnum.dbText, " "))
        datadb.Properties.Append(datadb.CreateProperty("fff", DAO.DataTypeEnum.dbInteger, 0))
    End Sub

End Module
