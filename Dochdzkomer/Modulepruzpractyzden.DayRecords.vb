' Inserts day records into the Peciatky table for one person and day. NovyPec derives the record
' type from a setting column of nastrs. PridajPec takes the person, type and column 5 values from
' the current PeciRS row, and falls back to the passed pecirs0 and pecirs5 when that recordset is
' at EOF or holds nulls. Both look up the Persons row to copy its column 12, zero the numeric
' columns, copy nastrs column 2 into one column chosen by the type, then save, call posledna_zmena
' and close the recordset.
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.IO.Ports

Partial Module Modulepruzpractyzden


    Private Sub NovyPec(ByRef nastrs As DAO.Recordset, ByRef DajDen As Date)

        Dim rs As DAO.Recordset
        Dim rs1 As DAO.Recordset

        rs = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        rs.AddNew()

        rs.Fields(0).Value = nastrs.Fields(21).Value
        ' Column 1 gets the day text with 0:00:01 appended, placing the record at the first second
        ' of the day, while columns 2 and 6 keep the bare date.
        rs.Fields(1).Value = CStr(DajDen) & " 0:00:01"
        rs.Fields(2).Value = DajDen
        rs.Fields(3).Value = 1
        ' Maps nastrs column 24 to the type in column 4: 0 gives 9, 1 gives 10, 2 gives 8, 3 gives
        ' 15; any other value leaves column 4 unset.
        If nastrs.Fields(24).Value = 0 Then
            rs.Fields(4).Value = 9
        End If
        If nastrs.Fields(24).Value = 1 Then
            rs.Fields(4).Value = 10
        End If
        If nastrs.Fields(24).Value = 2 Then
            rs.Fields(4).Value = 8
        End If
        If nastrs.Fields(24).Value = 3 Then
            rs.Fields(4).Value = 15
        End If
        rs.Fields(5).Value = 1
        rs.Fields(6).Value = DajDen

        ' Expects a Persons row with this PIndex to exist; reading Fields on an empty result
        ' raises a DAO error before the new row is saved.
        rs1 = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & nastrs.Fields(21).Value & " ORDER BY OIndex")
        rs.Fields(7).Value = rs1.Fields(12).Value
        rs1.Close()

        rs.Fields(8).Value = 0
        rs.Fields(9).Value = 0
        rs.Fields(10).Value = 0
        rs.Fields(11).Value = 0
        rs.Fields(12).Value = 0
        rs.Fields(13).Value = 0
        rs.Fields(14).Value = 0
        rs.Fields(15).Value = 0
        rs.Fields(16).Value = 0
        rs.Fields(17).Value = 0
        rs.Fields(18).Value = 0
        rs.Fields(19).Value = 0
        rs.Fields(20).Value = 0
        rs.Fields(21).Value = 0
        rs.Fields(22).Value = 0
        rs.Fields(23).Value = 0

        rs.Fields(24).Value = 1

        rs.Fields(25).Value = 0
        rs.Fields(26).Value = 0
        rs.Fields(27).Value = 0
        rs.Fields(28).Value = 0
        rs.Fields(29).Value = 0
        rs.Fields(30).Value = 0
        rs.Fields(31).Value = 0
        rs.Fields(32).Value = 0
        rs.Fields(33).Value = 0
        rs.Fields(34).Value = 0


        ' Copies nastrs column 2 into the column matching the type; for example nastrs column 24
        ' equal to 1 gives type 10, so column 17 receives the value. Type 15 matches no case and
        ' leaves every numeric column at zero.
        Select Case rs.Fields(4).Value
            Case 4
                rs.Fields(11).Value = nastrs.Fields(2).Value
            Case 5
                rs.Fields(12).Value = nastrs.Fields(2).Value
            Case 8
                rs.Fields(15).Value = nastrs.Fields(2).Value
            Case 9
                rs.Fields(16).Value = nastrs.Fields(2).Value
            Case 10
                rs.Fields(17).Value = nastrs.Fields(2).Value
            Case 14
                rs.Fields(21).Value = nastrs.Fields(2).Value
            Case 11

                rs.Fields(18).Value = nastrs.Fields(2).Value
                ' For type 11 the same value also goes into column 22.
                rs.Fields(22).Value = rs.Fields(18).Value


        End Select
        rs.Fields(35).Value = 0
        ' Column 36 is filled with twenty spaces rather than left empty.
        rs.Fields(36).Value = "                    "

        ' Update commits the row; a failed Update raises before posledna_zmena is reached, so that
        ' call only follows a successful save.
        rs.Update()
        posledna_zmena()
        rs.Requery()
        rs.Close()

    End Sub


    Private Sub PridajPec(ByRef PeciRS As DAO.Recordset, ByRef pecirs0 As Short, ByRef pecirs5 As Short, ByRef nastrs As DAO.Recordset, ByRef DajDen As Date)

        Dim rs As DAO.Recordset
        Dim rs1 As DAO.Recordset

        rs = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        rs.AddNew()

        ' OrElse short-circuits, so Fields is never read while PeciRS is at EOF; in that case or
        ' on a null, the passed pecirs0 supplies the person index.
        If PeciRS.EOF OrElse IsDBNull(PeciRS.Fields(0).Value) Then
            rs.Fields(0).Value = pecirs0
        Else
            rs.Fields(0).Value = PeciRS.Fields(0).Value
        End If

        rs.Fields(1).Value = DajDen
        rs.Fields(2).Value = DajDen

        rs.Fields(3).Value = 4
        ' The type comes from GetDochType only when PeciRS has a current row with a non-null
        ' column 5; otherwise type 4 is used.
        If PeciRS.EOF OrElse IsDBNull(PeciRS.Fields(5).Value) Then
            rs.Fields(4).Value = 4
        Else
            rs.Fields(4).Value = GetDochType(PeciRS, nastrs, DajDen)
        End If
        ' Type 14 is stored as 6, so a GetDochType result of 14 ends up copying nastrs column 2
        ' into column 13.
        If rs.Fields(4).Value = 14 Then rs.Fields(4).Value = 6
        If PeciRS.EOF OrElse IsDBNull(PeciRS.Fields(5).Value) Then
            rs.Fields(5).Value = pecirs5
        Else
            rs.Fields(5).Value = PeciRS.Fields(5).Value
        End If
        rs.Fields(6).Value = DajDen

        ' The Persons lookup uses pecirs0 even when column 0 was taken from PeciRS, and needs a
        ' matching row to exist.
        rs1 = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & pecirs0 & " ORDER BY OIndex")
        rs.Fields(7).Value = rs1.Fields(12).Value
        rs1.Close()

        rs.Fields(8).Value = 0
        rs.Fields(9).Value = 0
        rs.Fields(10).Value = 0
        rs.Fields(11).Value = 0
        rs.Fields(12).Value = 0
        rs.Fields(13).Value = 0
        rs.Fields(14).Value = 0
        rs.Fields(15).Value = 0
        rs.Fields(16).Value = 0
        rs.Fields(17).Value = 0
        rs.Fields(18).Value = 0
        rs.Fields(19).Value = 0
        rs.Fields(20).Value = 0
        rs.Fields(21).Value = 0
        rs.Fields(22).Value = 0
        rs.Fields(23).Value = 0

        rs.Fields(24).Value = 1

        rs.Fields(25).Value = 0
        rs.Fields(26).Value = 0
        rs.Fields(27).Value = 0
        rs.Fields(28).Value = 0
        rs.Fields(29).Value = 0
        rs.Fields(30).Value = 0
        rs.Fields(31).Value = 0
        rs.Fields(32).Value = 0
        rs.Fields(33).Value = 0
        rs.Fields(34).Value = 0


        Select Case rs.Fields(4).Value
            Case 4
                rs.Fields(11).Value = nastrs.Fields(2).Value
            Case 5
                rs.Fields(12).Value = nastrs.Fields(2).Value
            Case 6
                rs.Fields(13).Value = nastrs.Fields(2).Value
            Case 8
                rs.Fields(15).Value = nastrs.Fields(2).Value
            Case 9
                rs.Fields(16).Value = nastrs.Fields(2).Value
            Case 10
                rs.Fields(17).Value = nastrs.Fields(2).Value
            Case 14
                rs.Fields(21).Value = nastrs.Fields(2).Value
            Case 11

                rs.Fields(18).Value = nastrs.Fields(2).Value
                rs.Fields(22).Value = rs.Fields(18).Value


        End Select
        rs.Fields(35).Value = 0
        rs.Fields(36).Value = "                    "

        rs.Update()
        posledna_zmena()
        rs.Requery()
        rs.Close()

    End Sub

End Module
