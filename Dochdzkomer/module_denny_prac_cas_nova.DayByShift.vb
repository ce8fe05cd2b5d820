' Splits the day's shared records by shift and processes each shift separately. The shared zaznamy
' list is first copied into a local array. Then, for shifts 0 to 2, zaznamy is refilled with just
' that shift's records, the first arrival and last departure are shifted by minute values from the
' recordset, and zapis_den1 is called.
Option Strict Off
Option Explicit On
Partial Module module_denny_prac_cas_nova
    Sub zapis_den(ByRef nastrs As DAO.Recordset)
        Dim x As Integer
        Dim smena As Integer
        Dim maxpoc_zazn As Integer
        Dim zap As Tzaznam()
        ReDim zap(100)
        For x = 0 To 100
            zap(x) = New Tzaznam
        Next
        x = 0
        ' Snapshot first, because the per-shift pass below overwrites zaznamy in place and would
        ' otherwise read entries it has already replaced.
        For x = 0 To pocet_zaznamov
            zap(x).co = zaznamy(x).co
            zap(x).odchod = zaznamy(x).odchod
            zap(x).prichod = zaznamy(x).prichod
            zap(x).smena = zaznamy(x).smena
            zap(x).typ_odchodu = zaznamy(x).typ_odchodu
            zap(x).typ_odchodu1 = zaznamy(x).typ_odchodu1
            zap(x).vp100 = zaznamy(x).vp100
            zap(x).pohotovost = zaznamy(x).pohotovost
            zap(x).zakazka = zaznamy(x).zakazka
        Next

        ' pocet_zaznamov is reused below as the per-shift upper index starting at -1, so the
        ' original bound is kept here.
        maxpoc_zazn = pocet_zaznamov
        For smena = 0 To 2
            pocet_zaznamov = -1

            For x = 0 To maxpoc_zazn
                ' Matching records keep their original order and are packed from index 0.
                If zap(x).smena = smena Then
                    pocet_zaznamov = pocet_zaznamov + 1
                    With zaznamy(pocet_zaznamov)
                        .co = zap(x).co
                        .odchod = zap(x).odchod
                        .prichod = zap(x).prichod
                        .smena = zap(x).smena
                        .typ_odchodu = zap(x).typ_odchodu
                        .typ_odchodu1 = zap(x).typ_odchodu1
                        .vp100 = zap(x).vp100
                        ' The zapis fields take the times before the minute adjustments below.
                        .zapis_odchod = zap(x).odchod
                        .zapis_prichod = zap(x).prichod
                        .pohotovost = zap(x).pohotovost
                        .zakazka = zap(x).zakazka
                    End With
                End If
            Next

            ' A shift with no records is skipped entirely, including the call to zapis_den1.
            If pocet_zaznamov <> -1 Then

                ' A non-numeric field counts as 0 minutes; for example, field 106 = "15" moves the
                ' first arrival from 06:00 to 06:15, and field 107 = "10" moves the last departure
                ' from 14:00 to 13:50.
                zaznamy(0).prichod = DateAdd(Microsoft.VisualBasic.DateInterval.Minute, _
                                              IIf(IsNumeric(nastrs.Fields(106).Value), Val(nastrs.Fields(106).Value), 0), _
                                                  zaznamy(0).prichod)

                zaznamy(pocet_zaznamov).odchod = DateAdd(Microsoft.VisualBasic.DateInterval.Minute, _
                                              -IIf(IsNumeric(nastrs.Fields(107).Value), Val(nastrs.Fields(107).Value), 0), _
                                                  zaznamy(pocet_zaznamov).odchod)
                ' Called with zaznamy and pocet_zaznamov holding only the current shift's records.
                zapis_den1(nastrs)

            End If
        Next
    End Sub
End Module
