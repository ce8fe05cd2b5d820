' Loads one person's punch records for a day from the peciatky table into shared Tzaznam objects,
' then recalculates that day. nacitaj_den must run first: it fills zaznamy and pocet_zaznamov, and
' vypocitaj_den and vypocitaj take the person and date from zaznamy(0). Those two delete every
' stored peciatky row of that person and date, then pick a writer by the flags in settings columns
' 47, 28, 66, 48 and 109. The calculated records are then replaced with fresh objects. vypocitaj
' can also recalculate a second day named by prepocitaj_den_.
Imports DAO
Partial Module module_denny_prac_cas_nova
    ''' <summary>
    ''' One punch pair of the loaded day: smena is the zero-based shift, and co is 0 for an empty
    ''' day, 2 for punch type 2 and 1 otherwise.
    ''' </summary>
    Public Class Tzaznam
        Public prichod, odchod, zapis_prichod, zapis_odchod As Date
        Public smena, co, typ_odchodu, typ_odchodu1, pohotovost As Byte
        Public pindex As Integer
        Public vp100, zakazka As String
    End Class
    Private cislo_posledn As Integer
    Public zaznamy0(101) As Tzaznam
    Public zaznamyP(201) As Tzaznam
    ''' <summary>
    ''' Holds the index of the last loaded record, not the count, so three records give 2.
    ''' </summary>
    Public pocet_zaznamov As Integer = 0
    ''' <summary>
    ''' Maps the zero-based record index i to zaznamy0(i + 1), so i may run from -1 to 100.
    ''' Assigning a field through it needs that slot to already hold an object, and vynuluj_zaznamy
    ''' is what fills the slots here.
    ''' </summary>
    Public Function zaznamy(ByVal i As Integer) As Tzaznam
        Return zaznamy0(i + 1)
    End Function
    Public personsrsw As DAO.Recordset = Nothing
    ''' <summary>
    ''' Checked by vypocitaj after the writer runs: when True, the day in prepocitaj_den_ is loaded
    ''' and calculated as well.
    ''' </summary>
    Public prepocitaj_den As Boolean
    Public prepocitaj_den_ As Date
    Public prepocitaj_som_v_prepocte As Boolean
    Public planovany_odchod_z_pohotovosti As Date
    Public posledny_koniec As Date
    Public zaciatok_odc As Date
    Public koniec_odc As Date
    Public vp42 As Decimal
    Public vp43 As Decimal
    Public vp44 As Decimal
    Public vp45 As Decimal
    Public vp46 As Decimal
    Public vp47 As Decimal
    Public vp48 As Decimal
    Public vp49 As Decimal
    Public vp50 As Decimal
    Public vp51 As Decimal
    Public vp52 As Decimal
    Public vp53 As Decimal
    Public vp54 As Decimal
    Public vp55 As Decimal
    Public vp56 As Decimal
    Public vp_63 As Byte 'od cislo ranny
    Public vp_65 As Decimal 'na ruky + 66b
    Public vp100 As String
    Public pocetzaznamyp As Short 'pocet zaznamov v jendom dni
    Public je_sviatok As Boolean
    Public oindex As Short


    Public spolu_slu As Single
    Public spolu_pra As Decimal
    Private tolerancia As Short
    Public pocitaj_prestavky As Single
    Public kolko_odcitat As Single
    Public odprac As Single
    Public zisti_ci_je_ddpp As Boolean
    Public platena_prestavka As Single

    Private t2 As DateTime

    Public dovolenka_sucet As Single
    Public doplnit_dovolenku As Single
    Public pridat_k_dovolenke As Single
    Public musi_dopisat As Single

    ''' <summary>
    ''' Fills zaznamy(0), zaznamy(1), … with the day's shift punches, sorted by arrival. volny
    ''' returns how many were stored and pocet_zaznamov the last index.
    ''' </summary>
    Public Sub nacitaj_den(ByVal Datum As Date, ByRef pindex As Short, ByRef volny As Short)
        Dim pomrs As DAO.Recordset
        Dim zmRS As Object
        Dim pomdat As Date
        Dim l As Integer = 0
        Dim p As Byte
        Dim onehe As Boolean

        Dim zmeny(3) As Boolean
        zmeny(0) = False
        zmeny(1) = False
        zmeny(2) = False


        zmRS = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & pindex & " ORDER BY Time1,time2")
        ' The settings rows are sorted by Time1, so FindLast lands on the newest row that already
        ' applies on Datum.
        zmRS.FindLast("DateValue(Time1) <= DateValue('" & DateValue(Datum) & "')")

        ' And binds tighter than Or, so next-day punches are also read when column 47 is False, or
        ' when 47 and 48 are True and 28 and 66 are False.
        If zmRS(47).value = False Or zmRS(47).value = True And zmRS(28).value = False And zmRS(66).value = False And zmRS(48).value = True Then
            pomrs = datadb.OpenRecordset("SELECT time1,time2,odchod,smena,type,date,Dodvodprer,Zaknaz  from peciatky where smena>0 and type<3 and pindex=" & pindex & _
                                         " and (datevalue(date) =datevalue('" & DateValue(Datum) & "') or (datevalue(date) =datevalue('" & DateValue(DateAdd(DateInterval.Day, 1, Datum)) & "')))  order by time1")
            onehe = True
        Else
            pomrs = datadb.OpenRecordset("SELECT time1,time2,odchod,smena,type,date,Dodvodprer,Zaknaz from peciatky where smena>0 and type<3 and pindex=" & pindex & _
                                         " and datevalue(date) =datevalue('" & DateValue(Datum) & "') order by time1", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            onehe = False
        End If
        ' With no punches, only zaznamy(0).co is set to 0 and volny to 0, and the sub returns.
        If pomrs.EOF Then
            zaznamy(l).co = 0
            p = 0
            volny = p
            pomrs.Close()
            zmRS.Close()
            Exit Sub
        End If

        Do While Not pomrs.EOF
            If pomrs.Fields(3).Value <= 3 Then
                ' A next-day punch belongs to Datum only if its shift already occurred on Datum
                ' and it starts no later than that shift's end. Reading stops at the first one
                ' that fails either test.
                If pomrs.Fields(5).Value <> Datum Then
                    'mozem posunut koniec zmeny kvoli zacatiu cele po polnoci (v takom pripade je date vacsie)
                    If zmeny(pomrs.Fields(3).Value - 1) Then
                        ' The shift end is built from settings column 10 + smena, and one day is
                        ' added when it is not later than column 7 + smena. For smena 2, with
                        ' column 12 at 06:00 and column 9 at 22:00, the end is 06:00 on the
                        ' following day.
                        pomdat = DateValue(DateAdd(DateInterval.Day, IIf(zmRS(10 + pomrs.Fields(3).Value).value <= zmRS(7 + pomrs.Fields(3).Value).value, 1, 0), Datum)) & " " & zmRS(10 + pomrs.Fields(3).Value).value
                        If DateDiff1(DateInterval.Minute, pomrs.Fields(0).Value, pomdat) < 0 Then
                            GoTo koniec
                        End If
                        ' The accepted punch has its date rewritten to Datum in the table, so
                        ' later reads treat it as part of that day.
                        pomrs.Edit()
                        pomrs.Fields(5).Value = Datum
                        pomrs.Update(1, False)
                        posledna_zmena()
                    Else
                        GoTo koniec
                    End If

                End If
                ' A punch that starts before the previous stored departure is skipped, so stored
                ' records never overlap.
                If p > 0 Then
                    If pomrs.Fields(0).Value < zaznamy(p - 1).odchod Then
                        GoTo nasledujuci
                    End If
                End If
                zaznamy(p).prichod = pomrs.Fields(0).Value
                zaznamy(p).odchod = pomrs.Fields(1).Value
                zaznamy(p).smena = IIf(pomrs.Fields(3).Value = 0, 0, pomrs.Fields(3).Value - 1)

                zmeny(zaznamy(p).smena) = True

                zaznamy(p).typ_odchodu = pomrs.Fields(2).Value
                zaznamy(p).typ_odchodu1 = IIf(IsDBNull(pomrs.Fields(6).Value), 0, pomrs.Fields(6).Value)
                'prva cast zaznamu
                zaznamy(p).pindex = pindex
                zaznamy(p).zakazka = IIf(IsDBNull(pomrs.Fields(7).Value), "", pomrs.Fields(7).Value)

                If pomrs.Fields(4).Value = 2 Then
                    zaznamy(p).co = 2
                Else
                    zaznamy(p).co = 1
                End If
                p += 1
            End If
nasledujuci:
            pomrs.MoveNext()
            If pomrs.EOF Then GoTo koniec
        Loop
koniec:
        pomrs.Close()
        zmRS.Close()
        ' Three stored punches give volny = 3 and pocet_zaznamov = 2.
        volny = p
        pocet_zaznamov = p - 1
    End Sub

    ''' <summary>
    ''' Recalculates the loaded day and writes it back, choosing the writer from the settings valid
    ''' on the first arrival's date.
    ''' </summary>
    Public Sub vypocitaj_den()
        'hodnoty z nastaveni potrebne na vypocet
        Dim nastaveniaRS As DAO.Recordset

        nastaveniaRS = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & zaznamy(0).pindex & " ORDER BY Time1,time2")
        GetProperty2(nastaveniaRS, zaznamy(0).pindex, DateValue(zaznamy(0).prichod), True)
        personsrsw = PersonsRS.OpenRecordset()
        personsrsw.FindFirst("pindex= " & zaznamy(0).pindex)
        oindex = personsrsw.Fields("OIndex").Value


        'v priade ze tento den bol uz prepocitnay tak sa vymaze
        Dim vymaz_den As DAO.Recordset
        ' Removes all of the person's rows on that date. The loaded values survive because they
        ' were copied into zaznamy beforehand.
        vymaz_den = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE  DateValue(date) = DateValue('" & DateValue(zaznamy(0).prichod) & "') and pindex= " & zaznamy(0).pindex & "  ORDER BY Time1")
        Do While Not vymaz_den.EOF
            vymaz_den.Delete()
            vymaz_den.MoveNext()
        Loop
        vymaz_den.Close()
        Dim vypocet As Object = False
        je_sviatok = zisti_ci_je_sviatok(zaznamy(0).prichod) '///////nastavenia a využivanie preddefinovaných hodnôt pre prácu v sviatok
        vynuluj()
        If je_sviatok Then
            ' Set after vynuluj(), so that call cannot overwrite the holiday value.
            VP11 = nastaveniaRS.Fields(2).Value    '///////nastavenia a využivanie preddefinovaných hodnôt pre prácu v sviatok
        End If
        'nastavenie vp (čo platím) +alebo priadenie DPP
        If nastaveniaRS.Fields(47).Value Then
            If nastaveniaRS.Fields(28).Value And nastaveniaRS.Fields(66).Value = False Then : zapis_den_ppd(nastaveniaRS)
            End If
            If nastaveniaRS.Fields(28).Value = False And nastaveniaRS.Fields(66).Value = True Then : zapis_den_ppt(nastaveniaRS)
            End If
            If nastaveniaRS.Fields(28).Value = False And nastaveniaRS.Fields(66).Value = False And nastaveniaRS.Fields(48).Value = True Then : zapis_den_ppms(nastaveniaRS)
            End If
            If nastaveniaRS.Fields(28).Value = False And nastaveniaRS.Fields(66).Value = False And nastaveniaRS.Fields(48).Value = False Then : zapis_den_ppm(nastaveniaRS)
            End If
        End If
        If Not nastaveniaRS.Fields(47).Value And nastaveniaRS.Fields(109).Value Then : zapis_tyzden(nastaveniaRS)
        End If
        If nastaveniaRS.Fields(47).Value = False And nastaveniaRS.Fields(109).Value = False Then : zapis_den(nastaveniaRS)
        End If
        ' Clears records 0 to pocet_zaznamov so the next day starts from empty objects.
        vynuluj_zaznamy(CShort(pocet_zaznamov))
        'uzavretie - zatvorenie súborov 
        nastaveniaRS.Close()
    End Sub

    ''' <summary>
    ''' Same flow as vypocitaj_den, but with a settings recordset passed in by the caller. The
    ''' person comes from its column 21.
    ''' </summary>
    Public Sub vypocitaj(ByRef nastrs As DAO.Recordset)
        Dim vymaz_den As DAO.Recordset
        vymaz_den = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE  DateValue(date) = DateValue('" & DateValue(zaznamy(0).prichod) & "') and pindex=" & zaznamy(0).pindex & " ORDER BY Time1")
        Do While Not vymaz_den.EOF
            vymaz_den.Delete()
            vymaz_den.MoveNext()
        Loop
        vymaz_den.Close()
        prepocitaj_den = False
        personsrsw = PersonsRS.OpenRecordset()
        personsrsw.FindFirst("pindex= " & nastrs.Fields(21).Value)
        oindex = personsrsw.Fields("OIndex").Value
        je_sviatok = zisti_ci_je_sviatok(zaznamy(0).prichod)
        vynuluj()
        ' Unlike vypocitaj_den, the holiday value is skipped when zisti_ci_je_ddpp is set.
        If je_sviatok And Not zisti_ci_je_ddpp Then
            VP11 = nastrs.Fields(2).Value
        End If
        ' When columns 47 and 109 are both True, this sub falls through to zapis_den, while
        ' vypocitaj_den takes the column-47 writers there.
        If nastrs.Fields(47).Value And Not nastrs.Fields(109).Value Then
            If nastrs.Fields(28).Value And nastrs.Fields(66).Value = False Then : zapis_den_ppd(nastrs)
            End If
            If nastrs.Fields(28).Value = False And nastrs.Fields(66).Value = True Then : zapis_den_ppt(nastrs)
            End If
            If nastrs.Fields(28).Value = False And nastrs.Fields(66).Value = False And nastrs.Fields(48).Value = True Then : zapis_den_ppms(nastrs)
            End If
            If nastrs.Fields(28).Value = False And nastrs.Fields(66).Value = False And nastrs.Fields(48).Value = False Then : zapis_den_ppm(nastrs)
            End If
        Else
            If Not nastrs.Fields(47).Value And nastrs.Fields(109).Value Then : zapis_tyzden(nastrs)
            Else : zapis_den(nastrs)
            End If
        End If
        If prepocitaj_den Then
            ' The literal 0 goes to the ByRef volny, so the count that nacitaj_den returns is
            ' discarded.
            nacitaj_den(prepocitaj_den_, zaznamy(0).pindex, 0)
            vypocitaj_den()
        End If
    End Sub

    ''' <summary>
    ''' Opens rs on one row: the number of days of kind smena (41, 44 or 46) that person pindex
    ''' has in the year of datum up to that day. The callers compare it with a limit in days.
    ''' </summary>
    Public Sub spoc(ByVal pindex As Integer, ByVal smena As Short, ByVal datum As Date, ByRef rs As DAO.Recordset)
        Dim dotaz As DAO.QueryDef
        ' Counts distinct dates rather than rows, so three punches spread over two days give 2.
        ' The parameters keep the date and numbers out of the SQL text.
        dotaz = datadb.CreateQueryDef("", "PARAMETERS psmena Short, ppindex Long, prok Short, pdatum DateTime; select count(*) from " & _
        "(select distinct datevalue(date) from peciatky where smena=psmena and pindex=ppindex and year(date)=prok and datevalue(date)<=pdatum)")
        dotaz.Parameters("psmena").Value = smena
        dotaz.Parameters("ppindex").Value = pindex
        dotaz.Parameters("prok").Value = Year(datum)
        ' DateValue drops the time part, so every punch on the day of datum itself is counted.
        dotaz.Parameters("pdatum").Value = DateValue(CStr(datum))
        rs = dotaz.OpenRecordset()
    End Sub

    ''' <summary>
    ''' A break (11) whose reason typ1 is one of the user's break reasons is booked as paid leave
    ''' (19) or unpaid leave (21), as that reason's PV flag says; any other type stays as it is.
    ''' </summary>
    Public Function prehod_prestavku(ByVal typ As Byte, ByVal typ1 As Byte) As Byte
        Dim i As Short
        If typ = 11 And typ1 <> 0 Then
            ' Entry 0 holds the count in pocet, and the loop reads entries 1 to pocet + 1. The
            ' first entry whose reprezentovane equals typ1 decides the result.
            For i = 1 To typodchodovPrestavka(0).pocet + 1
                If typodchodovPrestavka(i).reprezentovane = typ1 Then Return IIf(typodchodovPrestavka(i).pv_Renamed, 19, 21)
            Next i
        End If
        Return typ
    End Function

    ''' <summary>
    ''' Empties the records 0 to pocet of the day just calculated.
    ''' </summary>
    Public Sub vynuluj_zaznamy(ByVal pocet As Short)
        Dim i As Short
        For i = 0 To pocet
            ' New objects replace the old ones instead of clearing their fields, so references
            ' taken earlier keep the old values. With pocet = 2, slots zaznamy0(1) to zaznamy0(3)
            ' are renewed.
            zaznamy0(i + 1) = New Tzaznam
        Next i
    End Sub
End Module
