Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class Frmexport
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Writes one employee's summary as pairs of sprav and zapis1 calls, one row per pair, in the
    ''' order the calls appear. There is no dopam test at the start and no opening rows, so both
    ''' modes produce the same rows, and dopam only decides the zapis2 call at the end. Every row
    ''' passes a tsxdni day count as its third argument except the six prnc rows, which pass an
    ''' empty string.
    ''' </summary>
    Sub ShowSumar2(ByRef xxx As String)

        ' The work state is set once, before the first row is written, and this method does not
        ' change it again.
        Call SetWorkState(TEXT45) 'výslednáSuma

        ' The total row has no guard, so it is written even when every total is zero. Its
        ' carry-over column is always formatted, so a zero shows as 0.0 h here.
        sprav(pamkody(0), tabsum(0), tsxdni.Sum, VB6.Format(tsxsum.Sum, "0.0 h"), VB6.Format(tsxpre.Sum, "0.0 h"))
        zapis1()
        ' From here on, each row depends only on its tsxsum hours total being nonzero. A kind with
        ' a nonzero tsxdni day count or a nonzero tsxpre carry-over, but zero hours, gets no row.
        If tsxsum.HVRS <> 0 Then
            ' For HVRS, a zero carry-over becomes a single space. The rows below pass an empty
            ' string in the same case.
            sprav(pamkody(1), tabsum(1), tsxdni.HVRS, VB6.Format(tsxsum.HVRS, "0.0 h"), IIf(tsxpre.HVRS = 0, " ", VB6.Format(tsxpre.HVRS, "0.0 h")))
            zapis1()
        End If
        If tsxsum.smena1 <> 0 Then
            sprav(pamkody(2), tabsum(2), tsxdni.smena1, VB6.Format(tsxsum.smena1, "0.0 h"), IIf(tsxpre.smena1 = 0, "", VB6.Format(tsxpre.smena1, "0.0 h")))
            zapis1()
        End If
        If tsxsum.Smena2 <> 0 Then
            sprav(pamkody(3), tabsum(3), tsxdni.Smena2, VB6.Format(tsxsum.Smena2, "0.0 h"), IIf(tsxpre.Smena2 = 0, "", VB6.Format(tsxpre.Smena2, "0.0 h")))
            zapis1()
        End If
        If tsxsum.Smena3 <> 0 Then
            sprav(pamkody(4), tabsum(4), tsxdni.Smena3, VB6.Format(tsxsum.Smena3, "0.0 h"), IIf(tsxpre.Smena3 = 0, "", VB6.Format(tsxpre.Smena3, "0.0 h")))
            zapis1()
        End If
        If tsxsum.PS <> 0 Then
            co(0) = tabsum(5)
            co(1) = VB6.Format(tsxsum.PS, "0.0 h")
            sprav(pamkody(31), tabsum(5), tsxdni.PS, VB6.Format(tsxsum.PS, "0.0 h"), IIf(tsxpre.PS = 0, "", VB6.Format(tsxpre.PS, "0.0 h")))
            zapis1()
        End If
        If tsxsum.RD <> 0 Then
            sprav(pamkody(8), tabsum(6), tsxdni.RD, VB6.Format(tsxsum.RD, "0.0 h"), IIf(tsxpre.RD = 0, "", VB6.Format(tsxpre.RD, "0.0 h")))
            zapis1()
        End If
        If tsxsum.PN <> 0 Then
            sprav(pamkody(9), tabsum(7), tsxdni.PN, VB6.Format(tsxsum.PN, "0.0 h"), IIf(tsxpre.PN = 0, "", VB6.Format(tsxpre.PN, "0.0 h")))
            zapis1()
        End If

        If tsxsum.OCR <> 0 Then
            sprav(pamkody(10), tabsum(8), tsxdni.OCR, VB6.Format(tsxsum.OCR, "0.0 h"), IIf(tsxpre.OCR = 0, "", VB6.Format(tsxpre.OCR, "0.0 h")))
            zapis1()
        End If

        If tsxsum.MD <> 0 Then 'materska dovolenka
            sprav(pamkody(39), tabsum(24), tsxdni.MD, VB6.Format(tsxsum.MD, "0.0 h"), IIf(tsxpre.MD = 0, "", VB6.Format(tsxpre.MD, "0.0 h")))
            zapis1()
        End If

        If tsxsum.pohotovost <> 0 Then 'pohotovost
            sprav(pamkody(38), tabsum(25), tsxdni.pohotovost, VB6.Format(tsxsum.pohotovost, "0.0 h"), IIf(tsxpre.pohotovost = 0, "", VB6.Format(tsxpre.pohotovost, "0.0 h")))
            zapis1()
        End If

        If tsxsum.Pohotovostdoma <> 0 Then 'pohotovost doma
            sprav(pamkody(55), tabsum(44), tsxdni.Pohotovostdoma, VB6.Format(tsxsum.Pohotovostdoma, "0.0 h"), IIf(tsxpre.Pohotovostdoma = 0, "", VB6.Format(tsxpre.Pohotovostdoma, "0.0 h")))
            zapis1()
        End If

        If tsxsum.PN2 <> 0 Then
            sprav(pamkody(37), tabsum(26), tsxdni.PN2, VB6.Format(tsxsum.PN2, "0.0 h"), IIf(tsxpre.PN2 = 0, "", VB6.Format(tsxpre.PN2, "0.0 h")))
            zapis1()
        End If

        If tsxsum.pn3 <> 0 Then
            sprav(pamkody(54), tabsum(40), tsxdni.pn3, VB6.Format(tsxsum.pn3, "0.0 h"), IIf(tsxpre.pn3 = 0, "", VB6.Format(tsxpre.pn3, "0.0 h")))
            zapis1()
        End If

        If tsxsum.NV <> 0 Then
            sprav(pamkody(7), tabsum(9), tsxdni.NV, VB6.Format(tsxsum.NV, "0.0 h"), IIf(tsxpre.NV = 0, "", VB6.Format(tsxpre.NV, "0.0 h")))
            zapis1()
        End If
        If tsxsum.NVO <> 0 Then
            sprav(pamkody(11), tabsum(10), tsxdni.NVO, VB6.Format(tsxsum.NVO, "0.0 h"), IIf(tsxpre.NVO = 0, "", VB6.Format(tsxpre.NVO, "0.0 h")))
            zapis1()
        End If

        If tsxsum.NVN <> 0 Then
            sprav(pamkody(12), tabsum(11), tsxdni.NVN, VB6.Format(tsxsum.NVN, "0.0 h"), IIf(tsxpre.NVN = 0, "", VB6.Format(tsxpre.NVN, "0.0 h")))
            zapis1()
        End If

        If tsxsum.SC <> 0 Then
            sprav(pamkody(5), tabsum(12), tsxdni.SC, VB6.Format(tsxsum.SC, "0.0 h"), IIf(tsxpre.SC = 0, "", VB6.Format(tsxpre.SC, "0.0 h")))
            zapis1()
        End If

        ' PNA is written here with pamkody(6) and tabsum(13), and again under the breakdown
        ' heading with pamkody(20) and tabsum(17). A nonzero PNA total therefore always yields two
        ' rows. For example, 12 hours of PNA shows 12.0 h in both rows.
        If tsxsum.PNA <> 0 Then
            sprav(pamkody(6), tabsum(13), tsxdni.PNA, VB6.Format(tsxsum.PNA, "0.0 h"), IIf(tsxpre.PNA = 0, "", VB6.Format(tsxpre.PNA, "0.0 h")))
            zapis1()
        End If
        If tsxsum.IN_Renamed <> 0 Then
            sprav(pamkody(14), tabsum(14), tsxdni.IN_Renamed, VB6.Format(tsxsum.IN_Renamed, "0.0 h"), IIf(tsxpre.IN_Renamed = 0, "", VB6.Format(tsxpre.IN_Renamed, "0.0 h")))
            zapis1()
        End If
        If tsxsum.NL <> 0 Then
            sprav(pamkody(13), tabsum(15), tsxdni.NL, VB6.Format(tsxsum.NL, "0.0 h"), IIf(tsxpre.NL = 0, "", VB6.Format(tsxpre.NL, "0.0 h")))
            zapis1()
        End If

        If tsxsum.nlpv <> 0 Then
            sprav(pamkody(47), tabsum(33), tsxdni.nlpv, VB6.Format(tsxsum.nlpv, "0.0 h"), IIf(tsxpre.nlpv = 0, "", VB6.Format(tsxpre.nlpv, "0.0 h")))
            zapis1()
        End If

        If tsxsum.nlnpv <> 0 Then
            sprav(pamkody(48), tabsum(34), tsxdni.nlnpv, VB6.Format(tsxsum.nlnpv, "0.0 h"), IIf(tsxpre.nlnpv = 0, "", VB6.Format(tsxpre.nlnpv, "0.0 h")))
            zapis1()
        End If

        If tsxsum.nlmd <> 0 Then
            sprav(pamkody(49), tabsum(35), tsxdni.nlmd, VB6.Format(tsxsum.nlmd, "0.0 h"), IIf(tsxpre.nlmd = 0, "", VB6.Format(tsxpre.nlmd, "0.0 h")))
            zapis1()
        End If

        If tsxsum.rppv <> 0 Then
            sprav(pamkody(50), tabsum(36), tsxdni.rppv, VB6.Format(tsxsum.rppv, "0.0 h"), IIf(tsxpre.rppv = 0, "", VB6.Format(tsxpre.rppv, "0.0 h")))
            zapis1()
        End If

        If tsxsum.rpnpv <> 0 Then
            sprav(pamkody(51), tabsum(37), tsxdni.rpnpv, VB6.Format(tsxsum.rpnpv, "0.0 h"), IIf(tsxpre.rpnpv = 0, "", VB6.Format(tsxpre.rpnpv, "0.0 h")))
            zapis1()
        End If

        If tsxsum.zpdpv <> 0 Then
            sprav(pamkody(52), tabsum(38), tsxdni.zpdpv, VB6.Format(tsxsum.zpdpv, "0.0 h"), IIf(tsxpre.zpdpv = 0, "", VB6.Format(tsxpre.zpdpv, "0.0 h")))
            zapis1()
        End If

        If tsxsum.zpdnpv <> 0 Then
            sprav(pamkody(53), tabsum(39), tsxdni.zpdnpv, VB6.Format(tsxsum.zpdnpv, "0.0 h"), IIf(tsxpre.zpdnpv = 0, "", VB6.Format(tsxpre.zpdnpv, "0.0 h")))
            zapis1()
        End If

        ' The heading is written when any of the six totals is nonzero, and Or evaluates every
        ' operand. The test does not cover the prnc or prddpp totals, so when those are nonzero
        ' and the six are all zero, their rows appear with no heading before them.
        If (tsxsum.PNA <> 0) Or (tsxsum.PSO <> 0) Or (tsxsum.PNE <> 0) Or (tsxsum.PSV <> 0) Or (tsxsum.PPO <> 0) Or (tsxsum.PNO <> 0) Then
            co(0) = ""


            ' The heading takes its label from tabsum(16) and is written directly through zapis1,
            ' without a sprav call.
            co(0) = tabsum(16)
            zapis1()
        End If

        If tsxsum.PNA <> 0 Then
            ' In this breakdown, the PNA row carries tsxdni.PNA as its day count.
            sprav(pamkody(20), tabsum(17), tsxdni.PNA, VB6.Format(tsxsum.PNA, "0.0 h"), IIf(tsxpre.PNA = 0, "", VB6.Format(tsxpre.PNA, "0.0 h")))
            zapis1()
        End If
        If tsxsum.prncpo <> 0 Then
            ' The six prnc rows are the only rows in this method that pass an empty day count, so
            ' they show hours and carry-over only.
            sprav(pamkody(41), tabsum(27), "", VB6.Format(tsxsum.prncpo, "0.0 h"), IIf(tsxpre.prncpo = 0, "", VB6.Format(tsxpre.prncpo, "0.0 h")))
            zapis1()
        End If
        If tsxsum.prncno <> 0 Then
            sprav(pamkody(42), tabsum(28), "", VB6.Format(tsxsum.prncno, "0.0 h"), IIf(tsxpre.prncno = 0, "", VB6.Format(tsxpre.prncno, "0.0 h")))
            zapis1()
        End If
        If tsxsum.prncso <> 0 Then
            sprav(pamkody(43), tabsum(29), "", VB6.Format(tsxsum.prncso, "0.0 h"), IIf(tsxpre.prncso = 0, "", VB6.Format(tsxpre.prncso, "0.0 h")))
            zapis1()
        End If
        If tsxsum.prncne <> 0 Then
            sprav(pamkody(44), tabsum(30), "", VB6.Format(tsxsum.prncne, "0.0 h"), IIf(tsxpre.prncne = 0, "", VB6.Format(tsxpre.prncne, "0.0 h")))
            zapis1()
        End If
        If tsxsum.prncsv <> 0 Then
            sprav(pamkody(45), tabsum(31), "", VB6.Format(tsxsum.prncsv, "0.0 h"), IIf(tsxpre.prncsv = 0, "", VB6.Format(tsxpre.prncsv, "0.0 h")))
            zapis1()
        End If
        If tsxsum.prncddpp <> 0 Then
            sprav(pamkody(46), tabsum(32), "", VB6.Format(tsxsum.prncddpp, "0.0 h"), IIf(tsxpre.prncddpp = 0, "", VB6.Format(tsxpre.prncddpp, "0.0 h")))
            zapis1()
        End If


        If tsxsum.PSO <> 0 Then
            ' The PSO, PNE, PSV, PPO and PNO rows each pass their tsxdni day count as well as
            ' hours. For example, PSO with 2 days and 16 hours passes 2, 16.0 h, and an empty
            ' carry-over when tsxpre.PSO is 0.
            sprav(pamkody(17), tabsum(18), tsxdni.PSO, VB6.Format(tsxsum.PSO, "0.0 h"), IIf(tsxpre.PSO = 0, "", VB6.Format(tsxpre.PSO, "0.0 h")))
            zapis1()
        End If
        If tsxsum.PNE <> 0 Then
            sprav(pamkody(18), tabsum(19), tsxdni.PNE, VB6.Format(tsxsum.PNE, "0.0 h"), IIf(tsxpre.PNE = 0, "", VB6.Format(tsxpre.PNE, "0.0 h")))
            zapis1()
        End If
        If tsxsum.PSV <> 0 Then
            sprav(pamkody(19), tabsum(20), tsxdni.PSV, VB6.Format(tsxsum.PSV, "0.0 h"), IIf(tsxpre.PSV = 0, "", VB6.Format(tsxpre.PSV, "0.0 h")))
            zapis1()
        End If
        If tsxsum.PPO <> 0 Then
            sprav(pamkody(15), tabsum(21), tsxdni.PPO, VB6.Format(tsxsum.PPO, "0.0 h"), IIf(tsxpre.PPO = 0, "", VB6.Format(tsxpre.PPO, "0.0 h")))
            zapis1()
        End If
        If tsxsum.PNO <> 0 Then
            sprav(pamkody(16), tabsum(22), tsxdni.PNO, VB6.Format(tsxsum.PNO, "0.0 h"), IIf(tsxpre.PNO = 0, "", VB6.Format(tsxpre.PNO, "0.0 h")))
            zapis1()
        End If

        If tsxsum.prddpp <> 0 Then
            ' prddpp is the last row, and like the five rows before it, it carries its day count.
            sprav(pamkody(40), tabsum(23), tsxdni.prddpp, VB6.Format(tsxsum.prddpp, "0.0 h"), IIf(tsxpre.prddpp = 0, "", VB6.Format(tsxpre.prddpp, "0.0 h")))
            zapis1()
        End If

        ' zapis2 runs after every row, the breakdown included. xxx is passed to it unchanged and
        ' is not read or assigned anywhere else in this method.
        If dopam Then zapis2(xxx)

    End Sub
End Class
