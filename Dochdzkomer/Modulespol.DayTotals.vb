' Folds one daily record into shared running totals kept outside this method, so each call adds to
' what earlier calls left. The work happens in three passes over the same record. The first counts
' days: a value counts as a whole day, or as a fraction of the daily norm in nastrs1 field 2. The
' second adds raw field values into hour sums. The third carries values forward, first deducting
' the field 42 amount from a chain of later hour fields. Typed hours are routed to per-type arrays
' by matching field 65 against the type tables, with a general total as the fallback.
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.IO.Ports
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Media

Partial Module Modulespol

    ''Suhrn za pasivitu
    Sub TSxx(ByRef rs As DAO.Recordset, ByRef treba As Boolean, ByRef nastrs1 As DAO.Recordset)
        ''Prebera zakladne data na vypocet suhrnov
        Dim t, o As Date, ik As Short, fbt As Single, stl As Short
        Dim nr As Integer, u, v As Object
        Dim mstl As Short

        'pomocne premenne
        Dim j As Short, okHW As Single


        ' Processes one daily record rs against the settings in nastrs1: tsxdni gets day counts,
        ' tsxsum gets hour totals, hod_cez_sob gets weekend and holiday hours, and tsxpre gets the
        ' values passed on to the next day. p is not local and records which day category was
        ' already counted. t holds the date of the previous record, so p is reset only when the
        ' day changes or a new recordset (the next person, or a new view) comes in.
        Static predDen As Date, predRs As DAO.Recordset
        ' The date of the previous call is compared with this record's date. Records of one day
        ' must arrive one after another, because p keeps its value only while the date and the
        ' recordset stay the same.
        t = predDen
        If rs IsNot predRs OrElse t <> DateValue(CStr(rs.Fields(1).Value)) Then p = 0
        predRs = rs
        'priradi do tsxdni zakladne udaje, pod. na compute(stranu)
        okHW = IIf(IsDBNull((nastrs1.Fields(65).Value)), 0.1, (nastrs1.Fields(65).Value))

        ' okHW is the smallest value that counts as a worked day (0.1 when nastrs1 field 65 is
        ' null). For example, a field 15 value of 0.05 adds nothing here, while 0.1 or more adds
        ' exactly one day, whatever the hours.
        If rs.Fields(15).Value >= okHW Then tsxdni.smena1 = tsxdni.smena1 + 1
        If rs.Fields(16).Value >= okHW Then tsxdni.Smena2 = tsxdni.Smena2 + 1
        If rs.Fields(17).Value >= okHW Then tsxdni.Smena3 = tsxdni.Smena3 + 1
        If rs.Fields(18).Value >= okHW Then tsxdni.PS = tsxdni.PS + 1
        '
        If nastrs1.Fields(2).Value <> 0 Then
            ' The fractional-day rule used throughout: above the norm adds one whole day,
            ' otherwise value divided by norm. With a norm of 8, a value of 4 adds 0.5 and a value
            ' of 10 adds 1. The outer check on a zero norm keeps the division from running.
            If nastrs1.Fields(2).Value < rs.Fields(19).Value Then
                tsxdni.RD = tsxdni.RD + 1
            Else
                tsxdni.RD = tsxdni.RD + rs.Fields(19).Value / nastrs1.Fields(2).Value
            End If
        End If

        ' These counters use the same okHW threshold, so any value at or above it adds one day
        ' regardless of size.
        If rs.Fields(20).Value >= okHW Then tsxdni.PN = tsxdni.PN + 1
        If rs.Fields(21).Value >= okHW Then tsxdni.OCR = tsxdni.OCR + 1
        ' Fields that may be null are read as 0, so a null never reaches the threshold comparison.
        If IIf(IsDBNull(rs.Fields(46).Value), 0, rs.Fields(46).Value) >= okHW Then tsxdni.MD = tsxdni.MD + 1
        If IIf(IsDBNull(rs.Fields(47).Value), 0, rs.Fields(47).Value) >= okHW Then tsxdni.pohotovost = tsxdni.pohotovost + 1
        If IIf(IsDBNull(rs.Fields(66).Value), 0, rs.Fields(66).Value) >= okHW Then tsxdni.Pohotovostdoma = tsxdni.Pohotovostdoma + 1
        If IIf(IsDBNull(rs.Fields(48).Value), 0, rs.Fields(48).Value) >= okHW Then tsxdni.PN2 = tsxdni.PN2 + 1

        ' A null field 22 skips the NV count entirely. A zero value passes this test and adds 0
        ' through the fractional branch.
        If IsDBNull(rs.Fields(22).Value) = False Then

            If nastrs1.Fields(2).Value <> 0 Then
                If nastrs1.Fields(2).Value < rs.Fields(22).Value Then
                    tsxdni.NV = tsxdni.NV + 1
                Else

                    tsxdni.NV = tsxdni.NV + rs.Fields(22).Value / nastrs1.Fields(2).Value
                End If
            End If
        End If
        ' Field 23 hours are assigned to the first matching type and then jump to pk11. NVO
        ' receives them only when no NPV or break type matched.
        If IsDBNull(rs.Fields(23).Value) = False Then
            If nastrs1.Fields(2).Value <> 0 Then
                For j = 1 To typodchodovNPV(0).pocet + 1
                    ' When field 65 is filled, only an entry whose Reprezentovane equals it
                    ' matches. When it is null, the first entry with a blank popis takes the value
                    ' instead.
                    If Not IsDBNull(rs.Fields(65).Value) Then ' ak je vyplnene REPREZENTOVANE
                        If typodchodovNPV(j).Reprezentovane = rs.Fields(65).Value Then
                            tsxdni.jednotlive_NPV(j) = tsxdni.jednotlive_NPV(j) + IIf(nastrs1.Fields(2).Value < rs.Fields(23).Value, 1, rs.Fields(23).Value / nastrs1.Fields(2).Value)
                            GoTo pk11
                        End If
                    ElseIf Trim(typodchodovNPV(j).popis) = "" Then
                        ' The blank-description match adds only to the per-type slot here. In the
                        ' hour-sum pass, the same match also adds to NVO.
                        tsxdni.jednotlive_NPV(j) = tsxdni.jednotlive_NPV(j) + IIf(nastrs1.Fields(2).Value < rs.Fields(23).Value, 1, rs.Fields(23).Value / nastrs1.Fields(2).Value)
                        GoTo pk11
                    End If
                Next

                ' Only break types with pv_Renamed False take field 23. Those with True are
                ' matched against field 27 further down.
                For j = 1 To typodchodovPrestavka(0).pocet + 1
                    If typodchodovPrestavka(j).pv_Renamed = False Then

                        If Not IsDBNull(rs.Fields(65).Value) Then ' ak je vyplnene REPREZENTOVANE
                            If typodchodovPrestavka(j).Reprezentovane = rs.Fields(65).Value Then   ' SVCONS
                                tsxdni.jednotlive_Prestavka(j) = tsxdni.jednotlive_Prestavka(j) + IIf(nastrs1.Fields(2).Value < rs.Fields(23).Value, 1, rs.Fields(23).Value / nastrs1.Fields(2).Value)
                                GoTo pk11
                            End If
                        ElseIf Trim(typodchodovPrestavka(j).popis) = "" Then
                            tsxdni.jednotlive_Prestavka(j) = tsxdni.jednotlive_Prestavka(j) + IIf(nastrs1.Fields(2).Value < rs.Fields(23).Value, 1, rs.Fields(23).Value / nastrs1.Fields(2).Value)
                            GoTo pk11
                        End If
                    End If
                Next

                ' Reached only when no type claimed the hours, so NVO holds the unclassified
                ' remainder.
                If nastrs1.Fields(2).Value < rs.Fields(23).Value Then
                    tsxdni.NVO = tsxdni.NVO + 1
                Else
                    tsxdni.NVO = tsxdni.NVO + (rs.Fields(23).Value / nastrs1.Fields(2).Value)
                End If
            End If
        End If
        ''
