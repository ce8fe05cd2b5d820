Partial Friend Class Frmexport
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Each row passes five values: a code from pamkody, a label from tabsum, a day count from
    ''' tsxdni1, the period hours from TSxSum1 and a third hours value from tsxpre1. The total row
    ''' is passed whatever its value. The three opening rows are passed only without dopam. Every
    ''' category row further down is passed only when its TSxSum1 value is non-zero.
    ''' </summary>
    Public Sub ShowSumar1a()
        Dim pomstr As String = ""
        If Not dopam Then
            ' Without dopam, three opening rows come before the coded rows. The first passes
            ' tsxdni1.PSV as the day count and tsxdni1.PNO, formatted as hours, in both hour
            ' positions. The second does the same with PSO and PNE.
            sprav(" ", moddennypraccas.frmzobrazsumcapcheck1, CStr(tsxdni1.PSV), Format(tsxdni1.PNO, "0.0 h"), Format(tsxdni1.PNO, "0.0 h"))
            zapis1()
            sprav(" ", moddennypraccas.frmmain_Sumar_1, CStr(tsxdni1.PSO), Format(tsxdni1.PNE, "0.0 h"), Format(tsxdni1.PNE, "0.0 h"))
            zapis1()
            ' The third opening row is a remainder. Its day count is tsxdni1.PSV minus nine
            ' absence fields of tsxdni1, and its hours are tsxdni1.PNO minus the same nine fields
            ' of TSxSum1. The last value adds hod_cez_sob to those hours. So with PNO 168,
            ' subtractions totalling 24 and hod_cez_sob 8, the two hour values come out as 144.0
            ' and 152.0.
            sprav(" ", moddennypraccas.frmmain_Sumar_2, CStr(tsxdni1.PSV - tsxdni1.RD - tsxdni1.NV - tsxdni1.PS - tsxdni1.PN - tsxdni1.OCR - tsxdni1.IN_Renamed - tsxdni1.NVO - tsxdni1.NVN - tsxdni1.NL), Format(tsxdni1.PNO - TSxSum1.RD - TSxSum1.NV - TSxSum1.PS - TSxSum1.PN - TSxSum1.OCR - TSxSum1.IN_Renamed - TSxSum1.NVO - TSxSum1.NVN - TSxSum1.NL, "0.0 h"), Format(tsxdni1.PNO - TSxSum1.RD - TSxSum1.NV - TSxSum1.PS - TSxSum1.PN - TSxSum1.OCR - TSxSum1.IN_Renamed - TSxSum1.NVO - TSxSum1.NVN - TSxSum1.NL + hod_cez_sob, "0.0 h"))
            zapis1()
        End If
        ' The total row passes tsxpre1.Sum in the last position even when it equals TSxSum1.Sum.
        ' ShowSumar1, by contrast, fills its third cell only when the two differ.
        sprav(pamkody(0), tabsum(0), CStr(tsxdni1.Sum), Format(TSxSum1.Sum, "0.0 h"), Format(tsxpre1.Sum, "0.0 h"))
        zapis1()
        If TSxSum1.HVRS <> 0 Then

            ' From here the last value is blank whenever the tsxpre1 field is zero. This row
            ' blanks it with a single space, while the later rows use an empty string. The day
            ' count comes from the tsxdni1 field of the same name.
            sprav(pamkody(1), tabsum(1), CStr(tsxdni1.HVRS), Format(TSxSum1.HVRS, "0.0 h"), IIf(tsxpre1.HVRS = 0, " ", Format(tsxpre1.HVRS, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.smena1 <> 0 Then

            sprav(pamkody(2), tabsum(2), CStr(tsxdni1.smena1), Format(TSxSum1.smena1, "0.0 h"), IIf(tsxpre1.smena1 = 0, "", Format(tsxpre1.smena1, "0.0 h")))
            zapis1()
        End If

        If TSxSum1.Smena2 <> 0 Then

            sprav(pamkody(3), tabsum(3), CStr(tsxdni1.Smena2), Format(TSxSum1.Smena2, "0.0 h"), IIf(tsxpre1.Smena2 = 0, "", Format(tsxpre1.Smena2, "0.0 h")))
            zapis1()
        End If

        If TSxSum1.Smena3 <> 0 Then

            sprav(pamkody(4), tabsum(4), CStr(tsxdni1.Smena3), Format(TSxSum1.Smena3, "0.0 h"), IIf(tsxpre1.Smena3 = 0, "", Format(tsxpre1.Smena3, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.PS <> 0 Then
            co(0) = tabsum(5)
            co(1) = Format(TSxSum1.PS, "0.0 h")

            ' The code index and the label index differ from row to row, as here pamkody(31) goes
            ' with tabsum(5), so adding a category means choosing both. The highest indices used
            ' are 55 in pamkody and 44 in tabsum, which sets the minimum size of each table.
            sprav(pamkody(31), tabsum(5), CStr(tsxdni1.PS), Format(TSxSum1.PS, "0.0 h"), IIf(tsxpre1.PS = 0, "", Format(tsxpre1.PS, "0.0 h")))
            zapis1()
        End If

        If TSxSum1.RD <> 0 Then

            sprav(pamkody(8), tabsum(6), CStr(tsxdni1.RD), Format(TSxSum1.RD, "0.0 h"), IIf(tsxpre1.RD = 0, "", Format(tsxpre1.RD, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.PN <> 0 Then

            sprav(pamkody(9), tabsum(7), CStr(tsxdni1.PN), Format(TSxSum1.PN, "0.0 h"), IIf(tsxpre1.PN = 0, "", Format(tsxpre1.PN, "0.0 h")))
            zapis1()
        End If

        If TSxSum1.OCR <> 0 Then

            sprav(pamkody(10), tabsum(8), CStr(tsxdni1.OCR), Format(TSxSum1.OCR, "0.0 h"), IIf(tsxpre1.OCR = 0, "", Format(tsxpre1.OCR, "0.0 h")))
            zapis1()
        End If
        ' After OCR the rows run MD, pohotovost, Pohotovostdoma, PN2 and pn3, then NV onward. This
        ' is the same sequence that ShowSumar1 writes, so the two listings line up row for row as
        ' long as both are edited together.
        If TSxSum1.MD <> 0 Then

            sprav(pamkody(39), tabsum(24), CStr(tsxdni1.MD), Format(TSxSum1.MD, "0.0 h"), IIf(tsxpre1.MD = 0, "", Format(tsxpre1.MD, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.pohotovost <> 0 Then

            sprav(pamkody(38), tabsum(25), CStr(tsxdni1.pohotovost), Format(TSxSum1.pohotovost, "0.0 h"), IIf(tsxpre1.pohotovost = 0, "", Format(tsxpre1.pohotovost, "0.0 h")))
            zapis1()
        End If

        If TSxSum1.Pohotovostdoma <> 0 Then

            sprav(pamkody(55), tabsum(44), CStr(tsxdni1.Pohotovostdoma), Format(TSxSum1.Pohotovostdoma, "0.0 h"), IIf(tsxpre1.Pohotovostdoma = 0, "", Format(tsxpre1.Pohotovostdoma, "0.0 h")))
            zapis1()
        End If

        If TSxSum1.PN2 <> 0 Then

            sprav(pamkody(37), tabsum(26), CStr(tsxdni1.PN2), Format(TSxSum1.PN2, "0.0 h"), IIf(tsxpre1.PN2 = 0, "", Format(tsxpre1.PN2, "0.0 h")))
            zapis1()
        End If

        If TSxSum1.pn3 <> 0 Then

            sprav(pamkody(54), tabsum(40), CStr(tsxdni1.pn3), Format(TSxSum1.pn3, "0.0 h"), IIf(tsxpre1.pn3 = 0, "", Format(tsxpre1.pn3, "0.0 h")))
            zapis1()
        End If

        If TSxSum1.NV <> 0 Then

            sprav(pamkody(7), tabsum(9), CStr(tsxdni1.NV), Format(TSxSum1.NV, "0.0 h"), IIf(tsxpre1.NV = 0, "", Format(tsxpre1.NV, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.NVO <> 0 Then

            sprav(pamkody(11), tabsum(10), CStr(tsxdni1.NVO), Format(TSxSum1.NVO, "0.0 h"), IIf(tsxpre1.NVO = 0, "", Format(tsxpre1.NVO, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.NVN <> 0 Then

            sprav(pamkody(12), tabsum(11), CStr(tsxdni1.NVN), Format(TSxSum1.NVN, "0.0 h"), IIf(tsxpre1.NVN = 0, "", Format(tsxpre1.NVN, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.SC <> 0 Then

            sprav(pamkody(5), tabsum(12), CStr(tsxdni1.SC), Format(TSxSum1.SC, "0.0 h"), IIf(tsxpre1.SC = 0, "", Format(tsxpre1.SC, "0.0 h")))
            zapis1()
        End If

        If TSxSum1.PNA <> 0 Then

            ' PNA is passed twice. Here it goes with pamkody(6), tabsum(13) and a day count. After
            ' the heading it goes again with pamkody(20), tabsum(17) and no day count.
            sprav(pamkody(6), tabsum(13), CStr(tsxdni1.PNA), Format(TSxSum1.PNA, "0.0 h"), IIf(tsxpre1.PNA = 0, "", Format(tsxpre1.PNA, "0.0 h")))
            zapis1()
        End If

        If TSxSum1.IN_Renamed <> 0 Then

            sprav(pamkody(14), tabsum(14), CStr(tsxdni1.IN_Renamed), Format(TSxSum1.IN_Renamed, "0.0 h"), IIf(tsxpre1.IN_Renamed = 0, "", Format(tsxpre1.IN_Renamed, "0.0 h")))
            zapis1()
        End If

        If TSxSum1.NL <> 0 Then

            sprav(pamkody(13), tabsum(15), CStr(tsxdni1.NL), Format(TSxSum1.NL, "0.0 h"), IIf(tsxpre1.NL = 0, "", Format(tsxpre1.NL, "0.0 h")))
            zapis1()
        End If

        If TSxSum1.nlpv <> 0 Then

            sprav(pamkody(47), tabsum(33), CStr(tsxdni1.nlpv), Format(TSxSum1.nlpv, "0.0 h"), IIf(tsxpre1.nlpv = 0, "", Format(tsxpre1.nlpv, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.nlnpv <> 0 Then

            sprav(pamkody(48), tabsum(34), CStr(tsxdni1.nlnpv), Format(TSxSum1.nlnpv, "0.0 h"), IIf(tsxpre1.nlnpv = 0, "", Format(tsxpre1.nlnpv, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.nlmd <> 0 Then

            sprav(pamkody(49), tabsum(35), CStr(tsxdni1.nlmd), Format(TSxSum1.nlmd, "0.0 h"), IIf(tsxpre1.nlmd = 0, "", Format(tsxpre1.nlmd, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.rppv <> 0 Then

            sprav(pamkody(50), tabsum(36), CStr(tsxdni1.rppv), Format(TSxSum1.rppv, "0.0 h"), IIf(tsxpre1.rppv = 0, "", Format(tsxpre1.rppv, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.rpnpv <> 0 Then

            sprav(pamkody(51), tabsum(37), CStr(tsxdni1.rpnpv), Format(TSxSum1.rpnpv, "0.0 h"), IIf(tsxpre1.rpnpv = 0, "", Format(tsxpre1.rpnpv, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.zpdpv <> 0 Then

            sprav(pamkody(52), tabsum(38), CStr(tsxdni1.zpdpv), Format(TSxSum1.zpdpv, "0.0 h"), IIf(tsxpre1.zpdpv = 0, "", Format(tsxpre1.zpdpv, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.zpdnpv <> 0 Then

            sprav(pamkody(53), tabsum(39), CStr(tsxdni1.zpdnpv), Format(TSxSum1.zpdnpv, "0.0 h"), IIf(tsxpre1.zpdnpv = 0, "", Format(tsxpre1.zpdnpv, "0.0 h")))
            zapis1()
        End If

        ' The heading row is built directly in co and written by zapis1 without going through
        ' sprav. It therefore has no code, and only co(0) and co(1) are set for it.
        If TSxSum1.PNA <> 0 Or TSxSum1.PSO <> 0 Or TSxSum1.PNE <> 0 Or TSxSum1.PSV <> 0 Or TSxSum1.PPO <> 0 Or TSxSum1.PNO <> 0 Then
            co(0) = ""
            co(0) = tabsum(16)
            co(1) = ""
            zapis1()
        End If
        If TSxSum1.PNA <> 0 Then

            ' Rows after the heading pass an empty day count, so this group carries hours only.
            sprav(pamkody(20), tabsum(17), "", Format(TSxSum1.PNA, "0.0 h"), IIf(tsxpre1.PNA = 0, "", Format(tsxpre1.PNA, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.prncpo <> 0 Then

            sprav(pamkody(41), tabsum(27), "", Format(TSxSum1.prncpo, "0.0 h"), IIf(tsxpre1.prncpo = 0, "", Format(tsxpre1.prncpo, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.prncno <> 0 Then

            sprav(pamkody(42), tabsum(28), "", Format(TSxSum1.prncno, "0.0 h"), IIf(tsxpre1.prncno = 0, "", Format(tsxpre1.prncno, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.prncso <> 0 Then

            sprav(pamkody(43), tabsum(29), "", Format(TSxSum1.prncso, "0.0 h"), IIf(tsxpre1.prncso = 0, "", Format(tsxpre1.prncso, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.prncne <> 0 Then

            sprav(pamkody(44), tabsum(30), "", Format(TSxSum1.prncne, "0.0 h"), IIf(tsxpre1.prncne = 0, "", Format(tsxpre1.prncne, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.prncsv <> 0 Then

            sprav(pamkody(45), tabsum(31), "", Format(TSxSum1.prncsv, "0.0 h"), IIf(tsxpre1.prncsv = 0, "", Format(tsxpre1.prncsv, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.prncddpp <> 0 Then

            sprav(pamkody(46), tabsum(32), "", Format(TSxSum1.prncddpp, "0.0 h"), IIf(tsxpre1.prncddpp = 0, "", Format(tsxpre1.prncddpp, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.PSO <> 0 Then

            sprav(pamkody(17), tabsum(18), "", Format(TSxSum1.PSO, "0.0 h"), IIf(tsxpre1.PSO = 0, "", Format(tsxpre1.PSO, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.PNE <> 0 Then

            sprav(pamkody(18), tabsum(19), "", Format(TSxSum1.PNE, "0.0 h"), IIf(tsxpre1.PNE = 0, "", Format(tsxpre1.PNE, "0.0 h")))
            zapis1()
        End If

        If TSxSum1.PSV <> 0 Then

            sprav(pamkody(19), tabsum(20), "", Format(TSxSum1.PSV, "0.0 h"), IIf(tsxpre1.PSV = 0, "", Format(tsxpre1.PSV, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.PPO <> 0 Then

            sprav(pamkody(15), tabsum(21), "", Format(TSxSum1.PPO, "0.0 h"), IIf(tsxpre1.PPO = 0, "", Format(tsxpre1.PPO, "0.0 h")))
            zapis1()
        End If

        If TSxSum1.PNO <> 0 Then

            sprav(pamkody(16), tabsum(22), "", Format(TSxSum1.PNO, "0.0 h"), IIf(tsxpre1.PNO = 0, "", Format(tsxpre1.PNO, "0.0 h")))
            zapis1()
        End If
        If TSxSum1.prddpp <> 0 Then

            sprav(pamkody(40), tabsum(23), "", Format(TSxSum1.prddpp, "0.0 h"), IIf(tsxpre1.prddpp = 0, "", Format(tsxpre1.prddpp, "0.0 h")))
            zapis1()
        End If
        ' zapis2 runs only with dopam, after every row has gone through zapis1. Nothing in this
        ' method assigns pomstr after its declaration, so it reaches zapis2 unchanged.
        If dopam Then
            zapis2(pomstr)
        End If
    End Sub


End Class
