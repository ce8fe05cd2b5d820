' Each routine here adds one record for a given day to the Peciatky table, built from a settings
' recordset (nastrs) and, for PridajPec, an existing stamp recordset. Both look up the person in
' Persons by PIndex and copy that row's field 12 into the new record. They zero most numeric
' fields and set field 24 to 1. Both then use the type code in field 4 to choose which column
' receives nastrs field 2. Each saves the record, calls posledna_zmena, then requeries and closes
' its own recordset, leaving the caller's recordsets open.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module modpruzpracden
	
    ''' <summary>
    ''' NovyPec takes the person from nastrs field 21 and derives the type code from nastrs field
    ''' 24, without consulting any existing stamp.
    ''' </summary>
    Private Sub NovyPec(ByRef nastrs As DAO.Recordset, ByRef DajDen As Date)
        Dim rs As DAO.Recordset
        Dim OIndexrs As DAO.Recordset
        rs = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        rs.AddNew()
        rs.Fields(0).Value = nastrs.Fields(21).Value
        ' Under Option Strict Off the date is concatenated with a time string and converted back,
        ' placing the stamp one second after midnight of DajDen.
        rs.Fields(1).Value = DajDen & " 0:00:01"
        rs.Fields(2).Value = DajDen '30.09.2004
        rs.Fields(3).Value = 1
        ' nastrs field 24 maps 0→9, 1→10, 2→8, 3→15. Any other value leaves field 4 unassigned
        ' before the Select below.
        If nastrs.Fields(24).Value = 0 Then
            rs.Fields(4).Value = 9
        End If
        If nastrs.Fields(24).Value = 1 Then rs.Fields(4).Value = 10
        If nastrs.Fields(24).Value = 2 Then rs.Fields(4).Value = 8 '30.09.2004
        If nastrs.Fields(24).Value = 3 Then rs.Fields(4).Value = 15
        rs.Fields(5).Value = 1
        rs.Fields(6).Value = DajDen
        ' Only the first Persons row in OIndex order is read. If the person has no row, reading
        ' field 12 at EOF raises a DAO error before Update.
        OIndexrs = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & nastrs.Fields(21).Value & " ORDER BY OIndex")
        rs.Fields(7).Value = OIndexrs.Fields(12).Value
        OIndexrs.Close()
        rs.Fields(8).Value = 0
        rs.Fields(9).Value = 0 '15.04.2006
        rs.Fields(10).Value = 0
        rs.Fields(11).Value = 0
        rs.Fields(12).Value = 0
        rs.Fields(13).Value = 0
        rs.Fields(14).Value = 0
        rs.Fields(15).Value = 0
        rs.Fields(16).Value = 0
        rs.Fields(17).Value = 0 '15.04.2006
        rs.Fields(18).Value = 0
        rs.Fields(19).Value = 0 '27.04.2006
        rs.Fields(20).Value = 0
        rs.Fields(21).Value = 0
        rs.Fields(22).Value = 0
        rs.Fields(23).Value = 0
        rs.Fields(24).Value = 1 'lebo o polnoci to bude predsa standard
        rs.Fields(25).Value = 0 '15.04.2006
        rs.Fields(26).Value = 0
        rs.Fields(27).Value = 0 'pre PO
        rs.Fields(28).Value = 0
        rs.Fields(29).Value = 0
        rs.Fields(30).Value = 0
        rs.Fields(31).Value = 0
        rs.Fields(32).Value = 0
        rs.Fields(33).Value = 0
        rs.Fields(34).Value = 0
        ' For example, nastrs field 24 = 2 gives code 8, so nastrs field 2 lands in field 15. Code
        ' 15 matches no case, so no column receives it.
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
            Case 11 'BSP
                rs.Fields(18).Value = nastrs.Fields(2).Value
                rs.Fields(22).Value = rs.Fields(18).Value '30.09.2004
        End Select
        rs.Fields(35).Value = 0
        rs.Fields(36).Value = "                    "
        ' posledna_zmena runs only after the new record is committed by Update.
        rs.Update()
        posledna_zmena()
        rs.Requery()
        rs.Close()
    End Sub
	
    ''' <summary>
    ''' PridajPec builds the stamp from PeciRS when it has a current row. It falls back to pecirs0
    ''' and pecirs5 when PeciRS is at EOF or the needed field is null.
    ''' </summary>
    Private Sub PridajPec(ByRef PeciRS As DAO.Recordset, ByRef pecirs0 As Short, ByRef pecirs5 As Short, ByRef nastrs As DAO.Recordset, ByRef DajDen As Date)
        Dim OIndexrs As DAO.Recordset
        Dim rs As DAO.Recordset = datadb.OpenRecordset("SELECT * FROM Peciatky ORDER BY Time1")
        rs.AddNew()
        ' The EOF test short-circuits first, so PeciRS fields are never read without a current
        ' record.
        If PeciRS.EOF OrElse IsDBNull(PeciRS.Fields(0).Value) Then
            rs.Fields(0).Value = pecirs0
        Else
            rs.Fields(0).Value = PeciRS.Fields(0).Value
        End If
        rs.Fields(1).Value = DajDen
        rs.Fields(2).Value = DajDen 'kedze ide o poznamku , tak nemusi byt PEVNE,
        rs.Fields(3).Value = 4 'ale akoby niesom rad, ak zacnem ludi omracat poznamkou
        If PeciRS.EOF OrElse IsDBNull(PeciRS.Fields(5).Value) Then 'v priebehu dna
            rs.Fields(4).Value = 4
        Else
            ' GetDochType receives the caller's PeciRS, nastrs and DajDen unchanged.
            rs.Fields(4).Value = GetDochType(PeciRS, nastrs, DajDen) 'GetDochType vracia zakodovane cisla
        End If 'Dovolena a Praznik. Cize 14 znamena vstup/odchod ale aj prazd.
        ' A code of 14 is stored as 6, so the Select below routes nastrs field 2 into field 13
        ' rather than field 21.
        If rs.Fields(4).Value = 14 Then rs.Fields(4).Value = 6 'KS, ktora blokuje sama seba. Aby na vystupoch nesedela PP a zacinala/koncila SP
        If PeciRS.EOF OrElse IsDBNull(PeciRS.Fields(5).Value) Then 'v priebehu dna
            rs.Fields(5).Value = pecirs5
        Else
            rs.Fields(5).Value = PeciRS.Fields(5).Value
        End If
        rs.Fields(6).Value = DajDen
        ' The Persons lookup always uses pecirs0, even when field 0 was taken from PeciRS.
        OIndexrs = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex = " & pecirs0 & " ORDER BY OIndex")
        rs.Fields(7).Value = OIndexrs.Fields(12).Value
        OIndexrs.Close()
        rs.Fields(8).Value = 0
        rs.Fields(9).Value = 0
        rs.Fields(10).Value = 0
        rs.Fields(11).Value = 0
        rs.Fields(12).Value = 0
        rs.Fields(13).Value = 0 'zavarene, chcem tym povedat, ze momentalne nezaznamenava stav, iba prepise stav
        rs.Fields(14).Value = 0
        rs.Fields(15).Value = 0
        rs.Fields(16).Value = 0
        rs.Fields(17).Value = 0
        rs.Fields(18).Value = 0
        rs.Fields(19).Value = 0 '27.04.2006
        rs.Fields(20).Value = 0
        rs.Fields(21).Value = 0
        rs.Fields(22).Value = 0
        rs.Fields(23).Value = 0
        rs.Fields(24).Value = 1 'lebo o polnoci to bude predsa standard
        rs.Fields(25).Value = 0 '15.04.2006
        rs.Fields(26).Value = 0
        rs.Fields(27).Value = 0 'pre PO
        rs.Fields(28).Value = 0
        rs.Fields(29).Value = 0
        rs.Fields(30).Value = 0
        rs.Fields(31).Value = 0
        rs.Fields(32).Value = 0
        rs.Fields(33).Value = 0
        rs.Fields(34).Value = 0
        ' For example, a null PeciRS field 5 gives code 4, so nastrs field 2 goes to field 11.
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
        ' The commit order matches NovyPec: Update, then posledna_zmena, then Requery and Close of
        ' the local recordset only.
        rs.Update()
        posledna_zmena()
        rs.Requery()
        rs.Close()
    End Sub
End Module
