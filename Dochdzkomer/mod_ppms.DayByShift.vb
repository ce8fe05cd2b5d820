' Prepares one day's attendance records in the shared zaznamy array and passes them to
' zapis_den_ppms1. Raw times are copied into the zapis fields, then the first arrival moves later
' by the minutes in recordset field 106 and the last departure moves earlier by field 107.
' zapis_den_ppms does this separately for each shift value 0 to 2, rebuilding zaznamy and
' pocet_zaznamov for each shift.
Imports Dochádzkomer.mod_tlac
Imports Dochádzkomer.module_denny_prac_cas_nova
Partial Module mod_ppms

    Public Sub zapis_den_ppms(ByRef nastrs As DAO.Recordset)

        Dim i1, cin, iin, br, br1, x As Integer

        Dim smerax As Integer


        cin = 0
        iin = 0
        i1 = 0
        Dim tzaznamch(100) As Tzaznam
        For i1 = 0 To 100
            tzaznamch(i1) = New Tzaznam
        Next i1


        ' Snapshot of the day, needed because the shift loop below overwrites zaznamy from index
        ' 0; the buffer holds indices 0 to 100.
        For i1 = 0 To pocet_zaznamov
            tzaznamch(i1).co = zaznamy(i1).co
            tzaznamch(i1).odchod = zaznamy(i1).odchod
            tzaznamch(i1).prichod = zaznamy(i1).prichod
            tzaznamch(i1).smena = zaznamy(i1).smena
            tzaznamch(i1).typ_odchodu = zaznamy(i1).typ_odchodu
            tzaznamch(i1).typ_odchodu1 = zaznamy(i1).typ_odchodu1

            tzaznamch(i1).vp100 = zaznamy(i1).vp100


        Next i1

        iin = pocet_zaznamov
        ' Records whose smena is outside 0 to 2 are never rewritten or passed on.
        For smerax = 0 To 2

            pocet_zaznamov = -1
            cin = 0

            For i1 = 0 To iin
                If tzaznamch(i1).smena = smerax Then
                    pocet_zaznamov = pocet_zaznamov + 1
                    With zaznamy(pocet_zaznamov)

                        .co = tzaznamch(i1).co
                        .odchod = tzaznamch(i1).odchod
                        .prichod = tzaznamch(i1).prichod
                        ' The zapis fields keep the unadjusted times; only prichod and odchod get
                        ' the field 106/107 margins.
                        .zapis_odchod = tzaznamch(i1).odchod
                        .zapis_prichod = tzaznamch(i1).prichod

                        .smena = tzaznamch(i1).smena
                        .typ_odchodu = tzaznamch(i1).typ_odchodu
                        .typ_odchodu1 = tzaznamch(i1).typ_odchodu1

                        .vp100 = tzaznamch(i1).vp100

                    End With
                End If
            Next i1



            ' A shift with no records is skipped, so zapis_den_ppms1 is not called for it.
            If pocet_zaznamov <> -1 Then

                If nastrs.Fields("pindex").Value = 147 Then Debug.Print("aaa")
                ' Non-numeric values count as 0. Example: field 106 = 15 and field 107 = 10 turn a
                ' 07:00 to 15:30 span into 07:15 to 15:20.
                zaznamy(0).prichod = DateAdd(DateInterval.Minute, IIf(IsNumeric(nastrs.Fields(106).Value), Val(nastrs.Fields(106).Value), 0), zaznamy(0).prichod)
                zaznamy(pocet_zaznamov).odchod = DateAdd(DateInterval.Minute, -IIf(IsNumeric(nastrs.Fields(107).Value), Val(nastrs.Fields(107).Value), 0), zaznamy(pocet_zaznamov).odchod)
                zapis_den_ppms1(nastrs)
            End If
        Next smerax

    End Sub


    ''' <summary>
    ''' Month without shifts: the whole day is one group, written as one shift of zapis_den_ppms.
    ''' </summary>
    Public Sub zapis_den_ppm(ByRef nastrs As DAO.Recordset)
        Dim i1 As Integer
        ' An empty day writes nothing.
        If pocet_zaznamov = -1 Then Exit Sub
        For i1 = 0 To pocet_zaznamov
            zaznamy(i1).zapis_odchod = zaznamy(i1).odchod
            zaznamy(i1).zapis_prichod = zaznamy(i1).prichod
        Next i1
        zaznamy(0).prichod = DateAdd(DateInterval.Minute, IIf(IsNumeric(nastrs.Fields(106).Value), Val(nastrs.Fields(106).Value), 0), zaznamy(0).prichod)
        zaznamy(pocet_zaznamov).odchod = DateAdd(DateInterval.Minute, -IIf(IsNumeric(nastrs.Fields(107).Value), Val(nastrs.Fields(107).Value), 0), zaznamy(pocet_zaznamov).odchod)
        zapis_den_ppms1(nastrs)
    End Sub
End Module
