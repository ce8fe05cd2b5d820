' Computes overtime for one day's attendance records, which are held in shared module arrays.
' vypocet_nadcasu resets the zaznamyP counter, walks zaznamy, skips records whose pohotovost is
' non-zero and sums the results of vypocet_nadcasu_jeden_zaznam. It also pairs records around
' departure type 27. Each per-record call rewrites the matching zaznamy1 entry and appends one or
' two intervals to zaznamyP. Times are hours of the day, turned into minute offsets from the date
' of zaznamy(0).prichod.
Partial Module module_denny_prac_cas_nova

    ''' <summary>
    ''' Returns overtime in hours for one interval, clamped at zero; i1e indexes the zaznamy entry
    ''' it reads and the zaznamy1 entry it overwrites.
    ''' </summary>
    Private Function vypocet_nadcasu_jeden_zaznam(ByRef cas_prichod As Date, ByRef cas_odchod As Date, ByRef cislo_smeny As Byte, ByRef nastrs As DAO.Recordset, ByRef i1e As Byte) As Single
        Dim i As Single, zaciatok_smeny As Single
        Dim koniec_smeny As Single, i0 As Integer
        ' The weekday of the day before the first record's arrival selects field 51 to 57 of
        ' nastrs; False takes this branch, where the whole span from working-time start to end
        ' counts.
        If nastrs.Fields(50 + Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value = False Then

            'pracovné dni

            i = nastav_koniec_pracovnej_doby(cas_prichod, cas_odchod, cislo_smeny, nastrs) - nastav_zaciatok_pracovnej_doby(cas_prichod, cislo_smeny, nastrs)

            ' zaznamy1 gets a zero-length interval at working-time start, while zaznamyP receives
            ' the full span.
            i45 = 60 * nastav_zaciatok_pracovnej_doby(cas_prichod, cislo_smeny, nastrs)
            zaznamy1(i1e).prichod = CDate(DateAdd(DateInterval.Minute, i45, DateValue(CType(zaznamy(0).prichod, String))))
            zaznamy1(i1e).odchod = zaznamy1(i1e).prichod

            'nadcas zacina pracovnym casom 
            pocetzaznamyp += 1S
            zaznamyP(pocetzaznamyp).prichod = zaznamy1(i1e).prichod
            i45 = 60 * nastav_koniec_pracovnej_doby(cas_prichod, cas_odchod, cislo_smeny, nastrs)
            zaznamyP(pocetzaznamyp).odchod = CDate(DateAdd(DateInterval.Minute, i45, DateValue(CType(zaznamy(0).prichod, String))))
            zaznamyP(pocetzaznamyp).TYP_ODCHODU = zaznamy(i1e).typ_odchodu
            zaznamyP(pocetzaznamyp).TYP_ODCHODU1 = zaznamy(i1e).typ_odchodu1

        Else
            zaciatok_smeny = nastav_zaciatok_pracovnej_doby_preriadnusmene(cas_prichod, cislo_smeny, nastrs)
            koniec_smeny = nastav_koniec_pracovnej_doby_preriadnusmene(cas_odchod, DateValue(CType(zaznamy(0).prichod, String)), cislo_smeny, nastrs)
            ' Overtime is the time before the shift plus the time after it, e.g. work 6 to 18 with
            ' shift 8 to 16 gives 2 + 2 = 4.
            i = zaciatok_smeny - nastav_zaciatok_pracovnej_doby(cas_prichod, cislo_smeny, nastrs)
            i = i + nastav_koniec_pracovnej_doby(zaznamy(0).prichod, cas_odchod, cislo_smeny, nastrs) - koniec_smeny
            ' When the shift start is not before its end, that gap is removed so the whole span
            ' counts: shift 10 to 9 gives 4 + 9 - 1 = 12.
            If zaciatok_smeny - koniec_smeny >= 0 Then
                i = i - zaciatok_smeny + koniec_smeny
            End If

            i0 = 60 * nastav_zaciatok_pracovnej_doby(cas_prichod, cislo_smeny, nastrs)
            zaznamy1(i1e).prichod = CDate(DateAdd(DateInterval.Minute, i0, DateValue(CType(zaznamy(0).prichod, String))))

            i0 = 60 * nastav_koniec_pracovnej_doby(zaznamy(0).prichod, cas_odchod, cislo_smeny, nastrs)
            zaznamy1(i1e).odchod = CDate(DateAdd(DateInterval.Minute, i0, DateValue(CType(zaznamy(0).prichod, String))))

            pocetzaznamyp += 1S
            zaznamyP(pocetzaznamyp).prichod = zaznamy1(i1e).prichod

            i45 = 60 * zaciatok_smeny
            ' The first interval runs from working-time start to the shift start, or to the
            ' record's departure if that is earlier.
            zaznamyP(pocetzaznamyp).odchod = CDate(IIf(CDate(DateAdd(DateInterval.Minute, i45, DateValue(CType(zaznamy(0).prichod, String)))) > CDate(zaznamy(i1e).odchod), CDate(zaznamy(i1e).odchod), CDate(DateAdd(DateInterval.Minute, 60 * zaciatok_smeny, DateValue(CType(zaznamy(0).prichod, String))))))

            zaznamyP(pocetzaznamyp).TYP_ODCHODU = 0S
            zaznamyP(pocetzaznamyp).TYP_ODCHODU1 = 0S
            pocetzaznamyp += 1S

            ' The second interval begins at the later of shift end and shift start, so the two
            ' appended intervals cannot overlap.
            i45 = 60 * (koniec_smeny + IIf(zaciatok_smeny - koniec_smeny >= 0, zaciatok_smeny - koniec_smeny, 0))
            zaznamyP(pocetzaznamyp).prichod = CDate(DateAdd(DateInterval.Minute, i45, DateValue(CType(zaznamy(0).prichod, String))))

            ' On a holiday the first interval stretches to working-time end and the second shrinks
            ' to zero length at that moment.
            If je_sviatok Then
                zaznamyP(pocetzaznamyp - 1).odchod = CDate(zaznamy1(i1e).odchod)
                zaznamyP(pocetzaznamyp).prichod = CDate(zaznamy1(i1e).odchod)
            End If

            zaznamyP(pocetzaznamyp).odchod = CDate(zaznamy1(i1e).odchod)
            zaznamyP(pocetzaznamyp).typ_odchodu = zaznamy(i1e).typ_odchodu
            zaznamyP(pocetzaznamyp).typ_odchodu1 = zaznamy(i1e).typ_odchodu1


            ' zaznamy1 ends up holding the shift bounds, replacing the working-time bounds set
            ' above.
            i0 = 60 * zaciatok_smeny
            zaznamy1(i1e).prichod = CDate(DateAdd(DateInterval.Minute, i0, DateValue(CType(zaznamy(0).prichod, String))))
            i0 = 60 * koniec_smeny
            zaznamy1(i1e).odchod = CDate(DateAdd(DateInterval.Minute, i0, DateValue(CType(zaznamy(0).prichod, String))))
        End If

        If i < 0 Then i = 0

        vypocet_nadcasu_jeden_zaznam = i
    End Function

    Private Function vypocet_nadcasu(ByRef nastrs As DAO.Recordset)
        Dim i As Byte
        Dim pocet_zaznamov1 As Short = pocet_zaznamov
        Dim j As Single

        ' Starting at -1 makes the first append in the per-record function land at index 0.
        pocetzaznamyp = -1
        For i = 0 To pocet_zaznamov
            If zaznamy(i).pohotovost = 0 Then
                ' A type 27 departure joins this record with the next one, so overtime runs from
                ' this arrival to the next departure.
                If i = pocet_zaznamov Or zaznamy(i).typ_odchodu <> 27 Then
                    j = j + vypocet_nadcasu_jeden_zaznam(zaznamy(i).prichod, zaznamy(i).odchod, zaznamy(i).smena, nastrs, i)
                Else
                    j = j + vypocet_nadcasu_jeden_zaznam(zaznamy(i).prichod, zaznamy(i + 1).odchod, zaznamy(i).smena, nastrs, i)
                    ' Advancing the loop variable skips the joined record; if it is also type 27
                    ' and not last, the gap up to the following arrival is added, otherwise a
                    ' zero-length call still appends its intervals.
                    i += 1
                    If i < pocet_zaznamov And zaznamy(i).typ_odchodu = 27 Then
                        j = j + vypocet_nadcasu_jeden_zaznam(zaznamy(i).odchod, zaznamy(i + 1).prichod, zaznamy(i).smena, nastrs, i)
                    Else
                        j = j + vypocet_nadcasu_jeden_zaznam(zaznamy(i).odchod, zaznamy(i).odchod, zaznamy(i).smena, nastrs, i)
                    End If
                End If
            Else
                ' Records with non-zero pohotovost are dropped from the count copy, which replaces
                ' pocet_zaznamov after the loop.
                pocet_zaznamov1 -= 1S
            End If
        Next
        pocet_zaznamov = pocet_zaznamov1
        vypocet_nadcasu = j
    End Function

End Module
