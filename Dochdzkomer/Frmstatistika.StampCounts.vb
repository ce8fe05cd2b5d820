' Builds period statistics from attendance records into two shared grids: pocetsm holds counts and
' pocetho holds hour sums. In both, the first index is a category row and the second a period
' column, with column 0 as the grand total. zisti_vsetky resets both grids, walks the given
' records, weights each nonzero value against the person's latest Settings row, and stores the
' first and last record dates in zazzac and koncas. vypocitaj_fond_pracovneho_casu then walks that
' date range day by day and adds each person's Settings hours into row 0. Both move the period
' column by the same zmena steps from 1, and SetWorkState shows progress on the main form
' meanwhile.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class Frmstatistika
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On Enter with non-empty text, selects the first grid row whose cell in the current column
    ''' starts with the typed text, ignoring case, and extends the selection to the last column.
    ''' </summary>
    Private Sub txtSearch_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000
        Dim i As Short
        If KeyCode = 13 And txtSearch.Text <> "" Then
            With dbgpersons
                For i = 0 To .Rows - 1
                    ' TextArray is flat and row-major, so cell (i, Col) is at i * Cols + Col; row
                    ' 3, column 2 of a 5-column grid is index 17. Only the first Len(text)
                    ' characters of the cell are compared, so "no" matches "Novak".
                    If VB.UCase(txtSearch.Text) = VB.UCase(VB.Left(.get_TextArray(i * .Cols + dbgpersons.Col), VB.Len(txtSearch.Text))) Then
                        .Row = i
                        .ColSel = .Cols - 1
                        ' Setting i to Rows ends the For loop after the first match, so later
                        ' matches never move the selection.
                        i = .Rows
                    End If
                Next
            End With
        End If
    End Sub
    'vypocita sa pocet odpracovanych hodin a minut na projekte
    Public Sub zisti_vsetky(ByRef sd As String)
        ' sd is opened as a dynaset whose field 0 is the person index and field 1 the date; the
        ' other fields hold per-category values. The results stay in pocetsm, pocetho, zazzac,
        ' koncas and kolko for the other methods.
        Dim pi, a As Integer
        Dim b As Short
        Dim x As Object
        Dim pocet As Object
        Dim pind, hranica As Single
        Dim de As Date
        Dim nvtbl, nastavenia As DAO.Recordset
        SetWorkState("Prebieha prepočet údajov")
        Dim frazd As Date
        Dim fpind As Short
        'pocty=0, posledny Pidn. zaciatok
        frazd = Date.FromOADate(0)
        ' -11 and the zero date match no real record, so the first record with field 22 set counts
        ' as a new person-day below.
        fpind = -11 'ukladam predoslu hodnotu
        ' pi starts at -1 so that 1 + pi clears rows 0 to 25 in columns 0 to 24.
        For pi = -1 To 24
            For b = 0 To 24
                pocetsm(1 + pi, b) = 0
                pocetho(1 + pi, b) = 0
            Next
        Next
        nvtbl = datadb.OpenRecordset(sd, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not nvtbl.EOF Then
            ' zazzac becomes the date part of the first record, which is the start of the range
            ' the working-time fund walks.
            zazzac = DateValue(nvtbl.Fields(1).Value)
            x = 1
            If Not nvtbl.EOF Then
                nvtbl.MoveFirst()
                de = nvtbl.Fields(1).Value
                If Not nvtbl.EOF Then
                    nvtbl.MoveLast()
                    ' Zaskrtnimozne receives the first and last record dates. The move back to the
                    ' first record is needed because the main loop reads from there.
                    Zaskrtnimozne(de, nvtbl.Fields(1).Value)
                    If Not nvtbl.EOF Then
                        nvtbl.MoveFirst()
                    End If
                    While Not nvtbl.EOF
                        ' x is the period column and moves by whatever zmena returns for the
                        ' previous and current record dates. The first record compares its date
                        ' with itself.
                        x = x + zmena(de, nvtbl.Fields(1).Value)
                        ' Field 25 is summed across all records into one fixed cell, row 16 column
                        ' 15, regardless of period.
                        pocetsm(16, 15) = pocetsm(16, 15) + CShort(nvtbl.Fields(25).Value)
                        'zisti datum
                        de = nvtbl.Fields(1).Value
                        For a = 23 To 23
                            pocet = nvtbl.Fields(a).Value
                            If pocet <> 0 Then
                                ' Field 23 feeds row 1 and field 22 feeds row 15. Each nonzero
                                ' value adds one to the count and the value to the hours, in the
                                ' total column and in column x; field 23 also adds to row 0 hours.
                                pocetsm(1, 0) = pocetsm(1, 0) + 1 'celkovy pocet
                                pocetho(1, 0) = pocetho(1, 0) + CSng(pocet)
                                pocetsm(1, x) = pocetsm(1, x) + 1 'celkovy pocet
                                pocetho(1, x) = pocetho(1, x) + CSng(pocet)
                                pocetho(0, x) = pocetho(0, x) + CSng(pocet)
                            End If
                        Next
                        For a = 22 To 22
                            pocet = nvtbl.Fields(a).Value
                            If pocet <> 0 Then
                                pocetsm(15, 0) = pocetsm(15, 0) + 1 'celkovy pocet
                                pocetho(15, 0) = pocetho(15, 0) + CSng(pocet)
                                pocetsm(15, x) = pocetsm(15, x) + 1 'celkovy pocet
                                pocetho(15, x) = pocetho(15, x) + CSng(pocet)
                            End If
                        Next
                        For a = 12 To 55
                            ' These jumps limit the loop to fields 12 to 20, 39 to 41 and 48 to
                            ' 55. Next still adds one, so after field 41 the next field read is
                            ' 48.
                            If a = 21 Then a = 39
                            If a = 42 Then a = 48
                            pind = 0
                            ' A null field counts as zero, which skips the category.
                            pocet = IIf(VB.IsDBNull(nvtbl.Fields(a).Value), 0, nvtbl.Fields(a).Value)
                            If pocet <> 0 Then
                                ' Selects the person's Settings rows starting on or before the
                                ' record date, ordered by Time1 and Time2, so MoveLast lands on
                                ' the one in force that day.
                                nastavenia = datadb.OpenRecordset("SELECT * FROM Settings WHERE time1<=datevalue('" & DateValue(nvtbl.Fields(1).Value) & "') and PIndex = " & nvtbl.Fields(0).Value & " ORDER BY Time1,time2")
                                nastavenia.MoveLast()
                                ' Field 65 is the threshold for the yes/no categories and defaults
                                ' to 0.1 when empty.
                                hranica = IIf(VB.IsDBNull(nastavenia.Fields(65).Value), 0.1, nastavenia.Fields(65).Value)
                                ' Fields 12, 15, 16, 17 and 20 score the value as a fraction of
                                ' Settings field 2, capped at 1: with 8 there, a value of 4 scores
                                ' 0.5 and 10 scores 1, while a zero field scores 0. Fields 13, 14,
                                ' 18, 19 and 39 to 41 score 1 once the value reaches the
                                ' threshold. Fields 48 to 55 match no case, so they add hours with
                                ' a score of 0.
                                Select Case a
                                    Case 12
                                        If nastavenia.Fields(2).Value <> 0 Then
                                            If nastavenia.Fields(2).Value < pocet Then
                                                pind = 1
                                            Else
                                                pind = pocet / nastavenia.Fields(2).Value
                                            End If
                                        End If
                                    Case 13

                                        If pocet >= hranica Then pind = 1

                                    Case 14
                                        If pocet >= hranica Then pind = 1
                                    Case 15
                                        If nastavenia.Fields(2).Value <> 0 Then
                                            If nastavenia.Fields(2).Value < pocet Then
                                                pind = 1
                                            Else
                                                pind = pocet / nastavenia.Fields(2).Value
                                            End If
                                        End If
                                    Case 16
                                        If nastavenia.Fields(2).Value <> 0 Then
                                            If nastavenia.Fields(2).Value < pocet Then
                                                pind = 1
                                            Else
                                                pind = pocet / nastavenia.Fields(2).Value
                                            End If
                                        End If
                                    Case 17
                                        If nastavenia.Fields(2).Value <> 0 Then
                                            If nastavenia.Fields(2).Value < pocet Then
                                                pind = 1
                                            Else
                                                pind = pocet / nastavenia.Fields(2).Value
                                            End If
                                        End If
                                    Case 18
                                        If pocet >= hranica Then pind = 1

                                    Case 19
                                        If pocet >= hranica Then pind = 1
                                    Case 20
                                        If nastavenia.Fields(2).Value <> 0 Then
                                            If nastavenia.Fields(2).Value < pocet Then
                                                pind = 1
                                            Else
                                                pind = pocet / nastavenia.Fields(2).Value
                                            End If
                                        End If
                                    Case 21
                                        If pocet >= hranica Then pind = 1
                                    Case 39
                                        If pocet >= hranica Then pind = 1
                                    Case 40
                                        If pocet >= hranica Then pind = 1

                                    Case 41
                                        If pocet >= hranica Then pind = 1
                                End Select

                                ' preved maps the field offset a - 11 to a category row. The score
                                ' goes to the count grid and the raw value to the hours grid, for
                                ' the total and for period x, and both also add to row 0 of period
                                ' x.
                                pocetsm(1 + preved(a - 11), 0) = pocetsm(1 + preved(a - 11), 0) + pind
                                pocetho(1 + preved(a - 11), 0) = pocetho(1 + preved(a - 11), 0) + CSng(pocet)
                                pocetsm(1 + preved(a - 11), x) = pocetsm(1 + preved(a - 11), x) + pind
                                pocetho(1 + preved(a - 11), x) = pocetho(1 + preved(a - 11), x) + CSng(pocet)
                                pocetsm(0, x) = pocetsm(0, x) + pind
                                pocetho(0, x) = pocetho(0, x) + CSng(pocet)
                                ' Closed for each value, because every nonzero field opens its own
                                ' Settings query.
                                nastavenia.Close()
                            End If


                        Next
                        ' Fields 32 to 34 go straight to rows 12 to 14, counting one per nonzero
                        ' value.
                        For a = 32 To 34
                            pocet = nvtbl.Fields(a).Value
                            If pocet <> 0 Then
                                pocetsm(1 + a - 21, 0) = pocetsm(1 + a - 21, 0) + 1
                                pocetho(1 + a - 21, 0) = pocetho(1 + a - 21, 0) + CSng(pocet)
                                pocetsm(1 + a - 21, x) = pocetsm(1 + a - 21, x) + 1
                                pocetho(1 + a - 21, x) = pocetho(1 + a - 21, x) + CSng(pocet)
                            End If
                        Next

                        ' Adds one to row 0 of period x for each new person-day with field 22 set.
                        ' Only a change from the previous record is detected, so a repeated
                        ' person-day is counted once only when its records are adjacent.
                        If ((fpind <> nvtbl.Fields(0).Value) Or Not (DateValue(frazd) = DateValue(de))) And nvtbl.Fields(22).Value <> 0 Then
                            frazd = de
                            fpind = nvtbl.Fields(0).Value
                            pocetsm(0, x) = pocetsm(0, x) + 1
                        End If
                        ' After the loop koncas holds the last record's date, which ends the range
                        ' for the working-time fund.
                        koncas = DateValue(nvtbl.Fields(1).Value)
                        nvtbl.MoveNext()
                    End While
                    kolko = x
                    nvtbl.Close()
                    SetWorkState("")
                    ' Folds helper rows into main rows in every column: 19 into 3, 20 and 21 into
                    ' 5, 23 into 22, and 25 into 24. The helper rows are then zeroed, so their
                    ' values remain only in the main rows.
                    For pi = 0 To 24
                        pocetho(3, pi) = pocetho(3, pi) + pocetho(19, pi)
                        pocetsm(3, pi) = pocetsm(3, pi) + pocetsm(19, pi)
                        pocetho(5, pi) = pocetho(5, pi) + pocetho(20, pi) + pocetho(21, pi)
                        pocetsm(5, pi) = pocetsm(5, pi) + pocetsm(20, pi) + pocetsm(21, pi)
                        pocetho(22, pi) = pocetho(22, pi) + pocetho(23, pi)
                        pocetsm(22, pi) = pocetsm(22, pi) + pocetsm(23, pi)
                        pocetho(24, pi) = pocetho(24, pi) + pocetho(25, pi)
                        pocetsm(24, pi) = pocetsm(24, pi) + pocetsm(25, pi)
                        pocetsm(19, pi) = 0
                        pocetho(19, pi) = 0
                        pocetsm(23, pi) = 0
                        pocetho(23, pi) = 0
                        pocetsm(25, pi) = 0
                        pocetho(25, pi) = 0
                        pocetsm(20, pi) = 0
                        pocetho(20, pi) = 0
                        pocetsm(21, pi) = 0
                        pocetho(21, pi) = 0
                    Next
                End If
            End If
        Else
            ' With no record the range stays as it was; before the first one it is empty, so the
            ' working-time fund walks no day.
            If koncas = Nothing Then zazzac = koncas.AddDays(1)
            SetWorkState("")
        End If
    End Sub
    ''' <summary>
    ''' Non-empty text shows the wait cursor on the main form and this form and writes the text to
    ''' status panel 1. An empty string restores the default cursor and clears the panel, so every
    ''' busy call needs a matching SetWorkState("").
    ''' </summary>
    Private Sub SetWorkState(ByRef tbText As String)
        'cursor
        frmMain.Cursor = VB.IIf(tbText = "", System.Windows.Forms.Cursors.Default, System.Windows.Forms.Cursors.WaitCursor)
        Me.Cursor = VB.IIf(tbText = "", System.Windows.Forms.Cursors.Default, System.Windows.Forms.Cursors.WaitCursor)
        'status text
        frmMain.stbStatus.Panels.Item((1)).Text = tbText
    End Sub
    ''' <summary>
    ''' Adds, per period column, each person's Settings field 2 value into row 0 of pocetho and one
    ''' day into row 0 of pocetsm, for every working day from zazzac to koncas. It reads those two
    ''' dates, so zisti_vsetky has to run first.
    ''' </summary>
    Private Sub vypocitaj_fond_pracovneho_casu()
        'od datumu ucetnictva
        Dim datzaciatku, datkonca, pred As Date
        ' This local kolko hides the shared field of the same name, so the period count left by
        ' zisti_vsetky is not changed here.
        Dim kolko As Short
        Dim kolkohod As DAO.Recordset
        Dim zamestpom As String
        SetWorkState("Prebieha výpočet fondu pracovného času")
        kolko = 1
        zamestpom = ""
        If zamestnanci = "" Then
            ' With no employee filter, builds one from every person in the chosen range as
            ' "PINDEX=n " tokens: index 5000 and up when menu item 3 is checked, below 5000
            ' otherwise.
            kolkohod = datadb.OpenRecordset("SELECT pindex FROM persons WHERE " & IIf(frmMain.mnuDBase(3).Checked, "(Pindex>=5000)", "(PINDEX<5000)"))
            Do Until kolkohod.EOF
                zamestpom = zamestpom & "PINDEX=" & kolkohod.Fields(0).Value & " "
                kolkohod.MoveNext()
            Loop
            kolkohod.Close()
        End If
        datzaciatku = zazzac
        datkonca = koncas
        pred = datzaciatku
        Do While datzaciatku <= datkonca
            ' Moves the period column the same way zisti_vsetky does, starting from 1 with the
            ' first day compared to itself.
            kolko = kolko + zmena(pred, datzaciatku)
            pred = datzaciatku
            'Ak je pindex prac dňa

                Dim pom As String = VB.UCase(zamestnanci)
                If pom = "" Then pom = zamestpom

                ' Reads each person index after "PINDEX=" up to a closing parenthesis, space or
                ' end, so "(PINDEX=12) OR (PINDEX=7)" yields 12 then 7. The text is upper-cased
                ' first, so a lower-case key word still matches.
                Do While InStr(pom, "PINDEX=") <> 0

                    pom = Mid(pom, InStr(pom, "PINDEX=") + 7, Len(pom))
                    Dim ptr As String = ""
                    If pom <> "" Then
                        Do Until pom = "" Or Mid(pom, 1, 1) = ")" Or Mid(pom, 1, 1) = " "
                            ptr = ptr & Mid(pom, 1, 1)
                            pom = Mid(pom, 2, Len(pom))

                        Loop
                    End If
                    ' An empty number after PINDEX= becomes person 0.
                    Dim ip As Short = IIf(ptr = "", 0, ptr)
                    Dim zistena As DAO.Recordset = datadb.OpenRecordset("SELECT * FROM Settings WHERE time1<=datevalue('" & DateValue(datzaciatku) & "') and PIndex = " & ip & " ORDER BY Time1,time2")
                    zistena.MoveLast()

                    ' Without the flag in field 82, a working day is Monday to Friday (Weekday 2
                    ' to 6, with Sunday as 1). With it, the day's own flag in fields 51 to 57
                    ' decides, Monday being 51.
                    If (Weekday(datzaciatku) >= 2 And Weekday(datzaciatku) <= 6 And Not zistena.Fields(82).Value) Or (zistena.Fields(82).Value And zistena.Fields(50 + Weekday(datzaciatku, FirstDayOfWeek.Monday)).Value) Then
                        ' With field 66 set, the holiday check's return value is ignored and
                        ' zisti_ci_je_ddpp decides; otherwise the holiday check's own result
                        ' decides.
                        If zistena.Fields(66).Value Then
                            zisti_ci_je_sviatok(datzaciatku)
                            If Not module_denny_prac_cas_nova.zisti_ci_je_ddpp Then
                                pocetho(0, kolko) = pocetho(0, kolko) + zistena.Fields(2).Value
                                pocetsm(0, kolko) = pocetsm(0, kolko) + 1
                            End If
                        Else
                            If Not zisti_ci_je_sviatok(datzaciatku) Then
                                pocetho(0, kolko) = pocetho(0, kolko) + zistena.Fields(2).Value
                                pocetsm(0, kolko) = pocetsm(0, kolko) + 1
                            End If
                        End If
                    End If
                    zistena.Close()
                Loop
            ' Steps one day at a time; if zazzac is after koncas, no day is walked.
            datzaciatku = DateAdd(Microsoft.VisualBasic.DateInterval.Day, 1, datzaciatku)
        Loop
        SetWorkState("")
    End Sub

End Class
