' Two routines share module state here. Zisti_verziu reads a version number from the device on
' frmMain's serial port, caches it in verzia_obtavio, and sets pocet_na_banku, verzstara,
' verzia_nova and obmedznia from it. SumarizeCerp totals one kind of shift value from a DAO
' recordset, spreads the amounts over SumarizeCerp_dats by day of month, returns the rounded
' total, and returns a count through sum1. Callers read SumarizeCerp_dats after the call, because
' every call clears it first.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports VB = Microsoft.VisualBasic
Imports WINAPI = Microsoft.Win32

Partial Module Modulespol
	


    ''' <summary>
    ''' Each exit path, whether normal, early or by error, closes the port again if this routine was
    ''' the one that opened it.
    ''' </summary>
    Public Sub Zisti_verziu(ByRef pocet_na_banku As Short)
        'ZISTENIE VERZIE_    
        On Error GoTo InicializaciaErr

        Dim poc As Object
        Dim portoznam As Boolean
	
        ' portoznam is True only when the port was closed on entry, so a port the caller already
        ' had open stays open.
        portoznam = False
	
        If frmMain.mscserial.portopen = False Then
            portoznam = True
            frmMain.mscserial.portopen = True
        End If
	
        ' The defaults are set before the query. If the device gives no reply, the caller gets 100
        ' and both flags False, and verzstara keeps its old value.
        pocet_na_banku = 100
        verzia_nova = False
        obmedznia = False

        ' The version is cached in verzia_obtavio. The terminal is queried only while it is zero
        ' or negative, so a known version is never read again.
        If verzia_obtavio <= 0 Then
		
            ' Sends Chr(1) through frmMain.comReceiv. A reply of Nothing means the version could
            ' not be read.
            poc = frmmain.comReceiv(4, Chr(&H1S))
		
            If IsNothing(poc) Then
                If portoznam Then
                    frmMain.mscserial.portopen = False
                End If
                Exit Sub
            End If
		
            ' The version is element 2 times 100 plus element 3. For example, elements 3 and 1
            ' give 301.
            verzia_obtavio = (poc(2) * 100) + poc(3)
        End If

        ' Any version below 203, for example 202, is marked old.
        verzstara = verzia_obtavio < 203

        If verzia_obtavio <= 0 Then MsgBox1("Chyba neviem aka", 0, "", Nothing, Nothing)

        ' Only the versions listed below change the defaults. For example, 301 gives 200 per bank
        ' and verzia_nova; 310 keeps 100 but sets both flags; 209 keeps 100 with both flags False.
        If verzia_obtavio = 207 Then pocet_na_banku = 200

        If verzia_obtavio = 208 Then pocet_na_banku = 250

        If verzia_obtavio = 300 Then

            verzia_nova = True

        End If


        If verzia_obtavio = 301 Then

            verzia_nova = True

            pocet_na_banku = 200

        End If

        If verzia_obtavio = 302 Then

            pocet_na_banku = 200
            verzia_nova = True

        End If

        If verzia_obtavio = 310 Then

            verzia_nova = True
            obmedznia = True

        End If


        If portoznam Then
            frmMain.mscserial.portopen = False
		
        End If
