' Translates shift and absence names into numeric shift codes, picks an attendance type for an
' employee and a day, and counts worked hours between two times. GetSmenaInt and GetSmenaInt_stary
' map names to codes through the same fixed table built from tabsmena and tabodchod. Both fall
' back to the module's typodchodov lists, where element 0 holds pocet and a group name and the
' loops read entries 1 through pocet+1. GetDochType reads two settings recordsets and the Sviatky
' table. CalcHours10 clamps an interval to given bounds and rounds both ends to the minute step
' held in the settings record.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Module moddennypraccas
    ''' <summary>
    ''' Returns a code for the name GS by exact string match. When xx is supplied it also receives
    ''' the matched list entry's Reprezentovane value, or -1 when the name hits the fixed table. A
    ''' name found nowhere leaves the result at the Short default of 0. Example: GS equal to
    ''' tabodchod(12) returns 10 and sets xx to -1.
    ''' </summary>
    Public Function GetSmenaInt(ByRef GS As String, Optional ByRef xx As Object = Nothing) As Short
        Dim i As Short, ss As String

        ' Resets xx first so that matches in the fixed table report -1; this only happens when the
        ' caller passed xx.
        If Not IsNothing(xx) Then xx = -1

        ' Select Case takes the first case that matches, so if two table entries hold the same
        ' text, the one listed earlier wins; tabodchod(16) is tested before tabodchod(14) and
        ' tabodchod(15).
        Select Case GS
            Case "1" & tabsmena
                GetSmenaInt = 1
            Case "2" & tabsmena
                GetSmenaInt = 2
            Case "3" & tabsmena
                GetSmenaInt = 3
            Case tabodchod(6)
                GetSmenaInt = 4
            Case tabodchod(7)
                GetSmenaInt = 5
            Case tabodchod(8)
                GetSmenaInt = 6
            Case tabodchod(9)
                GetSmenaInt = 7
            Case tabodchod(10)
                GetSmenaInt = 8
            Case tabodchod(11)
                GetSmenaInt = 9
            Case tabodchod(12)
                GetSmenaInt = 10
            Case tabodchod(13)
                GetSmenaInt = 11
            Case tabodchod(16)
                GetSmenaInt = 12
            Case tabodchod(14)
                GetSmenaInt = 13 'PV_Smena.k
            Case tabodchod(15)
                GetSmenaInt = 14
            ' An empty name and a single space both give code 15.
            Case ""
                GetSmenaInt = 15
            Case " "
                GetSmenaInt = 15

            Case tabodchod(17)
                GetSmenaInt = 32
            Case tabodchod(18)
                GetSmenaInt = 33
            Case tabodchod(19)
                GetSmenaInt = 34

            Case tabodchod(20)
                GetSmenaInt = 41
            Case tabodchod(21)
                GetSmenaInt = 42
            Case tabodchod(22)
                GetSmenaInt = 43
            Case tabodchod(23)
                GetSmenaInt = 44
            Case tabodchod(24)
                GetSmenaInt = 45
            Case tabodchod(25)
                GetSmenaInt = 46
            Case tabodchod(26)
                GetSmenaInt = 47
            Case tabodchod(27)
                GetSmenaInt = 48

            Case tabodchod(35)
                GetSmenaInt = 52

            Case tabodchod(37)
                GetSmenaInt = 58

            Case Else
                ' For a name outside the fixed table, the lists are searched in this order:
                ' breaks, SC, working, PV, NPV. The first match returns, so a name present in two
                ' lists takes the code of the earlier list.
                If Not IsNothing(xx) Then xx = -1
                If Not IsNothing(xx) Then xx = -1     '-1 znamena ze smena nema reprezentovane (Reprezentovaneym Typom)
                'ak to nie je ziadna zo smen z tabulky tabodchod
                'prejdi prestavky ci to nie je nejaka prestavka
                For i = 1 To typodchodovPrestavka(0).pocet + 1
                    If GS = typodchodovPrestavka(i).popis Then
                        ' Breaks are split by their pv flag: 13 when it is set and 9 otherwise,
                        ' the same codes the PV and NPV lists give below.
                        GetSmenaInt = IIf(typodchodovPrestavka(i).pv_Renamed = True, 13, 9) 'PV_Prestavka.k , NPV_Prestavka.k
                        xx = typodchodovPrestavka(i).Reprezentovane
                        ' The jump skips every remaining list once a match is found.
                        GoTo KoniecCisloSmeny
                    End If
                Next i
                For i = 1 To typodchodovSC(0).pocet + 1
                    If GS = typodchodovSC(i).popis Then
                        GetSmenaInt = 11 'SC_Smena.k
                        xx = typodchodovSC(i).Reprezentovane
                        GoTo KoniecCisloSmeny
                    End If
                Next i
                For i = 1 To typodchodovPracovne(0).pocet + 1
                    If GS = typodchodovPracovne(i).popis Then
                        GetSmenaInt = 58 'Pracovne.k
                        xx = typodchodovPracovne(i).Reprezentovane
                        GoTo KoniecCisloSmeny
                    End If
                Next
                For i = 1 To typodchodovPV(0).pocet + 1
                    If GS = typodchodovPV(i).popis Then
                        GetSmenaInt = 13 'PV_Smena.k
                        xx = typodchodovPV(i).Reprezentovane
                        GoTo KoniecCisloSmeny
                    End If
                Next i
                For i = 1 To typodchodovNPV(0).pocet + 1
                    If GS = typodchodovNPV(i).popis Then
                        GetSmenaInt = 9 'NPV_Smena.k
                        xx = typodchodovNPV(i).Reprezentovane
                        ' This is the last list, so Exit For ends up at the same place the GoTo
                        ' jumps reach.
                        Exit For
                    End If
                Next i
