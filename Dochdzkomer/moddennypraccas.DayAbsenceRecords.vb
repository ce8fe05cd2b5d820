' Works with attendance stamp data, decoding raw terminal bytes into an in-memory array and
' reading, summing and deleting rows of the Peciatky table. The rows handled here belong to one
' person (PIndex) on one calendar day, and all of them have HodinyvRSmene = 0. Departure text is
' mapped to a numeric type by comparing it with the module-level tabodchod table. Its description
' part is also matched against the category tables typodchod*, where slot 0 of each table holds
' the category name in poznamka and the code count in pocet. Raw records pass through
' convert_odchod, which renumbers the type codes. DelToltPec3 resets the module-level znizit and
' then builds it up, so its value holds only after that call.
Partial Module moddennypraccas

    ''' <summary>
    ''' Splits t at the first " - ". Empty or single-space text gives 1, and a prefix matching the
    ''' tabodchod slots listed below gives an odd number from 3 to 27. For example, "X - Y" where X
    ''' equals tabodchod(2) returns 7. Any other prefix leaves the result at 0, the Short default.
    ''' </summary>
    Function GetOdchodTypeInt_stary(ByRef t As String, Optional ByRef xx As Object = Nothing) As Short
        '--- vstup je string, vrati hodnotu +1 oproti StavKodeInt(pretoze v texte sa nachadza "nazov stavu - pokial" takze vratime rovno
        'cislo pre pole a vraciame indexy  - 1
        '-------------
        Dim ind As Short, aa1 As String
        Dim Z As Short

        ' InStr is 1-based and returns 0 when there is no separator, so the whole string is used
        ' as the prefix.
        ind = InStr(t, " - ")
        If ind > 0 Then
            aa1 = Microsoft.VisualBasic.Left(t, ind - 1)
        Else : aa1 = t
        End If

        Select Case aa1
            Case ""
                GetOdchodTypeInt_stary = 1
            Case " "
                GetOdchodTypeInt_stary = 1
            Case tabodchod(0)
                GetOdchodTypeInt_stary = 3
            Case tabodchod(1)
                GetOdchodTypeInt_stary = 5
            Case tabodchod(2)
                GetOdchodTypeInt_stary = 7
            Case tabodchod(3)
                GetOdchodTypeInt_stary = 9
            Case tabodchod(4)
                GetOdchodTypeInt_stary = 11
            Case tabodchod(28)
                GetOdchodTypeInt_stary = 13
            Case tabodchod(29)
                GetOdchodTypeInt_stary = 15
            Case tabodchod(30)
                GetOdchodTypeInt_stary = 17
            Case tabodchod(31)
                GetOdchodTypeInt_stary = 19
            Case tabodchod(32)
                GetOdchodTypeInt_stary = 21
            Case tabodchod(33)
                GetOdchodTypeInt_stary = 23
            Case tabodchod(34)
                GetOdchodTypeInt_stary = 25
            Case tabodchod(36)
                GetOdchodTypeInt_stary = 27
            Case Else
        End Select
        '------------------------
        'pokial chceme vratit aj reprezentovane, tak na vstupe musi byt INT
        If Not IsNothing(xx) Then xx = -1
        ' A supplied xx has just been set to -1, so every search below that finds no description
        ' leaves it at -1. The search runs only when t contains " - ", because the description is
        ' the text after the separator.
        If Not IsNothing(xx) And ind > 0 Then
            aa1 = Mid$(t, ind + 3) 'popis konca dochádzky
            ' The prefix chooses the category table. Entries with a blank popis are skipped so an
            ' empty description cannot match one.
            If typodchodovPrestavka(0).poznamka = Microsoft.VisualBasic.Left(t, ind - 1) Then
                'PRESTAVKA
                For Z = 1 To typodchodovPrestavka(0).pocet + 1 'obsahuje pocet kodov
                    If Len(Trim(typodchodovPrestavka(Z).popis)) > 0 And aa1 = typodchodovPrestavka(Z).popis Then
                        xx = typodchodovPrestavka(Z).Reprezentovane
                        Exit Function
                    End If
                Next
                xx = -1
            ElseIf typodchodovPV(0).poznamka = Microsoft.VisualBasic.Left(t, ind - 1) Then
                'SLUZOBNA CESTA
                For Z = 1 To typodchodovPV(0).pocet + 1 'obsahuje pocet kodov
                    If Len(Trim(typodchodovPV(Z).popis)) > 0 And aa1 = typodchodovPV(Z).popis Then
                        xx = typodchodovPV(Z).Reprezentovane
                        Exit Function
                    End If
                Next
                ' When the travel category has no matching description, entries of the break table
                ' flagged pv_Renamed are searched next. The NPV branch below searches only the
                ' entries without that flag.
                For Z = 1 To typodchodovPrestavka(0).pocet + 1 'obsahuje pocet kodov
                    If typodchodovPrestavka(Z).pv_Renamed And Len(Trim(typodchodovPrestavka(Z).popis)) > 0 And aa1 = typodchodovPrestavka(Z).popis Then
                        xx = typodchodovPrestavka(Z).Reprezentovane
                        Exit Function
                    End If
                Next
                xx = -1
            ElseIf typodchodovNPV(0).poznamka = Microsoft.VisualBasic.Left(t, ind - 1) Then
                'NEZAPOCITATELNA PRACOVNA VOLNA
                For Z = 1 To typodchodovNPV(0).pocet + 1 'obsahuje pocet kodov
                    If Len(Trim(typodchodovNPV(Z).popis)) > 0 And aa1 = typodchodovNPV(Z).popis Then
                        xx = typodchodovNPV(Z).Reprezentovane
                        Exit Function
                    End If
                Next
                For Z = 1 To typodchodovPrestavka(0).pocet + 1 'obsahuje pocet kodov
                    If Not typodchodovPrestavka(Z).pv_Renamed And Len(Trim(typodchodovPrestavka(Z).popis)) > 0 And aa1 = typodchodovPrestavka(Z).popis Then
                        xx = typodchodovPrestavka(Z).Reprezentovane
                        Exit Function
                    End If
                Next
                xx = -1
            Else
                ' These two checks are separate Ifs, so a prefix matching the SC category but no
                ' SC description still reaches the Pracovne check.
                If typodchodovSC(0).poznamka = Microsoft.VisualBasic.Left(t, ind - 1) Then
                    'SPECIALNA CESTA
                    For Z = 1 To typodchodovSC(0).pocet + 1 'obsahuje pocet kodov
                        If Len(Trim(typodchodovSC(Z).popis)) > 0 And aa1 = typodchodovSC(Z).popis Then
                            xx = typodchodovSC(Z).Reprezentovane
                            Exit Function
                        End If
                    Next
                End If
                If typodchodovPracovne(0).poznamka = Microsoft.VisualBasic.Left(t, ind - 1) Then
                    'PRACOVNA CESTA
                    For Z = 1 To typodchodovPracovne(0).pocet + 1 'obsahuje pocet kodov
                        If Len(Trim(typodchodovPracovne(Z).popis)) > 0 And aa1 = typodchodovPracovne(Z).popis Then
                            xx = typodchodovPracovne(Z).Reprezentovane
                            Exit Function
                        End If
                    Next
                    xx = -1
                End If
            End If
        End If

    End Function
    ''' <summary>
    ''' Returns True and leaves rs on the first record whose PIndex equals ind. An empty recordset
    ''' returns False without moving.
    ''' </summary>
    Function FindIndex(ByRef rs As DAO.Recordset, ByRef ind As Short) As Boolean
        If Not rs.BOF Then
            rs.MoveFirst()
            rs.FindFirst("[PIndex] = " & ind)
            FindIndex = Not rs.NoMatch
        End If
    End Function
    ''' <summary>
    ''' Relies on rs being ordered ascending by field 9, starting from 0, and returns the first
    ''' unused value. Values 0,1,3 return 2 at the third record, 0,1,2 return 3 (the last value plus
    ''' one), and an empty recordset returns 0.
    ''' </summary>
    Function FindFreeIndex(ByRef rs As DAO.Recordset) As Short
        Dim pomi As Short
        If Not rs.EOF Then
            rs.MoveFirst()
            While Not rs.EOF
                If pomi < rs.Fields(9).Value Then
                    FindFreeIndex = pomi
                    Exit Function
                Else
                    pomi = pomi + 1
                    rs.MoveNext()
                End If
            End While
            rs.MoveLast()
            FindFreeIndex = rs.Fields(9).Value + 1
        Else
            FindFreeIndex = 0
        End If
    End Function
    ''' <summary>
    ''' Most codes map to themselves, 6 maps to 4, and 13, 15 and 17 are rotated to 17, 13 and 15.
    ''' Codes 27 and 29 become 19 and 27, and only 27 sets X2. Any code not listed, such as 8,
    ''' returns 0.
    ''' </summary>
    Function convert_odchod(ByVal x1 As Byte, ByRef X2 As Byte) As Byte
        ' Codes 192 to 255 pass through unchanged. Every code resets X2 to 0 first.
        X2 = 0
        If x1 >= 192 And x1 <= 255 Then convert_odchod = x1 : Exit Function
        Select Case x1
            Case 0
                convert_odchod = 0
            Case 2
                convert_odchod = 2
            Case 4
                convert_odchod = 4
            Case 6
                convert_odchod = 4 'PN
            Case 1
                convert_odchod = 1
            Case 3
                convert_odchod = 3
            Case 5
                convert_odchod = 5
            Case 7
                convert_odchod = 7
            Case 9
                convert_odchod = 9
            Case 11
                convert_odchod = 11
            Case 13
                convert_odchod = 17
            Case 15
                convert_odchod = 13
            Case 17
                convert_odchod = 15
            Case 19
                convert_odchod = 19
            Case 21
                convert_odchod = 21
            Case 23
                convert_odchod = 23
            Case 25
                convert_odchod = 25
            Case 27 'znizeny 60%
                convert_odchod = 19
                X2 = PV60_reprezentovane
            Case 29 'neznizeny 60%
                convert_odchod = 27
            Case Else
        End Select
    End Function
    ''' <summary>
    ''' Decodes num records of four bytes each, read from Buf at offsets i*4+2 through i*4+5, into
    ''' Pecs(ind) through Pecs(ind+num-1). Byte 3 is offset by the bank: with Mem = 2,
    ''' pocet_na_banku = 100 and byte 3 = 7, pindex is 207.
    ''' </summary>
    Sub LoadData(ByRef Pecs() As TPecs, ByVal Mem As Short, ByRef Buf As Object, ByRef num As Short, ByRef ind As Short, ByRef date1_ As Date, ByRef pocet_na_banku As Short)
        Dim i As Short
        Dim pomn As Integer 'praca+ narok krat 256
        Dim datum1date As Date
        Dim pomode As Byte
        If IsNothing(pocet_na_banku) Then pocet_na_banku = 100
        If verzia_nova Then
            For i = 0 To num - 1
                Pecs(i + ind).pindex = (Mem * pocet_na_banku) + Buf(i * 4 + 3)
                ' In the new format the minute offset from date1_ is a 16-bit value with byte 4
                ' low and byte 5 high. Bytes 0x10 and 0x02 give 2*256+16 = 528 minutes, which is
                ' 8:48 after date1_.
                pomn = Buf(i * 4 + 5) * 256 + Buf(i * 4 + 4)
                Pecs(i + ind).time = DateAdd(DateInterval.Minute, pomn, date1_)
                ' When date1_ falls in 2010 and the computed time lands in 2011, the time is moved
                ' back one day.
                If DatePart(DateInterval.Year, date1_) = 2010 And DatePart(DateInterval.Year, Pecs(i + ind).time) = 2011 Then Pecs(i + ind).time = DateAdd(DateInterval.Day, -1, Pecs(i + ind).time)
                ' convert_odchod renumbers the raw type byte and writes the reprezentovane code
                ' into pomode, which is stored in Type_1.
                Pecs(i + ind).Type = convert_odchod(Buf(i * 4 + 2), pomode)
                Pecs(i + ind).Type_1 = pomode 'reprezentovane
            Next
        Else
            For i = 0 To num - 1
                Pecs(i + ind).pindex = (Mem * pocet_na_banku) + Buf(i * 4 + 3)
                ' In the old format the high nibble of byte 2 supplies bits 16 to 19 of the minute
                ' offset, counted from 1 January of the current year. The low nibble is the type,
                ' so byte 2 = 0x23 adds 2*65536 minutes and gives type 3.
                pomn = (Buf(i * 4 + 2) \ 16) * 65536 + Buf(i * 4 + 5) * 256 + Buf(i * 4 + 4)
                Pecs(i + ind).time = DateAdd(DateInterval.Minute, pomn, DateSerial(Year(Now), 1, 1))
                Pecs(i + ind).Type = Buf(i * 4 + 2) And &HFS
            Next
        End If
    End Sub

    ''' <summary>
    ''' The second On Error replaces the first, so runtime errors go to DelToltPec_Err. The normal
    ''' path falls into errhandl with Err.Number 0 and reaches the Exit Sub.
    ''' </summary>
    Sub DelToltPec(ByRef PecDat As Date, ByRef ToltPIndex As Short, ByRef pom As Boolean)

        '--- vymaže záznam o držaní pečiatky
        '-------------------------------------
        On Error GoTo errhandl


        '<EhHeader>
        On Error GoTo DelToltPec_Err
        '</EhHeader>

        Dim r2 As DAO.Recordset
        If pom Then
            ' PecDat is concatenated as its string form inside quotes, so DateValue in the query
            ' parses it in whatever date format that string has. When pom is set, only rows whose
            ' time1 has a time part and whose Date has none qualify.
            r2 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND Type = 4 ORDER BY Date")
        Else
            r2 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 and type=4 AND timevalue(time1)<>'0:00:00' and timevalue(date)='0:00:00' ORDER BY Date")

        End If
        ' Only the first matching record (earliest Date) is deleted. With no match, nothing is
        ' deleted.
        If Not r2.EOF Then r2.Delete()
        r2.Close()
errhandl:
        If Err.Number <> 0 Then
            MsgBox(ErrorToString(Err.Number))
            Exit Sub
        End If

        '<EhFooter>
        Exit Sub

DelToltPec_Err:
        MsgBox(Err.Description & vbCrLf &
               "in Dochádzkomer.DennyPraca.DelToltPec " &
               "at line " & Erl())
        '</EhFooter>
    End Sub
    ''' <summary>
    ''' Deletes every row for the day with smena above 4 whose time1 has no time part and whose Date
    ''' has one.
    ''' </summary>
    Sub DelToltPec1(ByRef PecDat As Date, ByRef ToltPIndex As Short, ByRef pom As Boolean)

        '--- vymaže záznam o držaní pečiatky
        '-------------------------------------
        On Error GoTo errhandl


        '<EhHeader>
        On Error GoTo DelToltPec_Err
        '</EhHeader>

        Dim r2 As DAO.Recordset
        r2 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND smena>4 and timevalue(time1)='0:00:00' and timevalue(date)<>'0:00:00'  ORDER BY Date")
        ' After Delete the DAO cursor has no valid current record, so it must advance with
        ' MoveNext before the next EOF test.
        While Not r2.EOF
            r2.Delete()
            r2.MoveNext()
        End While
        r2.Close()
errhandl:
        If Err.Number <> 0 Then
            MsgBox(ErrorToString(Err.Number))
            Exit Sub
        End If

        '<EhFooter>
        Exit Sub

DelToltPec_Err:
        MsgBox(Err.Description & vbCrLf &
               "in Dochádzkomer.DennyPraca.DelToltPec1 " &
               "at line " & Erl())
        '</EhFooter>
    End Sub
    ''' <summary>
    ''' Adds up one hours field per row, choosing the field by the type code in field 4: 4 uses
    ''' field 11, 5 uses 12, 8 uses 15, 9 uses 16, 10 uses 17 and 14 uses 21. That is field = code +
    ''' 7, the same rule DelToltPec3 uses. Other codes add nothing, and no rows gives 0.
    ''' </summary>
    Function Spocitaj2(ByRef PecDat As Date, ByRef ToltPIndex As Short) As Single
        On Error GoTo errhandl


        '<EhHeader>
        On Error GoTo DelToltPec_Err
        '</EhHeader>

        Dim r2 As DAO.Recordset
        Spocitaj2 = 0
        r2 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND smena>=4  ORDER BY time1")
        While Not r2.EOF
            Select Case r2.Fields(4).Value
                Case 4
                    Spocitaj2 = Spocitaj2 + r2.Fields(11).Value
                Case 5 'tepelna expozicia
                    Spocitaj2 = Spocitaj2 + r2.Fields(12).Value
                Case 8
                    Spocitaj2 = Spocitaj2 + r2.Fields(15).Value
                Case 9
                    Spocitaj2 = Spocitaj2 + r2.Fields(16).Value
                Case 10 'hlasena sluzobna 15
                    Spocitaj2 = Spocitaj2 + r2.Fields(17).Value
                Case 14
                    Spocitaj2 = Spocitaj2 + r2.Fields(21).Value
                Case Else

            End Select
            r2.MoveNext()
        End While
        If Not r2.BOF Then r2.MovePrevious()
errhandl:
        ' errhandl is reached only by falling through after the loop, because the active handler
        ' is DelToltPec_Err. r2 is therefore open here.
        r2.Close()

        If Err.Number <> 0 Then
            MsgBox(ErrorToString(Err.Number))
            Exit Function
        End If

        '<EhFooter>
        Exit Function

DelToltPec_Err:
        MsgBox(Err.Description & vbCrLf &
               "in Dochádzkomer.DennyPraca.Spocitaj2 " &
               "at line " & Erl())
        '</EhFooter>
    End Function
    ''' <summary>
    ''' Sums field 18 over rows with type code 11, the same value DelToltPec3 adds into znizit.
    ''' </summary>
    Function Spocitaj3(ByRef PecDat As Date, ByRef ToltPIndex As Short) As Single
        On Error GoTo errhandl


        '<EhHeader>
        On Error GoTo DelToltPec_Err
        '</EhHeader>

        Dim r2 As DAO.Recordset
        Spocitaj3 = 0
        r2 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND smena>=4  ORDER BY time1")
        While Not r2.EOF
            If r2.Fields(4).Value = 11 Then
                Spocitaj3 = Spocitaj3 + r2.Fields(18).Value
            End If
            r2.MoveNext()
        End While
        If Not r2.EOF And Not r2.BOF Then r2.MovePrevious()
errhandl:
        r2.Close()

        If Err.Number <> 0 Then
            MsgBox(ErrorToString(Err.Number))
            Exit Function
        End If

        '<EhFooter>
        Exit Function

DelToltPec_Err:
        MsgBox(Err.Description & vbCrLf &
               "in Dochádzkomer.DennyPraca.Spocitaj3 " &
               "at line " & Erl())
        '</EhFooter>
    End Function

    ''' <summary>
    ''' Deletes every row for the day with smena of 4 or more whose time2 has no time part.
    ''' </summary>
    Sub DelToltPec2(ByRef PecDat As Date, ByVal ToltPIndex As Short, ByRef pom As Boolean)

        '--- vymaže záznam o držaní pečiatky
        '-------------------------------------
        On Error GoTo errhandl


        '<EhHeader>
        On Error GoTo DelToltPec_Err
        '</EhHeader>

        Dim r2 As DAO.Recordset
        r2 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND smena>=4 and timevalue(time2)='0:00:00'  ORDER BY Date")
        While Not r2.EOF
            r2.Delete()
            r2.MoveNext()
        End While
        r2.Close()
errhandl:
        If Err.Number <> 0 Then
            MsgBox(ErrorToString(Err.Number))
            Exit Sub
        End If

        '<EhFooter>
        Exit Sub

DelToltPec_Err:
        MsgBox(Err.Description & vbCrLf &
               "in Dochádzkomer.DennyPraca.DelToltPec2 " &
               "at line " & Erl())
        '</EhFooter>
    End Sub

    ''' <summary>
    ''' Deletes the rows for the day whose computed end lies after Datum, and adds field 18 of the
    ''' code-11 rows it visits into znizit. CStr(1.0) is "1", so interval1 values "1", "15" and "30"
    ''' add 1, 15 or 30 minutes, as hours, to each row's duration. Any other value adds nothing.
    ''' </summary>
    Sub DelToltPec3(ByRef PecDat As Date, ByVal ToltPIndex As Short, ByRef pom As Boolean, ByVal Datum As Date, ByVal interval1 As String)
        Dim pridaj As Single
        znizit = 0
        If interval1 = CStr(1.0) Then pridaj = 1 / 60
        If interval1 = CStr(15.0) Then pridaj = 15 / 60
        If interval1 = CStr(30.0) Then pridaj = 30 / 60
        On Error GoTo koniec

        Dim koniecCas As Date
        Dim r2 As DAO.Recordset
        r2 = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & ToltPIndex & " AND DateValue(Date) = DateValue('" & PecDat & "') AND HodinyvRSmene = 0 AND smena>=4  ORDER BY time1")
        ' Walks back from the last row (ordered by time1) over rows whose field 1 is at or after
        ' Datum. It stops on the latest earlier row, so the forward pass starts there.
        If Not r2.EOF Then r2.MoveLast()
        While Not r2.EOF And Not r2.BOF
            If r2.Fields(1).Value >= Datum Then
                If Not r2.BOF Then r2.MovePrevious()
            Else
                Exit While
            End If
        End While
        ' If every row is at or after Datum the walk ends at BOF, and the pass restarts from the
        ' first row.
        If r2.BOF And Not r2.EOF Then r2.MoveFirst()
        While Not r2.EOF
            If r2.Fields(4).Value = 11 Then
                znizit = znizit + r2.Fields(18).Value
            End If
            ' The end time is field 1 plus 60*(hours + pridaj) minutes, with the hours read from
            ' field code+7. For example, 08:00 with code 4, field 11 = 2.5 and interval "15" gives
            ' 165 minutes, so 10:45.
            koniecCas = DateAdd(DateInterval.Minute, 60 * (r2.Fields(r2.Fields(4).Value + 7).Value + pridaj), r2.Fields(1).Value)
            If Datum < koniecCas Then r2.Delete()
            r2.MoveNext()
        End While
koniec:
        ' On Error jumps here, and r2 is closed only if OpenRecordset assigned it.
        If Not r2 Is Nothing Then r2.Close()
    End Sub

End Module
