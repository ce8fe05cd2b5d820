Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Frmexport
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Writes the period summary one row per zapis1 call. The total row is always written, even
    ''' when it is zero. Every other category appears only when non-zero. Values use the "0.0 h"
    ''' pattern, so 8 comes out with one decimal as 8.0.
    ''' </summary>
    Public Sub ShowSumar1()

        ' Without dopam the whole summary comes from ShowSumar1a instead, and nothing below runs.
        If Not dopam Then Call ShowSumar1a() : Exit Sub



        ' Labels come from tabsum by fixed index. The highest index used is 44, so tabsum needs at
        ' least 45 entries.
        co(0) = tabsum(0)
        ' This path puts only the label and the hours into co. It adds no pamkody code and no
        ' tsxdni1 day count, which sets these rows apart from the ones ShowSumar1a passes to
        ' sprav.
        co(1) = VB6.Format(TSxSum1.Sum, "0.0 h")
        ' co(2) gets the tsxpre1 total only when it differs from the current one. With 160 now and
        ' 168 earlier, the third cell shows 168.0. Equal totals leave co(2) unassigned by this
        ' line.
        If TSxSum1.Sum <> tsxpre1.Sum Then co(2) = VB6.Format(tsxpre1.Sum, "0.0 h")
        Call zapis1()
        ' co(2) is cleared after the total. The category rows that follow set only co(0) and
        ' co(1), so they all write an empty third cell until the group after the heading.
        co(2) = ""

        ' Every block writes both co(0) and co(1) before its zapis1 call. Skipping a zero field
        ' therefore cannot carry that field's label or hours into the next written row.
        If TSxSum1.HVRS <> 0 Then
            co(0) = tabsum(1)
            co(1) = VB6.Format(TSxSum1.HVRS, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.smena1 <> 0 Then
            co(0) = tabsum(2)
            co(1) = VB6.Format(TSxSum1.smena1, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.Smena2 <> 0 Then
            co(0) = tabsum(3)
            co(1) = VB6.Format(TSxSum1.Smena2, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.Smena3 <> 0 Then
            co(0) = tabsum(4)
            co(1) = VB6.Format(TSxSum1.Smena3, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.PS <> 0 Then
            co(0) = tabsum(5)
            co(1) = VB6.Format(TSxSum1.PS, "0.0 h")
            Call zapis1()
        End If


        ' RD, PN and OCR follow PS in the same order as in ShowSumar1a, so any reordering here has
        ' to be repeated there to keep the two summaries aligned.
        If TSxSum1.RD <> 0 Then
            co(0) = tabsum(6)
            co(1) = VB6.Format(TSxSum1.RD, "0.0 h")
            Call zapis1()
        End If
        If TSxSum1.PN <> 0 Then
            co(0) = tabsum(7)
            co(1) = VB6.Format(TSxSum1.PN, "0.0 h")
            Call zapis1()
        End If
        If TSxSum1.OCR <> 0 Then
            co(0) = tabsum(8)
            co(1) = VB6.Format(TSxSum1.OCR, "0.0 h")
            Call zapis1()
        End If
        ' From here the tabsum indices no longer rise (24, 25, 44, 26, 40...). The output order
        ' follows this code, not the label table, so moving a block moves its row.
        If TSxSum1.MD <> 0 Then
            co(0) = tabsum(24)
            co(1) = VB6.Format(TSxSum1.MD, "0.0 h")
            Call zapis1()
        End If
        If TSxSum1.pohotovost <> 0 Then
            co(0) = tabsum(25)
            co(1) = VB6.Format(TSxSum1.pohotovost, "0.0 h")
            Call zapis1()
        End If
        If TSxSum1.Pohotovostdoma <> 0 Then
            co(0) = tabsum(44)
            co(1) = VB6.Format(TSxSum1.Pohotovostdoma, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.PN2 <> 0 Then
            co(0) = tabsum(26)
            co(1) = VB6.Format(TSxSum1.PN2, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.pn3 <> 0 Then
            co(0) = tabsum(40)
            co(1) = VB6.Format(TSxSum1.pn3, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.NV <> 0 Then
            co(0) = tabsum(9)
            co(1) = VB6.Format(TSxSum1.NV, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.NVO <> 0 Then
            co(0) = tabsum(10)
            co(1) = VB6.Format(TSxSum1.NVO, "0.0 h")
            Call zapis1()
        End If
        If TSxSum1.NVN <> 0 Then
            co(0) = tabsum(11)
            co(1) = VB6.Format(TSxSum1.NVN, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.SC <> 0 Then
            co(0) = tabsum(12)
            co(1) = VB6.Format(TSxSum1.SC, "0.0 h")
            Call zapis1()
        End If

        ' PNA is written here and again under the heading further down, with a different label
        ' each time.
        If TSxSum1.PNA <> 0 Then
            co(0) = tabsum(13)
            co(1) = VB6.Format(TSxSum1.PNA, "0.0 h")
            Call zapis1()
        End If
        If TSxSum1.IN_Renamed <> 0 Then
            co(0) = tabsum(14)
            co(1) = VB6.Format(TSxSum1.IN_Renamed, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.NL <> 0 Then
            co(0) = tabsum(15)
            co(1) = VB6.Format(TSxSum1.NL, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.nlpv <> 0 Then
            co(0) = tabsum(33)
            co(1) = VB6.Format(TSxSum1.nlpv, "0.0 h")
            Call zapis1()
        End If
        If TSxSum1.nlnpv <> 0 Then
            co(0) = tabsum(34)
            co(1) = VB6.Format(TSxSum1.nlnpv, "0.0 h")
            Call zapis1()
        End If
        If TSxSum1.nlmd <> 0 Then
            co(0) = tabsum(35)
            co(1) = VB6.Format(TSxSum1.nlmd, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.rppv <> 0 Then
            co(0) = tabsum(36)
            co(1) = VB6.Format(TSxSum1.rppv, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.rpnpv <> 0 Then
            co(0) = tabsum(37)
            co(1) = VB6.Format(TSxSum1.rpnpv, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.zpdpv <> 0 Then
            co(0) = tabsum(38)
            co(1) = VB6.Format(TSxSum1.zpdpv, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.zpdnpv <> 0 Then
            co(0) = tabsum(39)
            co(1) = VB6.Format(TSxSum1.zpdnpv, "0.0 h")
            Call zapis1()
        End If


        ' The heading is written only when at least one of these six fields is non-zero, so an
        ' all-zero group produces no empty heading.
        If TSxSum1.PNA <> 0 Or TSxSum1.PSO <> 0 Or TSxSum1.PNE <> 0 Or _
          TSxSum1.PSV <> 0 Or TSxSum1.PPO <> 0 Or TSxSum1.PNO <> 0 Then
            ' co(0) is assigned twice in a row, and only the tabsum(16) label reaches zapis1.
            co(0) = ""
            co(0) = tabsum(16)
            ' Both value cells are blanked so the heading row carries no hours from the row before
            ' it.
            co(1) = ""
            co(2) = ""
            Call zapis1()
        End If


        ' From here each row fills co(2) only when the earlier-period value differs from the
        ' current one.
        If TSxSum1.PNA <> 0 Then
            ' PNA's second row uses tabsum(17). Unlike its first row, it can fill the third cell
            ' with the earlier-period value.
            co(0) = tabsum(17)
            co(1) = VB6.Format(TSxSum1.PNA, "0.0 h")
            If TSxSum1.PNA <> tsxpre1.PNA Then co(2) = VB6.Format(tsxpre1.PNA, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.prncpo <> 0 Then
            co(0) = tabsum(27)
            co(1) = VB6.Format(TSxSum1.prncpo, "0.0 h")
            If TSxSum1.prncpo <> tsxpre1.prncpo Then co(2) = VB6.Format(tsxpre1.prncpo, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.prncno <> 0 Then
            co(0) = tabsum(28)
            co(1) = VB6.Format(TSxSum1.prncno, "0.0 h")
            If TSxSum1.prncno <> tsxpre1.prncno Then co(2) = VB6.Format(tsxpre1.prncno, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.prncso <> 0 Then
            co(0) = tabsum(29)
            co(1) = VB6.Format(TSxSum1.prncso, "0.0 h")
            If TSxSum1.prncso <> tsxpre1.prncso Then co(2) = VB6.Format(tsxpre1.prncso, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.prncne <> 0 Then
            co(0) = tabsum(30)
            co(1) = VB6.Format(TSxSum1.prncne, "0.0 h")
            If TSxSum1.prncne <> tsxpre1.prncne Then co(2) = VB6.Format(tsxpre1.prncne, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.prncsv <> 0 Then
            co(0) = tabsum(31)
            co(1) = VB6.Format(TSxSum1.prncsv, "0.0 h")
            If TSxSum1.prncsv <> tsxpre1.prncsv Then co(2) = VB6.Format(tsxpre1.prncsv, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.prncddpp <> 0 Then
            co(0) = tabsum(32)
            co(1) = VB6.Format(TSxSum1.prncddpp, "0.0 h")
            If TSxSum1.prncddpp <> tsxpre1.prncddpp Then co(2) = VB6.Format(tsxpre1.prncddpp, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.PSO <> 0 Then
            co(0) = tabsum(18)
            co(1) = VB6.Format(TSxSum1.PSO, "0.0 h")
            If TSxSum1.PSO <> tsxpre1.PSO Then co(2) = VB6.Format(tsxpre1.PSO, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.PNE <> 0 Then
            co(0) = tabsum(19)
            co(1) = VB6.Format(TSxSum1.PNE, "0.0 h")
            If TSxSum1.PNE <> tsxpre1.PNE Then co(2) = VB6.Format(tsxpre1.PNE, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.PSV <> 0 Then
            co(0) = tabsum(20)
            co(1) = VB6.Format(TSxSum1.PSV, "0.0 h")
            If TSxSum1.PSV <> tsxpre1.PSV Then co(2) = VB6.Format(tsxpre1.PSV, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.PPO <> 0 Then
            co(0) = tabsum(21)
            co(1) = VB6.Format(TSxSum1.PPO, "0.0 h")
            If TSxSum1.PPO <> tsxpre1.PPO Then co(2) = VB6.Format(tsxpre1.PPO, "0.0 h")
            Call zapis1()
        End If

        If TSxSum1.PNO <> 0 Then
            co(0) = tabsum(22)
            co(1) = VB6.Format(TSxSum1.PNO, "0.0 h")
            ' For example, PNO of 120 now and 112 earlier gives co(1) 120.0 and co(2) 112.0. When
            ' both are 120, co(2) is not assigned on this line.
            If TSxSum1.PNO <> tsxpre1.PNO Then co(2) = VB6.Format(tsxpre1.PNO, "0.0 h")
            Call zapis1()
        End If

        ' prddpp closes the listing. ShowSumar1a ends with the same field under pamkody(40) and
        ' tabsum(23), the same label index used here.
        If TSxSum1.prddpp <> 0 Then
            co(0) = tabsum(23)
            co(1) = VB6.Format(TSxSum1.prddpp, "0.0 h")
            If TSxSum1.prddpp <> tsxpre1.prddpp Then co(2) = VB6.Format(tsxpre1.prddpp, "0.0 h")
            Call zapis1()
        End If

    End Sub
End Class