pk11:   If nastrs1.Fields(2).Value <> 0 Then
            ' NVN is counted on every call whenever the norm is non-zero. A field 24 value of 0
            ' therefore adds 0 rather than being skipped.
            If nastrs1.Fields(2).Value < rs.Fields(24).Value Then
                tsxdni.NVN = tsxdni.NVN + 1
            Else

                tsxdni.NVN = tsxdni.NVN + (rs.Fields(24).Value / nastrs1.Fields(2).Value)
            End If
        End If
        ' Field 72 must reach okHW and be positive. A type match adds to jednotlive_Pracovne,
        ' while a blank-description match or no match adds to pracovne.
        If IIf(IsDBNull(rs.Fields(72).Value), 0, rs.Fields(72).Value) >= okHW AndAlso IIf(IsDBNull(rs.Fields(72).Value), 0, rs.Fields(72).Value) > 0 Then
            For j = 1 To typodchodovPracovne(0).pocet + 1
                If Not IsDBNull(rs.Fields(65).Value) Then ' ak je vyplnene REPREZENTOVANE
                    If typodchodovPracovne(j).Reprezentovane = rs.Fields(65).Value Then
                        tsxdni.jednotlive_Pracovne(j) = tsxdni.jednotlive_Pracovne(j) + IIf(nastrs1.Fields(2).Value < rs.Fields(72).Value, 1, rs.Fields(72).Value / nastrs1.Fields(2).Value)
                        GoTo pk12
                    End If
                ElseIf Trim(typodchodovPracovne(j).popis) = "" Then
                    tsxdni.pracovne += IIf(nastrs1.Fields(2).Value < rs.Fields(72).Value, 1, rs.Fields(72).Value / nastrs1.Fields(2).Value)
                    GoTo pk12

                End If
            Next
            ' Fallback when no Pracovne type matched. Every branch continues at pk12.
            tsxdni.pracovne += IIf(nastrs1.Fields(2).Value < rs.Fields(72).Value, 1, rs.Fields(72).Value / nastrs1.Fields(2).Value)
            GoTo pk12
        End If

' SC is counted only when field 30 is below okHW, so a record that qualifies for HVRS below never
' adds an SC day.
pk12:   If rs.Fields(30).Value < okHW Then
            If rs.Fields(25).Value > 0 Then
                ' Same type matching as above. A field 65 match adds to jednotlive_SC, a blank
                ' description adds to SC, and no match at all also adds to SC.
                For j = 1 To typodchodovSC(0).pocet + 1
                    If Not IsDBNull(rs.Fields(65).Value) Then ' ak je vyplnene REPREZENTOVANE
                        If typodchodovSC(j).Reprezentovane = rs.Fields(65).Value Then
                            tsxdni.jednotlive_SC(j) = tsxdni.jednotlive_SC(j) + IIf(nastrs1.Fields(2).Value < rs.Fields(25).Value, 1, rs.Fields(25).Value / nastrs1.Fields(2).Value)
                            GoTo pk13
                        End If
                    ElseIf Trim(typodchodovSC(j).popis) = "" Then
                        tsxdni.SC += IIf(nastrs1.Fields(2).Value < rs.Fields(25).Value, 1, rs.Fields(25).Value / nastrs1.Fields(2).Value)
                        GoTo pk13
                    End If
                Next
                tsxdni.SC += IIf(nastrs1.Fields(2).Value < rs.Fields(25).Value, 1, rs.Fields(25).Value / nastrs1.Fields(2).Value)
            End If
        End If

