' Sums bonus hours for the overtime records zaznamyP kept in module_denny_prac_cas_nova. Each
' record is clipped to the window zac to kon by nastav_zaciatok_pracovnej_doby_priplatky and
' nastav_koniec_pracovnej_doby_priplatky, which return values in hours. The record list and its
' count pocetzaznamyp are shared state that vypocet_prip2 edits while it walks them. vypocet_prip3
' only adds up the clipped lengths and leaves the list unchanged.
Option Strict Off
Option Explicit On

Imports DAO
Partial Module module_tyzden


    Private Function vypocet_prip_jeden_zaznam2(ByRef zac As Date, ByRef kon As Date, ByRef od1 As Date, ByRef do1 As Date, ByRef smena As Byte, ByRef nastrs As Recordset, ByRef ie As Short) As Single

        Dim pokus As Date
        Dim minuty1 As Integer
        Dim i1 As Short
        Dim pokus1 As Date
        Dim begin1 As Date

        ' A record whose arrival equals its departure is removed by moving every later record down
        ' one slot. ie is decremented so that the caller's increment lands on the same slot again,
        ' and the count drops by one.
        If module_denny_prac_cas_nova.zaznamyP(ie).prichod = module_denny_prac_cas_nova.zaznamyP(ie).odchod Then

            For i1 = ie To module_denny_prac_cas_nova.pocetzaznamyp
                module_denny_prac_cas_nova.zaznamyP(i1).prichod = module_denny_prac_cas_nova.zaznamyP(i1 + 1).prichod
                module_denny_prac_cas_nova.zaznamyP(i1).odchod = module_denny_prac_cas_nova.zaznamyP(i1 + 1).odchod
            Next i1

            ie = ie - 1
            module_denny_prac_cas_nova.pocetzaznamyp = module_denny_prac_cas_nova.pocetzaznamyp - 1
            vypocet_prip_jeden_zaznam2 = 0
        Else

            ' Clipped end minus clipped start. For example, a start of 22 and an end of 26 give 4
            ' hours.
            vypocet_prip_jeden_zaznam2 = nastav_koniec_pracovnej_doby_priplatky(od1, do1, kon, smena, nastrs) - nastav_zaciatok_pracovnej_doby_priplatky(od1, smena, zac, nastrs)
            minuty1 = 60 * nastav_koniec_pracovnej_doby_priplatky(od1, do1, kon, smena, nastrs)

            ' Each bound is turned into a timestamp by adding its minutes to the date of the first
            ' record, zaznamy(0).prichod.
            pokus = DateAdd(DateInterval.Minute, minuty1, DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod))

            minuty1 = 60 * nastav_zaciatok_pracovnej_doby_priplatky(od1, smena, zac, nastrs)

            pokus1 = DateAdd(DateInterval.Minute, minuty1, DateValue(module_denny_prac_cas_nova.zaznamy(0).prichod))


            ' If the clipped span is not empty and field 108 is false, the span is cut out of the
            ' record. The record now ends at the clipped start, and a new record running from the
            ' clipped end to the old departure is inserted after it.
            If pokus > pokus1 And Not nastrs.Fields(108).Value Then

                begin1 = module_denny_prac_cas_nova.zaznamyP(ie).odchod
                module_denny_prac_cas_nova.zaznamyP(ie).odchod = pokus1


                ' Records are moved up from the top down so that none is overwritten, which frees
                ' slot ie+1.
                For i1 = module_denny_prac_cas_nova.pocetzaznamyp + 2 To ie + 2 Step -1
                    module_denny_prac_cas_nova.zaznamyP(i1).prichod = module_denny_prac_cas_nova.zaznamyP(i1 - 1).prichod
                    module_denny_prac_cas_nova.zaznamyP(i1).odchod = module_denny_prac_cas_nova.zaznamyP(i1 - 1).odchod
                Next i1


                module_denny_prac_cas_nova.zaznamyP(ie + 1).prichod = pokus
                module_denny_prac_cas_nova.zaznamyP(ie + 1).odchod = begin1

                module_denny_prac_cas_nova.pocetzaznamyp = module_denny_prac_cas_nova.pocetzaznamyp + 1
            End If

            ' A record lying outside the window gives a negative span, which is counted as zero.
            If vypocet_prip_jeden_zaznam2 < 0 Then
                vypocet_prip_jeden_zaznam2 = 0
            End If

        End If

    End Function
    ''' <summary>
    ''' Bonus hours of the overtime records zaznamyP within the window zac to kon. Unlike
    ''' vypocet_prip3 a record may be removed or split at the window, so i_e follows those edits.
    ''' </summary>
    Public Function vypocet_prip2(ByVal zac As Date, ByVal kon As Date, ByRef nastrs As Recordset) As Single
        Dim i_e As Short
        i_e = 0
        ' Do While reads pocetzaznamyp again on each pass, and i_e is passed ByRef. This lets the
        ' loop follow records that the helper deletes or inserts.
        Do While i_e <= module_denny_prac_cas_nova.pocetzaznamyp
            vypocet_prip2 = vypocet_prip2 + vypocet_prip_jeden_zaznam2(zac, kon, module_denny_prac_cas_nova.zaznamyP(i_e).prichod, module_denny_prac_cas_nova.zaznamyP(i_e).odchod, mod_ppms.zaznamy1(0).smena, nastrs, i_e)
            i_e = i_e + 1
        Loop
    End Function
    Public Function vypocet_prip3(ByRef zac As Date, ByRef kon As Date, ByRef nastrs As Recordset) As Single

        Dim i_e As Short

        Dim temp As Single

        vypocet_prip3 = 0

        ' Here the bound can be fixed once, because vypocet_prip_jeden_zaznam3 never changes the
        ' list.
        For i_e = 0 To module_denny_prac_cas_nova.pocetzaznamyp

            temp = vypocet_prip_jeden_zaznam3(zac, kon, module_denny_prac_cas_nova.zaznamyP(i_e).prichod, module_denny_prac_cas_nova.zaznamyP(i_e).odchod, mod_ppms.zaznamy1(0).smena, nastrs, i_e)
            vypocet_prip3 = vypocet_prip3 + temp

        Next i_e

    End Function
    Private Function vypocet_prip_jeden_zaznam3(ByRef zac As Date, ByRef kon As Date, ByRef od1 As Date, ByRef do1 As Date, ByRef smena As Byte, ByRef nastrs As Recordset, ByRef ie As Short) As Single

        vypocet_prip_jeden_zaznam3 = nastav_koniec_pracovnej_doby_priplatky(od1, do1, kon, smena, nastrs) - nastav_zaciatok_pracovnej_doby_priplatky(od1, smena, zac, nastrs)

        If vypocet_prip_jeden_zaznam3 < 0 Then
            vypocet_prip_jeden_zaznam3 = 0
        End If

    End Function


End Module
