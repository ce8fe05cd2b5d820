' Holds the shared helpers of an attendance program: grid formatting, the holiday list,
' per-employee stamp tables, hours worked, night supplement, working-day counts, employee lookup
' and the TOUCH terminal sync. Everything reads the shared DAO database datadb. Shift times,
' rounding interval and weekday flags come from the settings recordset settrs. VypocitajHodiny
' takes the shift number from the current row of dochpecrs and passes it to the Zaokruhli*
' functions, which round arrival and departure times to the configured interval. On its normal
' path it steps back one row and forward again, ending on the row it started from.
Option Explicit On
Imports System.IO.Ports
Imports SocketMaster
Imports Microsoft.VisualBasic.Compatibility

Module Module4
    ''' <summary>
    ''' Clears bold on every cell in the first PocetRiadkov rows and PocetStlpcov columns of the
    ''' main grid.
    ''' </summary>
    Public Sub RedrawTable(ByRef PocetRiadkov As Short, ByRef PocetStlpcov As Short)
        Dim i As Short
        Dim j As Short
        With frmMain.dbgDoch
            For i = 0 To PocetRiadkov - 1
                For j = 0 To PocetStlpcov - 1
                    ' CellFontBold acts on the currently selected cell, so Row and Col must be set
                    ' before each change.
                    .Row = i
                    .Col = j
                    .CellFontBold = False
                Next j
            Next i
        End With
    End Sub

    Sub LoadSviatky()
        Dim rs As dao.Recordset
        Dim i As Short
        Dim pocet As Short
        Dim CurrentRow As Short
        Dim DummyDate As String

        ' Rows come back in date order, so the grid lists holidays chronologically.
        rs = datadb.OpenRecordset("SELECT * FROM Sviatky ORDER BY datum", dao.RecordsetTypeEnum.dbOpenDynaset)

        ' MoveLast fills the dynaset so AbsolutePosition + 1 is the row count (0 when empty).
        If Not rs.EOF Then rs.MoveLast()
        pocet = rs.AbsolutePosition + 1
        With frmSviatky.grdSviatky
            ' Row 0 is the fixed header, so the grid needs one row more than there are holidays, and
            ' at least one row below it.
            .Rows = Math.Max(pocet, 1) + 1
            .Cols = 2
            .FixedRows = 1
            .ColAlignment(0) = 1
            .ColAlignment(1) = 1
            .ColWidth(0) = 1000
            .ColWidth(1) = 5000
            .Col = 0
            .Row = 0
            ' Row 0 gets the column captions held in sviatkydatum and sviatkypopis.
            .Text = sviatkydatum
            .Col = 1
            .Text = sviatkypopis
            ' MoveFirst is skipped on an empty recordset, where DAO would raise an error; the loop
            ' then runs zero times.
            If pocet > 0 Then rs.MoveFirst()
            For i = 1 To pocet
                .Row = i
                .Col = 0
                DummyDate = DateSerial(Year(CDate(rs.Fields(0).Value)), Month(CDate(rs.Fields(0).Value)), DateAndTime.Day(CDate(rs.Fields(0).Value)))
                ' The "dd.mm." format shows only day and month, so 24 December of any year
                ' displays as 24.12.
                .Text = VB6.Format(rs.Fields(0).Value, "dd.mm.")
                .Col = 1
                .Text = rs.Fields(1).Value
                rs.MoveNext()
            Next i
        End With
        rs.Close()
    End Sub
    ''' <summary>
    ''' Deletes every row of the table "Ind" &amp; Nazov, the table VytvorTabulkuPeciatok creates,
    ''' but keeps the table itself.
    ''' </summary>
    Sub VymazTabulkuPeciatok(ByRef Nazov As Short)
        Dim tab As dao.Recordset
        Dim rs As dao.Recordset
        Dim i As Short

        rs = datadb.OpenRecordset("Ind" & CStr(Nazov))
        rs.MoveFirst()
        ' The For bound is evaluated once, so the loop runs once per original record. After Delete
        ' the current record is invalid, so MoveNext is needed to reach the next one.
        For i = 0 To rs.RecordCount - 1
            rs.Delete()

            rs.MoveNext()
        Next

        rs.Close()


    End Sub
    ''' <summary>
    ''' Creates the stamp table for one number, e.g. Nazov 7 gives a table named Ind7 with ten
    ''' fields and one index.
    ''' </summary>
    Sub VytvorTabulkuPeciatok(ByRef Nazov As Short)

        Dim tab As dao.TableDef
        Dim rs As dao.Recordset
        Dim i As Short


        tab = datadb.CreateTableDef("Ind" & CStr(Nazov))
        With tab
            .Fields.Append(.CreateField("PTyp", dao.DataTypeEnum.dbInteger))
            .Fields.Append(.CreateField("Datum", dao.DataTypeEnum.dbDate))
            .Fields.Append(.CreateField("CasOd", dao.DataTypeEnum.dbDate))
            .Fields.Append(.CreateField("CasDo", dao.DataTypeEnum.dbDate))
            .Fields.Append(.CreateField("Popis1", dao.DataTypeEnum.dbText))
            .Fields.Append(.CreateField("Popis2", dao.DataTypeEnum.dbText))
            .Fields.Append(.CreateField("Celkom", dao.DataTypeEnum.dbCurrency))
            .Fields.Append(.CreateField("Smena", dao.DataTypeEnum.dbInteger))
            .Fields.Append(.CreateField("Odchod", dao.DataTypeEnum.dbInteger))
            .Fields.Append(.CreateField("Ind", dao.DataTypeEnum.dbDouble))
            ' Fields 4 and 5 are Popis1 and Popis2 in append order; allowing zero length lets
            ' empty strings be stored in them.
            .Fields(4).AllowZeroLength = True
            .Fields(5).AllowZeroLength = True
            ' The index on PTyp leaves Unique unset, so DAO's default allows several rows with the
            ' same type.
            Dim idx As dao.Index = .CreateIndex("IndexPTyp")
            idx.Fields.Append(idx.CreateField("PTyp"))
            .Indexes.Append(idx)
        End With
        datadb.TableDefs.Append(tab)
        ' Refresh makes the new table visible in TableDefs straight away.
        datadb.TableDefs.Refresh()


    End Sub

    ''' <summary>
    ''' Returns hours worked for the current dochpecrs row, using the previous row when that row is
    ''' the first half of a split day.
    ''' </summary>
    Function VypocitajHodiny() As Decimal
        Dim CasMinuty As Short
        Dim Priplatok As String
        ' If the previous row can't be read, control jumps to the label, and its MoveNext returns
        ' to the current row. This happens when the current row is first: MovePrevious lands on
        ' BOF and reading Fields(5) fails.
        On Error GoTo NezaokruhluZaciatok
        dochpecrs.MovePrevious()

        ' Previous row flagged 11: its rounded start to rounded lunch departure, plus the current
        ' row's rounded lunch return to rounded end, plus a fixed allowance.
        If dochpecrs.Fields(5).Value = 11 Then
            VypocitajHodiny = DateDiff1(DateInterval.Minute, ZaokruhliRanoPodlaIntervalu(dochpecrs.Fields(1).Value, dochpecrs.Fields(4).Value), ZaokruhliObedOdchodPodlaIntervalu(dochpecrs.Fields(2).Value, dochpecrs.Fields(4).Value))
            dochpecrs.MoveNext()
            ' settrs field 3 holds the allowance in hours, e.g. 0.5 becomes 30 minutes.
            CasMinuty = CShort(settrs.Fields(3).Value * 60)

            VypocitajHodiny = VypocitajHodiny + DateDiff1(DateInterval.Minute, ZaokruhliObedPrichodPodlaIntervalu(dochpecrs.Fields(1).Value, dochpecrs.Fields(4).Value), ZaokruhliVecerPodlaIntervalu(dochpecrs.Fields(2).Value, dochpecrs.Fields(4).Value)) + CasMinuty
        Else