' NC counts a day once field 26 reaches okHW, using the same whole-or-fractional rule against the
' norm.
pk13:   If rs.Fields(26).Value >= okHW Then
            If nastrs1.Fields(2).Value < rs.Fields(26).Value Then
                tsxdni.NC = tsxdni.NC + 1
            Else
                tsxdni.NC = tsxdni.NC + (rs.Fields(26).Value / nastrs1.Fields(2).Value)
            End If
        End If

        If nastrs1.Fields(2).Value <> 0 Then
            ' Field 27 is matched first against the PV types, then against break types with
            ' pv_Renamed True, and only then falls through to IN_Renamed.
            For j = 1 To typodchodovPV(0).pocet + 1
                If Not IsDBNull(rs.Fields(65).Value) Then ' ak je vyplnene REPREZENTOVANE
                    If typodchodovPV(j).Reprezentovane = rs.Fields(65).Value Then
                        tsxdni.jednotlive_PV(j) = tsxdni.jednotlive_PV(j) + IIf(nastrs1.Fields(2).Value < rs.Fields(27).Value, 1, rs.Fields(27).Value / nastrs1.Fields(2).Value)
                        GoTo pk14
                    End If
                ElseIf Trim(typodchodovPV(j).popis) = "" Then          'ak nie je reprezentacia tak zapisuje len do pn
                    ' A blank-description PV match adds to both its per-type slot and IN_Renamed,
                    ' before jumping to pk14.
                    tsxdni.jednotlive_PV(j) = tsxdni.jednotlive_PV(j) + IIf(nastrs1.Fields(2).Value < rs.Fields(27).Value, 1, rs.Fields(27).Value / nastrs1.Fields(2).Value)
                    If nastrs1.Fields(2).Value < rs.Fields(27).Value Then
                        tsxdni.IN_Renamed = tsxdni.IN_Renamed + 1
                    Else
                        tsxdni.IN_Renamed = tsxdni.IN_Renamed + rs.Fields(27).Value / nastrs1.Fields(2).Value
                    End If
                    GoTo pk14
                End If
            Next
            For j = 1 To typodchodovPrestavka(0).pocet + 1
                If typodchodovPrestavka(j).pv_Renamed = True Then
                    If Not IsDBNull(rs.Fields(65).Value) Then ' ak je vyplnene REPREZENTOVANE
                        If typodchodovPrestavka(j).Reprezentovane = rs.Fields(65).Value Then  ''svcons
                            tsxdni.jednotlive_Prestavka(j) = tsxdni.jednotlive_Prestavka(j) + IIf(nastrs1.Fields(2).Value < rs.Fields(27).Value, 1, rs.Fields(27).Value / nastrs1.Fields(2).Value)
                            GoTo pk14
                        End If
                    ElseIf Trim(typodchodovPrestavka(j).popis) = "" Then
                        tsxdni.jednotlive_Prestavka(j) = tsxdni.jednotlive_Prestavka(j) + IIf(nastrs1.Fields(2).Value < rs.Fields(27).Value, 1, rs.Fields(27).Value / nastrs1.Fields(2).Value)
                        GoTo pk14
                    End If
                End If
            Next

            ' Unmatched field 27 hours go to IN_Renamed, using the fractional-day rule.
            If nastrs1.Fields(2).Value < rs.Fields(27).Value Then
                tsxdni.IN_Renamed = tsxdni.IN_Renamed + 1
            Else
                tsxdni.IN_Renamed = tsxdni.IN_Renamed + rs.Fields(27).Value / nastrs1.Fields(2).Value
            End If

        End If