' Code reaches this label both by falling through and by error. On the normal path the port is
' already closed, so the check does nothing; after an error it closes a port this routine opened.
InicializaciaErr: 
	
        If portoznam And frmMain.mscserial.portopen Then frmMain.mscserial.portopen = False

        Debug.Print("verzia_obtavio:=" & verzia_obtavio)
	
    End Sub

    ''' <summary>
    ''' sum1 is used both ways. Going in, -1 turns off the per-row counting in the generic branch,
    ''' and any other value only means "count". Coming out, it holds the count rounded to 2 places.
    ''' The return value is the rounded sum of amounts.
    ''' </summary>
    Public Function SumarizeCerp(ByRef rs As DAO.Recordset, ByRef nastrs As DAO.Recordset, ByRef TypSmeny As Short, ByRef sum1 As Decimal) As Decimal
        Dim denpr As Decimal

        Dim sumi As Decimal

        Dim vs1 As Decimal

        ' The array has 33 slots, numbered 0 to 32. Each row is indexed by the day of month of
        ' time1, so only slots 1 to 31 are filled.
        For w As Short = 0 To 32
            SumarizeCerp_dats(w) = 0
        Next w

        vs1 = sum1

        ' With -1, denpr stays 0. Otherwise it is field 65 of nastrs, or 0.1 when that field is
        ' null.
        Select Case vs1
            Case -1


            Case Else
                denpr = VB.IIf(IsDBNull(nastrs.Fields(65).Value), 0.1, nastrs.Fields(65).Value)
        End Select

        sum1 = 0
        sumi = 0

        ' An empty recordset returns 0, with sum1 at 0 and the day array already cleared.
        If rs.EOF Then Exit Function

        Select Case TypSmeny
            ' This branch scans every row, but only rows whose field 10 equals 1, and reads column
            ' 13+TypSmeny (26 reads field 39). sum1 counts rows only for type 26. The branch
            ' rounds and returns on its own.
            Case 26 To 31

                rs.MoveFirst()

                Do While Not rs.EOF


                    If rs.Fields(10).Value = 1 Then

                        sumi = sumi + rs.Fields(13 + TypSmeny).Value

                        SumarizeCerp_dats(DatePart(DateInterval.Day, rs.Fields("time1").Value)) = SumarizeCerp_dats(DatePart(DateInterval.Day, rs.Fields("time1").Value)) + rs.Fields(13 + TypSmeny).Value

                        If TypSmeny = 26 Or TypSmeny = 7 Or TypSmeny = 8 Then

                            sum1 = sum1 + 1
                        End If

                    End If

                    rs.MoveNext()

                Loop

                sum1 = System.Math.Round(sum1, 2)

                SumarizeCerp = System.Math.Round(sumi, 2)

                Exit Function

            ' Type 12 adds column 26 from every row. It counts a row when field 30 is below denpr
            ' and column 26 reaches it; for example, denpr 4, field 30 = 2 and column 26 = 5 gives
            ' a count of 1.
            Case 12

                rs.MoveFirst()

                Do While Not rs.EOF

                    sumi = sumi + rs.Fields(14 + TypSmeny).Value

                    If (rs.Fields(30).Value < denpr And rs.Fields(14 + TypSmeny).Value >= denpr) Then
                        sum1 = sum1 + 1

                    End If

                    SumarizeCerp_dats(DatePart(DateInterval.Day, rs.Fields("time1").Value)) = SumarizeCerp_dats(DatePart(DateInterval.Day, rs.Fields("time1").Value)) + rs.Fields(14 + TypSmeny).Value


                    rs.MoveNext()
                Loop

            ' Every other type walks only the rows that match its Smena criteria, using FindFirst
            ' and FindNext. Some types cover groups: 37 covers shifts 44 to 47, and 6 covers 6, 34
            ' and 48.
            Case Else

                Select Case TypSmeny
                    Case 37

                        rs.FindFirst("Smena = 44 or smena=45 or smena =46 or smena=47")

                    Case 38

                        rs.FindFirst("Smena = 44 or smena=45")

                    Case 39

                        rs.FindFirst("Smena = 46 or smena=47")

                    Case 40

                        rs.FindFirst("Smena = 41 or smena=42 or Smena=43")


                    Case 48

                        rs.FindFirst("(Smena =6) ")

                    Case 49

                        rs.FindFirst("(Smena =34) ")

                    Case 50

                        rs.FindFirst(" (smena=48)")

                    Case 51

                        rs.FindFirst(" (smena=33) or (smena=52)")

                    Case 52

                        rs.FindFirst(" (smena=33)")

                    Case 53

                        rs.FindFirst(" (smena=52)")

                    Case 6

                        rs.FindFirst("(Smena =6) or (Smena =34) or (smena=48)")

                    Case Else
                        If TypSmeny <> 6 Then
                            rs.FindFirst("Smena = " & TypSmeny)
                        Else
                            rs.FindFirst("(Smena =6) or (Smena =34) or (smena=48)")
                        End If
                End Select

                ' The value column is 14 plus the row's own Smena (field 4), not TypSmeny. So in a
                ' grouped type, a row with Smena 45 reads field 59. A null value counts as 0.
                Do While Not rs.NoMatch

                    ' A row with a zero value is skipped unless frmzobrazdovolenkanulove_p is True
                    ' for that row's shift. Skipped rows still move on through FindNext below.
                    If Not (VB.IIf(Not IsDBNull(rs.Fields(14 + rs.Fields(4).Value).Value), rs.Fields(14 + rs.Fields(4).Value).Value, 0) = 0 And Not frmzobrazdovolenkanulove_p(rs.Fields(4).Value)) Then

                        sumi = sumi + VB.IIf(IsDBNull(rs.Fields(14 + rs.Fields(4).Value).Value), 0, rs.Fields(14 + rs.Fields(4).Value).Value)

                        SumarizeCerp_dats(DatePart(DateInterval.Day, rs.Fields("time1").Value)) = SumarizeCerp_dats(DatePart(DateInterval.Day, rs.Fields("time1").Value)) + VB.IIf(IsDBNull(rs.Fields(14 + rs.Fields(4).Value).Value), 0, rs.Fields(14 + rs.Fields(4).Value).Value)

                        If vs1 <> -1 Then


                            ' This test is a strict greater-than against denpr, while types 11 and
                            ' 12 use greater-than-or-equal.
                            If (TypSmeny = 6 Or TypSmeny = 48 Or TypSmeny = 49 Or TypSmeny = 50 Or
                                TypSmeny = 7 Or TypSmeny = 32 Or TypSmeny = 33 Or TypSmeny = 34) And
                                VB.IIf(IsDBNull(rs.Fields(14 + rs.Fields(4).Value).Value), 0, rs.Fields(14 + rs.Fields(4).Value).Value) > denpr Then

                                sum1 = sum1 + 1
                            End If

                            ' Field 2 of nastrs works as one full unit. A value above it adds 1;
                            ' otherwise the value divided by field 2 is added. With field 2 = 8, a
                            ' value of 4 adds 0.5, and values of 8 or 10 add 1. The column used is
                            ' 14+TypSmeny, so type 5 reads field 19.
                            If TypSmeny = 5 Then

                                If nastrs.Fields(2).Value < rs.Fields(19).Value Then

                                    sum1 = sum1 + 1

                                Else

                                    sum1 = sum1 + rs.Fields(19).Value / nastrs.Fields(2).Value

                                End If

                            End If

                            If TypSmeny = 8 Then

                                If nastrs.Fields(2).Value < rs.Fields(22).Value Then

                                    sum1 = sum1 + 1

                                Else
                                    sum1 = sum1 + rs.Fields(22).Value / nastrs.Fields(2).Value

                                End If

                            End If

                            If TypSmeny = 9 Then

                                If nastrs.Fields(2).Value < rs.Fields(23).Value Then

                                    sum1 = sum1 + 1

                                Else
                                    sum1 = sum1 + rs.Fields(23).Value / nastrs.Fields(2).Value

                                End If

                            End If

                            If TypSmeny = 10 Then
                                If nastrs.Fields(2).Value < rs.Fields(24).Value Then

                                    sum1 = sum1 + 1

                                Else

                                    sum1 = sum1 + rs.Fields(24).Value / nastrs.Fields(2).Value

                                End If

                            End If

                            ' Type 11 uses the same test as case 12, but on column 25.
                            If TypSmeny = 11 Then

                                If (rs.Fields(30).Value < denpr And rs.Fields(25).Value >= denpr) Then

                                    sum1 = sum1 + 1

                                End If

                            End If

                            If TypSmeny = 13 Then

                                If nastrs.Fields(2).Value < rs.Fields(27).Value Then

                                    sum1 = sum1 + 1

                                Else

                                    sum1 = sum1 + rs.Fields(27).Value / nastrs.Fields(2).Value

                                End If

                            End If

                            If TypSmeny = 14 Then

                                If nastrs.Fields(2).Value < rs.Fields(28).Value Then

                                    sum1 = sum1 + 1

                                Else

                                    sum1 = sum1 + rs.Fields(28).Value / nastrs.Fields(2).Value

                                End If
                            End If


                            ' Types 37 to 47 use the same full-unit rule, but read the row's own
                            ' Smena column.
                            If TypSmeny >= 37 And TypSmeny <= 47 Then

                                If nastrs.Fields(2).Value < VB.IIf(IsDBNull(rs.Fields(14 + rs.Fields(4).Value).Value), 0, rs.Fields(14 + rs.Fields(4).Value).Value) Then

                                    sum1 = sum1 + 1

                                Else

                                    sum1 = sum1 + VB.IIf(IsDBNull(rs.Fields(rs.Fields(4).Value + 14).Value), 0, rs.Fields(14 + rs.Fields(4).Value).Value) / nastrs.Fields(2).Value

                                End If

                            End If


                        End If
                    End If

                    ' These criteria must match the ones given to FindFirst. Otherwise the walk
                    ' would move into rows from a different set.
                    Select Case TypSmeny
                        Case 37
                            rs.FindNext("Smena = 44 or smena=45 or smena =46 or smena=47")
                        Case 38
                            rs.FindNext("Smena = 44 or smena=45")
                        Case 39
                            rs.FindNext("Smena = 46 or smena=47")
                        Case 40
                            rs.FindNext("Smena = 41 or smena=42 or Smena=43")

                        Case 48
                            rs.FindNext("(Smena =6) ")

                        Case 49
                            rs.FindNext("(Smena =34) ")

                        Case 50
                            rs.FindNext(" (smena=48)")

                        Case 51
                            rs.FindNext(" (smena=33) or (smena=52)")

                        Case 52
                            rs.FindNext(" (smena=33)")

                        Case 53
                            rs.FindNext(" (smena=52)")

                        Case 6
                            rs.FindNext("(Smena =6) or (Smena =34) or (smena=48)")
                        Case Else
                            If TypSmeny <> 6 Then
                                rs.FindNext("Smena = " & TypSmeny)
                            Else
                                rs.FindNext("(Smena =6) or (Smena =34) or (smena=48)")
                            End If
                    End Select
                Loop
        End Select

        ' Type 12 and the generic branch end here, with both results rounded to 2 decimal places.
        sum1 = System.Math.Round(sum1, 2)

        SumarizeCerp = System.Math.Round(sumi, 2)
	
    End Function
	
	
End Module