NezaokruhluZaciatok:
            dochpecrs.MoveNext()

            ' For type 5, type 3, or type 9 starting at midnight, the result is unrounded hours
            ' from midnight to the end time. For example, an end of 07:30 gives 450 / 60 = 7.5,
            ' returned at once so the division below is skipped.
            If dochpecrs.Fields(3).Value = 5 Or dochpecrs.Fields(3).Value = 3 Or (dochpecrs.Fields(3).Value = 9 And TimeValue(dochpecrs.Fields(1).Value) = #12:00:00 AM#) Then
                'ty musime zickacne od 0:00
                VypocitajHodiny = (Hour(TimeValue(dochpecrs.Fields(2).Value)) * 60 + Minute(TimeValue(dochpecrs.Fields(2).Value))) / 60
                Exit Function
            End If
            Dim Cas As System.DateTime
            If settrs.Fields(25).Value = 0 Then
                Select Case dochpecrs.Fields(4).Value
                    Case 1
                        Cas = TimeValue(settrs.Fields(8).Value)
                    Case 2
                        Cas = TimeValue(settrs.Fields(9).Value)
                    Case 3
                        Cas = TimeValue(settrs.Fields(10).Value)
                End Select
            Else
                Select Case dochpecrs.Fields(4).Value
                    Case 1
                        Cas = TimeValue(settrs.Fields(29).Value)
                    Case 2
                        Cas = TimeValue(settrs.Fields(31).Value)
                    Case 3
                        Cas = TimeValue(settrs.Fields(33).Value)
                End Select
            End If
            ' Both ends are rounded by shift, so early arrival and late departure beyond the
            ' interval grid add nothing.
            VypocitajHodiny = DateDiff1(DateInterval.Minute, ZaokruhliRanoPodlaIntervalu(dochpecrs.Fields(1).Value, dochpecrs.Fields(4).Value), ZaokruhliVecerPodlaIntervalu(dochpecrs.Fields(2).Value, dochpecrs.Fields(4).Value))

        End If


        ' A negative value means the end time is past midnight. For example, 22:00 to 06:00 gives
        ' -960 minutes, which is -16, and adding 24 gives 8 hours.
        VypocitajHodiny = VypocitajHodiny / 60
        If VypocitajHodiny < 0 Then
            VypocitajHodiny = VypocitajHodiny + 24
        End If

    End Function

    ''' <summary>
    ''' Rounds an arrival up to the shift start, or up to the next interval boundary after it.
    ''' </summary>
    Function ZaokruhliRanoPodlaIntervalu(ByRef Cas As System.DateTime, ByRef smena As Short) As System.DateTime
        Dim Cas1 As System.DateTime
        Dim Cas2 As Decimal
        ' settrs field 25 picks the shift-time set: fields 8, 9 and 10 when it is 0, otherwise
        ' fields 29, 31 and 33.
        If settrs.Fields(25).Value = 0 Then
            Select Case smena
                Case 1
                    Cas1 = TimeValue(settrs.Fields(8).Value)
                Case 2
                    Cas1 = TimeValue(settrs.Fields(9).Value)
                Case 3
                    Cas1 = TimeValue(settrs.Fields(10).Value)
            End Select
        Else
            Select Case smena
                Case 1
                    Cas1 = TimeValue(settrs.Fields(29).Value)
                Case 2
                    Cas1 = TimeValue(settrs.Fields(31).Value)
                Case 3
                    Cas1 = TimeValue(settrs.Fields(33).Value)
            End Select
        End If
        If TimeValue(Cas) <= Cas1 Then
            ZaokruhliRanoPodlaIntervalu = Cas1
        Else
            Cas2 = CDec(Hour(Cas1) * 60 + Minute(Cas1))
            ' Steps from shift start by the interval in settrs field 14 until it reaches the
            ' arrival. With start 06:00 (360), interval 15 and arrival 06:07 (367), 360 becomes
            ' 375, giving 06:15. Seconds are ignored.
            Do While CDec(Hour(Cas) * 60 + Minute(Cas)) > Cas2
                Cas2 = Cas2 + settrs.Fields(14).Value()
            Loop
            ZaokruhliRanoPodlaIntervalu = ConvertToTime(Cas2)
        End If
    End Function
    ''' <summary>
    ''' Returns the configured lunch end when the return is on time. Any later return adds exactly
    ''' one interval, however late it is.
    ''' </summary>
    Function ZaokruhliObedPrichodPodlaIntervalu(ByRef Cas As System.DateTime, ByRef smena As Short) As System.DateTime
        Dim Cas1 As System.DateTime
        Select Case smena
            Case 1
                Cas1 = TimeValue(settrs.Fields(18).Value)
            Case 2
                Cas1 = TimeValue(settrs.Fields(19).Value)
            Case 3
                Cas1 = TimeValue(settrs.Fields(20).Value)
        End Select

        If TimeValue(Cas) <= Cas1 Then
            ZaokruhliObedPrichodPodlaIntervalu = Cas1
        Else
            ' The interval is in minutes, so dividing by 1440 converts it to an OLE date fraction.
            ' For example, 12:30 plus 15 minutes gives 12:45 for a return at 12:50.
            ZaokruhliObedPrichodPodlaIntervalu = Date.FromOADate(Cas1.ToOADate + CDbl(settrs.Fields(14).Value) / 1440)
        End If
    End Function
    ''' <summary>
    ''' Mirror of the lunch-return rule: leaving at or after the configured lunch start counts as
    ''' that time, and leaving earlier subtracts one interval.
    ''' </summary>
    Function ZaokruhliObedOdchodPodlaIntervalu(ByRef Cas As System.DateTime, ByRef smena As Short) As System.DateTime
        Dim Cas1 As System.DateTime
        Select Case smena
            Case 1
                Cas1 = TimeValue(settrs.Fields(15).Value)
            Case 2
                Cas1 = TimeValue(settrs.Fields(16).Value)
            Case 3
                Cas1 = TimeValue(settrs.Fields(27).Value)
        End Select

        If TimeValue(Cas) >= Cas1 Then
            ZaokruhliObedOdchodPodlaIntervalu = Cas1
        Else
            ZaokruhliObedOdchodPodlaIntervalu = Date.FromOADate(Cas1.ToOADate - CDbl(settrs.Fields(14).Value) / 1440)
        End If
    End Function
    ''' <summary>
    ''' Rounds a late departure down to the last full interval boundary after shift end. A departure
    ''' at or before shift end is kept as is, to the minute.
    ''' </summary>
    Function ZaokruhliVecerPodlaIntervalu(ByRef Cas As System.DateTime, ByRef smena As Short) As System.DateTime
        Dim Cas1 As System.DateTime
        Dim Cas2 As Decimal
        Dim Cas3 As Decimal

        If settrs.Fields(25).Value = 0 Then
            Select Case smena
                Case 1
                    Cas1 = TimeValue(settrs.Fields(11).Value)
                Case 2
                    Cas1 = TimeValue(settrs.Fields(12).Value)
                Case 3
                    Cas1 = TimeValue(settrs.Fields(13).Value)
            End Select
        Else
            Select Case smena
                Case 1
                    Cas1 = TimeValue(settrs.Fields(30).Value)
                Case 2
                    Cas1 = TimeValue(settrs.Fields(32).Value)
                Case 3
                    Cas1 = TimeValue(settrs.Fields(34).Value)
            End Select
        End If

        If TimeValue(Cas) > TimeValue(Cas1) Then

            Cas2 = CDec(Hour(Cas1) * 60 + Minute(Cas1))
            ' With end 14:00 (840), interval 15 and departure 14:20 (860), the loop stops at 870.
            ' That is not equal to 860, so one step back gives 855, which is 14:15.
            Do While CDec(Hour(Cas) * 60 + Minute(Cas)) > Cas2
                Cas2 = Cas2 + settrs.Fields(14).Value()
            Loop
            If CDec(Hour(Cas) * 60 + Minute(Cas)) <> Cas2 Then

                Cas2 = Cas2 - settrs.Fields(14).Value()
            End If
            ' Dividing by 60 and multiplying back leaves the minute count unchanged.
            Cas2 = Cas2 / 60
            Cas3 = Cas2 * 60
            ZaokruhliVecerPodlaIntervalu = ConvertToTime(Cas3)
        Else
            ' TimeValue places the time on the OLE base date, so the minute difference from
            ' Date.FromOADate(0) is minutes since midnight.
            Cas3 = DateDiff1(DateInterval.Minute, Date.FromOADate(0), TimeValue(Cas))
            ZaokruhliVecerPodlaIntervalu = ConvertToTime(Cas3)
        End If

    End Function
    ''' <summary>
    ''' Turns minutes since midnight into a time, e.g. 375 gives hours 6 and minutes 15, which is
    ''' "6:15:00".
    ''' </summary>
    Function ConvertToTime(ByRef Minuty As Decimal) As System.DateTime
        Dim Hodiny As Short
        Dim Minut As Short
        Dim StringHodnota As String
        Hodiny = System.Convert.ToInt16(Fix(Minuty / 60))
        ' Convert.ToInt16 rounds the decimal, so a fractional minute rounds to the nearest whole
        ' minute.
        Minut = System.Convert.ToInt16((Minuty / 60 - Fix(Minuty / 60)) * 60)

        StringHodnota = CStr(Hodiny) & ":" & CStr(Minut) & ":00"

        ConvertToTime = CDate(VB6.Format(StringHodnota, "hh:nn:ss"))
    End Function

    ''' <summary>
    ''' True when the start or the end of the night window falls within CasOd to CasDo, compared in
    ''' whole minutes.
    ''' </summary>
    Function JeToNocna(ByRef CasOd As System.DateTime, ByRef CasDo As System.DateTime, ByRef NocPriplatokOd As System.DateTime, ByRef NocPriplatokDo As System.DateTime) As Boolean
        Dim Vysledok As Boolean
        Vysledok = False
        ' The window starts on CasOd's date and ends on the next day. The parameters are ByRef, so
        ' the caller's variables receive these dated values.
        NocPriplatokOd = Date.FromOADate(DateValue(CasOd).ToOADate + TimeValue(NocPriplatokOd).ToOADate)
        NocPriplatokDo = Date.FromOADate(Date.FromOADate(DateValue(CasOd).ToOADate + 1).ToOADate + TimeValue(NocPriplatokDo).ToOADate)
        ' With work from 20:00 to 23:00 and a window of 22:00 to 06:00, the window start 22:00
        ' lies inside, so the result is True.
        If DateDiff1(DateInterval.Minute, Date.FromOADate(0), CasOd) <= DateDiff1(DateInterval.Minute, Date.FromOADate(0), NocPriplatokOd) And DateDiff1(DateInterval.Minute, Date.FromOADate(0), NocPriplatokOd) <= DateDiff1(DateInterval.Minute, Date.FromOADate(0), CasDo) Then
            Vysledok = True
        End If
        If DateDiff1(DateInterval.Minute, Date.FromOADate(0), CasOd) <= DateDiff1(DateInterval.Minute, Date.FromOADate(0), NocPriplatokDo) And DateDiff1(DateInterval.Minute, Date.FromOADate(0), NocPriplatokDo) <= DateDiff1(DateInterval.Minute, Date.FromOADate(0), CasDo) Then
            Vysledok = True
        Else
            If Vysledok Then
                Vysledok = True
            Else
                Vysledok = False
            End If
        End If

        JeToNocna = Vysledok
    End Function
    ''' <summary>
    ''' Hours of overlap between the work span and the night window, anchored to dates as in
    ''' JeToNocna.
    ''' </summary>
    Function VypocitajNocnyPriplatok(ByRef CasOd As System.DateTime, ByRef CasDo As System.DateTime, ByRef NocPriplatokOd As System.DateTime, ByRef NocPriplatokDo As System.DateTime) As Decimal
        Dim VypNocPrip As Decimal
        NocPriplatokOd = Date.FromOADate(DateValue(CasOd).ToOADate + TimeValue(NocPriplatokOd).ToOADate)
        NocPriplatokDo = Date.FromOADate(Date.FromOADate(DateValue(CasOd).ToOADate + 1).ToOADate + TimeValue(NocPriplatokDo).ToOADate)

        Dim Od As System.DateTime
        Dim Do1 As System.DateTime

        ' Overlap is from the later start to the earlier end. Work 20:00 to 02:00 next day against
        ' 22:00 to 06:00 gives 22:00 to 02:00, which is 4 hours.
        If CasOd >= NocPriplatokOd Then
            Od = CasOd
        Else
            Od = NocPriplatokOd
        End If
        If CasDo >= NocPriplatokDo Then
            Do1 = NocPriplatokDo
        Else
            Do1 = CasDo
        End If
        VypNocPrip = DateDiff1(DateInterval.Minute, Od, Do1) / 60

        VypocitajNocnyPriplatok = VypNocPrip

    End Function
    Function PocetPracovnychDni(ByRef DatumOd As System.DateTime, ByRef DatumDo As System.DateTime) As Short
        Dim i As Short
        Dim j As Short
        Dim PocetDni As Short
        Dim PocetSoboT As Short
        Dim DenVTyzdni As Short
        Dim PocetNedelT As Short
        Dim PocatokT1 As Boolean

        Dim SvetkyRS As dao.Recordset
        ' Only holidays in DatumOd's month are read, and they are then compared by day number
        ' only.
        SvetkyRS = datadb.OpenRecordset("SELECT * FROM sviatky WHERE Month(datum) = " & CStr(Month((DatumOd))))
        ' MoveLast then MoveFirst fills the recordset so RecordCount reports every row.
        If SvetkyRS.RecordCount > 0 Then
            SvetkyRS.MoveLast()
            SvetkyRS.MoveFirst()
        End If
        For i = 0 To SvetkyRS.RecordCount - 1
            ' The comparison is strict, so holidays on DatumOd or DatumDo themselves are not
            ' counted. Counted holidays are subtracted at the end whatever their weekday.
            If CDate((SvetkyRS.Fields(0).Value)).Day > DatumOd.Day And CDate((SvetkyRS.Fields(0).Value)).Day < DatumDo.Day Then
                PocetSoboT = PocetSoboT + 1

            End If
            SvetkyRS.MoveNext()
        Next i
        SvetkyRS.Close()

        ' The count is inclusive: the same date for both ends gives 1 day.
        PocetDni = DateDiff1(DateInterval.Day, DatumOd, DatumDo) + 1
        For i = 0 To PocetDni - 1

            DenVTyzdni = Weekday(DateAdd(DateInterval.Day, i, DatumOd))

            ' Weekday numbers Sunday as 1, so settings fields 51 to 56 flag Monday to Saturday as
            ' working days and field 57 flags Sunday.
            If DenVTyzdni = 2 And (settrs.Fields(51).Value = True) Then
                PocetPracovnychDni = PocetPracovnychDni + 1

            End If
            If DenVTyzdni = 3 And (settrs.Fields(52).Value = True) Then
                PocetPracovnychDni = PocetPracovnychDni + 1

            End If
            If DenVTyzdni = 4 And (settrs.Fields(53).Value = True) Then
                PocetPracovnychDni = PocetPracovnychDni + 1

            End If
            If DenVTyzdni = 5 And (settrs.Fields(54).Value = True) Then
                PocetPracovnychDni = PocetPracovnychDni + 1

            End If
            If DenVTyzdni = 6 And (settrs.Fields(55).Value = True) Then
                PocetPracovnychDni = PocetPracovnychDni + 1

            End If
            If DenVTyzdni = 7 And (settrs.Fields(56).Value = True) Then
                PocetPracovnychDni = PocetPracovnychDni + 1

            End If
            If DenVTyzdni = 1 And (settrs.Fields(57).Value = True) Then
                PocetPracovnychDni = PocetPracovnychDni + 1

            End If

        Next
        ' For Monday 1st to Sunday 7th with Monday to Friday flagged, the count is 5. A holiday on
        ' the 3rd lowers it to 4.
        PocetPracovnychDni = PocetPracovnychDni - PocetSoboT
    End Function

    ''' <summary>
    ''' Returns field 9 of the active person with the given name, or 0 when none matches.
    ''' </summary>
    Function IndexZamestnanca(ByRef meno As String) As Short
        Dim rs As dao.Recordset
        Dim SearchString As String
        ' Doubling apostrophes keeps a name such as O'Neil from ending the SQL string literal.
        SearchString = "SELECT * FROM persons WHERE state = 1 AND name = '" + Replace(meno, "'", "''") + "'"

        rs = datadb.OpenRecordset(SearchString)
        ' The handler is set only after the open. With no match, reading a field fails and control
        ' jumps to Chyba, leaving the default 0. A match also falls through to Chyba, so the
        ' recordset is closed in both cases.
        On Error GoTo Chyba
        IndexZamestnanca = CShort(rs.Fields(9).Value)
Chyba:
        rs.Close()
    End Function
    ''' <summary>
    ''' Matches on month and day only, so a holiday row applies to every year.
    ''' </summary>
    Function JeSviatok(ByRef Datumcek As System.DateTime) As Boolean
        Dim rs As dao.Recordset

        rs = datadb.OpenRecordset("SELECT * FROM sviatky")
        rs.FindFirst("Month(Datum)= " + CStr(Month(Datumcek)) + " AND Day(Datum) =" & CStr(DateAndTime.Day(Datumcek)))
        If rs.NoMatch = False Then
            JeSviatok = True
        Else
            JeSviatok = False
        End If
        rs.Close()

    End Function

    ''' <summary>
    ''' Passes each row of the Touch table to uprav_touch_pindex, together with the active persons
    ''' and the Budiky rows, and shows progress in the status line.
    ''' </summary>
    Public Function synchronizujtouchpersons(Optional ByRef vymaz As Object = Nothing) As Boolean

        ' An omitted vymaz is treated as False.
        If IsNothing(vymaz) Then vymaz = False

        Dim MeniaTyp As Boolean, MeniaPIN As Boolean

        Dim prepared As String = ""

        On Error GoTo chyba

        SetWorkState("Prebieha ulozenie do touch")
        Dim rs As dao.Recordset = datadb.OpenRecordset("SELECT * FROM persons where State =1 order by pindex ", dao.RecordsetTypeEnum.dbOpenDynaset)
        Dim RSBuilder As dao.Recordset = datadb.OpenRecordset("SELECT * FROM Budiky", dao.RecordsetTypeEnum.dbOpenDynaset)
        Dim CurrentRS As dao.Recordset = datadb.OpenRecordset("SELECT * FROM Touch", dao.RecordsetTypeEnum.dbOpenDynaset)
        Dim settretm1 As dao.Recordset

        ' Each call gets the Subor value of the current Touch row, with the persons ordered by
        ' pindex, plus prepared, MeniaTyp and vymaz.
        While Not CurrentRS.EOF
            uprav_touch_pindex(rs, RSBuilder, CurrentRS.Fields("Subor").Value, prepared, MeniaTyp, vymaz)
            CurrentRS.MoveNext()
        End While
        CurrentRS.Close()
        ' Each recordset is set to Nothing after closing, so the handler's Is Nothing checks won't
        ' close it twice.
        CurrentRS = Nothing
        RSBuilder.Close()
        RSBuilder = Nothing
        rs.Close()
        rs = Nothing

        ' Any text prepared holds after the loop is shown to the user in one message.
        If Not prepared = "" Then
            MsgBox1(prepared)
        End If
        SetWorkState("")
        Exit Function
' Any error above ends here: open recordsets are closed, the user is told nothing was saved and to
' check the network or the terminal path, and the status line is cleared.
chyba:
        If Not CurrentRS Is Nothing Then CurrentRS.Close()
        If Not RSBuilder Is Nothing Then RSBuilder.Close()
        If Not rs Is Nothing Then rs.Close()
        MsgBox1("Údaje sa nezapísali. Zlyhalo pripojenie na dochádzkový terminál TOUCH. Skontrolujte sieťové pripojenie, alebo cestu k dochádzkovému terminálu v menu: Nastavenie/Terminál TOUCH a skúste to znovu. ")
        SetWorkState("")
    End Function

End Module
