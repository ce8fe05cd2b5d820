' Inserts one synthetic day row per call into the Peciatky table through DAO, for a person and a
' given day. NovyPec builds the row from a settings record (nastrs) and picks the type code in
' column 4 from nastrs column 24. PridajPec builds it from a current stamp record (PeciRS) and
' falls back to the passed pecirs0 and pecirs5 values where that record is missing. Both copy
' column 7 from the person's first Persons row and zero the numeric columns. They then place
' nastrs column 2 in the one column matching the type code, save the row and call posledna_zmena.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Module Modulepruzpracmesiacbezzmeny
    ''' <summary>
    ''' The person index comes from nastrs column 21, so nastrs must be positioned on that person's
    ''' settings record; no existing stamp is consulted.
    ''' </summary>
    Private Sub NovyPec(ByRef nastrs As DAO.Recordset, ByRef DajDen As Date)
        Dim osoba As DAO.Recordset


        Dim pecnadenrs As DAO.Recordset = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        pecnadenrs.AddNew()

        pecnadenrs.Fields(0).Value = nastrs.Fields(21).Value
        ' With Option Strict Off the date is turned into text and back; a date with no time part
        ' prints as the date alone, so the row gets 0:00:01 on DajDen.
        pecnadenrs.Fields(1).Value = DajDen & " 0:00:01"
        pecnadenrs.Fields(2).Value = DajDen
        pecnadenrs.Fields(3).Value = 1

        ' Maps nastrs column 24 to a type code: 0→9, 1→10, 2→8, 3→15; any other value leaves
        ' column 4 unassigned here.
        If nastrs.Fields(24).Value = 0 Then pecnadenrs.Fields(4).Value = 9
        If nastrs.Fields(24).Value = 1 Then pecnadenrs.Fields(4).Value = 10
        If nastrs.Fields(24).Value = 2 Then pecnadenrs.Fields(4).Value = 8
        If nastrs.Fields(24).Value = 3 Then pecnadenrs.Fields(4).Value = 15

        pecnadenrs.Fields(5).Value = 1
        pecnadenrs.Fields(6).Value = DajDen
        ' Takes the first matching Persons row by OIndex; if none matches, reading Fields(12) on
        ' the empty recordset raises a DAO no-current-record error before Update, so no row is
        ' saved.
        osoba = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & nastrs.Fields(21).Value & " ORDER BY OIndex")
        pecnadenrs.Fields(7).Value = osoba.Fields(12).Value
        osoba.Close()
        pecnadenrs.Fields(8).Value = 0
        pecnadenrs.Fields(9).Value = 0
        pecnadenrs.Fields(10).Value = 0
        pecnadenrs.Fields(11).Value = 0
        pecnadenrs.Fields(12).Value = 0
        pecnadenrs.Fields(13).Value = 0
        pecnadenrs.Fields(14).Value = 0
        pecnadenrs.Fields(15).Value = 0
        pecnadenrs.Fields(16).Value = 0
        pecnadenrs.Fields(17).Value = 0
        pecnadenrs.Fields(18).Value = 0
        pecnadenrs.Fields(19).Value = 0
        pecnadenrs.Fields(20).Value = 0
        pecnadenrs.Fields(21).Value = 0
        pecnadenrs.Fields(22).Value = 0
        pecnadenrs.Fields(23).Value = 0
        pecnadenrs.Fields(24).Value = 1
        pecnadenrs.Fields(25).Value = 0
        pecnadenrs.Fields(26).Value = 0
        pecnadenrs.Fields(27).Value = 0
        pecnadenrs.Fields(28).Value = 0
        pecnadenrs.Fields(29).Value = 0
        pecnadenrs.Fields(30).Value = 0
        pecnadenrs.Fields(31).Value = 0
        pecnadenrs.Fields(32).Value = 0
        pecnadenrs.Fields(33).Value = 0
        pecnadenrs.Fields(34).Value = 0
        ' Runs after the zeroing so the copied value is not overwritten. Of the codes set above,
        ' 8, 9 and 10 copy nastrs column 2 into columns 15, 16 and 17; code 15 has no case, so
        ' that row keeps zeros there.
        Select Case pecnadenrs.Fields(4).Value
            Case 4
                pecnadenrs.Fields(11).Value = nastrs.Fields(2).Value
            Case 5
                pecnadenrs.Fields(12).Value = nastrs.Fields(2).Value
            Case 8
                pecnadenrs.Fields(15).Value = nastrs.Fields(2).Value
            Case 9
                pecnadenrs.Fields(16).Value = nastrs.Fields(2).Value
            Case 10
                pecnadenrs.Fields(17).Value = nastrs.Fields(2).Value
            Case 14
                pecnadenrs.Fields(21).Value = nastrs.Fields(2).Value
            Case 11
                pecnadenrs.Fields(18).Value = nastrs.Fields(2).Value
                pecnadenrs.Fields(22).Value = pecnadenrs.Fields(18).Value
        End Select
        pecnadenrs.Fields(35).Value = 0
        pecnadenrs.Fields(36).Value = "                    "
        pecnadenrs.Update()
        posledna_zmena()
        pecnadenrs.Requery()
        pecnadenrs.Close()

    End Sub

    ''' <summary>
    ''' PeciRS may be at EOF or hold nulls; each affected column then falls back to pecirs0 or
    ''' pecirs5.
    ''' </summary>
    Private Sub PridajPec(ByRef PeciRS As DAO.Recordset, ByRef pecirs0 As Short, ByRef pecirs5 As Short, ByRef nastrs As DAO.Recordset, ByRef DajDen As Date)
        Dim osoba As DAO.Recordset


        Dim pecnadenrs As DAO.Recordset = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        pecnadenrs.AddNew()

        If PeciRS.EOF = True OrElse IsDBNull(PeciRS.Fields(0).Value) Then
            pecnadenrs.Fields(0).Value = pecirs0
        Else
            pecnadenrs.Fields(0).Value = PeciRS.Fields(0).Value
        End If

        ' Both time columns get DajDen unchanged, unlike NovyPec, which adds one second.
        pecnadenrs.Fields(1).Value = DajDen
        pecnadenrs.Fields(2).Value = DajDen
        pecnadenrs.Fields(3).Value = 4

        ' Without a current stamp or its column 5, the type defaults to 4; otherwise GetDochType
        ' derives it from the stamp, the settings and the day.
        If PeciRS.EOF = True OrElse IsDBNull(PeciRS.Fields(5).Value) Then
            pecnadenrs.Fields(4).Value = 4
        Else
            pecnadenrs.Fields(4).Value = GetDochType(PeciRS, nastrs, DajDen)
        End If

        ' Code 14 is stored as 6, so the Select below files such a row under column 13 rather than
        ' column 21.
        If pecnadenrs.Fields(4).Value = 14 Then pecnadenrs.Fields(4).Value = 6

        If PeciRS.EOF = True OrElse IsDBNull(PeciRS.Fields(5).Value) Then
            pecnadenrs.Fields(5).Value = pecirs5
        Else
            pecnadenrs.Fields(5).Value = PeciRS.Fields(5).Value
        End If

        pecnadenrs.Fields(6).Value = DajDen
        ' The Persons lookup uses pecirs0 even when column 0 was taken from PeciRS.
        osoba = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & pecirs0 & " ORDER BY OIndex")
        pecnadenrs.Fields(7).Value = osoba.Fields(12).Value
        osoba.Close()
        pecnadenrs.Fields(8).Value = 0
        pecnadenrs.Fields(9).Value = 0
        pecnadenrs.Fields(10).Value = 0
        pecnadenrs.Fields(11).Value = 0
        pecnadenrs.Fields(12).Value = 0
        pecnadenrs.Fields(13).Value = 0
        pecnadenrs.Fields(14).Value = 0
        pecnadenrs.Fields(15).Value = 0
        pecnadenrs.Fields(16).Value = 0
        pecnadenrs.Fields(17).Value = 0
        pecnadenrs.Fields(18).Value = 0
        pecnadenrs.Fields(19).Value = 0
        pecnadenrs.Fields(20).Value = 0
        pecnadenrs.Fields(21).Value = 0
        pecnadenrs.Fields(22).Value = 0
        pecnadenrs.Fields(23).Value = 0
        pecnadenrs.Fields(24).Value = 1
        pecnadenrs.Fields(25).Value = 0
        pecnadenrs.Fields(26).Value = 0
        pecnadenrs.Fields(27).Value = 0
        pecnadenrs.Fields(28).Value = 0
        pecnadenrs.Fields(29).Value = 0
        pecnadenrs.Fields(30).Value = 0
        pecnadenrs.Fields(31).Value = 0
        pecnadenrs.Fields(32).Value = 0
        pecnadenrs.Fields(33).Value = 0
        pecnadenrs.Fields(34).Value = 0
        ' For example, a defaulted type 4 copies nastrs column 2 into column 11, and a remapped 14
        ' copies it into column 13.
        Select Case pecnadenrs.Fields(4).Value
            Case 4
                pecnadenrs.Fields(11).Value = nastrs.Fields(2).Value
            Case 5
                pecnadenrs.Fields(12).Value = nastrs.Fields(2).Value
            Case 6
                pecnadenrs.Fields(13).Value = nastrs.Fields(2).Value
            Case 8
                pecnadenrs.Fields(15).Value = nastrs.Fields(2).Value
            Case 9
                pecnadenrs.Fields(16).Value = nastrs.Fields(2).Value
            Case 10
                pecnadenrs.Fields(17).Value = nastrs.Fields(2).Value
            Case 14
                pecnadenrs.Fields(21).Value = nastrs.Fields(2).Value
            Case 11
                pecnadenrs.Fields(18).Value = nastrs.Fields(2).Value
                pecnadenrs.Fields(22).Value = pecnadenrs.Fields(18).Value
        End Select
        pecnadenrs.Fields(35).Value = 0
        pecnadenrs.Fields(36).Value = "                    "
        pecnadenrs.Update()
        posledna_zmena()
        pecnadenrs.Requery()
        pecnadenrs.Close()

    End Sub

End Module
