' Helpers that copy person and alarm data into a separate DAO database file, and that list and
' move folders on disk. uprav_touch_pindex opens the target file and first calls
' uprav_touch_budiky to rebuild the Budiky table. It then makes sure the persons table has four
' extra columns and merges the source recordset into it by walking both in pindex order. Failures
' caught by the error handlers add text to the caller's chyba string instead of raising, and zmena
' becomes True whenever a target row is added, changed or deleted. Kopiruj_adresar_fotky gets its
' folder and file names from APIAllFiles, which filters entries through isDirectory and StripNull.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Module Modulespol

    ''' <summary>
    ''' Opens the query, starts at its last record and steps backwards at most dokolko times. Each
    ''' step adds one and stops at the first earlier record whose fifth field is not 6, 34 or 48, or
    ''' at the start. The last record's own field is never tested. Example: going back the values
    ''' are 6, 34, 12, so i becomes 1, then 2, then 3 at the 12 and stops, returning 3.
    ''' </summary>
    Function Frmprepocet_zisti_kolkaty(ByVal sql As String, ByVal dokolko As Short) As Short

        Dim rs3 As DAO.Recordset = Nothing

        rs3 = datadb.OpenRecordset(sql) 'ostrahy
        rs3.MoveLast()
        Dim i As Short = 0
        ' Because of the i < dokolko test the result never exceeds dokolko, and a dokolko of 0
        ' returns 0 without moving.
        While Not rs3.EOF And Not rs3.BOF And i < dokolko
            i = i + 1
            rs3.MovePrevious()
            If Not rs3.EOF And Not rs3.BOF Then
                If rs3.Fields(4).Value <> 6 And rs3.Fields(4).Value <> 34 And rs3.Fields(4).Value <> 48 Then Exit While
            Else
                Exit While
            End If

        End While

        rs3.Close()
        rs3 = Nothing
        Frmprepocet_zisti_kolkaty = i
    End Function

    ''' <summary>
    ''' Returns the names in DirPath whose directory flag matches dir_. A path ending in a backslash
    ''' is widened to all entries. The "." and ".." entries are included when listing folders. When
    ''' nothing matches, the result is a one-element array holding "".
    ''' </summary>
    Function APIAllFiles(ByVal DirPath As String, ByVal dir_ As Boolean) As String()
        Dim FindData As WIN32_FIND_DATA
        Dim RetLong, LocalDirType, myc As Integer
        Dim ret
        Dim returnFiles(0) As String

        If VB.Right(DirPath, 1) = "\" Then DirPath = DirPath & "*.*"
        RetLong = FindFirstFile(DirPath, FindData)
        ' -1 is the Win32 invalid handle value, returned when nothing matches or the path does not
        ' exist.
        If RetLong <> -1 Then
            LocalDirType = FindData.dwFileAttributes
            If dir_ = isDirectory(LocalDirType) = True Then
                returnFiles(0) = StripNull(FindData.cFileName)
            End If
            Do
                ret = FindNextFile(RetLong, FindData)
                ' FindNextFile returns 0 when there are no more entries, which ends the scan.
                If ret = 18 Or ret = 0 Then Exit Do
                LocalDirType = FindData.dwFileAttributes
                If dir_ = isDirectory(LocalDirType) = True Then
                    ' Slot 0 is reused while it is still empty, so skipped entries at the start
                    ' leave no blank first element. Otherwise the array grows by one.
                    myc = IIf(returnFiles(0) = "", 0, UBound(returnFiles) + 1)
                    ReDim Preserve returnFiles(myc)
                    returnFiles(myc) = StripNull(FindData.cFileName)
                End If
            Loop
        End If
        ret = FindClose(RetLong)
        APIAllFiles = Microsoft.VisualBasic.Compatibility.VB6.Support.CopyArray(returnFiles)
    End Function

    ''' <summary>
    ''' The find data holds names in a fixed buffer padded with Chr(0), so everything from the first
    ''' null on is cut off. Example: "abc" followed by nulls gives nullPos 4 and returns Left(…, 3)
    ''' = "abc".
    ''' </summary>
    Private Function StripNull(ByVal InString As String) As String
        Dim nullPos As Short
        StripNull = ""
        If Len(InString) > 0 Then
            nullPos = InStr(InString, Chr(0))
            Select Case nullPos
                Case 0
                    StripNull = InString
                Case 1
                    StripNull = ""
                Case Else
                    StripNull = Left(InString, nullPos - 1)
            End Select
        End If
    End Function

    ''' <summary>
    ''' The result depends only on the directory bit. The ByRef argument is only read.
    ''' </summary>
    Function isDirectory(ByRef FileAttr_Renamed As Integer) As Boolean
        Dim readOnlyAttr, hiddenAttr, systemAttr, Extended As Integer
        readOnlyAttr = 1
        hiddenAttr = 2
        systemAttr = 4
        ' Counts as a directory whenever the directory bit 16 is set, whatever other bits are
        ' present, so a folder with the archive bit (16 + 32 = 48) is a directory here.
        Extended = ((FileAttr_Renamed And 16) = 16)
        ' With Option Strict Off the Boolean comparison stored in the Integer becomes -1 or 0 and
        ' converts back to True or False here.
        isDirectory = Extended
    End Function


    ''' <summary>
    ''' Lists plain files only, because the attribute mask 1 + 2 + 4 + 32 = 39 leaves out the
    ''' directory flag. It uses the same empty-slot convention as APIAllFiles.
    ''' </summary>
    Private Function AllFiles(ByVal DirPath As String) As String()
        Dim FileArr(0) As String
        Dim TmpStr As String
        Dim BoundPos As Integer
        TmpStr = Dir(DirPath, FileAttribute.Archive + _
                     FileAttribute.ReadOnly + _
                     FileAttribute.System + _
                     FileAttribute.Hidden)
        If TmpStr <> "" Then
            FileArr(0) = TmpStr
            Do
                ' Dir() with no argument continues the previous pattern, so no other Dir call may
                ' run while this loop is active.
                TmpStr = Dir()
                If TmpStr = "" Then Exit Do
                BoundPos = IIf(FileArr(0) = "", 0, UBound(FileArr) + 1)
                ReDim Preserve FileArr(BoundPos)
                FileArr(BoundPos) = TmpStr

            Loop
        End If
        AllFiles = Microsoft.VisualBasic.Compatibility.VB6.Support.CopyArray(FileArr)
    End Function


    ''' <summary>
    ''' Moves the files of each first-level subfolder of From into a folder of the same name under
    ''' kam, then removes the emptied source folder. Names are appended straight to From and kam, so
    ''' both are expected to end with a backslash. Files lying directly in From are not touched. Any
    ''' error jumps to chyby_ and silently ends the whole move.
    ''' </summary>
    Public Sub Kopiruj_adresar_fotky(ByVal From As String, ByVal kam As String)

        If From = kam Then Exit Sub
        On Error GoTo chyby_


        Dim i, g As Short

        Dim vsetky() As String
        Dim vsetky1() As String

        vsetky = APIAllFiles(From, True)


        For i = 0 To UBound(vsetky)
            If vsetky(i) <> ".." And vsetky(i) <> "." And vsetky(i) <> "" Then

                If Not FSys.FolderExists(kam & vsetky(i)) Then
                    MkDir(kam & "\" & vsetky(i))
                End If

                If FSys.FolderExists(kam & vsetky(i)) Then
                    vsetky1 = APIAllFiles(From & vsetky(i) & "\", False)

                    For g = 0 To UBound(vsetky1)

                        ' A file already present at the target is not overwritten.
                        If Not FSys.FileExists(kam & vsetky(i) & "\" & vsetky1(g)) Then _
                    FileCopy(From & vsetky(i) & "\" & vsetky1(g), kam & vsetky(i) & "\" & _
                vsetky1(g))

                        ' The source file is deleted whenever the target exists, including when it
                        ' existed before, so the copy already in kam is the one kept.
                        If FSys.FileExists(kam & vsetky(i) & "\" & vsetky1(g)) Then _
                    Kill(From & vsetky(i) & "\" & vsetky1(g))

                    Next
                    ' RmDir raises if anything is left in the folder, such as nested subfolders,
                    ' which the file list does not include. The handler then ends the loop.
                    RmDir(From & vsetky(i))
                End If

            End If
        Next
chyby_:

    End Sub
    Public Sub uprav_touch_pindex(ByRef povrs As DAO.Recordset, ByRef povrs_budiky As DAO.Recordset, ByVal subor As String, ByRef chyba As String, ByRef zmena As Boolean, ByVal vymaz As Boolean)

        Dim DDBBudikyDB As DAO.Database
        On Error GoTo chybas

        ' The two False arguments open the file shared and writable.
        DDBBudikyDB = DAODBEngine_definst.OpenDatabase(subor, False, False)

        ' The alarm table is rebuilt first. Its failures only add text to chyba and do not stop
        ' the persons merge.
        Call uprav_touch_budiky(povrs_budiky, DDBBudikyDB, chyba)

        Dim ksvat As DAO.Recordset
        ' From here on, failures go to chybap, which closes the database before reporting.
        On Error GoTo chybap

        ksvat = DDBBudikyDB.OpenRecordset("SELECT * FROM persons order by pindex", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim x, x01 As Short, uz_E As Boolean

        For x = 0 To ksvat.Fields.Count - 1
            ' If the first extra column already exists the table is up to date, so the schema step
            ' is skipped and ksvat stays open.
            If ksvat.Fields(x).Name = FIELD0t7_NAME Then GoTo nechaj

        Next

        ksvat.Close()

        x = 0

        While DDBBudikyDB.TableDefs(x).Name <> TABLE0_NAME And x <= DDBBudikyDB.TableDefs.Count
            x = x + 1
        End While

        Dim newField As DAO.Field
        ' Adds the four extra columns, one byte and three boolean, then reopens persons so they
        ' show up in the recordset.
        newField = DDBBudikyDB.TableDefs(x).CreateField(FIELD0t7_NAME, DAO.DataTypeEnum.dbByte) : DDBBudikyDB.TableDefs(x).Fields.Append(newField)
        newField = DDBBudikyDB.TableDefs(x).CreateField(FIELD0t8_NAME, DAO.DataTypeEnum.dbBoolean) : DDBBudikyDB.TableDefs(x).Fields.Append(newField)
        newField = DDBBudikyDB.TableDefs(x).CreateField(FIELD0t9_NAME, DAO.DataTypeEnum.dbBoolean) : DDBBudikyDB.TableDefs(x).Fields.Append(newField)
        newField = DDBBudikyDB.TableDefs(x).CreateField(FIELD0t10_NAME, DAO.DataTypeEnum.dbBoolean) : DDBBudikyDB.TableDefs(x).Fields.Append(newField)

        ksvat = DDBBudikyDB.OpenRecordset("SELECT * FROM persons order by pindex", DAO.RecordsetTypeEnum.dbOpenDynaset)
nechaj:

        povrs.MoveFirst()

        ' With vymaz set, every persons row is deleted and the source is ignored.
        If vymaz = True Then
            Do While ksvat.EOF = False
                ksvat.Delete()
                ksvat.MoveNext()
            Loop
        Else
            ' Merge that assumes both sets are sorted by ascending pindex. A smaller source key
            ' inserts, an equal key updates if anything differs, and a larger key deletes the
            ' target row. Example: source 1,3,4 against target 1,2,4,5 compares 1, deletes 2,
            ' inserts 3, compares 4, then the final loop deletes 5.
            Do Until povrs.EOF = True
                ' Once the target runs out, every remaining source row is appended.
                If ksvat.EOF Then
                    ksvat.AddNew()
                    ksvat.Fields("name").Value = povrs.Fields("name").Value
                    ksvat.Fields("kode").Value = povrs.Fields("kode").Value
                    ksvat.Fields("pindex").Value = povrs.Fields("pindex").Value
                    ksvat.Fields(FIELD0t7_NAME).Value = povrs.Fields(FIELD0t7_NAME).Value
                    ksvat.Fields(FIELD0t8_NAME).Value = _
                                povrs.Fields(FIELD0t8_NAME).Value

                    ksvat.Fields(FIELD0t9_NAME).Value = povrs.Fields(FIELD0t9_NAME).Value
                    ksvat.Fields(FIELD0t10_NAME).Value = povrs.Fields(FIELD0t10_NAME).Value
                    ksvat.Update(1, False)
                    ' After AddNew and Update the current record stays where it was before.
                    ' Requery plus FindFirst moves onto the new row so that MoveNext reaches the
                    ' next target row.
                    ksvat.Requery()
                    ksvat.FindFirst("pindex=" & povrs.Fields("pindex").Value)
                    povrs.MoveNext()
                    ksvat.MoveNext()
                    zmena = True
                Else
                    If povrs.Fields("pindex").Value < ksvat.Fields("pindex").Value Then
                        ksvat.AddNew()
                        ksvat.Fields("name").Value = povrs.Fields("name").Value
                        ksvat.Fields("kode").Value = povrs.Fields("kode").Value
                        ksvat.Fields("pindex").Value = povrs.Fields("pindex").Value

                        ksvat.Fields(FIELD0t7_NAME).Value = povrs.Fields(FIELD0t7_NAME).Value

                        ksvat.Fields(FIELD0t8_NAME).Value = _
                                    povrs.Fields(FIELD0t8_NAME).Value

                        ksvat.Fields(FIELD0t9_NAME).Value = povrs.Fields(FIELD0t9_NAME).Value
                        ksvat.Fields(FIELD0t10_NAME).Value = povrs.Fields(FIELD0t10_NAME).Value

                        ksvat.Update(1, False)
                        ksvat.Requery()
                        ksvat.FindFirst("pindex=" & povrs.Fields("pindex").Value)
                        ksvat.MoveNext()
                        povrs.MoveNext()
                        zmena = True
                    ElseIf povrs.Fields("pindex").Value = ksvat.Fields("pindex").Value Then
                        x01 = povrs.Fields("pindex").Value
                        ' A Null in any target column forces a rewrite, since comparing against
                        ' Null never gives True.
                        uz_E = IsDBNull(ksvat.Fields("name").Value) Or _
                                  IsDBNull(ksvat.Fields("kode").Value) Or _
                                  IsDBNull(ksvat.Fields(FIELD0t7_NAME).Value) Or _
                                  IsDBNull(ksvat.Fields(FIELD0t8_NAME).Value) Or IsDBNull(ksvat.Fields(FIELD0t9_NAME).Value) Or IsDBNull(ksvat.Fields(FIELD0t10_NAME).Value)
                        If uz_E = False Then

                            uz_E = ksvat.Fields("name").Value <> povrs.Fields("name").Value Or
                                        ksvat.Fields("kode").Value <> povrs.Fields("kode").Value Or
                                        ksvat.Fields(FIELD0t7_NAME).Value <> povrs.Fields(FIELD0t7_NAME).Value Or
                                        ksvat.Fields(FIELD0t8_NAME).Value <> povrs.Fields(FIELD0t8_NAME).Value Or
                                        ksvat.Fields(FIELD0t9_NAME).Value <> povrs.Fields(FIELD0t9_NAME).Value Or
                                        ksvat.Fields(FIELD0t10_NAME).Value <> povrs.Fields(FIELD0t10_NAME).Value
                        End If


                        If uz_E Then
                            ksvat.Edit()
                            ksvat.Fields("name").Value = povrs.Fields("name").Value
                            ksvat.Fields("kode").Value = povrs.Fields("kode").Value
                            ksvat.Fields(FIELD0t7_NAME).Value = povrs.Fields(FIELD0t7_NAME).Value
                            ksvat.Fields(FIELD0t8_NAME).Value = povrs.Fields(FIELD0t8_NAME).Value
                            ksvat.Fields(FIELD0t9_NAME).Value = povrs.Fields(FIELD0t9_NAME).Value
                            ksvat.Fields(FIELD0t10_NAME).Value = povrs.Fields(FIELD0t10_NAME).Value
                            ksvat.Update(1, False)
                            zmena = True
                        End If

                        ' After both sets advance, the same pindex appearing again in either one
                        ' is reported as a duplicate and ends the merge.
                        povrs.MoveNext()
                        ksvat.MoveNext()
                        If povrs.EOF = False Then
                            If x01 = povrs.Fields("pindex").Value Then
                                GoTo docasne_ukonci
                            End If
                        End If
                        If ksvat.EOF = False Then
                            If x01 = ksvat.Fields("pindex").Value Then
                                GoTo chybaccc
                            End If
                        End If
                    ElseIf povrs.Fields("pindex").Value > ksvat.Fields("pindex").Value Then
                        ' A target row whose pindex is absent from the source is deleted. The
                        ' source stays put so it can be compared with the next target row.
                        ksvat.Delete() : zmena = True
                        ksvat.MoveNext()
                    End If
                End If
            Loop
        End If


        ' Target rows past the last source key are deleted. After a vymaz run, none are left by
        ' this point.
        Do While ksvat.EOF = False
            ksvat.Delete()
            zmena = True
            ksvat.MoveNext()
        Loop
        ksvat.Close()
        DDBBudikyDB.Close()
        Exit Sub
chybas:
        chyba = chyba & " Neviem otvorit subor:" & subor & vbCrLf
        Exit Sub
chybap:
        DDBBudikyDB.Close()
        chyba = chyba & " Neviem otvorit persons v subore:" & subor & vbCr & vbLf
        Exit Sub
docasne_ukonci:
        ' povrs is still on the repeated row here, so the pindex shown equals x01.
        chyba = chyba & " V databaze pindex " & povrs.Fields("pindex").Value & " je pouzity viackrat " & subor & vbCr & vbLf
        ksvat.Close()
        DDBBudikyDB.Close()
        Exit Sub
chybaccc:
        chyba = chyba & " V databaze  " & subor & " pindex " & ksvat.Fields("pindex").Value & " je pouzity viackrat " & subor & vbCr & vbLf
        ksvat.Close()
        DDBBudikyDB.Close()
    End Sub

    ''' <summary>
    ''' Stores the current time in the database property. If the property does not exist the
    ''' assignment raises, and the handler creates it with the same value.
    ''' </summary>
    Public Sub update_dovod(ByRef configdb As DAO.Database)

        On Error GoTo chybas
        configdb.Properties("dovoddatum").Value = Now
        Exit Sub
chybas:
        configdb.Properties.Append _
          (configdb.CreateProperty("dovoddatum", DAO.DataTypeEnum.dbDate, Now))
    End Sub


    ''' <summary>
    ''' Same pattern as update_dovod, for the budikydatum property.
    ''' </summary>
    Public Sub update_budiky(ByRef configdb As DAO.Database)

        On Error GoTo chybas
        configdb.Properties("budikydatum").Value = Now
        Exit Sub
