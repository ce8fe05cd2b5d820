' Inserts daily rows into the Peciatky table and prepares module-level per-type values. DoplnVolno
' walks the days between a record's date (field 6) and today and, for each weekday switched on in
' the settings recordset, calls PridajPec to add a row for the following day. NovyPec adds one row
' for a given day with its type (field 4) taken from settings field 24. All three places that
' consume a type code use the same convention: code n receives settings field 2 in slot n+7 (a
' Peciatky column, or the VP variable of that number). Each saved row is followed by
' posledna_zmena.
Partial Module Modulepruzpracsmenysosmenou
    ''' <summary>
    ''' PeciRS must be positioned on a row whose field 6 holds a date, because every step of the
    ''' loop rereads that field from the current row.
    ''' </summary>
    Private Sub DoplnVolno(ByRef PeciRS As DAO.Recordset, ByRef nastrs As DAO.Recordset)
        Dim i As Short
        Dim PocetJedu As Short
        Dim dnes As Date
        Dim DOC1 As Date

        dnes = Today
        Dim DATUM As Double = dnes.ToOADate
        DOC1 = DateValue(PeciRS.Fields(6).Value)
        ' Days strictly between the stored date and today. For example, a stored date of the 10th
        ' and today the 15th give 15-10-2 = 3, so i runs 0..3 and rows are made for the 11th
        ' through the 14th. A stored date of yesterday or today gives -1 or -2, and no rows are
        ' added.
        PocetJedu = CShort(DATUM - DOC1.ToOADate - 2)
        For i = 0 To PocetJedu
            DOC1 = DateValue(PeciRS.Fields(6).Value)
            ' With the default first day, Weekday returns 1 for Sunday through 7 for Saturday, so
            ' settings fields 51..57 are switched on in that order. The weekday tested is that of
            ' DOC1+i, while the row passed to PridajPec is dated DOC1+i+1.
            Select Case Weekday(System.DateTime.FromOADate(DOC1.ToOADate + i))
                Case 1
                    If nastrs.Fields(51).Value = True Then
                        ' Fields 0 and 5 of the current row are passed as fallbacks, which
                        ' PridajPec uses only if PeciRS is at EOF or those fields are null.
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, System.DateTime.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + i + 1))
                    End If
                Case 2
                    If nastrs.Fields(52).Value = True Then
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, System.DateTime.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + i + 1))
                    End If
                Case 3
                    If nastrs.Fields(53).Value = True Then
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, System.DateTime.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + i + 1))
                    End If
                Case 4
                    If nastrs.Fields(54).Value = True Then
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, System.DateTime.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + i + 1))
                    End If
                Case 5
                    If nastrs.Fields(55).Value = True Then
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, System.DateTime.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + i + 1))
                    End If
                Case 6
                    If nastrs.Fields(56).Value = True Then
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, System.DateTime.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + i + 1))
                    End If
                Case 7
                    If nastrs.Fields(57).Value = True Then
                        PridajPec(PeciRS, PeciRS.Fields(0).Value, PeciRS.Fields(5).Value, nastrs, System.DateTime.FromOADate(DateValue(PeciRS.Fields(6).Value).ToOADate + i + 1))
                    End If
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Resets the module-level VP values for a new row: all counters are set to 0 except VP24,
    ''' which is set to 1. VP36 and vp100 are filled with blanks.
    ''' </summary>
    Private Sub PridajNewPec(ByRef rs As DAO.Recordset, ByRef nastrs As DAO.Recordset)
        VP8 = 0
        VP9 = 0
        VP10 = 0
        VP11 = 0
        VP12 = 0
        VP13 = 0
        VP14 = 0
        VP15 = 0
        VP16 = 0
        VP17 = 0
        VP18 = 0
        VP19 = 0
        VP20 = 0
        VP21 = 0
        VP22 = 0
        VP23 = 0
        VP24 = 1 'dorabka
        VP25 = 0
        VP26 = 0         'k-6
        VP27 = 0         'štipendium
        VP28 = 0  'docasna
        VP38 = 0
        VP39 = 0 'nocne
        VP40 = 0 'nahradný voľn
        VP41 = 0
        VP29 = 0
        VP30 = 0
        VP31 = 0
        VP32 = 0 ' cas do pr
        VP33 = 0 'pruz rezer
        VP34 = 0
        VP35 = 0
        VP36.Value = "                    "
        vp100 = " "
        ' Type code n puts settings field 2 into VPn+7, for example 4 into VP11 and 14 into VP21.
        ' Any code outside 4..14 leaves every VP at the reset values above.
        Select Case rs.Fields(4).Value
            Case 4
                VP11 = nastrs.Fields(2).Value

            Case 5
                VP12 = nastrs.Fields(2).Value
            Case 6
                VP13 = nastrs.Fields(2).Value
            Case 7
                VP14 = nastrs.Fields(2).Value
            Case 8
                VP15 = nastrs.Fields(2).Value
            Case 9
                VP16 = nastrs.Fields(2).Value
            Case 10
                VP17 = nastrs.Fields(2).Value
            Case 12
                VP19 = nastrs.Fields(2).Value
            Case 13
                VP20 = nastrs.Fields(2).Value
            Case 14
                VP21 = nastrs.Fields(2).Value

            ' Code 11 also copies the value into VP22, matching column 22 in NovyPec and
            ' PridajPec.
            Case 11
                VP18 = nastrs.Fields(2).Value
                VP22 = VP18

        End Select
    End Sub

    ''nove pridavanie nového pecatku

    Private Sub NovyPec(ByRef nastrs As DAO.Recordset, ByRef DajDen As Date)
        Dim PeciRS As DAO.Recordset
        Dim TransRS As DAO.Recordset
        Dim PersonsQD As DAO.QueryDef

        ' The rows are ordered by Time1, but the recordset is used only to append one row.
        PeciRS = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        PeciRS.AddNew()

        PeciRS.Fields(0).Value = nastrs.Fields(21).Value
        ' The time of one second past midnight is built as text from the date, so the result
        ' depends on how CStr formats dates for the current locale.
        PeciRS.Fields(1).Value = CStr(DajDen) & " 0:00:01"
        PeciRS.Fields(2).Value = DajDen
        PeciRS.Fields(3).Value = 1

        ' Settings field 24 values 0, 1, 2 and 3 select type 9, 10, 8 and 15. Any other value
        ' leaves field 4 unassigned here.
        If nastrs.Fields(24).Value = 0 Then
            PeciRS.Fields(4).Value = 9
        End If

        If nastrs.Fields(24).Value = 1 Then
            PeciRS.Fields(4).Value = 10
        End If

        If nastrs.Fields(24).Value = 2 Then
            PeciRS.Fields(4).Value = 8
        End If

        If nastrs.Fields(24).Value = 3 Then
            PeciRS.Fields(4).Value = 15
        End If

        PeciRS.Fields(5).Value = 1


        PeciRS.Fields(6).Value = DajDen


        'docasne priradenie 
        PersonsQD = datadb.CreateQueryDef("", "SELECT * FROM Persons WHERE PIndex = [pPIndex] ORDER BY OIndex")
        ' The person index from settings field 21, which is also stored in field 0 above, selects
        ' the Persons rows. Field 12 is read from the first row by OIndex, so at least one
        ' matching row must exist.
        PersonsQD.Parameters("pPIndex").Value = nastrs.Fields(21).Value
        TransRS = PersonsQD.OpenRecordset()
        PeciRS.Fields(7).Value = TransRS.Fields(12).Value
        TransRS.Close()
        PersonsQD.Close()


        PeciRS.Fields(8).Value = 0
        PeciRS.Fields(9).Value = 0

        PeciRS.Fields(10).Value = 0 'z-1 z-2 cestný
        PeciRS.Fields(11).Value = 0 'zam-11
        PeciRS.Fields(12).Value = 0 'd
        PeciRS.Fields(13).Value = 0
        PeciRS.Fields(14).Value = 0
        PeciRS.Fields(15).Value = 0

        PeciRS.Fields(16).Value = 0 'k-6
        PeciRS.Fields(17).Value = 0 'štipendium

        PeciRS.Fields(18).Value = 0 'takej-X
        PeciRS.Fields(19).Value = 0

        PeciRS.Fields(20).Value = 0 'docasna

        PeciRS.Fields(21).Value = 0 'ALL
        PeciRS.Fields(22).Value = 0
        PeciRS.Fields(23).Value = 0

        ' Field 24 is the only one of these counters that starts at 1, which mirrors VP24 in
        ' PridajNewPec.
        PeciRS.Fields(24).Value = 1 'P
        PeciRS.Fields(25).Value = 0
        PeciRS.Fields(26).Value = 0 'nocn+dovol

        PeciRS.Fields(27).Value = 0 'Pracske
        PeciRS.Fields(28).Value = 0
        PeciRS.Fields(29).Value = 0
        PeciRS.Fields(30).Value = 0
        PeciRS.Fields(31).Value = 0
        PeciRS.Fields(32).Value = 0
        PeciRS.Fields(33).Value = 0
        PeciRS.Fields(34).Value = 0


        ' Given the mapping above, only types 8, 9 and 10 reach a branch here, filling columns 15,
        ' 16 and 17. Type 15 matches no case, so all of its counters stay at 0.
        Select Case PeciRS.Fields(4).Value
            Case 4
                PeciRS.Fields(11).Value = nastrs.Fields(2).Value

            Case 5
                PeciRS.Fields(12).Value = nastrs.Fields(2).Value
            Case 8
                PeciRS.Fields(15).Value = nastrs.Fields(2).Value
            Case 9
                PeciRS.Fields(16).Value = nastrs.Fields(2).Value
            Case 10
                PeciRS.Fields(17).Value = nastrs.Fields(2).Value
            Case 14
                PeciRS.Fields(21).Value = nastrs.Fields(2).Value
            Case 11
                PeciRS.Fields(18).Value = nastrs.Fields(2).Value
                PeciRS.Fields(22).Value = PeciRS.Fields(18).Value

        End Select


        PeciRS.Fields(35).Value = 0
        PeciRS.Fields(36).Value = "                    "


        ' The row is saved before posledna_zmena runs, and the recordset is then closed, so
        ' nothing is kept open between calls.
        PeciRS.Update()
        posledna_zmena()
        PeciRS.Requery()
        PeciRS.Close()
    End Sub

    ''' <summary>
    ''' pecirs0 and pecirs5 are the fallback values for columns 0 and 5 when PeciRS has no usable
    ''' current row. pecirs0 is also always the key for the Persons lookup.
    ''' </summary>
    Private Sub PridajPec(ByRef PeciRS As DAO.Recordset, ByRef pecirs0 As Short, ByRef pecirs5 As Short, ByRef nastrs As DAO.Recordset, ByRef DajDen As Date)
        Dim TransRS As DAO.Recordset
        Dim NoveRS As DAO.Recordset

        NoveRS = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        NoveRS.AddNew()


        If PeciRS.EOF OrElse IsDBNull(PeciRS.Fields(0).Value) Then
            NoveRS.Fields(0).Value = pecirs0
        Else
            NoveRS.Fields(0).Value = PeciRS.Fields(0).Value
        End If
        NoveRS.Fields(1).Value = DajDen
        NoveRS.Fields(2).Value = DajDen
        NoveRS.Fields(3).Value = 4
        If PeciRS.EOF OrElse IsDBNull(PeciRS.Fields(5).Value) Then
            NoveRS.Fields(4).Value = 4
        Else
            ' A type is computed by GetDochType only when field 5 of PeciRS is present. At EOF, or
            ' when field 5 is null, the type is 4.
            NoveRS.Fields(4).Value = GetDochType(PeciRS, nastrs, DajDen)
        End If

        ' Type 14 is stored as 6, so the Case 14 branch below is never reached. For example, if
        ' GetDochType returns 14, field 4 becomes 6 and column 13 receives settings field 2.
        If NoveRS.Fields(4).Value = 14 Then
            NoveRS.Fields(4).Value = 6
        End If

        If PeciRS.EOF OrElse IsDBNull(PeciRS.Fields(5).Value) Then
            NoveRS.Fields(5).Value = pecirs5
        Else
            NoveRS.Fields(5).Value = PeciRS.Fields(5).Value
        End If

        NoveRS.Fields(6).Value = DajDen

        'docasne priradenie 
        TransRS = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & pecirs0 & " ORDER BY OIndex")
        NoveRS.Fields(7).Value = TransRS.Fields(12).Value
        TransRS.Close()


        NoveRS.Fields(8).Value = 0

        NoveRS.Fields(9).Value = 0

        NoveRS.Fields(10).Value = 0 'z-1 z-2 cestný
        NoveRS.Fields(11).Value = 0 'zam-11
        NoveRS.Fields(12).Value = 0 'd
        NoveRS.Fields(13).Value = 0
        NoveRS.Fields(14).Value = 0
        NoveRS.Fields(15).Value = 0

        NoveRS.Fields(16).Value = 0 'k-6
        NoveRS.Fields(17).Value = 0 'štipendium

        NoveRS.Fields(18).Value = 0 'takej-X
        NoveRS.Fields(19).Value = 0

        NoveRS.Fields(20).Value = 0 'docasna

        NoveRS.Fields(21).Value = 0 'ALL
        NoveRS.Fields(22).Value = 0
        NoveRS.Fields(23).Value = 0

        NoveRS.Fields(24).Value = 1 'P
        NoveRS.Fields(25).Value = 0
        NoveRS.Fields(26).Value = 0 'nocn+dovol

        NoveRS.Fields(27).Value = 0 'Pracske
        NoveRS.Fields(28).Value = 0
        NoveRS.Fields(29).Value = 0
        NoveRS.Fields(30).Value = 0
        NoveRS.Fields(31).Value = 0
        NoveRS.Fields(32).Value = 0
        NoveRS.Fields(33).Value = 0
        NoveRS.Fields(34).Value = 0


        ' Type n writes settings field 2 into column n+7. The default type 4, for example, fills
        ' column 11.
        Select Case NoveRS.Fields(4).Value
            Case 4
                NoveRS.Fields(11).Value = nastrs.Fields(2).Value

            Case 5
                NoveRS.Fields(12).Value = nastrs.Fields(2).Value
            Case 6
                NoveRS.Fields(13).Value = nastrs.Fields(2).Value
            Case 8
                NoveRS.Fields(15).Value = nastrs.Fields(2).Value
            Case 9
                NoveRS.Fields(16).Value = nastrs.Fields(2).Value
            Case 10
                NoveRS.Fields(17).Value = nastrs.Fields(2).Value
            Case 14
                NoveRS.Fields(21).Value = nastrs.Fields(2).Value
            Case 11
                NoveRS.Fields(18).Value = nastrs.Fields(2).Value
                NoveRS.Fields(22).Value = NoveRS.Fields(18).Value

        End Select


        NoveRS.Fields(35).Value = 0
        NoveRS.Fields(36).Value = "                    "


        ' Each call opens, appends to and closes its own recordset. DoplnVolno therefore performs
        ' one separate insert, and one posledna_zmena call, for each flagged day.
        NoveRS.Update()
        posledna_zmena()
        NoveRS.Requery()
        NoveRS.Close()
    End Sub
End Module
