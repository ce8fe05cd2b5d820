' Handles a right-click on the grid dbgDoch by finding the matching record in the dochpecrs
' recordset. It then either shows a context menu captioned with that record's two timestamps, or
' fills frmfotky with the image files stored for those timestamps. When cmdB is off, a grid row
' maps straight to a record position. When cmdB is on, the code finds the day-label row above the
' click, seeks the recordset to that day and counts filled cells to choose the record. Two helpers
' split a 32-bit value into signed 16-bit halves, and a third joins two halves.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Printing

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' xxk holds the chosen recordset position, or -1 while none is found; nothing is shown unless
    ''' it ends up set.
    ''' </summary>
    Private Sub dbgDo1ch_MouseDown(ByRef Button As Short, ByRef Shift As Short, ByRef x As Single, ByRef y As Single)
        Dim pct As Short
        Dim xxk As Short
        Dim zac As Date
        Dim denxx As String
        Dim cestapub As String
        Dim b As Short
        Dim i As Short
        Dim ii As Short
        Dim u As Short
        Dim xx As String
        Dim rr As String

        If PrintingType = 4 Then Exit Sub
        xxk = -1
        If Button = 2 Then
            dbgDoch.Col = dbgDoch.MouseCol
            dbgDoch.Row = dbgDoch.MouseRow
            ' With cmdB off, each data row below the header maps to one record, so grid row r is
            ' record position r - 1.
            If dbgDoch.Col = 1 And dbgDoch.Text <> "" And lastType = 99 And Not cmdB Then
                xxk = dbgDoch.Row - 1
            End If
            ' With cmdB on, stamps are laid out per day across every third column, so the record
            ' must be found by counting.
            If (dbgDoch.Col >= 1 And dbgDoch.Col <= dbgDoch.Cols - 27) And dbgDoch.Text <> "" And lastType = 99 And cmdB Then
                i = dbgDoch.Row
                b = -1

                ' Walks upward to the nearest row whose column 0 holds a day label; row 0 is never
                ' examined, so a click above any label finds nothing.
                Do While i > 0 And b = -1
                    xx = dbgDoch.TextArray(i * dbgDoch.Cols + 0)
                    If xx <> "" Then
                        b = i
                        Exit Do
                    End If
                    i = i - 1
                Loop

                If b <> -1 Then
                    ' The search starts at the day-label row minus 1 and only moves forward.
                    dochpecrs.AbsolutePosition = i - 1
                    b = -1
                    Do While b = -1
                        If dochpecrs.EOF Then Exit Do
                        zac = CDate(dochpecrs.Fields("date").Value)


                        ' Builds the label text the grid uses, with Sunday as day 1; e.g. day 5,
                        ' month 3, weekday 2 gives "05.03.  Po", which must match column 0
                        ' exactly.
                        Select Case Weekday(zac, FirstDayOfWeek.Sunday)
                            Case 1
                                denxx = "Ne"
                            Case 2
                                denxx = "Po"
                            Case 3
                                denxx = "Ut"
                            Case 4
                                denxx = "St"
                            Case 5
                                denxx = "Št"
                            Case 6
                                denxx = "Pi"
                            Case Else
                                denxx = "So"
                        End Select

                        xx = VB6.Format(zac, "dd.mm.  ") & denxx

                        If dbgDoch.TextArray(i * dbgDoch.Cols + 0) = xx Then
                            b = 2
                            Exit Do
                        End If
                        dochpecrs.MoveNext()

                    Loop

                    If b <> -1 Then
                        ' pct counts the filled cells that come before the clicked one within this
                        ' day: every filled cell in columns 1, 4, 7 and so on in the rows from the
                        ' label row to the row above the click, plus those left of the click in
                        ' its own row.
                        pct = 0
                        For ii = i To dbgDoch.Row - 1
                            For u = 1 To dbgDoch.Cols - 27 Step 3
                                If dbgDoch.TextArray(ii * dbgDoch.Cols + u) <> "" Then pct = pct + 1
                            Next
                        Next
                        For u = 1 To dbgDoch.Col - 1 Step 3
                            If dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + u) <> "" Then pct = pct + 1
                        Next
                        ' Each record with smena 3 or less and spectyp null or not 2 uses up one
                        ' count, so pct = 2 stops on the third such record. The check runs before
                        ' MoveNext, which leaves the recordset on that record.
                        Do While Not dochpecrs.EOF
                            If dochpecrs.Fields("peciatky.smena").Value <= 3 And (IsDBNull(dochpecrs.Fields("spectyp").Value) OrElse (dochpecrs.Fields("spectyp").Value <> 2)) Then pct = pct - 1
                            If pct = -1 Then Exit Do
                            dochpecrs.MoveNext()
                        Loop
                        ' The record is accepted only if it still carries the label's date;
                        ' running past EOF or into the next day leaves xxk at -1.
                        If Not dochpecrs.EOF Then
                            If zac = dochpecrs.Fields("date").Value Then xxk = dochpecrs.AbsolutePosition
                        End If
                    End If
                End If
            End If

            If xxk <> -1 Then
                dochpecrs.AbsolutePosition = xxk

                If Not robfotky Then
                    Mnuxxx.Text = dochpecrs.Fields(1).Value & "  -  " & dochpecrs.Fields(2).Value
                    mnd8tum.Show(dbgDoch, x, y)
                Else

                    ' Sums the grid, scroll box and frame offsets in twips, adds a fixed nudge and
                    ' the click point, then converts back so the form appears near the cursor.
                    frmfotky.Left = VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(dbgDoch.Left) + VB6.PixelsToTwipsX(ScrollBoxX4.Left) + VB6.PixelsToTwipsX(Me.fraDoch.Left) + 100 + x)
                    frmfotky.Top = VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(dbgDoch.Top) + VB6.PixelsToTwipsY(ScrollBoxX4.Top) + VB6.PixelsToTwipsY(Me.fraDoch.Top) + 1000 + y)

                    frmfotky.Label1.Text = dochpecrs.Fields(1).Value
                    frmfotky.Label2.Text = dochpecrs.Fields(2).Value

                    ' The folder name is the year and week number of the first timestamp, joined
                    ' by a hyphen with no padding, e.g. week 7 gives a "-7" suffix.
                    rr = DatePart(DateInterval.Year, CDate(dochpecrs.Fields(1).Value)) & "-" & DatePart(DateInterval.WeekOfYear, CDate(dochpecrs.Fields(1).Value))

                    ' The old images are disposed and cleared first, so their files are released
                    ' and no stale picture stays when a new file is missing.
                    If frmfotky.Image1.Image IsNot Nothing Then frmfotky.Image1.Image.Dispose() : frmfotky.Image1.Image = Nothing
                    If frmfotky.Image2.Image IsNot Nothing Then frmfotky.Image2.Image.Dispose() : frmfotky.Image2.Image = Nothing

                    If FSys.FolderExists(ulozfotky & rr) Then
                        ' The file name is pindex padded to five digits, e.g. 42 gives "00042",
                        ' then the timestamp as yyyymmddhhnnss and "1.jpg". Longer indexes keep
                        ' only their last five digits.
                        cestapub = ulozfotky & rr & "\" & VB.Right(New String("0", 5) & dochpecrs.Fields("pindex").Value, 5) & VB.Right(New String("0", 4) & DatePart(DateInterval.Year, CDate(dochpecrs.Fields(1).Value)), 4) & VB.Right(New String("0", 2) & DatePart(DateInterval.Month, CDate(dochpecrs.Fields(1).Value)), 2) & VB.Right(New String("0", 2) & DatePart(DateInterval.Day, CDate(dochpecrs.Fields(1).Value)), 2) & VB.Right(New String("0", 2) & DatePart(DateInterval.Hour, CDate(dochpecrs.Fields(1).Value)), 2) & VB.Right(New String("0", 2) & DatePart(DateInterval.Minute, CDate(dochpecrs.Fields(1).Value)), 2) & VB.Right(New String("0", 2) & DatePart(DateInterval.Second, CDate(dochpecrs.Fields(1).Value)), 2) & "1.jpg"

                        If FSys.FileExists(cestapub) Then
                            frmfotky.Image1.Image = Image.FromFile(cestapub)
                        Else
                            ' A .bmp with the same name is tried when no .jpg exists.
                            cestapub = ulozfotky & rr & "\" & VB.Right(New String("0", 5) & dochpecrs.Fields("pindex").Value, 5) & VB.Right(New String("0", 4) & DatePart(DateInterval.Year, CDate(dochpecrs.Fields(1).Value)), 4) & VB.Right(New String("0", 2) & DatePart(DateInterval.Month, CDate(dochpecrs.Fields(1).Value)), 2) & VB.Right(New String("0", 2) & DatePart(DateInterval.Day, CDate(dochpecrs.Fields(1).Value)), 2) & VB.Right(New String("0", 2) & DatePart(DateInterval.Hour, CDate(dochpecrs.Fields(1).Value)), 2) & VB.Right(New String("0", 2) & DatePart(DateInterval.Minute, CDate(dochpecrs.Fields(1).Value)), 2) & VB.Right(New String("0", 2) & DatePart(DateInterval.Second, CDate(dochpecrs.Fields(1).Value)), 2) & "1.bmp"
                            If FSys.FileExists(cestapub) Then frmfotky.Image1.Image = Image.FromFile(cestapub)

                        End If

                        ' The second image uses the second timestamp in the file name but stays in
                        ' the folder derived from the first.
                        cestapub = ulozfotky & rr & "\" & VB.Right(New String("0", 5) & dochpecrs.Fields("pindex").Value, 5) & VB.Right(New String("0", 4) & DatePart(DateInterval.Year, CDate(dochpecrs.Fields(2).Value)), 4) & VB.Right(New String("0", 2) & DatePart(DateInterval.Month, CDate(dochpecrs.Fields(2).Value)), 2) & VB.Right(New String("0", 2) & DatePart(DateInterval.Day, CDate(dochpecrs.Fields(2).Value)), 2) & VB.Right(New String("0", 2) & DatePart(DateInterval.Hour, CDate(dochpecrs.Fields(2).Value)), 2) & VB.Right(New String("0", 2) & DatePart(DateInterval.Minute, CDate(dochpecrs.Fields(2).Value)), 2) & VB.Right(New String("0", 2) & DatePart(DateInterval.Second, CDate(dochpecrs.Fields(2).Value)), 2) & "1.jpg"
                        Debug.Print(cestapub)
                        If FSys.FileExists(cestapub) Then
                            frmfotky.Image2.Image = Image.FromFile(cestapub)
                        Else
                            cestapub = ulozfotky & rr & "\" & VB.Right(New String("0", 5) & dochpecrs.Fields("pindex").Value, 5) & VB.Right(New String("0", 4) & DatePart(DateInterval.Year, CDate(dochpecrs.Fields(2).Value)), 4) & VB.Right(New String("0", 2) & DatePart(DateInterval.Month, CDate(dochpecrs.Fields(2).Value)), 2) & VB.Right(New String("0", 2) & DatePart(DateInterval.Day, CDate(dochpecrs.Fields(2).Value)), 2) & VB.Right(New String("0", 2) & DatePart(DateInterval.Hour, CDate(dochpecrs.Fields(2).Value)), 2) & VB.Right(New String("0", 2) & DatePart(DateInterval.Minute, CDate(dochpecrs.Fields(2).Value)), 2) & VB.Right(New String("0", 2) & DatePart(DateInterval.Second, CDate(dochpecrs.Fields(2).Value)), 2) & "1.bmp"
                            If FSys.FileExists(cestapub) Then frmfotky.Image2.Image = Image.FromFile(cestapub)

                        End If

                    End If

                    ' Mode 0 shows the form modeless, owned by this form.
                    VB6.ShowForm(frmfotky, 0, Me)

                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Returns the low 16 bits as a signed value: e.g. low word &amp;HFFFE is 65534, and bit 15 is
    ''' set, so 65536 is subtracted, giving -2.
    ''' </summary>
    Function GET_X_LPARAM(ByVal lParam As Integer) As Integer
        Dim st As String
        st = VB.Right("00000000" & Hex(lParam), 8)
        GET_X_LPARAM = (lParam And &HFFFF) - ((lParam And &H8000) * 2)
    End Function

    Function GET_Y_LPARAM(ByVal lParam As Integer) As Integer
        Dim st As String
        st = VB.Right("00000000" & Hex(lParam), 8)
        ' Integer is signed, so the shift carries the sign bit down and the high word comes back
        ' sign-extended, e.g. -2 for &HFFFE.
        GET_Y_LPARAM = lParam >> 16
    End Function


    ''' <summary>
    ''' Masking LoWord with &amp;HFFFF stops a negative low half from spreading its sign into the
    ''' high bits; e.g. LoWord -2 and HiWord 1 give &amp;H1FFFE.
    ''' </summary>
    Private Function MakeDWord(ByVal LoWord As Short, ByVal HiWord As Short) As Integer
1:      MakeDWord = ((((HiWord) * &H10000) Or ((LoWord) And &HFFFF)))
    End Function


End Class
