Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Public Class frmNewPec
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the grid with the day's Peciatky rows in rs, one row each, in the columns the main
    ''' grid uses (1 times, 3 reason of leaving, 4 shift, 5/6 hours, 7/8 other kind and its hours,
    ''' 9 - NV, 10 corrections, 11-13 orders), and keeps their PecCounter values for savedata1.
    ''' </summary>
    Private Sub ShowDen(ByRef rs As DAO.Recordset)
        Dim r As Short
        Dim smena As Short
        Dim spectyp As Short
        zmenilcas = False
        With dbgDoch
            .Clear()
            .Cols = 11 + IIf(zobrazene_zakazky, 3, 0)
            .Rows = 1
            ReDim riadky_showden(0)
            r = 1
            Do While Not rs.EOF
                .Rows = r + 1
                ReDim Preserve riadky_showden(r)
                riadky_showden(r) = rs.Fields("PecCounter").Value
                smena = rs.Fields(4).Value
                spectyp = IIf(IsDBNull(rs.Fields(63).Value), 0, rs.Fields(63).Value)
                ' Rows with times: stamps (shift 1-3) and the kinds with times (SpecTYP 1, 3-5).
                If spectyp <> 2 And (smena <= 3 Or spectyp = 1 Or spectyp >= 3) Then
                    .set_TextArray(r * .Cols + 1, VB6.Format(rs.Fields(1).Value, "hh:nn") & IIf(rs.Fields(3).Value <> 2, "  -  " & VB6.Format(rs.Fields(2).Value, "hh:nn"), ""))
                    .set_TextArray(r * .Cols + 3, GetOdchodType(rs.Fields(5).Value, IIf(IsDBNull(rs.Fields(57).Value), 0, rs.Fields(57).Value)))
                End If
                If smena <= 3 Then
                    .set_TextArray(r * .Cols + 4, GetSmena(smena))
                    If rs.Fields(3).Value > 0 Then
                        .set_TextArray(r * .Cols + 5, preved_hod(CStr(rs.Fields(23).Value)))
                        .set_TextArray(r * .Cols + 6, preved_hod(CStr(rs.Fields(22).Value)))
                    End If
                ElseIf spectyp <> 2 Then
                    .set_TextArray(r * .Cols + 7, GetSmena(smena, IIf(IsDBNull(rs.Fields(58).Value), 0, rs.Fields(58).Value)))
                    .set_TextArray(r * .Cols + 8, preved_hod(CStr(IIf(IsDBNull(rs.Fields(smena + 7).Value), 0, rs.Fields(smena + 7).Value))))
                    If rs.Fields(35).Value <> 0 Then .set_TextArray(r * .Cols + 9, preved_hod(CStr(rs.Fields(35).Value)))
                End If
                .set_TextArray(r * .Cols + 10, CStr(IIf(IsDBNull(rs.Fields(56).Value), "", rs.Fields(56).Value)))
                If zobrazene_zakazky Then
                    .set_TextArray(r * .Cols + 11, CStr(IIf(IsDBNull(rs.Fields(60).Value), "", rs.Fields(60).Value)))
                    .set_TextArray(r * .Cols + 12, CStr(IIf(IsDBNull(rs.Fields(61).Value), "", rs.Fields(61).Value)))
                    .set_TextArray(r * .Cols + 13, CStr(IIf(IsDBNull(rs.Fields(62).Value), "", rs.Fields(62).Value)))
                End If
                rs.MoveNext()
                r = r + 1
            Loop
            ' One more than the number of rows, as savedata1 expects.
            kolko_riadky_showden = r
        End With
    End Sub
End Class
