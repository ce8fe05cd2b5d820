' Rebuilds the day's records in zaznamy from the dbgDoch grid for SelectedIndex and passes them on
' to vypocitaj. wid1 pulls the departure time out of a grid cell and records through cf which
' source it used. When zmenilcas is false, SaveData hands the work to savedata1 instead. Otherwise
' it reads each non-empty row into zaznamy, deriving the arrival and departure dates, the
' departure type, the standby and the shift.
Imports VB = Microsoft.VisualBasic

Partial Public Class frmNewPec
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns characters 11–15 of s1 when TimeValue accepts them as a time. Otherwise the error
    ''' handler returns the first five characters and sets cf to 2, which SaveData stores in co. x1
    ''' and X2 are not read.
    ''' </summary>
    Function wid1(ByRef s1 As String, ByRef x1 As Short, ByRef X2 As Short) As String
        cf = 0
        On Error GoTo l0
        wid1 = Mid(s1, 11, 5)
        TimeValue(wid1)
        Exit Function
l0:
        wid1 = VB.Left(s1, 5)
        cf = 2
    End Function

    Sub SaveData()
        If Not zmenilcas Then
            savedata1()
            Exit Sub
        End If
        Dim r As DAO.Recordset, ax As Date
        Dim pc As Short, ii As Short, p As Short, sm As Short, idx As Short
        Dim s As String
        Dim x As Byte

        pc = CShort(dbgDoch.Cols)

        With Me.dbgDoch
            .Redraw = False

            ' FindLast picks the latest Settings row dated on or before the day in Combo5. If
            ' there is none, redraw is restored and nothing is computed.
            r = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & SelectedIndex & " ORDER BY Time1,time2")
            r.FindLast("DateValue(Time1) <= DateValue('" & VB.DateValue(Combo5.Text) & "')")
            If r.NoMatch Then
                r.Close()
                .Redraw = True
                Exit Sub
            End If

            x = 0
            ' Row 0 is skipped, and TextArray is flat, so column c of row ii is at ii*pc+c. Empty
            ' rows do not advance x.
            For ii = 1 To .Rows - 1
                If CStr(.TextArray(ii * pc + 1)) = "" Then
                Else
                    s = .TextArray(ii * pc + 1)
                    s = VB.Trim(s)

                    If x > 0 Then
                        ' The arrival date comes from the previous record's departure date. It
                        ' moves one day forward when the values still held in zaznamy(x) have
                        ' departure before arrival.
                        zaznamy(x).prichod = DateValue(CStr(IIf(x = 0, Combo5.Text, DateAdd(DateInterval.Day, CDbl(IIf(DateDiff1(DateInterval.Minute, zaznamy(x).prichod, zaznamy(x).odchod) >= 0, 0, 1)), zaznamy(x - 1).odchod)))) & " " & TimeValue(VB.Left(s, 5))
                    Else
                        zaznamy(x).prichod = CDate(DateValue(Combo5.Text) & " " & TimeValue(VB.Left(s, 5)))
                    End If

                    ' Arrival later than departure, for example 22:00 and 06:00, takes the True
                    ' branch of zistidatum.
                    If TimeValue(VB.Left(s, 5)) > TimeValue(wid1(s, 11, 5)) Then
                        ax = CStr(DateValue(Me.zistidatum(True, zaznamy(x).prichod))) & " " & wid1(s, 11, 5)
                    Else
                        ax = CStr(DateValue(Me.zistidatum(False, zaznamy(x).prichod))) & " " & wid1(s, 11, 5)
                    End If
                    zaznamy(x).odchod = CDate(DateValue(CStr(ax)) & " " & TimeValue(wid1(s, 11, 5)))

                    zaznamy(x).typ_odchodu = GetOdchodTypeInt((.TextArray(ii * pc + 3)), idx)
                    zaznamy(x).typ_odchodu1 = IIf(idx < 0, 0, idx)
                    zaznamy(x).pindex = SelectedIndex
                    zaznamy(x).co = CByte(cf)

                    zaznamy(x).pohotovost = GetSmenaInt((.TextArray(ii * pc + 7)), Nothing)
                    ' Standby codes 52 and 33 become 25 and 23, and any other code becomes 0.
                    Select Case zaznamy(x).pohotovost
                        Case 52
                            zaznamy(x).pohotovost = 25
                        Case 33
                            zaznamy(x).pohotovost = 23
                        Case Else
                            zaznamy(x).pohotovost = 0
                    End Select

                    ' Text "1", "2" or "3" followed by tabsmena maps to shift 0, 1 or 2. Any other
                    ' text leaves smena unchanged.
                    If CBool(r.Fields(47).Value = False Or (r.Fields(47).Value And r.Fields(28).Value = False And r.Fields(66).Value = False And r.Fields(48).Value = True)) Then
                        s = .TextArray(ii * dbgDoch.Cols + dbgDoch.Cols - 7)
                        If s = "1" & tabsmena Then
                            If r.Fields(7).Value < 0 Then
                            End If
                            zaznamy(x).smena = 0
                        ElseIf s = "2" & tabsmena Then
                            If r.Fields(7).Value < 1 Then
                            End If
                            zaznamy(x).smena = 1
                        ElseIf s = "3" & tabsmena Then
                            If r.Fields(7).Value < 2 Then
                            End If
                            zaznamy(x).smena = 2
                        End If
                    End If
                    x += 1
                End If
            Next
        End With

        VP36.Value = VB.IIf(propravy(4), "Prevedená oprava", " ")

        ' pocet_zaznamov is the last filled index, or -1 when no row had text.
        pocet_zaznamov = x - 1

        vypocitaj(r)
        r.Close()
    End Sub


End Class
