' Computes overtime hours for the day's attendance records and builds the matching time spans.
' vypocet_nadcasu walks the shared zaznamy array, skips records with a nonzero pohotovost, and
' calls vypocet_nadcasu_jeden_zaznam for each remaining record, or pair joined by exit type 27,
' summing the hours returned. The per-record function reads the settings recordset to choose
' between a plain and an interrupted shift. It writes a window into zaznamy1 at the record's index
' and appends overtime spans to zaznamyP, counted by the module-level pocetzaznamyp.
Imports DAO
Imports VB = Microsoft.VisualBasic

Partial Module module_tyzden

    ''' <summary>
    '''   Vypocitavanie nadcasov pre jeden zaznam
    ''' </summary>
    Private Function vypocet_nadcasu_jeden_zaznam(ByRef cas_prichod As Date, _
                                                 ByRef cas_odchod As Date, _
                                                 ByRef cislo_smeny As Byte, _
                                                 ByRef nastrs As Recordset, _
                                                 ByRef i1e As Byte) As Single
        Dim hodiny_pp As Single
        Dim hodiny_pk As Single
        Dim minuty As Integer
        Dim nadcasy As Single

        ' Picks the settings column for the day before the first record's arrival: Weekday returns
        ' 1 (Sunday) to 7, so the index runs from 84 to 90. False there takes the plain branch,
        ' anything else the interrupted-shift branch.
        If nastrs.Fields(83 + VB.Weekday(Date.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value = False Then
            ' The helpers return hours after midnight, and here the whole span from start to end
            ' counts as overtime.
            nadcasy = nastav_koniec_pracovnej_doby(cas_prichod, cas_odchod, cislo_smeny, nastrs) - nastav_zaciatok_pracovnej_doby(cas_prichod, cislo_smeny, nastrs) 'zistenie celkoveho mnostva odpracovanych nadcasov

            ' nastavenie prichodu a odchodu pre vypocet nadcasov
            i45 = (60 * nastav_zaciatok_pracovnej_doby(cas_prichod, cislo_smeny, nastrs))
            ' Hours become minutes added to the date of zaznamy(0).prichod. For example, 6.5 hours
            ' gives 390 minutes, so 06:30. Values above 24 roll into the next day.
            zaznamy1(i1e).prichod = VB.DateAdd(VB.DateInterval.Minute, i45, VB.DateValue(zaznamy(0).prichod))
            ' In the plain case the zaznamy1 window is left empty, with start equal to end.
            zaznamy1(i1e).odchod = zaznamy1(i1e).prichod

            ' pocetzaznamyp points at the last filled zaznamyP slot, so it is advanced before each
            ' write.
            pocetzaznamyp = pocetzaznamyp + 1
            zaznamyP(pocetzaznamyp).prichod = zaznamy1(i1e).prichod
            i45 = (60 * nastav_koniec_pracovnej_doby(cas_prichod, cas_odchod, cislo_smeny, nastrs))
            zaznamyP(pocetzaznamyp).odchod = VB.DateAdd(VB.DateInterval.Minute, i45, VB.DateValue(zaznamy(0).prichod))
            zaznamyP(pocetzaznamyp).typ_odchodu = zaznamy(i1e).typ_odchodu
            zaznamyP(pocetzaznamyp).typ_odchodu1 = zaznamy(i1e).typ_odchodu1
        Else
            'vypocet nadcasov pre prerusenu smenu
            hodiny_pp = nastav_zaciatok_pracovnej_doby_preriadnusmene(cas_prichod, cislo_smeny, nastrs) 'zaciatok pracovnej doby v prerusenej smene
            hodiny_pk = nastav_koniec_pracovnej_doby_preriadnusmene(cas_odchod, VB.DateValue(zaznamy(0).prichod), cislo_smeny, nastrs) ' koniec pracovnej doby v prerusenej smene
            ' Overtime is the time before the interrupted window plus the time after it. For
            ' example, start 6, pp 8, pk 14 and end 16 give 2 + 2 = 4 hours.
            nadcasy = hodiny_pp - nastav_zaciatok_pracovnej_doby(cas_prichod, cislo_smeny, nastrs)
            nadcasy = nadcasy + nastav_koniec_pracovnej_doby(zaznamy(0).prichod, cas_odchod, cislo_smeny, nastrs) - hodiny_pk
            ' When the window is empty or inverted, subtracting pp - pk leaves end - start. For
            ' example, pp 14 and pk 8 give 8 + 8 - 6 = 10, which is 16 - 6.
            If hodiny_pp - hodiny_pk >= 0 Then nadcasy = nadcasy - hodiny_pp + hodiny_pk

            'zaciatky odchody nadcasov
            minuty = (60 * nastav_zaciatok_pracovnej_doby(cas_prichod, cislo_smeny, nastrs))
            zaznamy1(i1e).prichod = VB.DateAdd(VB.DateInterval.Minute, minuty, VB.DateValue(zaznamy(0).prichod))
            minuty = (60 * nastav_koniec_pracovnej_doby(zaznamy(0).prichod, cas_odchod, cislo_smeny, nastrs))
            zaznamy1(i1e).odchod = VB.DateAdd(VB.DateInterval.Minute, minuty, VB.DateValue(zaznamy(0).prichod))

            pocetzaznamyp = pocetzaznamyp + 1
            zaznamyP(pocetzaznamyp).prichod = zaznamy1(i1e).prichod
            i45 = (60 * hodiny_pp)
            ' The first span ends at the window start, but never later than the record's departure
            ' taken from zaznamy rather than cas_odchod.
            zaznamyP(pocetzaznamyp).odchod = IIf(VB.DateAdd(VB.DateInterval.Minute, i45, VB.DateValue(zaznamy(0).prichod)) > zaznamy(i1e).odchod, zaznamy(i1e).odchod, VB.DateAdd(VB.DateInterval.Minute, 60 * hodiny_pp, VB.DateValue(zaznamy(0).prichod)))
            zaznamyP(pocetzaznamyp).typ_odchodu = 0
            zaznamyP(pocetzaznamyp).typ_odchodu1 = 0
            pocetzaznamyp = pocetzaznamyp + 1

            ' The second span starts at the later of pk and pp, so an inverted window cannot make
            ' it begin before the first span ends.
            i45 = (60 * (hodiny_pk + IIf(hodiny_pp - hodiny_pk >= 0, hodiny_pp - hodiny_pk, 0)))
            zaznamyP(pocetzaznamyp).prichod = VB.DateAdd(VB.DateInterval.Minute, i45, VB.DateValue(zaznamy(0).prichod))
            ' On a holiday the first span is stretched to the shift end, and the second collapses
            ' to zero length at that end.
            If je_sviatok Then
                zaznamyP(pocetzaznamyp - 1).odchod = zaznamy1(i1e).odchod
                zaznamyP(pocetzaznamyp).prichod = zaznamy1(i1e).odchod
            End If
            zaznamyP(pocetzaznamyp).odchod = zaznamy1(i1e).odchod
            zaznamyP(pocetzaznamyp).typ_odchodu = zaznamy(i1e).typ_odchodu
            zaznamyP(pocetzaznamyp).typ_odchodu1 = zaznamy(i1e).typ_odchodu1

            'zaciatok a koniec noci
            minuty = (60 * hodiny_pp)
            ' zaznamy1 is overwritten last, so it ends up holding the interrupted window pp..pk
            ' rather than the shift span set above.
            zaznamy1(i1e).prichod = VB.DateAdd(VB.DateInterval.Minute, minuty, VB.DateValue(zaznamy(0).prichod))
            minuty = (60 * hodiny_pk)
            zaznamy1(i1e).odchod = VB.DateAdd(VB.DateInterval.Minute, minuty, VB.DateValue(zaznamy(0).prichod))

        End If

        If nadcasy < 0 Then
            nadcasy = 0
        End If

        Return nadcasy
    End Function
    ''' <summary>
    '''   Vypocet nadcasov, ktory naplni nastrojovu listu 
    ''' </summary>
    Private Function vypocet_nadcasu(ByRef nastrs As Recordset)
        Dim i1e As Byte
        Dim pocet_zapisov As Integer = pocet_zaznamov
        Dim nadcas As Single
        Dim idx As Object

        ' Reset so that the first append in vypocet_nadcasu_jeden_zaznam lands at index 0.
        pocetzaznamyp = -1
        'zaciatok cyklu
        For i1e = 0 To pocet_zaznamov
            ' Records with a nonzero pohotovost add no overtime and only lower pocet_zapisov.
            If zaznamy(i1e).pohotovost = 0 Then
                ' The loop includes pocet_zaznamov, so it is the last index; the last record has
                ' no successor to pair with.
                If (i1e = pocet_zaznamov) Or (Not zaznamy(i1e).typ_odchodu = 27) Then
                    nadcas += vypocet_nadcasu_jeden_zaznam(zaznamy(i1e).prichod, _
                                                           zaznamy(i1e).odchod, _
                                                           zaznamy(i1e).smena, _
                                                           nastrs, _
                                                           i1e)
                Else
                    ' Exit type 27 joins this record with the next one, so the span runs from this
                    ' arrival to the next record's departure.
                    nadcas += vypocet_nadcasu_jeden_zaznam(zaznamy(i1e).prichod, _
                                                           zaznamy(i1e + 1).odchod, _
                                                           zaznamy(i1e).smena, _
                                                           nastrs, _
                                                           i1e)
                    ' Advancing the loop variable here, plus the For step, skips the record just
                    ' consumed.
                    i1e += 1
                    If i1e < pocet_zaznamov And zaznamy(i1e).typ_odchodu = 27 Then
                        ' If the consumed record also ends with type 27, its departure up to the
                        ' following arrival is computed as another span.
                        nadcas += vypocet_nadcasu_jeden_zaznam(zaznamy(i1e).odchod, _
                                                               zaznamy(i1e + 1).prichod, _
                                                               zaznamy(i1e).smena, _
                                                               nastrs, _
                                                               i1e)
                    Else
                        ' Otherwise its departure is passed as both ends.
                        nadcas += vypocet_nadcasu_jeden_zaznam(zaznamy(i1e).odchod, _
                                                               zaznamy(i1e).odchod, _
                                                               zaznamy(i1e).smena, _
                                                               nastrs, _
                                                               i1e)
                    End If
                End If


            Else
                pocet_zapisov -= 1
            End If
        Next
        For idx = 0 To 10
            ' Writes the first 11 zaznamy1 windows to debug output without affecting the result.
            Debug.Print(idx & ":" & zaznamy1(idx).prichod & "-" & zaznamy1(idx).odchod)
        Next

        ' The sum of overtime hours across all processed records, as a Single.
        Return nadcas
    End Function

End Module