chybas:
        configdb.Properties.Append _
          (configdb.CreateProperty("budikydatum", DAO.DataTypeEnum.dbDate, Now))
    End Sub

    ''' <summary>
    ''' Creates the alarm table with two date columns if it is missing, empties it, and copies every
    ''' row of povrs into it.
    ''' </summary>
    Public Sub uprav_touch_budiky(ByRef povrs As DAO.Recordset, ByRef dat_ As DAO.Database,
       ByRef chyba As String)

        On Error GoTo chyby_
        Dim rs_ As DAO.Recordset
        Dim subor As Object
        Dim i As Short = 0
        Dim x As Boolean = True

        ' x stays True until a table with the wanted name is found, so True afterwards means the
        ' table has to be created.
        While i < dat_.TableDefs.Count And x
            x = dat_.TableDefs(i).Name <> TABLE6_NAME : i = i + 1
        End While

        If x Then
            Dim budiky_td As DAO.TableDef
            budiky_td = dat_.CreateTableDef(TABLE6_NAME)
            Dim ks1 As DAO.Field
            ks1 = budiky_td.CreateField(FIELD6A_NAME, DAO.DataTypeEnum.dbDate) : budiky_td.Fields.Append(ks1)
            ks1 = budiky_td.CreateField(FIELD6B_NAME, DAO.DataTypeEnum.dbDate) : budiky_td.Fields.Append(ks1)
            dat_.TableDefs.Append(budiky_td)
        End If

        rs_ = dat_.OpenRecordset("SELECT * FROM Budiky", DAO.RecordsetTypeEnum.dbOpenDynaset)


        While Not rs_.EOF
            rs_.Delete()
            rs_.MoveNext()
        End While
        rs_.Close()

        rs_ = dat_.OpenRecordset("SELECT * FROM Budiky", DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' The RecordCount check keeps MoveFirst from running on an empty source, leaving the table
        ' empty.
        If povrs.RecordCount > 0 Then

            povrs.MoveFirst()
            While Not povrs.EOF
                rs_.AddNew()
                For i = 0 To povrs.Fields.Count - 1
                    ' Fields are copied by position, so source field i lands in target field i. If
                    ' the source has more fields than the target, the copy raises and goes to
                    ' chyby_.
                    rs_.Fields(i).Value = povrs.Fields(i).Value
                Next i
                rs_.Update(1, False) : povrs.MoveNext()
            End While

        End If
        rs_.Close()

        Exit Sub
chyby_:
        ' dat_.Name is the path of the opened file.
        chyba = chyba & " Neviem otvorit budiky v subore:" & dat_.Name & vbCr & vbLf

    End Sub

    ''' <summary>
    ''' Closes the recordset and ignores any error, for example when it is already closed.
    ''' </summary>
    Public Sub zrus_open_recordset(ByRef x1 As DAO.Recordset)

        On Error GoTo chyba_

        x1.Close()
chyba_:

    End Sub

    ''' <summary>
    ''' For days, the time parts are dropped by turning each date into a string and back through
    ''' DateValue, so calendar days are counted. Example: 23:00 one day to 01:00 the next gives 1.
    ''' Other intervals go straight to DateDiff.
    ''' </summary>
    Public Function DateDiff1 _
    (ByVal Interval As DateInterval, ByVal Date1 As Date, ByVal Date2 As Date) _
    As Long
        'DatePart vo vb.net berie dd.mm.yyyyhh:mi.000 opraveny DateDi

        If Interval = DateInterval.Day Then
            DateDiff1 = DateDiff(DateInterval.Day, _
            DateValue(CStr(Date1)), DateValue(CStr(Date2)))

        Else
            DateDiff1 = DateDiff(Interval, Date1, Date2)

        End If

    End Function

End Module