' NL counts only a positive field 28, with no okHW threshold.
pk14:   If rs.Fields(28).Value > 0 Then
            If nastrs1.Fields(2).Value < rs.Fields(28).Value Then
                tsxdni.NL = tsxdni.NL + 1
            Else
                tsxdni.NL = tsxdni.NL + rs.Fields(28).Value / nastrs1.Fields(2).Value
            End If
        End If

        'zistuje pestuje ktora velitena sa pribrata

        If IIf(IsDBNull(rs.Fields(55).Value), 0, rs.Fields(55).Value) >= okHW And p = 0 Then
            ' Only while p is 0 are these counted. The first of fields 55 and 56 to reach okHW
            ' sets p, which blocks the other and the later checks for the rest of the same day.
            ' For example, if field 55 is 8 on the first record, nlpv rises by 1, p becomes 5, and
            ' a field 56 value on a later record of that day is ignored.
            p = 5
            tsxdni.nlpv = tsxdni.nlpv + 1
        End If
        If IIf(IsDBNull(rs.Fields(56).Value), 0, rs.Fields(56).Value) >= okHW And p = 0 Then
            p = 6
            tsxdni.nlnpv = tsxdni.nlnpv + 1
        End If
        ' Fields 57 to 61 count only while p is 0 and do not set p themselves, so several of them
        ' can be counted on one record.
        If IIf(IsDBNull(rs.Fields(57).Value), 0, rs.Fields(57).Value) > 0 And p = 0 Then
            If nastrs1.Fields(2).Value < rs.Fields(57).Value Then
                tsxdni.nlmd = tsxdni.nlmd + 1
            Else
                tsxdni.nlmd = tsxdni.nlmd + rs.Fields(57).Value / nastrs1.Fields(2).Value
            End If
        End If
        If IIf(IsDBNull(rs.Fields(58).Value), 0, rs.Fields(58).Value) > 0 And p = 0 Then
            If nastrs1.Fields(2).Value < rs.Fields(58).Value Then
                tsxdni.rppv = tsxdni.rppv + 1
            Else
                tsxdni.rppv = tsxdni.rppv + (rs.Fields(58).Value / nastrs1.Fields(2).Value)
            End If
        End If
        If IIf(IsDBNull(rs.Fields(59).Value), 0, rs.Fields(59).Value) > 0 And p = 0 Then
            If nastrs1.Fields(2).Value < rs.Fields(59).Value Then
                tsxdni.rpnpv = tsxdni.rpnpv + 1
            Else
                tsxdni.rpnpv = tsxdni.rpnpv + (rs.Fields(59).Value / nastrs1.Fields(2).Value)
            End If
        End If
        If IIf(IsDBNull(rs.Fields(60).Value), 0, rs.Fields(60).Value) > 0 And p = 0 Then
            If nastrs1.Fields(2).Value < rs.Fields(60).Value Then
                tsxdni.zpdpv = tsxdni.zpdpv + 1
            Else
                tsxdni.zpdpv = tsxdni.zpdpv + (rs.Fields(60).Value / nastrs1.Fields(2).Value)
            End If
        End If
        If IIf(IsDBNull(rs.Fields(61).Value), 0, rs.Fields(61).Value) > 0 And p = 0 Then
            If nastrs1.Fields(2).Value < rs.Fields(61).Value Then
                tsxdni.zpdnpv = tsxdni.zpdnpv + 1
            Else
                tsxdni.zpdnpv = tsxdni.zpdnpv + (rs.Fields(61).Value / nastrs1.Fields(2).Value)
            End If
        End If

        ' pn3 and Sum are not gated by p and are checked on every record.
        If IIf(IsDBNull(rs.Fields(62).Value), 0, rs.Fields(62).Value) >= okHW Then tsxdni.pn3 = tsxdni.pn3 + 1
        If rs.Fields(29).Value >= okHW Then

            tsxdni.Sum = tsxdni.Sum + 1
        End If

        'zmena velitena v rsmeny
        If rs.Fields(30).Value >= okHW Then
            ' ulozi aktualny stav
            If p <> 0 Then
                ' A record reaching okHW in field 30 takes over the day. The day counted earlier
                ' under the category recorded in p is taken back, HVRS gets the day, and p becomes
                ' 1 so later records of the day are not counted again. Continuing the example
                ' above, a second record with field 30 at 8 lowers nlpv by 1 and raises HVRS by 1.
                If p = 2 Then tsxdni.NL = tsxdni.NL - 1
                If p = 3 Then
                    tsxdni.SC = tsxdni.SC - 1
                    For j = 1 To typodchodovSC(0).pocet + 1
                        If Not IsDBNull(rs.Fields(65).Value) Then ' ak je vyplnene REPREZENTOVANE
                            If typodchodovSC(j).Reprezentovane = rs.Fields(65).Value Then
                                tsxdni.jednotlive_SC(j) = tsxdni.jednotlive_SC(j) - 1
                            End If
                        ElseIf Trim(typodchodovSC(j).popis) = "" Then
                            tsxdni.SC = tsxdni.SC - 1
                            tsxdni.jednotlive_SC(j) = tsxdni.jednotlive_SC(j) - 1
                        End If
                    Next
                End If
                If p = 4 Then tsxdni.NC = tsxdni.NC - 1
                If p = 5 Then tsxdni.nlpv = tsxdni.nlpv - 1
                If p = 6 Then tsxdni.nlnpv = tsxdni.nlnpv - 1
                If p = 7 Then tsxdni.nlmd = tsxdni.nlmd - 1
                If p = 8 Then tsxdni.rppv = tsxdni.rppv - 1
                If p = 9 Then tsxdni.rpnpv = tsxdni.rpnpv - 1
                If p = 10 Then tsxdni.zpdpv = tsxdni.zpdpv - 1
                If p = 11 Then tsxdni.zpdnpv = tsxdni.zpdnpv - 1
            End If
            ' HVRS is raised for every qualifying record, whether or not an earlier category was
            ' undone.
            tsxdni.HVRS = tsxdni.HVRS + 1  'HVRS je funkcia velitela FHVRS iba uklad
            p = 1
        End If
        'Spracovavanie poznamok v dennom prehl§ade
        mstl = -1
        ' Notes are grouped by trimmed text. The loop leaves mstl at the index of the last
        ' matching name, or at -1 when the name is new.
        If Trim(IIf(IsDBNull(rs.Fields(67).Value), "", rs.Fields(67).Value)) <> "" Then 'ak je vyplnena napoveda

            For stl = 1 To tsxdni.pocet_zak 'tato funckcia loopuje cez pridelene zoznamy
                If Trim(rs.Fields(67).Value) = tsxdni.Zaknaz(stl) Then
                    mstl = stl
                End If
            Next

            If mstl = -1 Then                   'ako to je nov§ napoveda metoda resize

                ' A new note name grows all three arrays to the same size. This keeps one index
                ' valid for tsxdni.Zaknaz, tsxdni.Zakcas and tsxsum.Zakcas.
                tsxdni.pocet_zak = tsxdni.pocet_zak + 1
                mstl = tsxdni.pocet_zak
                ReDim Preserve tsxdni.Zaknaz(tsxdni.pocet_zak)
                ReDim Preserve tsxdni.Zakcas(tsxdni.pocet_zak)
                ReDim Preserve tsxsum.Zakcas(tsxdni.pocet_zak)
                tsxdni.Zaknaz(tsxdni.pocet_zak) = Trim(rs.Fields(67).Value)
            End If

            ' Field 68 adds to the day-side time for the note and field 69 to the sum-side time,
            ' with nulls read as 0.
            tsxdni.Zakcas(mstl) = tsxdni.Zakcas(mstl) + IIf(IsDBNull(rs.Fields(68).Value), 0, rs.Fields(68).Value)
            tsxsum.Zakcas(mstl) = tsxsum.Zakcas(mstl) + IIf(IsDBNull(rs.Fields(69).Value), 0, rs.Fields(69).Value)
        End If
        ' The current date is stored in the static predDen for the next call's day-change test. t
        ' is reused below as a time value.
        t = CDate(DateValue(CStr(rs.Fields(1).Value)))
        predDen = t

        '************************************
        'sucty ' z rs do rsum  prebera a
        tsxsum.smena1 = tsxsum.smena1 + rs.Fields(15).Value
        ' From here on the raw field values are added into tsxsum without any thresholds.
        tsxsum.Smena2 = tsxsum.Smena2 + rs.Fields(16).Value
        tsxsum.Smena3 = tsxsum.Smena3 + rs.Fields(17).Value
        If rs.Fields(18).Value <> 0 Then tsxsum.PS = tsxsum.PS + rs.Fields(18).Value
        tsxsum.RD = tsxsum.RD + rs.Fields(19).Value
        tsxsum.PN = tsxsum.PN + rs.Fields(20).Value
        tsxsum.OCR = tsxsum.OCR + rs.Fields(21).Value
        tsxsum.NV = tsxsum.NV + IIf(IsDBNull(rs.Fields(22).Value), 0, rs.Fields(22).Value)

        ' The same type matching as in the day pass, but adding hours. A blank-description NPV
        ' match adds to both the slot and NVO, while a match on Reprezentovane adds only to the
        ' slot.
        If Not IsDBNull(rs.Fields(23).Value) Then
            If rs.Fields(23).Value > 0 Then
                For j = 1 To typodchodovNPV(0).pocet + 1
                    If Not IsDBNull(rs.Fields(65).Value) Then ' ak je vyplnene REPREZENTOVANE
                        If typodchodovNPV(j).Reprezentovane = rs.Fields(65).Value Then
                            tsxsum.jednotlive_NPV(j) = tsxsum.jednotlive_NPV(j) + rs.Fields(23).Value
                            GoTo pk15
                        End If
                    ElseIf Trim(typodchodovNPV(j).popis) = "" Then
                        tsxsum.jednotlive_NPV(j) = tsxsum.jednotlive_NPV(j) + rs.Fields(23).Value
                        tsxsum.NVO = tsxsum.NVO + rs.Fields(23).Value
                        GoTo pk15
                    End If
                Next

                For j = 1 To typodchodovPrestavka(0).pocet + 1
                    If typodchodovPrestavka(j).pv_Renamed = False Then

                        If Not IsDBNull(rs.Fields(65).Value) Then ' ak je vyplnene REPREZENTOVANE
                            If typodchodovPrestavka(j).Reprezentovane = rs.Fields(65).Value Then   ' SVCONS
                                tsxsum.jednotlive_Prestavka(j) = tsxsum.jednotlive_Prestavka(j) + rs.Fields(23).Value
                                GoTo pk15
                            End If
                        ElseIf Trim(typodchodovPrestavka(j).popis) = "" Then
                            tsxsum.jednotlive_Prestavka(j) = tsxsum.jednotlive_Prestavka(j) + rs.Fields(23).Value
                            GoTo pk15
                        End If
                    End If
                Next
                ' Unmatched field 23 hours go to NVO. Every matched path jumps to pk15 to avoid
                ' adding them twice.
                tsxsum.NVO = tsxsum.NVO + rs.Fields(23).Value
            End If
        End If
        ''
