' Prepares the shared record list before a week is written: each record is copied through a local
' buffer and back with its shift cleared and its raw arrival and departure saved. Then the first
' arrival and last departure are trimmed by minute values from the recordset, and zapis_tyzden1 is
' called.
Partial Module module_tyzden
    Sub zapis_tyzden(ByRef nastrs As DAO.Recordset)
        Dim a As Integer, b As Integer
        Dim pzaznamy(100) As Tzaznam
        For a = 0 To 100
            pzaznamy(a) = New Tzaznam
        Next
        For a = 0 To pocet_zaznamov
            pzaznamy(a).co = zaznamy(a).co
            pzaznamy(a).odchod = zaznamy(a).odchod
            pzaznamy(a).prichod = zaznamy(a).prichod
            pzaznamy(a).smena = zaznamy(a).smena
            pzaznamy(a).typ_odchodu = zaznamy(a).typ_odchodu
            pzaznamy(a).typ_odchodu1 = zaznamy(a).typ_odchodu1
            pzaznamy(a).vp100 = zaznamy(a).vp100

        Next
        b = pocet_zaznamov
        ' The count restarts at -1 and rises once per copied record, ending at its old value; an
        ' empty list stays -1, and the adjustment and write are skipped.
        pocet_zaznamov = -1
        For a = 0 To b

            pocet_zaznamov = pocet_zaznamov + 1
            With zaznamy(pocet_zaznamov)
                .co = pzaznamy(a).co
                .odchod = pzaznamy(a).odchod
                .prichod = pzaznamy(a).prichod
                .smena = 0
                .typ_odchodu = pzaznamy(a).typ_odchodu
                .typ_odchodu1 = pzaznamy(a).typ_odchodu1
                .vp100 = pzaznamy(a).vp100
                ' These saved times hold the values from before the minute adjustments below.
                .zapis_odchod = .odchod
                .zapis_prichod = .prichod
            End With
        Next
        If pocet_zaznamov <> -1 Then
            ' A non-numeric field counts as 0; with 15 in field 106, an arrival of 7:00 becomes
            ' 7:15.
            zaznamy(0).prichod = DateAdd(DateInterval.Minute, CDbl(IIf(IsNumeric(nastrs.Fields(106).Value), Val(nastrs.Fields(106).Value), 0)), zaznamy(0).prichod)
            ' The sign is negated, so 10 in field 107 moves a 15:00 departure back to 14:50.
            zaznamy(pocet_zaznamov).odchod = DateAdd(DateInterval.Minute, CDbl(-IIf(IsNumeric(nastrs.Fields(107).Value), Val(nastrs.Fields(107).Value), 0)), zaznamy(pocet_zaznamov).odchod)

            zapis_tyzden1(nastrs)

        End If


    End Sub

End Module