KoniecCisloSmeny:
        End Select
    End Function

    ''' <summary>
    ''' Takes names of the form prefix - entry. The prefix picks the shift code through the same
    ''' fixed table, and the entry is looked up only inside the list whose element 0 popis equals
    ''' the prefix. There is no Case Else, so an unknown prefix returns 0.
    ''' </summary>
    Public Function GetSmenaInt_stary(ByRef GS As String, Optional ByRef xx As Object = Nothing) As Short
        'ak vrati xx=-1 znamena ze sa zaniku v smene nema teda reprezentovat

        Dim x As Short, i As Short, ss As String

        ' x is the 1-based position of the first " - ", or 0 when there is none. Example: for "AB
        ' - CD", x = 3, the prefix is Left(GS, 2) = "AB" and the entry from Mid(GS, 6) is "CD".
        x = InStr(GS, " - ")

        If x > 0 Then
            ss = Left(GS, x - 1)
        Else
            ss = GS
        End If

        Select Case ss   ' Odstranime prestavky z nazvu smeny
            Case "1" & tabsmena
                GetSmenaInt_stary = 1
            Case "2" & tabsmena
                GetSmenaInt_stary = 2
            Case "3" & tabsmena
                GetSmenaInt_stary = 3
            Case tabodchod(6)
                GetSmenaInt_stary = 4
            Case tabodchod(7)
                GetSmenaInt_stary = 5
            Case tabodchod(8)
                GetSmenaInt_stary = 6
            Case tabodchod(9)
                GetSmenaInt_stary = 7
            Case tabodchod(10)
                GetSmenaInt_stary = 8
            Case tabodchod(11)
                GetSmenaInt_stary = 9
            Case tabodchod(12)
                GetSmenaInt_stary = 10
            Case tabodchod(13)
                GetSmenaInt_stary = 11
            Case tabodchod(16)
                GetSmenaInt_stary = 12
            Case tabodchod(14)
                GetSmenaInt_stary = 13 'PV_Smena.k
            Case tabodchod(15)
                GetSmenaInt_stary = 14
            Case ""
                GetSmenaInt_stary = 15
            Case " "
                GetSmenaInt_stary = 15
            Case tabodchod(17)
                GetSmenaInt_stary = 32
            Case tabodchod(18)
                GetSmenaInt_stary = 33
            Case tabodchod(19)
                GetSmenaInt_stary = 34
            Case tabodchod(20)
                GetSmenaInt_stary = 41
            Case tabodchod(21)
                GetSmenaInt_stary = 42
            Case tabodchod(22)
                GetSmenaInt_stary = 43
            Case tabodchod(23)
                GetSmenaInt_stary = 44
            Case tabodchod(24)
                GetSmenaInt_stary = 45
            Case tabodchod(25)
                GetSmenaInt_stary = 46
            Case tabodchod(26)
                GetSmenaInt_stary = 47
            Case tabodchod(27)
                GetSmenaInt_stary = 48
            Case tabodchod(35)
                GetSmenaInt_stary = 52
            Case tabodchod(37)
                GetSmenaInt_stary = 58
        End Select

        ' xx is set to -1 only after the Select, so any path below that finds no entry leaves -1
        ' in place.
        If Not IsNothing(xx) Then xx = -1

        ' The entry lookup runs only when the caller supplied xx and the name contains the
        ' separator; otherwise only the code is returned.
        If Not IsNothing(xx) And x > 0 Then
            'ak udalost nie je zabrana na smene tak ju
            ss = Mid(GS, x + 3)
            'musime najst ci to nie je nejaka prestavka
            If typodchodovSC(0).popis = Left(GS, x - 1) Then
                For i = 1 To typodchodovSC(0).pocet + 1
                    ' Entries whose popis is blank or only spaces are skipped, so an empty entry
                    ' part can never match them.
                    If Len(Trim(typodchodovSC(i).popis)) > 0 And ss = typodchodovSC(i).popis Then
                        xx = typodchodovSC(i).Reprezentovane
                        GoTo KoniecCisloSmeny
                    End If
                Next i
                xx = -1   'toto je asi prestavka a ta nema reprezentovane Reprezentovaneym_Typom
                'inak hladaj ci to nie je jeden z typov zamestnani, aka a na tomto mieste je napr. SLUŽOBNÁ CESTA PV
            ElseIf (typodchodovPV(0).popis = Left(GS, x - 1)) Then
                For i = 1 To typodchodovPV(0).pocet + 1
                    If Len(Trim(typodchodovPV(i).popis)) > 0 And ss = typodchodovPV(i).popis Then
                        xx = typodchodovPV(i).Reprezentovane
                        GoTo KoniecCisloSmeny
                    End If
                Next i
                ' In a PV group, an entry missing from the PV list can still match a break whose
                ' pv flag is set. NPV groups make the mirror check against breaks whose flag is
                ' not set.
                For i = 1 To typodchodovPrestavka(0).pocet + 1
                    If typodchodovPrestavka(i).pv_Renamed = True And Len(Trim(typodchodovPrestavka(i).popis)) > 0 And ss = typodchodovPrestavka(i).popis Then
                        xx = typodchodovPrestavka(i).Reprezentovane
                        GoTo KoniecCisloSmeny
                    End If
                Next i
                xx = -1
            ElseIf (typodchodovNPV(0).popis = Left(GS, x - 1)) Then
                For i = 1 To typodchodovNPV(0).pocet + 1
                    If Len(Trim(typodchodovNPV(i).popis)) > 0 And ss = typodchodovNPV(i).popis Then
                        xx = typodchodovNPV(i).Reprezentovane
                        GoTo KoniecCisloSmeny
                    End If
                Next i
                For i = 1 To typodchodovPrestavka(0).pocet + 1
                    If Not typodchodovPrestavka(i).pv_Renamed And Len(Trim(typodchodovPrestavka(i).popis)) > 0 And ss = typodchodovPrestavka(i).popis Then
                        xx = typodchodovPrestavka(i).Reprezentovane
                        GoTo KoniecCisloSmeny
                    End If
                Next i
                xx = -1
            ElseIf (typodchodovPrestavka(0).popis = Left(GS, x - 1)) Then
                For i = 1 To typodchodovPrestavka(0).pocet + 1
                    If Len(Trim(typodchodovPrestavka(i).popis)) > 0 And ss = typodchodovPrestavka(i).popis Then
                        xx = typodchodovPrestavka(i).Reprezentovane
                        GoTo KoniecCisloSmeny
                    End If
                Next i
                xx = -1

            End If
        End If
KoniecCisloSmeny:
    End Function

    ''' <summary>
    ''' Picks an attendance type from field 5 of PeciRS. For values 1 and 11, the type comes from
    ''' field 24 of nastrs: 0 gives 9, 1 gives 10, 2 gives 8 and 3 gives 15. Any other field 24
    ''' value, or any unlisted field 5 value, leaves the result at 0 before the holiday check below.
    ''' </summary>
    Public Function GetDochType(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByVal DajDen As Date) As Short
        Select Case PeciRS.Fields(5).Value
            Case 3 '  Casopis
                GetDochType = 14
            Case 5 ' Doplnky (ocividne nespad do SCinnosti)
                GetDochType = 8
            Case 7 'Culene smeny
                GetDochType = 5
            Case 9 'NurseR
                GetDochType = 11 ' Call centrum
            Case 1 'Parezit - ale co, tak sa cele obdobie

                If nastrs.Fields(24).Value = 0 Then 'v SC
                    GetDochType = 9
                End If
                If nastrs.Fields(24).Value = 1 Then 'v sk. P.V.
                    GetDochType = 10
                End If
                If nastrs.Fields(24).Value = 2 Then ' v sk. NE-P.V.
                    GetDochType = 8 'doplnky. yup
                End If
                If nastrs.Fields(24).Value = 3 Then ' kedy-tak doma, alt10
                    GetDochType = 15
                End If
            Case 11 'Call centrum - potencialne modifikovany verziou 'parezit', takze mozme ratat s kicom
                If nastrs.Fields(24).Value = 0 Then 'v SC
                    GetDochType = 9
                End If
                If nastrs.Fields(24).Value = 1 Then 'v sk. P.V.
                    GetDochType = 10
                End If
                If nastrs.Fields(24).Value = 2 Then ' v sk. NE-P.V.
                    GetDochType = 8 'doplnky. yup
                End If
                If nastrs.Fields(24).Value = 3 Then ' kedy-tak doma, alt10
                    GetDochType = 15
                End If

        End Select

        Dim sr As DAO.Recordset
        ' The table is opened on every call as a snapshot sorted by date, and it is closed after
        ' the scan.
        sr = datadb.OpenRecordset("SELECT * FROM Sviatky ORDER BY Datum", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        With sr

            If Not .EOF Then .MoveFirst()
            Do While Not .EOF

                ' Only month and day are compared, so a holiday stored with any year matches that
                ' calendar day in every year and overrides the type chosen above. The loop keeps
                ' going after a hit, which only assigns 4 again.
                If VB6.Format(sr.Fields(0).Value, "mm.dd.") = VB6.Format(DajDen, "mm.dd.") Then
                    GetDochType = 4 ' Pokracovanie
                End If

                .MoveNext()
            Loop
            .Close()
        End With
    End Function

    ''' <summary>
    ''' Returns the hours between time1 and time2 after clamping them to t3 and t4 and rounding to
    ''' the minute step in nastrs field 14, which must be nonzero. smena and org are not read.
    ''' </summary>
    Public Function CalcHours10(ByVal time1 As DateTime, ByVal time2 As DateTime, ByRef t3 As DateTime, ByRef t4 As DateTime, ByRef smena As Byte, ByRef nastrs As DAO.Recordset, ByRef org As Boolean) As Decimal

        ' With field 46 off, an arrival before t3 always starts at t3. With it on, time1 moves to
        ' t3 only when CalcHours15 for time1 to t3 gives less than field 25 divided by 60.
        If nastrs.Fields(46).Value = False Then
            If time1 < t3 Then time1 = t3
        End If
        If nastrs.Fields(46).Value = True And CalcHours15(time1, t3) < nastrs.Fields(25).Value / 60 And time1 < t3 Then time1 = t3

        ' The start is rounded up to the step. Example: with a step of 15 and time1 at 07:05, the
        ' value is 425 minutes, (425 + 14) \ 15 = 29, and 29 * 15 / 60 = 7.25 hours. Seconds are
        ' ignored.
        Dim cas1 As Decimal = ((Hour(time1) * 60 + Minute(time1) + (nastrs.Fields(14).Value - 1)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60
        ' The tolerance in field 58 is read only when the record has exactly 59 fields; a null
        ' there counts as 0.
        If nastrs.Fields.Count = 59 And nastrs.Fields(5).Value = True Then
            If CalcHours15(t4, time2) < IIf(IsDBNull(nastrs.Fields(58).Value), 0, nastrs.Fields(58).Value) / 60 And time2 > t4 Then time2 = t4
        End If
        ' With field 5 off, a departure after t4 is always cut back to t4.
        If nastrs.Fields(5).Value = False AndAlso time2 > t4 Then time2 = t4
        'motanice 7.8.2010 pre homeoffice
        Dim cas2 As Decimal = ((Hour(time2) * 60 + Minute(time2)) \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value / 60
        ' Both rounded values are hours within their own day only, and the DateDiff1 day-of-year
        ' figure times 24 is added on top of them. Same-day example from above: 15.75 + 0 - 7.25 =
        ' 8.5 hours.
        CalcHours10 = CType(cas2 + DateDiff1(DateInterval.DayOfYear, time1, time2) * 24 - cas1, Decimal)

    End Function
End Module