pk15:   tsxsum.NVN = tsxsum.NVN + rs.Fields(24).Value
        ' SC hours are summed regardless of field 30, unlike the SC day count, which requires
        ' field 30 below okHW.
        If rs.Fields(25).Value > 0 Then
            For j = 1 To typodchodovSC(0).pocet + 1
                If Not IsDBNull(rs.Fields(65).Value) Then ' ak je vyplnene REPREZENTOVANE
                    If typodchodovSC(j).Reprezentovane = rs.Fields(65).Value Then
                        tsxsum.jednotlive_SC(j) = tsxsum.jednotlive_SC(j) + rs.Fields(25).Value
                        GoTo pk16
                    End If
                ElseIf Trim(typodchodovSC(j).popis) = "" Then
                    tsxsum.jednotlive_SC(j) = tsxsum.jednotlive_SC(j) + rs.Fields(25).Value
                    tsxsum.SC = tsxsum.SC + rs.Fields(25).Value
                    GoTo pk16
                End If
            Next
            ' Unmatched SC hours go to the general SC total.
            tsxsum.SC = tsxsum.SC + rs.Fields(25).Value
        End If
pk16:   tsxsum.NC = tsxsum.NC + rs.Fields(26).Value
        ' Field 27 hours are checked against PV types, then break types with pv_Renamed True.
        ' Hours that match neither are added to IN_Renamed here.
        If rs.Fields(27).Value > 0 Then
            For j = 1 To typodchodovPV(0).pocet + 1
                If Not IsDBNull(rs.Fields(65).Value) Then ' ak je vyplnene REPREZENTOVANE
                    If typodchodovPV(j).Reprezentovane = rs.Fields(65).Value Then
                        tsxsum.jednotlive_PV(j) = tsxsum.jednotlive_PV(j) + rs.Fields(27).Value
                        GoTo pk17
                    End If
                ElseIf Trim(typodchodovPV(j).popis) = "" Then          'ak nie je reprezentacia tak zapisuje len do pn
                    tsxsum.jednotlive_PV(j) = tsxsum.jednotlive_PV(j) + rs.Fields(27).Value
                    tsxsum.IN_Renamed = tsxsum.IN_Renamed + rs.Fields(27).Value
                    GoTo pk17

                End If
            Next
            For j = 1 To typodchodovPrestavka(0).pocet + 1
                If typodchodovPrestavka(j).pv_Renamed = True Then
                    If Not IsDBNull(rs.Fields(65).Value) Then ' ak je vyplnene REPREZENTOVANE
                        If typodchodovPrestavka(j).Reprezentovane = rs.Fields(65).Value Then  ''svcons
                            tsxsum.jednotlive_Prestavka(j) = tsxsum.jednotlive_Prestavka(j) + rs.Fields(27).Value
                            GoTo pk17
                        End If
                    ElseIf Trim(typodchodovPrestavka(j).popis) = "" Then
                        tsxsum.jednotlive_Prestavka(j) = tsxsum.jednotlive_Prestavka(j) + rs.Fields(27).Value
                        GoTo pk17
                    End If
                End If
            Next

            tsxsum.IN_Renamed = tsxsum.IN_Renamed + rs.Fields(27).Value
        End If
