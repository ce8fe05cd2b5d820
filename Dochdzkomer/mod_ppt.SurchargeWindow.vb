' Computes how many hours of a day's attendance fall inside a surcharge window given by two dates,
' using settings read by field position from the shared recordset nastrs. The start and end
' functions each turn a time into hours counted from the date of zaznamy(0).prichod, after
' optionally snapping it to a configured boundary and clamping it to the window. The start is
' rounded up and the end rounded down to the step in field 14, so only whole steps are paid.
' vypocet_prip_jeden_zaznam subtracts the two for one record, and vypocet_prip sums that over the
' zaznamy1 records.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Partial Module mod_ppt
    Public Function nastav_zaciatok_pracovnej_doby_priplatky(ByVal cas_prichod_nadcas As Date, ByVal cislo_smeny As Byte, ByVal od_kedy As Date, ByRef nastrs As DAO.Recordset) As Single
        Dim od_kedy1 As Single
        Dim majnxt As String = VB6.Format(VB.IIf(IsDBNull(nastrs.Fields(63).Value), "00:00", nastrs.Fields(63).Value), "hh:nn")
        ' The flag is chosen by the weekday of the day before the first record's arrival; if it is
        ' off and fields 46 and 5 are both off, no start is computed and 0 is returned.
        If nastrs.Fields(50 + Weekday(System.DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value = False Then
            If nastrs.Fields(46).Value = False And nastrs.Fields(5).Value = False Then
                nastav_zaciatok_pracovnej_doby_priplatky = 0
                Exit Function
            End If
        Else
            If nastrs.Fields(46).Value Then
                ' An arrival at or before the field 63 time that would reach it within field 58
                ' minutes is moved forward to that time.
                If cas_prichod_nadcas <= CDate(DateValue(CStr(cas_prichod_nadcas)) & " " & majnxt) Then
                    If DateAdd(DateInterval.Minute, nastrs.Fields(58).Value, cas_prichod_nadcas) > CDate(DateValue(CStr(cas_prichod_nadcas)) & " " & majnxt) Then
                        cas_prichod_nadcas = CDate(DateValue(CStr(cas_prichod_nadcas)) & " " & majnxt)
                    End If
                End If
            End If
        End If
        If cas_prichod_nadcas < od_kedy Then cas_prichod_nadcas = od_kedy
        ' Whole days between this time and the first arrival are worked in as 24 hours each, so
        ' times on later days give values above 24.
        od_kedy1 = DatePart(DateInterval.Hour, cas_prichod_nadcas) - Modulespol.DateDiff1(DateInterval.Day, cas_prichod_nadcas, zaznamy(0).prichod) * 24

        Dim minu As Single
        minu = DatePart(DateInterval.Minute, cas_prichod_nadcas)
        If minu Mod nastrs.Fields(14).Value = 0 Then
            od_kedy1 = od_kedy1 + minu / 60
        Else
            ' Rounds up, e.g. with a step of 15, minute 7 gives (0 + 1) * 15 / 60 = 0.25.
            od_kedy1 = od_kedy1 + (((minu \ nastrs.Fields(14).Value) + 1) * nastrs.Fields(14).Value) / 60
        End If
        nastav_zaciatok_pracovnej_doby_priplatky = od_kedy1
    End Function
    Public Function nastav_koniec_pracovnej_doby_priplatky(ByVal cas_prichod As Date, ByVal cas_odchod As Date, ByVal od_kedy As Date, ByVal cislo_smeny As Byte, ByRef nastrs As DAO.Recordset) As Single
        Dim minu As Single
        Dim od_kedy1 As Single
        Dim majnxt_1 As String = VB6.Format(VB.IIf(IsDBNull(nastrs.Fields(61).Value), "00:00", nastrs.Fields(61).Value), "hh:nn")
        Dim majnxt As String = VB6.Format(VB.IIf(IsDBNull(nastrs.Fields(62).Value), "00:00", nastrs.Fields(62).Value), "hh:nn")
        If nastrs.Fields(50 + Weekday(System.DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value = False Then
            If nastrs.Fields(46).Value = False And nastrs.Fields(5).Value = False Then
                nastav_koniec_pracovnej_doby_priplatky = 0
                Exit Function
            End If
        Else
            If nastrs.Fields(5).Value Then
                ' A departure less than field 58 minutes past the field 62 time is moved back to
                ' that time.
                If cas_odchod >= CDate(DateValue(CStr(cas_odchod)) & " " & majnxt) Then
                    If (cas_odchod < DateAdd(DateInterval.Minute, nastrs.Fields(58).Value, CDate(DateValue(CStr(cas_odchod)) & " " & majnxt))) Then
                        cas_odchod = CDate(DateValue(CStr(cas_odchod)) & " " & majnxt)
                    End If
                End If
            Else
                ' When the field 61 time is not earlier than the field 62 time, the limit is taken
                ' on the next day, and a later departure is cut to it.
                If cas_odchod > CDate(DateValue(CStr(DateAdd(DateInterval.Day, VB.IIf(TimeValue(majnxt_1) >= TimeValue(majnxt), 1, 0), cas_odchod))) & " " & majnxt) Then
                    cas_odchod = CDate(DateValue(CStr(DateAdd(DateInterval.Day, VB.IIf(TimeValue(majnxt_1) >= TimeValue(majnxt), 1, 0), cas_odchod))) & " " & majnxt)
                End If
            End If
        End If
        ' od_kedy is the window end here, so departures are capped to it.
        If cas_odchod > od_kedy Then cas_odchod = od_kedy
        od_kedy1 = DatePart(DateInterval.Hour, cas_odchod) + Modulespol.DateDiff1(DateInterval.Day, zaznamy(0).prichod, cas_odchod) * 24
        minu = DatePart(DateInterval.Minute, cas_odchod)
        If minu Mod nastrs.Fields(14).Value = 0 Then
            od_kedy1 = od_kedy1 + minu / 60
        Else
            ' Rounds down, e.g. with a step of 15, minute 44 gives 2 * 15 / 60 = 0.5.
            od_kedy1 = od_kedy1 + ((minu \ nastrs.Fields(14).Value) * nastrs.Fields(14).Value) / 60
        End If
        nastav_koniec_pracovnej_doby_priplatky = od_kedy1
    End Function
    Public Function vypocet_prip_jeden_zaznam(ByVal zac As Date, ByVal kon As Date, ByVal od1 As Date, ByVal do1 As Date, ByVal smena As Byte, ByRef nastrs As DAO.Recordset)
        ' kon caps the end and zac raises the start; a record wholly outside the window gives a
        ' negative difference, which is set to 0.
        vypocet_prip_jeden_zaznam = (nastav_koniec_pracovnej_doby_priplatky(od1, do1, kon, smena, nastrs) - nastav_zaciatok_pracovnej_doby_priplatky(od1, smena, zac, nastrs))
        If vypocet_prip_jeden_zaznam < 0 Then vypocet_prip_jeden_zaznam = 0
    End Function
    ''' <summary>
    ''' With vzdy the window is counted whatever the day and the overtime settings.
    ''' </summary>
    Public Function vypocet_prip(ByVal zac As Date, ByVal kon As Date, ByRef nastrs As DAO.Recordset, Optional ByVal vzdy As Boolean = False)
        Dim i As Short
        Dim pomv As Single
        If vzdy Or nastrs.Fields(50 + Weekday(System.DateTime.FromOADate(zaznamy(0).prichod.ToOADate - 1))).Value Or nastrs.Fields(5).Value Or nastrs.Fields(46).Value Then
            ' The loop runs to pocet_zaznamov inclusive, and every record is given the shift of
            ' record 0.
            For i = 0 To pocet_zaznamov
                pomv = pomv + vypocet_prip_jeden_zaznam(zac, kon, zaznamy1(i).prichod, zaznamy1(i).odchod, zaznamy1(0).smena, nastrs)
            Next
        End If
        vypocet_prip = pomv
    End Function
End Module
