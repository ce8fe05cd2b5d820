' Writes the edited day grid dbgDoch back to the Peciatky table for person SelectedIndex on the
' date in Combo5. savedata1 first checks that the stored rows for that day still match the
' PecCounter list in riadky_showden. It then walks the grid rows in step with the recordset:
' existing rows are deleted, retyped or given new values, and rows marked "bdatnovy" in column 2
' are appended as new records. Net changes on a few types are gathered in hodmenu and finally
' taken off field 22 of the last record matching a FindLast filter. posledna_zmena runs after
' every Update, and rsdnovy is reopened after each write so it points at the row just written.
Imports DAO
Partial Public Class frmNewPec
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid cells are read from the flat TextArray as r * pocetcol + c, with data rows starting at
    ''' 1. Column 2 marks new rows, column 7 picks which record field is affected, column 8 supplies
    ''' its value through preved_pov, and columns 11 to 13 feed fields 60 to 62. Column 1 decides
    ''' deletion and whether the type may change.
    ''' </summary>
    Public Sub savedata1()
        Dim db As Database = datadb
        ' The Time1 ordering matters, because grid rows are matched to records purely by position.
        ' The counter check and the write loop below both rely on the records coming back in the
        ' same order the grid was filled.
        Dim sqldochod As String = "SELECT * FROM Peciatky WHERE PIndex = " & SelectedIndex & " AND DateValue(date) = DateValue('" & DateValue(Combo5.Text) & "')" & " ORDER BY Time1"
        Dim rsdoch As Recordset = db.OpenRecordset(sqldochod, , , )
        Dim rsdnovy As Recordset
        Dim TSmena As String
        Dim PosKe As Short
        Dim pocetcol As Short
        ' pocetcol is the row stride in TextArray. For example, with 14 columns, row 2 column 8
        ' sits at 2 * 14 + 8 = 36.
        pocetcol = dbgDoch.Cols
        Dim Prv, TypStoZivnosti As Short
        Dim r As Short
        Dim j As Object
        Dim hodmenu As Single
        Dim hodzo As Object
        Dim ix As Object
        Dim ip As Object
        Dim SkonWid As String
        Dim SkonPos As Short
        With dbgDoch
            ' hodmenu gains a field's old value when it is cleared and loses the new value when
            ' one is written. At the end it therefore holds old minus new for the tracked fields,
            ' and any nonzero rest is applied to field 22 after the loop.
            hodmenu = 0
            Prv = 0
            PosKe = 1
            ' The loop runs while records remain or positions remain, so the record count must
            ' equal kolko_riadky_showden - 1. For example, with kolko_riadky_showden = 4, exactly
            ' 3 records are expected. A fourth record trips the position test, and only two
            ' records trip the EOF test.
            Do While Not rsdoch.EOF Or PosKe < kolko_riadky_showden
                If rsdoch.EOF Then
                    msgbox1("Niekto už tento záznam zmenil,načitam znova ", MsgBoxStyle.OKOnly, "", Nothing, Nothing)
                    GoTo Koniec
                End If
                If PosKe >= kolko_riadky_showden Then
                    msgbox1("Niekto už tento záznam zmenil,načitam znova ", MsgBoxStyle.OKOnly, "", Nothing, Nothing)
                    GoTo Koniec
                End If
                ' Each record's PecCounter must equal the counter remembered for the same position
                ' when the grid was shown. Any difference, like a missing or extra record, shows
                ' the message and skips every write.
                If rsdoch.Fields("PecCounter").Value <> riadky_showden(PosKe) Then
                    msgbox1("Niekto už tento záznam zmenil,načitam znova ", MsgBoxStyle.OKOnly, "", Nothing, Nothing)
                    GoTo Koniec
                End If
                rsdoch.MoveNext()
                PosKe = PosKe + 1
            Loop
            ' Rewinds to the first record after the check so the write loop starts in step with
            ' grid row 1. When the recordset is empty, both EOF and BOF are true and MoveFirst is
            ' skipped.
            If Not rsdoch.EOF Or Not rsdoch.BOF Then rsdoch.MoveFirst()
            For r = 1 To .Rows - 1
                ' Only existing rows with text in column 7 change the current record here.
                ' Existing rows with an empty column 7 are left untouched, but the cursor still
                ' advances for them below.
                If Not .TextArray(r * pocetcol + 2) = "bdatnovy" And Not .TextArray(r * pocetcol + 7) = "" Then
                    ' More existing grid rows than stored records ends the method at this point.
                    If rsdoch.EOF Then
                        Exit Sub
                    End If
                    ' A row with an empty column 1 whose column 8 value converts to 0 removes the
                    ' record. The order-data test further down repeats this predicate negated, so
                    ' the deleted record is not edited again.
                    If .TextArray(r * pocetcol + 1) = "" And preved_pov(preved_pov(.TextArray(r * pocetcol + 8))) = 0 Then
                        rsdoch.Delete()
                    Else
                        rsdoch.Edit()
                        ' TSmena is built from the stored field 4, which is the record's type
                        ' before this edit. The chain below zeroes the field that held that old
                        ' type's value, so a type change leaves no stale value behind. For
                        ' example, an old tabodchod(7) row has field 12 cleared even if the grid
                        ' now names tabodchod(9).
                        TSmena = GetSmena(rsdoch.Fields(4).Value, 0)
                        ' For the three strings "1", "2" and "3" joined to tabsmena, fields 19, 40
                        ' and 52 are all added to hodmenu and cleared.
                        If TSmena = "1" & moddennypraccas.tabsmena Then
                            hodmenu = hodmenu + rsdoch.Fields(19).Value + rsdoch.Fields(40).Value + rsdoch.Fields(52).Value
                            rsdoch.Fields(19).Value = 0
                            rsdoch.Fields(40).Value = 0
                            rsdoch.Fields(52).Value = 0
                        ElseIf TSmena = "2" & moddennypraccas.tabsmena Then
                            hodmenu = hodmenu + rsdoch.Fields(19).Value + rsdoch.Fields(40).Value + rsdoch.Fields(52).Value
                            rsdoch.Fields(19).Value = 0
                            rsdoch.Fields(40).Value = 0
                            rsdoch.Fields(52).Value = 0
                        ElseIf TSmena = "3" & moddennypraccas.tabsmena Then
                            hodmenu = hodmenu + rsdoch.Fields(19).Value + rsdoch.Fields(40).Value + rsdoch.Fields(52).Value
                            rsdoch.Fields(19).Value = 0
                            rsdoch.Fields(40).Value = 0
                            rsdoch.Fields(52).Value = 0
                        ElseIf TSmena = tabodchod(6) Then
                            rsdoch.Fields(11).Value = 0
                        ElseIf TSmena = tabodchod(7) Then
                            rsdoch.Fields(12).Value = 0
                        ElseIf TSmena = tabodchod(8) Then
                            rsdoch.Fields(13).Value = 0
                        ElseIf TSmena = tabodchod(9) Then
                            rsdoch.Fields(14).Value = 0
                        ElseIf TSmena = tabodchod(10) Then
                            rsdoch.Fields(15).Value = 0
                        ElseIf TSmena = tabodchod(11) Then
                            rsdoch.Fields(16).Value = 0
                        ElseIf TSmena = tabodchod(12) Then
                            rsdoch.Fields(17).Value = 0
                        ElseIf TSmena = tabodchod(13) Then
                            ' For tabodchod(13), (18) and (35), the old value is also removed from
                            ' this record's field 22 and counted in hodmenu. For example, field 22
                            ' = 8 and field 18 = 2 give field 22 = 6 and hodmenu + 2.
                            hodmenu = hodmenu + rsdoch.Fields(18).Value
                            rsdoch.Fields(22).Value = rsdoch.Fields(22).Value - rsdoch.Fields(18).Value
                            rsdoch.Fields(18).Value = 0
                        ElseIf TSmena = tabodchod(16) Then
                            hodmenu = hodmenu + rsdoch.Fields(19).Value
                            rsdoch.Fields(19).Value = 0
                        ElseIf TSmena = tabodchod(14) Then
                            rsdoch.Fields(20).Value = 0
                        ElseIf TSmena = tabodchod(15) Then
                            rsdoch.Fields(21).Value = 0
                        ElseIf TSmena = tabodchod(17) Then
                            rsdoch.Fields(39).Value = 0
                        ElseIf TSmena = tabodchod(18) Then
                            hodmenu = hodmenu + rsdoch.Fields(40).Value
                            rsdoch.Fields(22).Value = rsdoch.Fields(22).Value - rsdoch.Fields(40).Value
                            rsdoch.Fields(40).Value = 0
                        ElseIf TSmena = tabodchod(19) Then
                            rsdoch.Fields(41).Value = 0
                        ElseIf TSmena = tabodchod(20) Then
                            rsdoch.Fields(48).Value = 0
                        ElseIf TSmena = tabodchod(21) Then
                            rsdoch.Fields(49).Value = 0
                        ElseIf TSmena = tabodchod(22) Then
                            rsdoch.Fields(50).Value = 0
                        ElseIf TSmena = tabodchod(23) Then
                            rsdoch.Fields(51).Value = 0
                        ElseIf TSmena = tabodchod(24) Then
                            rsdoch.Fields(52).Value = 0
                        ElseIf TSmena = tabodchod(25) Then
                            rsdoch.Fields(53).Value = 0
                        ElseIf TSmena = tabodchod(26) Then
                            rsdoch.Fields(54).Value = 0
                        ElseIf TSmena = tabodchod(27) Then
                            rsdoch.Fields(55).Value = 0
                        ElseIf TSmena = tabodchod(35) Then
                            hodmenu = hodmenu + rsdoch.Fields(59).Value
                            rsdoch.Fields(22).Value = rsdoch.Fields(22).Value - rsdoch.Fields(59).Value
                            rsdoch.Fields(59).Value = 0
                        ElseIf TSmena = tabodchod(37) Then
                            rsdoch.Fields(65).Value = 0
                        End If
                        ' And binds tighter than Or. This reads as: column 7 is none of tabodchod
                        ' 13, 35, 18 or 16, Or column 7 is 13, 35 or 18 And column 1 is blank.
                        ' Field 4 therefore keeps its stored type when column 7 is tabodchod(16),
                        ' or is 13, 35 or 18 with text in column 1.
                        If .TextArray(r * pocetcol + 7) <> tabodchod(13) And .TextArray(r * pocetcol + 7) <> tabodchod(35) And .TextArray(r * pocetcol + 7) <> tabodchod(18) And .TextArray(r * pocetcol + 7) <> tabodchod(16) Or (.TextArray(r * pocetcol + 7) = tabodchod(13) Or .TextArray(r * pocetcol + 7) = tabodchod(35) Or .TextArray(r * pocetcol + 7) = tabodchod(18)) And Trim$(.TextArray(r * pocetcol + 1)) = "" Then
                            ' Prv, which starts at 0, is handed to GetSmenaInt here and is later
                            ' written to field 58.
                            rsdoch.Fields(4).Value = moddennypraccas.GetSmenaInt(.TextArray(r * pocetcol + 7), Prv)
                        End If
                        If .TextArray(r * pocetcol + 7) <> "" Then
                            SkonWid = .TextArray(r * pocetcol + 7)
                            ' Only the part before " - " is used as the key. For example, "X -
                            ' text" becomes "X", and text without " - " is used whole.
                            SkonPos = InStr(SkonWid, " - ")
                            If SkonPos > 0 Then
                                SkonWid = Strings.Left(SkonWid, SkonPos - 1)
                            End If
                            ' Writes column 8's converted value into the field that matches the
                            ' new type. This mirrors the mapping of the clearing chain, except
                            ' that the three shift strings go to fields 8, 9 and 10.
                            Select Case SkonWid
                                Case "1" & moddennypraccas.tabsmena
                                    rsdoch.Fields(8).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case "2" & moddennypraccas.tabsmena
                                    rsdoch.Fields(9).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case "3" & moddennypraccas.tabsmena
                                    rsdoch.Fields(10).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(6)
                                    rsdoch.Fields(11).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(7)
                                    rsdoch.Fields(12).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(8)
                                    rsdoch.Fields(13).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(9)
                                    rsdoch.Fields(14).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(10)
                                    rsdoch.Fields(15).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(11)
                                    rsdoch.Fields(16).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(12)
                                    rsdoch.Fields(17).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(13)
                                    rsdoch.Fields(18).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                    ' New values for tabodchod 13, 16, 18 and 35 are subtracted
                                    ' from hodmenu. For example, an old 2 replaced by 3 leaves
                                    ' hodmenu at 2 - 3 = -1 for this row.
                                    hodmenu = hodmenu - rsdoch.Fields(18).Value
                                Case tabodchod(16)
                                    rsdoch.Fields(19).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                    hodmenu = hodmenu - rsdoch.Fields(19).Value
                                Case tabodchod(14)
                                    rsdoch.Fields(20).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(15)
                                    rsdoch.Fields(21).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(17)
                                    rsdoch.Fields(39).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(18)
                                    rsdoch.Fields(40).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                    hodmenu = hodmenu - rsdoch.Fields(40).Value
                                Case tabodchod(19)
                                    rsdoch.Fields(41).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(20)
                                    rsdoch.Fields(48).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(21)
                                    rsdoch.Fields(49).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(22)
                                    rsdoch.Fields(50).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(23)
                                    rsdoch.Fields(51).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(24)
                                    rsdoch.Fields(52).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(25)
                                    rsdoch.Fields(53).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(26)
                                    rsdoch.Fields(54).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(27)
                                    rsdoch.Fields(55).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(35)
                                    rsdoch.Fields(59).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                    hodmenu = hodmenu - rsdoch.Fields(59).Value
                                Case tabodchod(37)
                                    rsdoch.Fields(65).Value = preved_pov(.TextArray(r * pocetcol + 8))
                            End Select
                        End If
                        rsdoch.Fields(57).Value = DBNull.Value
                        ' A negative Prv is stored as Null rather than as a number.
                        rsdoch.Fields(58).Value = IIf(Prv < 0, DBNull.Value, Prv)
                        ip = rsdoch.AbsolutePosition
                        ' After each Update, posledna_zmena is called. The same pattern follows
                        ' every write in this method.
                        rsdoch.Update()
                        Call posledna_zmena()
                        If Not rsdnovy Is Nothing Then rsdnovy.Close()
                        ' rsdnovy is rebuilt from rsdoch and advanced AbsolutePosition times from
                        ' its first record. Because DAO's AbsolutePosition is zero-based, a value
                        ' of 2 means two MoveNext calls, landing on the third record, the same
                        ' index as rsdoch. The final block uses rsdnovy when FindLast finds
                        ' nothing.
                        rsdnovy = rsdoch.OpenRecordset
                        For j = 1 To rsdoch.AbsolutePosition
                            rsdnovy.MoveNext()
                        Next
                    End If
                End If
                ' Order data is written only when zobrazene_zakazky is set, and only for existing
                ' rows that were not deleted above.
                If zobrazene_zakazky Then
                    If Not .TextArray(r * pocetcol + 2) = "bdatnovy" And Not (Not .TextArray(r * pocetcol + 7) = "" And .TextArray(r * pocetcol + 1) = "" And preved_pov(preved_pov(.TextArray(r * pocetcol + 8))) = 0) Then
                        ' The record is edited only if at least one of columns 11 to 13 has text.
                        If Not .TextArray(r * pocetcol + 11) = "" Or Not .TextArray(r * pocetcol + 12) = "" Or Not .TextArray(r * pocetcol + 13) = "" Then
                            rsdoch.Edit()
                            ' A blank column 11 is stored as a single space, while columns 12 and
                            ' 13 pass through preved_pov.
                            rsdoch.Fields(60).Value = IIf(Trim$(.TextArray(r * pocetcol + 11)) = "", " ", .TextArray(r * pocetcol + 11))
                            rsdoch.Fields(61).Value = preved_pov(.TextArray(r * pocetcol + 12))
                            rsdoch.Fields(62).Value = preved_pov(.TextArray(r * pocetcol + 13))
                            rsdoch.Update()
                        End If
                    End If
                End If
                ' The cursor moves once per existing grid row, whether or not that row was edited,
                ' which keeps later rows aligned with later records. New rows have no stored
                ' record, so they do not move it.
                If Not .TextArray(r * pocetcol + 2) = "bdatnovy" And Not rsdoch.EOF Then
                    rsdoch.MoveNext()
                End If
                If .TextArray(r * pocetcol + 8) <> "" Then
                    ' A new record is added only for a "bdatnovy" row with a nonzero value whose
                    ' column 7 is neither empty nor a single space.
                    If preved_pov(.TextArray(r * pocetcol + 8)) <> 0 And .TextArray(r * pocetcol + 2) = "bdatnovy" And (.TextArray(r * pocetcol + 7) <> "" And .TextArray(r * pocetcol + 7) <> " ") Then
                        rsdoch.AddNew()
                        rsdoch.Fields(0).Value = SelectedIndex
                        rsdoch.Fields(1).Value = DateValue(Combo5.Text)
                        rsdoch.Fields(2).Value = DateValue(Combo5.Text)
                        rsdoch.Fields(3).Value = 4
                        ' Field 4 takes its type from column 7 through GetSmenaInt with
                        ' TypStoZivnosti. Field 5 takes column 3 through GetOdchodTypeInt with
                        ' Prv. Fields 1, 2 and 6 all get the selected date, and field 3 is fixed
                        ' at 4.
                        rsdoch.Fields(4).Value = moddennypraccas.GetSmenaInt(.TextArray(r * pocetcol + 7), TypStoZivnosti)
                        rsdoch.Fields(5).Value = moddennypraccas.GetOdchodTypeInt(.TextArray(r * pocetcol + 3), Prv)
                        rsdoch.Fields(6).Value = DateValue(Combo5.Text)
                        ' Field 7 is copied from column 12 of the first Persons row for this
                        ' person, in OIndex order.
                        hodzo = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & SelectedIndex & " ORDER BY OIndex", , , )
                        rsdoch.Fields(7).Value = hodzo(12)
                        hodzo.Close()
                        ' Fields 8 to 22 start at zero, so only the field chosen by the Select
                        ' below carries a value.
                        rsdoch.Fields(8).Value = 0
                        rsdoch.Fields(9).Value = 0
                        rsdoch.Fields(10).Value = 0
                        rsdoch.Fields(11).Value = 0
                        rsdoch.Fields(12).Value = 0
                        rsdoch.Fields(13).Value = 0
                        rsdoch.Fields(14).Value = 0
                        rsdoch.Fields(15).Value = 0
                        rsdoch.Fields(16).Value = 0
                        rsdoch.Fields(17).Value = 0
                        rsdoch.Fields(18).Value = 0
                        rsdoch.Fields(19).Value = 0
                        rsdoch.Fields(20).Value = 0
                        rsdoch.Fields(21).Value = 0
                        rsdoch.Fields(22).Value = 0
                        If .TextArray(r * pocetcol + 7) <> "" Then
                            SkonWid = .TextArray(r * pocetcol + 7)
                            SkonPos = InStr(SkonWid, " - ")
                            If SkonPos > 0 Then
                                SkonWid = Strings.Left(SkonWid, SkonPos - 1)
                            End If
                            ' Uses the same field mapping as the edit path, but here only
                            ' tabodchod(13) changes hodmenu.
                            Select Case SkonWid
                                Case "1" & moddennypraccas.tabsmena
                                    rsdoch.Fields(8).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case "2" & moddennypraccas.tabsmena
                                    rsdoch.Fields(9).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case "3" & moddennypraccas.tabsmena
                                    rsdoch.Fields(10).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(6)
                                    rsdoch.Fields(11).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(7)
                                    rsdoch.Fields(12).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(8)
                                    rsdoch.Fields(13).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(9)
                                    rsdoch.Fields(14).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(10)
                                    rsdoch.Fields(15).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(11)
                                    rsdoch.Fields(16).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(12)
                                    rsdoch.Fields(17).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(13)
                                    rsdoch.Fields(18).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                    hodmenu = hodmenu - rsdoch.Fields(18).Value
                                Case tabodchod(16)
                                    rsdoch.Fields(19).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(14)
                                    rsdoch.Fields(20).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(15)
                                    rsdoch.Fields(21).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(17)
                                    rsdoch.Fields(39).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(18)
                                    rsdoch.Fields(40).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(19)
                                    rsdoch.Fields(41).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(20)
                                    rsdoch.Fields(48).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(21)
                                    rsdoch.Fields(49).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(22)
                                    rsdoch.Fields(50).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(23)
                                    rsdoch.Fields(51).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(24)
                                    rsdoch.Fields(52).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(25)
                                    rsdoch.Fields(53).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(26)
                                    rsdoch.Fields(54).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(27)
                                    rsdoch.Fields(55).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(35)
                                    rsdoch.Fields(59).Value = preved_pov(.TextArray(r * pocetcol + 8))
                                Case tabodchod(37)
                                    rsdoch.Fields(65).Value = preved_pov(.TextArray(r * pocetcol + 8))
                            End Select
                        End If
                        ' Of fields 23 to 35, only field 24 is set to 1; the rest start at 0.
                        rsdoch.Fields(23).Value = 0
                        rsdoch.Fields(24).Value = 1
                        rsdoch.Fields(25).Value = 0
                        rsdoch.Fields(26).Value = 0
                        rsdoch.Fields(27).Value = 0
                        rsdoch.Fields(28).Value = 0
                        rsdoch.Fields(29).Value = 0
                        rsdoch.Fields(30).Value = 0
                        rsdoch.Fields(31).Value = 0
                        rsdoch.Fields(32).Value = 0
                        rsdoch.Fields(33).Value = 0
                        rsdoch.Fields(34).Value = 0
                        rsdoch.Fields(35).Value = 0
                        ix = rsdoch.AbsolutePosition + 1
                        ' Field 36 gets the text "Prevedená oprava" when propravy(4) is true, and
                        ' a single space otherwise.
                        rsdoch.Fields(36).Value = IIf(propravy(4), "Prevedená oprava", " ")
                        ' New rows store Prv in field 57 and TypStoZivnosti in field 58, each as
                        ' Null when negative.
                        rsdoch.Fields(57).Value = IIf(Prv < 0, DBNull.Value, Prv)
                        rsdoch.Fields(58).Value = IIf(TypStoZivnosti < 0, DBNull.Value, TypStoZivnosti)
                        ' With order columns shown, blank cells become " " or 0. Without them,
                        ' fields 60 to 62 get those defaults directly.
                        If zobrazene_zakazky Then
                            rsdoch.Fields(60).Value = IIf(Trim$(.TextArray(r * pocetcol + 11)) <> "", .TextArray(r * pocetcol + 11), " ")
                            rsdoch.Fields(61).Value = IIf(Trim$(.TextArray(r * pocetcol + 12)) <> "", .TextArray(r * pocetcol + 12), 0)
                            rsdoch.Fields(62).Value = IIf(Trim$(.TextArray(r * pocetcol + 13)) <> "", .TextArray(r * pocetcol + 13), 0)
                        Else   ' Ak nie su zobrazene zakazky
                            rsdoch.Fields(60).Value = " "
                            rsdoch.Fields(61).Value = 0
                            rsdoch.Fields(62).Value = 0
                        End If
                        ' Field 63 is 0 for rows added with a value, and 2 for rows added only for
                        ' order data. This tells the two kinds of inserted row apart.
                        rsdoch.Fields(63).Value = 0
                        rsdoch.Update()
                        Call posledna_zmena()
                        If Not rsdnovy Is Nothing Then rsdnovy.Close()
                        rsdnovy = rsdoch.OpenRecordset
                        For j = 1 To rsdoch.AbsolutePosition
                            rsdnovy.MoveNext()
                        Next
                    End If
                ElseIf zobrazene_zakazky Then
                    ' When column 8 is empty and order columns are shown, a new row with text in
                    ' column 11 is still stored, with every value field at 0.
                    If .TextArray(r * pocetcol + 2) = "bdatnovy" Then
                        If Not .TextArray(r * pocetcol + 11) = "" Then
                            rsdoch.AddNew()
                            rsdoch.Fields(0).Value = SelectedIndex
                            rsdoch.Fields(1).Value = DateValue(Combo5.Text)
                            rsdoch.Fields(2).Value = DateValue(Combo5.Text)
                            rsdoch.Fields(3).Value = 4
                            rsdoch.Fields(4).Value = moddennypraccas.GetSmenaInt(.TextArray(r * pocetcol + 7), TypStoZivnosti)
                            rsdoch.Fields(5).Value = moddennypraccas.GetOdchodTypeInt(.TextArray(r * pocetcol + 3), Prv)
                            rsdoch.Fields(6).Value = DateValue(Combo5.Text)
                            hodzo = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & SelectedIndex & " ORDER BY OIndex", , , )
                            rsdoch.Fields(7).Value = hodzo(12)
                            hodzo.Close()
                            rsdoch.Fields(8).Value = 0
                            rsdoch.Fields(9).Value = 0
                            rsdoch.Fields(10).Value = 0
                            rsdoch.Fields(11).Value = 0
                            rsdoch.Fields(12).Value = 0
                            rsdoch.Fields(13).Value = 0
                            rsdoch.Fields(14).Value = 0
                            rsdoch.Fields(15).Value = 0
                            rsdoch.Fields(16).Value = 0
                            rsdoch.Fields(17).Value = 0
                            rsdoch.Fields(18).Value = 0
                            rsdoch.Fields(19).Value = 0
                            rsdoch.Fields(20).Value = 0
                            rsdoch.Fields(21).Value = 0
                            rsdoch.Fields(22).Value = 0
                            rsdoch.Fields(23).Value = 0
                            rsdoch.Fields(24).Value = 1
                            rsdoch.Fields(25).Value = 0
                            rsdoch.Fields(26).Value = 0
                            rsdoch.Fields(27).Value = 0
                            rsdoch.Fields(28).Value = 0
                            rsdoch.Fields(29).Value = 0
                            rsdoch.Fields(30).Value = 0
                            rsdoch.Fields(31).Value = 0
                            rsdoch.Fields(32).Value = 0
                            rsdoch.Fields(33).Value = 0
                            rsdoch.Fields(34).Value = 0
                            rsdoch.Fields(35).Value = 0
                            ix = rsdoch.AbsolutePosition + 1
                            rsdoch.Fields(36).Value = IIf(propravy(4), "Prevedená oprava", " ")
                            rsdoch.Fields(57).Value = IIf(Prv < 0, DBNull.Value, Prv)
                            rsdoch.Fields(58).Value = IIf(TypStoZivnosti < 0, DBNull.Value, TypStoZivnosti)
                            rsdoch.Fields(60).Value = .TextArray(r * pocetcol + 11)
                            ' Here, empty columns 12 and 13 are stored as Null, not as the 0 used
                            ' for rows added with a value.
                            rsdoch.Fields(61).Value = IIf(.TextArray(r * pocetcol + 12) = "", DBNull.Value, .TextArray(r * pocetcol + 12))
                            rsdoch.Fields(62).Value = IIf(.TextArray(r * pocetcol + 13) = "", DBNull.Value, .TextArray(r * pocetcol + 13))
                            rsdoch.Fields(63).Value = 2
                            rsdoch.Update()
                            Call posledna_zmena()
                            If Not rsdnovy Is Nothing Then rsdnovy.Close()
                            rsdnovy = rsdoch.OpenRecordset
                            For j = 1 To rsdoch.AbsolutePosition
                                rsdnovy.MoveNext()
                            Next
                        End If
                    End If
                End If
            Next r
            ' FindLast searches from the end of the Time1-ordered set. The record it finds, the
            ' last one matching the filter, is the one that takes the hodmenu adjustment.
            rsdoch.FindLast("Hodinyspolu<>0 and type<>0 and smena<4")
            ' When no record matches and at least one write opened rsdnovy, the adjustment goes to
            ' the row written last, and only if its field 4 is 11.
            If rsdoch.NoMatch And Not rsdnovy Is Nothing Then
                If rsdnovy.Fields(4).Value = 11 Then
                    'ak nie je uz ukoceny
                    rsdnovy.Edit()
                    ' That row's field 22 is set equal to its field 18.
                    rsdnovy.Fields(22).Value = rsdnovy.Fields(18).Value
                    rsdnovy.Update()
                    Call posledna_zmena()
                End If
            Else
                ' When a record is found, the net change is taken off its field 22. For example,
                ' field 18 changed from 2 to 3 gives hodmenu = +2 - 3 = -1, so field 22 of the
                ' found record grows by 1.
                If Not hodmenu = 0 Then
                    rsdoch.Edit()
                    rsdoch.Fields(22).Value = rsdoch.Fields(22).Value - hodmenu
                    rsdoch.Update()
                    Call posledna_zmena()
                End If
            End If
Koniec:
            ' Koniec is reached both after a normal pass and by the GoTo taken when the counter
            ' check fails. Both recordsets are closed here.
            If Not rsdnovy Is Nothing Then rsdnovy.Close()
            rsdoch.Close()
        End With
    End Sub
End Class