pk17:   tsxsum.NL = tsxsum.NL + rs.Fields(28).Value

        ' Nullable hour fields are read as 0, so a missing value leaves each sum unchanged.
        tsxsum.nlpv = tsxsum.nlpv + IIf(IsDBNull(rs.Fields(55).Value), 0, rs.Fields(55).Value)
        tsxsum.nlnpv = tsxsum.nlnpv + IIf(IsDBNull(rs.Fields(56).Value), 0, rs.Fields(56).Value)
        tsxsum.nlmd = tsxsum.nlmd + IIf(IsDBNull(rs.Fields(57).Value), 0, rs.Fields(57).Value)
        tsxsum.rppv = tsxsum.rppv + IIf(IsDBNull(rs.Fields(58).Value), 0, rs.Fields(58).Value)
        tsxsum.rpnpv = tsxsum.rpnpv + IIf(IsDBNull(rs.Fields(59).Value), 0, rs.Fields(59).Value)
        tsxsum.zpdpv = tsxsum.zpdpv + IIf(IsDBNull(rs.Fields(60).Value), 0, rs.Fields(60).Value)
        tsxsum.zpdnpv = tsxsum.zpdnpv + IIf(IsDBNull(rs.Fields(61).Value), 0, rs.Fields(61).Value)
        tsxsum.pn3 = tsxsum.pn3 + IIf(IsDBNull(rs.Fields(62).Value), 0, rs.Fields(62).Value)
        tsxsum.Sum = tsxsum.Sum + rs.Fields(29).Value

        ' HVRS hours are summed here even though the HVRS day count above depends on okHW.
        tsxsum.HVRS = tsxsum.HVRS + rs.Fields(30).Value

        tsxsum.PPO = tsxsum.PPO + rs.Fields(33).Value
        tsxsum.PNO = tsxsum.PNO + rs.Fields(34).Value
        tsxsum.PNA = tsxsum.PNA + rs.Fields(35).Value
        tsxsum.PSO = tsxsum.PSO + rs.Fields(36).Value
        tsxsum.PNE = tsxsum.PNE + rs.Fields(37).Value
        tsxsum.PSV = tsxsum.PSV + rs.Fields(38).Value
        tsxsum.prddpp = tsxsum.prddpp + IIf(IsDBNull(rs.Fields(45).Value), 0, rs.Fields(45).Value)

        tsxsum.MD = tsxsum.MD + IIf(IsDBNull(rs.Fields(46).Value), 0, rs.Fields(46).Value)
        tsxsum.pohotovost = tsxsum.pohotovost + IIf(IsDBNull(rs.Fields(47).Value), 0, rs.Fields(47).Value)

        tsxsum.Pohotovostdoma = tsxsum.Pohotovostdoma + IIf(IsDBNull(rs.Fields(66).Value), 0, rs.Fields(66).Value)
        tsxsum.PN2 = tsxsum.PN2 + IIf(IsDBNull(rs.Fields(48).Value), 0, rs.Fields(48).Value)


        '************************************************************** Rieši prácu cez víkend
        If Weekday(DateAdd(DateInterval.Day, -1, rs.Fields(13).Value)) = vbFriday Or Weekday(DateAdd(DateInterval.Day, -1, rs.Fields(13).Value)) = vbSaturday Then
            ' The previous day being Friday or Saturday means field 13 falls on Saturday or
            ' Sunday. For example, a Sunday gives a Saturday, so fields 20, 62 and 48 are added to
            ' hod_cez_sob.
            hod_cez_sob = hod_cez_sob + rs.Fields(20).Value + IIf(IsDBNull(rs.Fields(62).Value), 0, rs.Fields(62).Value) + IIf(IsDBNull(rs.Fields(48).Value), 0, rs.Fields(48).Value)
        End If

        '*********RIEŠÍ PRÁCU CEZ SOBOTU A SVIATOK *************
        If Not (Weekday(DateAdd(DateInterval.Day, -1, rs.Fields(13).Value)) = vbFriday) And Not (Weekday(DateAdd(DateInterval.Day, -1, rs.Fields(13).Value)) = vbSaturday) And zisti_ci_je_sviatok(rs.Fields(13).Value) _
        And Not nastrs1.Fields(67).Value Then
            ' Holiday hours are added only for dates that are not Saturday or Sunday, so a weekend
            ' holiday is never counted twice. The setting in nastrs1 field 67 turns this holiday
            ' addition off when true.
            hod_cez_sob = hod_cez_sob + rs.Fields(20).Value + IIf(IsDBNull(rs.Fields(62).Value), 0, rs.Fields(62).Value) + IIf(IsDBNull(rs.Fields(48).Value), 0, rs.Fields(48).Value)
        End If

        '**************************************************************

        tsxsum.prncpo = tsxsum.prncpo + IIf(IsDBNull(rs.Fields(49).Value), 0, rs.Fields(49).Value)
        tsxsum.prncno = tsxsum.prncno + IIf(IsDBNull(rs.Fields(50).Value), 0, rs.Fields(50).Value)
        tsxsum.prncso = tsxsum.prncso + IIf(IsDBNull(rs.Fields(51).Value), 0, rs.Fields(51).Value)
        tsxsum.prncne = tsxsum.prncne + IIf(IsDBNull(rs.Fields(52).Value), 0, rs.Fields(52).Value)
        tsxsum.prncsv = tsxsum.prncsv + IIf(IsDBNull(rs.Fields(53).Value), 0, rs.Fields(53).Value)
        tsxsum.prncddpp = tsxsum.prncddpp + IIf(IsDBNull(rs.Fields(54).Value), 0, rs.Fields(54).Value)

        ' Field 72 hours: a type match adds only to the slot, a blank-description match adds to
        ' both the slot and pracovne, and no match adds only to pracovne.
        If (IIf(IsDBNull(rs.Fields(72).Value), 0, rs.Fields(72).Value) > 0) Then
            For j = 1 To typodchodovPracovne(0).pocet + 1
                If Not IsDBNull(rs.Fields(65).Value) Then ' ak je vyplnene REPREZENTOVANE
                    If typodchodovPracovne(j).Reprezentovane = rs.Fields(65).Value Then
                        tsxsum.jednotlive_Pracovne(j) = tsxsum.jednotlive_Pracovne(j) + rs.Fields(72).Value
                        GoTo pk18
                    End If
                ElseIf Trim(typodchodovPracovne(j).popis) = "" Then
                    tsxsum.jednotlive_Pracovne(j) = tsxsum.jednotlive_Pracovne(j) + rs.Fields(72).Value
                    tsxsum.pracovne = tsxsum.pracovne + rs.Fields(72).Value
                    GoTo pk18

                End If
            Next
            tsxsum.pracovne = tsxsum.pracovne + rs.Fields(72).Value
        End If
' A non-zero field 42 is spread back from the start time. ik from field 11 selects the start
' setting at nastrs1 field 7+ik and the end setting at field 10+ik, and both are joined to the
' date in field 8.
pk18:   If rs.Fields(42).Value <> 0 Then
            fbt = rs.Fields(42).Value
            ik = rs.Fields(11).Value
            u = FormatDateTime(rs.Fields(8).Value, DateFormat.LongDate) & " " & nastrs1.Fields(7 + ik).Value
            v = FormatDateTime(rs.Fields(8).Value, DateFormat.LongDate) & " " & nastrs1.Fields(10 + ik).Value

            ' A start time at or after the end time means the interval crosses midnight, so the
            ' end moves to the next day.
            If TimeValue(CStr(nastrs1.Fields(7 + ik).Value)) >= TimeValue(CStr(nastrs1.Fields(10 + ik).Value)) Then v = DateAdd(DateInterval.Day, 1, CDate(v))

            t = CDate(rs.Fields(9).Value) 'odcasu
            'do rscas

            o = CDate(rs.Fields(8).Value)
            ' nr is the whole number of hours from the field 9 time to the interval end, and it
            ' bounds how much of fbt fits before the end.
            nr = CInt(DateDiff1(DateInterval.Hour, t, CDate(v)))
            ' If fbt fits, t moves back by fbt hours. Otherwise t is capped at the end and only
            ' the excess is kept: with fbt 7 and nr 5, fbt becomes 2, and o becomes the field 8
            ' date plus 2 hours.
            If fbt <= nr Then
                t = DateAdd(DateInterval.Hour, -fbt, t)
                fbt = 0
            Else
                If t > v Then t = CDate(v)
                fbt = fbt - nr
            End If
            If fbt <> 0 Then o = DateAdd(DateInterval.Hour, fbt, o)
        End If


        ''Vynuluje predch. den
        tsxpre.smena1 = 0
        ' The carry-forward counters are cleared on every call, so only the values accumulated
        ' below survive from one record to the next.
        tsxpre.Smena2 = 0
        tsxpre.Smena3 = 0
        tsxpre.PS = 0
        tsxpre.RD = 0
        tsxpre.PN = 0
        tsxpre.OCR = 0
        tsxpre.NV = 0  'narobky NV
        tsxpre.NVO = 0  'narobky NVO
        tsxpre.NVN = 0  'narobky NVN
        tsxpre.SC = 0  'narobky SC
        tsxpre.MD = 0
        tsxpre.pohotovost = 0
        tsxpre.PN2 = 0
        ' NC and Sum keep accumulating across calls, each reduced by the field 42 amount of the
        ' record.
        tsxpre.NC = tsxpre.NC + rs.Fields(26).Value - rs.Fields(42).Value
        tsxpre.IN_Renamed = 0
        tsxpre.NL = 0
        tsxpre.nlnpv = 0
        tsxpre.nlpv = 0
        tsxpre.nlmd = 0
        tsxpre.rppv = 0
        tsxpre.rpnpv = 0
        tsxpre.zpdnpv = 0
        tsxpre.zpdpv = 0
        tsxpre.pn3 = 0
        tsxpre.Sum = tsxpre.Sum + rs.Fields(29).Value - rs.Fields(42).Value

        tsxpre.HVRS = 0
        ' fbt is reloaded with field 42 and consumed in a fixed order: field 35, then fields 49 to
        ' 54. Each field contributes only what is left after fbt, and fbt drops by what the field
        ' absorbed.
        fbt = rs.Fields(42).Value
        ' For example, with field 42 at 5 and field 35 at 3, PNA gets 0 and fbt drops to 2. If
        ' field 49 is then 4, prncpo gets 2 and fbt reaches 0, so fields 50 to 54 are carried in
        ' full.
        tsxpre.PNA = tsxpre.PNA + IIf((rs.Fields(35).Value) >= fbt, rs.Fields(35).Value - fbt, 0)
        If (rs.Fields(35).Value) >= fbt Then fbt = 0 Else fbt = fbt - rs.Fields(35).Value
        ' PSV, PNO, PSO, PNE, PPO and prddpp are carried in full and take no part in the field 42
        ' deduction.
        tsxpre.PSV = tsxpre.PSV + rs.Fields(38).Value

        tsxpre.PNO = tsxpre.PNO + rs.Fields(34).Value
        tsxpre.PSO = tsxpre.PSO + rs.Fields(36).Value
        tsxpre.PNE = tsxpre.PNE + rs.Fields(37).Value
        tsxpre.PPO = tsxpre.PPO + rs.Fields(33).Value

        tsxpre.prddpp = tsxpre.prddpp + IIf(IsDBNull(rs.Fields(45).Value), 0, rs.Fields(45).Value)

        ' Null values count as 0 here, both for the amount carried and for how much of fbt they
        ' absorb.
        tsxpre.prncpo = tsxpre.prncpo + IIf((IIf(IsDBNull(rs.Fields(49).Value), 0, rs.Fields(49).Value) >= fbt), (IIf(IsDBNull(rs.Fields(49).Value), 0, rs.Fields(49).Value) - fbt), (0))
        If (IIf(IsDBNull(rs.Fields(49).Value), 0, rs.Fields(49).Value) >= fbt) Then fbt = 0 Else fbt = fbt - IIf(IsDBNull(rs.Fields(49).Value), 0, rs.Fields(49).Value)
        ''
        tsxpre.prncno = tsxpre.prncno + IIf((IIf(IsDBNull(rs.Fields(50).Value), 0, rs.Fields(50).Value) >= fbt), (IIf(IsDBNull(rs.Fields(50).Value), 0, rs.Fields(50).Value) - fbt), (0))
        If (IIf(IsDBNull(rs.Fields(50).Value), 0, rs.Fields(50).Value) >= fbt) Then fbt = 0 Else fbt = fbt - IIf(IsDBNull(rs.Fields(50).Value), 0, rs.Fields(50).Value)
        ''
        tsxpre.prncso = tsxpre.prncso + IIf((IIf(IsDBNull(rs.Fields(51).Value), 0, rs.Fields(51).Value) >= fbt), (IIf(IsDBNull(rs.Fields(51).Value), 0, rs.Fields(51).Value) - fbt), (0))
        If (IIf(IsDBNull(rs.Fields(51).Value), 0, rs.Fields(51).Value) >= fbt) Then fbt = 0 Else fbt = fbt - IIf(IsDBNull(rs.Fields(51).Value), 0, rs.Fields(51).Value)
        ''
        tsxpre.prncne = tsxpre.prncne + IIf((IIf(IsDBNull(rs.Fields(52).Value), 0, rs.Fields(52).Value) >= fbt), (IIf(IsDBNull(rs.Fields(52).Value), 0, rs.Fields(52).Value) - fbt), (0))
        If (IIf(IsDBNull(rs.Fields(52).Value), 0, rs.Fields(52).Value) >= fbt) Then fbt = 0 Else fbt = fbt - IIf(IsDBNull(rs.Fields(52).Value), 0, rs.Fields(52).Value)
        ''
        tsxpre.prncsv = tsxpre.prncsv + IIf((IIf(IsDBNull(rs.Fields(53).Value), 0, rs.Fields(53).Value) >= fbt), (IIf(IsDBNull(rs.Fields(53).Value), 0, rs.Fields(53).Value) - fbt), (0))
        If (IIf(IsDBNull(rs.Fields(53).Value), 0, rs.Fields(53).Value) >= fbt) Then fbt = 0 Else fbt = fbt - IIf(IsDBNull(rs.Fields(53).Value), 0, rs.Fields(53).Value)
        ''
        tsxpre.prncddpp = tsxpre.prncddpp + IIf((IIf(IsDBNull(rs.Fields(54).Value), 0, rs.Fields(54).Value) >= fbt), (IIf(IsDBNull(rs.Fields(54).Value), 0, rs.Fields(54).Value) - fbt), (0))
        ' After this last step, fbt holds any part of field 42 that fields 35 and 49 to 54 could
        ' not absorb. It is not stored anywhere.
        If (IIf(IsDBNull(rs.Fields(54).Value), 0, rs.Fields(54).Value) >= fbt) Then fbt = 0 Else fbt = fbt - IIf(IsDBNull(rs.Fields(54).Value), 0, rs.Fields(54).Value)
    End Sub

End Module
