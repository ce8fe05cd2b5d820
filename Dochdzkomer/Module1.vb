' Starts the program, converts clock and cell data between BCD bytes and text, keeps the
' recent-file menu, and draws the print preview of the dbgDoch grid and the dbgSumar grid. The
' startup routine finds the TEMP path, checks the stored password and may show the frmheslo
' dialog, then keeps the splash form up until its timer stops. ShowPreview draws one page per
' call: it calls PrewdbgDoch and then PrewSumar. Module-level cursors (PrewI, PrewS, zacni,
' zacni1, PrewX, PrewY, CurrentX, CurrentY) carry the position between these calls, so each call
' picks up where the previous page stopped.
Option Explicit On

Imports DAO
Imports System
Imports System.IO
Imports System.Drawing.Printing
Module Module1

    ''' <summary>
    ''' Matches the 7.7 point size used for the preview fonts below.
    ''' </summary>
    Public Const my_Forms_frmMain_dbgDoch_Font_SizeInPoints As Single = 7.7
    ''' <summary>
    ''' Line width for every grid border pen in the preview.
    ''' </summary>
    Public Const Pen_width As Single = 0.1

    Public zobrazene_frmnewpec As frmNewPec
    Public zobrazene_frmcombo1 As frmcombo1
    Public zobrazene_frmcombo2 As frmcombo1

    Public ZOOM1 As Integer
    ''' <summary>
    ''' Drawing position shared by the preview routines. Each one sets it just before a DrawString
    ''' call.
    ''' </summary>
    Public CurrentX As Single
    Public CurrentY As Single

    Public Sub Main_Renamed()
        Dim envstring As String  '' premenna pre obsah premennej Enviroment
        Dim Numenv As Integer    '' index pre citanie jednotlivych premennych
        Dim Temppozicia As Integer ''pozicia podretazca v retazci
        Dim tempenvbuffer As String

        ' Environ(n) is 1-based and returns an empty string past the last variable, which ends the
        ' loop. The result is a list of NAME=value entries, each followed by a semicolon.
        Numenv = 1
        envstring = ""
        tempenvbuffer = Microsoft.VisualBasic.Environ(Numenv) '' nacitam si 1 Premennu
        Do Until tempenvbuffer = ""
            envstring = envstring & tempenvbuffer & ";" '' vytvorim si zoznam premennych
            Numenv = Numenv + 1 '' prejdem na dalsiu premennu
            tempenvbuffer = Microsoft.VisualBasic.Environ(Numenv)
        Loop
        '' vyhladam si podretazec Temp, kt. mi urci cestu k Tempu
        Temppozicia = InStr(1, envstring, "TEMP=", CompareMethod.Binary) ''vyhladam retazec
        If Temppozicia > 5 Then
            ' The length runs to the next semicolon. For example, with "PATH=x;TEMP=C:\T;", TEMP=
            ' is found at 8, the next ';' at 17, and the length is 17-8-5=4, which gives "C:\T".
            TempPath = Mid(envstring, Temppozicia + 5, InStr(Temppozicia, envstring, ";") - Temppozicia - 5) '' vystihnem cestu k Tempu
        End If
        If Not nacitajheslo() Then
            frmLoad.Close()
            msgbox1("Musite preinštalovať program  a zadať vase  heslo do databázy")
            Exit Sub
        End If

        frmhesloktory = -1
        frmhesloPindex = -1
        ' The dialog shows only when frmheslopocet is at least 0 and stav11 holds 67. A value of 1
        ' after the dialog means it was not passed and startup stops. Otherwise stav11 is put back
        ' to 67.
        If frmheslopocet >= 0 And stav11 = 67 Then
            frmheslo.ShowDialog()
            If stav11 = 1 Then
                frmLoad.Close()
                Exit Sub
            End If
            stav11 = 67
        End If

        frmLoad.Activate()
        frmMain.Show()
        ' Keeps processing window messages until the splash form's timer turns itself off, so the
        ' splash stays up for its full time even though frmMain is already shown.
        Do Until frmLoad.Timer1.Enabled = False
            System.Windows.Forms.Application.DoEvents()
        Loop
        frmLoad.Close()
        frmLoad = Nothing
    End Sub
    '
    ' Funkcia vypocita celociselny podiel
    '   C1 - delenec
    '   C2 - delitel
    '
    Public Function Fixed(ByVal C1 As Decimal, ByVal C2 As Decimal) As Short
        ' Counts how many times C2 can be subtracted from C1. For example, Fixed(17, 5) goes
        ' 17→12→7→2 and returns 3. The loop ends only once C1 drops below C2, so it depends on a
        ' positive divisor.
        Dim D As Short
        '
        ' Deleni
        '
        Do While C1 >= C2
            C1 = C1 - C2
            D = D + 1
        Loop
        '
        ' Navratova hodnota
        '
        Fixed = D
    End Function

    ' =====================================================================
    ' Pomocne funkcie pre ovladanie hodin reálneho času
    ' =====================================================================

    'prevod z BCD na intenger
    Public Function BcdVal(ByVal bcd As Byte) As Short
        ' The high nibble holds tens and the low nibble holds units. For example, &H59 (89) gives
        ' 5*10+9 = 59.
        BcdVal = (bcd \ 16) * 10 + (bcd And 15)
    End Function

    'prevod z intenger na BCD
    Public Function IntBcd(ByRef i As Short) As Byte
        ' The reverse of BcdVal. For example, 59 gives 5*16+9 = 89, which is &H59.
        IntBcd = (i \ 10) * 16 + i Mod 10
    End Function

    'prevod hodnoty BCD na string
    Public Function BcdStr(ByVal bcd As Byte) As String
        ' Packs the number the same way as IntBcd but returns it as one character. For example, 45
        ' gives 4*16+5 = 69, so the result is Chr(69).
        BcdStr = Chr((bcd \ 10) * 16 + (bcd Mod 10))
    End Function

    ' =====================================================================
    ' Funkcia pre konverziu hodnot z pola Byte alebo Integer vo formate BCD
    ' =====================================================================

    ' vyberie text z bunky
    Public Function GetText(ByRef Buf As Object, ByRef From As Short) As String
        Dim Z As Short
        Dim S As String = ""
        ' Always reads 16 bytes starting at From, each turned into the character with that code.
        For Z = From To From + 15
            S = S & Chr(Buf(Z))
        Next Z
        GetText = S
    End Function

    ' vyberie pecia z bunky
    Public Function GetCode(ByRef Buf As Object) As String
        Dim Z As Short
        Dim S As String = ""
        ' Reads bytes 2 through 17 as values 0 to 15 and writes each as a hex digit. Values up to
        ' 9 add 48 ('0' to '9'); higher values add 55, so 10 becomes 'A' (65) and 15 becomes 'F'.
        For Z = 2 To 17
            S = S & Chr(Buf(Z) + IIf(Buf(Z) > 9, 55, 48))
        Next Z
        GetCode = S
    End Function
    Public Function MakeCode(ByVal Scode As String) As String
        Dim Z As Short
        Dim S As String = ""
        ' The inverse of GetCode. Each of the first 16 characters goes back to a character with
        ' code 0 to 15. Letters compare greater than "9", so 'B' (66) minus 55 gives 11.
        For Z = 1 To 16
            S = S & Chr(Asc(Mid(Scode, Z, 1)) - IIf(Mid(Scode, Z, 1) > "9", 55, 48))
        Next Z
        MakeCode = S
    End Function

    ' vyberie datum z bunky
    Public Function GetDateTime(ByVal Buf As Object) As DateTime
        Dim DT As Date
        Dim TM As Date
        ' If any part fails to convert, control jumps to the empty label and the function returns
        ' the default DateTime value.
        On Error GoTo DerrChybaKonverzie 'asi nejaka zla konverzia
        ' Byte 6 is the year offset from 2000, byte 5 the month and byte 4 the day. Each is BCD;
        ' for example, &H12 becomes 12.
        DT = DateSerial(2000 + BcdVal(Buf(6)), BcdVal(Buf(5)), BcdVal(Buf(4)))
        TM = TimeSerial(BcdVal(Buf(3)), BcdVal(Buf(2)), 0)
        ' Adds the OLE-automation date (whole days) and time (fraction of a day) values to join
        ' the date and the time into one DateTime. Seconds are always zero.
        GetDateTime = DateTime.FromOADate(DT.ToOADate + TM.ToOADate)
        Exit Function
DerrChybaKonverzie:

    End Function

    ' vyberie z casu a datumu z pocitaca string vo formate SS:MM:HH:DD:MO:YY:WD
    Public Function GetActualTime() As String
        Dim ActualTime As Date
        Dim S As String
        ActualTime = Now
        If obmedznia Then
            ' Builds one BCD character each for second, minute, hour, day, month and two-digit
            ' year. When obmedznia is set, a seventh character holds the weekday, counted from
            ' Monday = 0, because Weekday with FirstDayOfWeek.Monday returns 1 for Monday.
            S = BcdStr(Second(ActualTime)) & BcdStr(Minute(ActualTime)) & BcdStr(Hour(ActualTime)) & BcdStr(Microsoft.VisualBasic.DateAndTime.Day(ActualTime)) & BcdStr(Month(ActualTime)) & BcdStr(Year(ActualTime) Mod 2000) & BcdStr(Microsoft.VisualBasic.DateAndTime.Weekday(ActualTime, FirstDayOfWeek.Monday) - 1)
        Else
            S = BcdStr(Second(ActualTime)) & BcdStr(Minute(ActualTime)) & BcdStr(Hour(ActualTime)) & BcdStr(Microsoft.VisualBasic.DateAndTime.Day(ActualTime)) & BcdStr(Month(ActualTime)) & BcdStr(Year(ActualTime) Mod 2000)
        End If
        GetActualTime = S
    End Function

    '
    ' Updatne menu
    '
    Public Sub updateFileMenu(ByRef FileName As String)
        ' The list must be updated before the menu is redrawn from it.
        WriteRecentFiles(FileName)
        ShowRecentFiles()
    End Sub

    ' =====================================================================
    ' Zoznam (log) posledne otvaranych suborov
    ' =====================================================================

    Public Sub ShowRecentFiles()
        Dim I As Short
        Dim FileS As String
        Dim J As Short
        ' Shows up to four slots and stops at the first empty one. Menu items that are already
        ' visible are not hidden here.
        For J = 0 To 3
            If recentfiles(J) = "" Then Exit Sub
            ' Shortens each path to at most 40 characters for the menu caption.
            FileS = EditPathLenght(recentfiles(J), 40)
            frmMain.mnubar2.Visible = True
            frmMain.mnuRecent.Item(J).Text = FileS
            frmMain.mnuRecent.Item(J).Visible = True
        Next J
    End Sub

    ' upravi cestu nazvu suboru
    '   path - povodna cesta
    '   Lenght - maximalna povolena dlzka cesty
    '   vrati upravenu cestu
    '
    Private Function EditPathLenght(ByRef path As String, ByRef Lenght As Short) As String
        Dim S As String
        Dim I As Short
        S = path
        ' Each pass replaces everything before the first backslash found from position 5 with
        ' "...". Starting at 5 skips the "...\" left by the previous pass. For example,
        ' "C:\Data\Reports\file.mdb" (24 characters) with a limit of 20 finds the backslash at 8
        ' and becomes "...\Reports\file.mdb" (20 characters). A path with no further backslash is
        ' cut to Lenght-3 characters plus "...".
        Do While Len(S) > Lenght
            I = InStr(5, S, "\")
            If I = 0 Then
                S = Left(S, Lenght - 3) & "..."
            Else
                S = "..." & Right(S, Len(S) - I + 1)
            End If
        Loop
        EditPathLenght = S
    End Function

    ' Nastavi mys a napis do riadka stavu
    '
    Public Sub SetWorkState(ByRef tbText As String)
        ' An empty text means the work is done, so the cursor goes back to default. Any other text
        ' shows the wait cursor.
        frmMain.Cursor = IIf(tbText = "", System.Windows.Forms.Cursors.Default, System.Windows.Forms.Cursors.WaitCursor)
        frmMain.stbStatus.Panels.Item(1).Text = tbText
        ' Refreshes at once so the text appears even while a long operation keeps the message loop
        ' busy.
        frmMain.stbStatus.Refresh()
    End Sub

    '
    ' Zapise nazov otvaraneho suboru do zoznamu
    '
    Private Sub WriteRecentFiles(ByVal OpenFileName As Object)
        Dim I As Short
        Dim J As Short
        '
        ' Vymazem vyskyt nazvu suboru
        '
        J = 2
        For I = 2 To 0 Step -1
            If recentfiles(I) = OpenFileName Then J = I
        Next I
        '
        ' Odsuvam udaje v zozname
        '
        For I = J To 0 Step -1
            If recentfiles(I) <> OpenFileName Then
                If recentfiles(I) <> "" Then recentfiles(I + 1) = recentfiles(I)
            End If
        Next I
        '
        ' nastavim novu hodnotu
        '
        recentfiles(0) = OpenFileName
    End Sub

    ''' <summary>
    ''' Draws one preview page and returns True when the grid or the summary stopped before its end,
    ''' meaning another page is needed. The page header is drawn only when cmbStrana_Items_Count is
    ''' 0.
    ''' </summary>
    Public Function ShowPreview(ByRef graphics_ As Graphics, ByVal Check1_CheckState As Short, ByVal chkSumar_CheckState As Short, ByVal cmbStrana_Items_Count As Short) As Boolean

        Dim zac As Boolean
        Dim S4 As Boolean
        Dim my_Font_ As Font
        Dim preview_some_text_printed As Boolean

        preview_some_text_printed = False 'ziadny text, ktory by bol vytlaceny v preview.

        ' Every coordinate below is divided by ZOOM, so a zero ZOOM is raised to 1.
        If ZOOM = 0 Then
            ZOOM = 1
        End If
        my_Font_ = New Font("Arial CE", 12, FontStyle.Bold Or FontStyle.Underline)

        CurrentX = 500 / ZOOM
        CurrentY = 500 / ZOOM

        If cmbStrana_Items_Count = 0 Then 'Ak je kombinacny box zbaleny, t.j. jeden nastaveny a druhy nie:
            '-----------------------------------------------------------------------------
            If PrintingType = 1 Then
                ' Adds the person's kodj value to the title when PrintingType is 1 and the record
                ' for SelectedIndex exists.
                Dim fld As DAO.Recordset
                fld = datadb.OpenRecordset("SELECT kodj FROM persons WHERE pindex=" & CStr(SelectedIndex), DAO.RecordsetTypeEnum.dbOpenDynaset) 'ISVariable vychadza urcene meno
                If Not fld.EOF Then
                    graphics_.DrawString(frmMain.lblDoch.Text & " os.č: " & fld.Fields(0).Value, my_Font_, Brushes.Black, CurrentX, CurrentY)
                Else
                    graphics_.DrawString(frmMain.lblDoch.Text, my_Font_, Brushes.Black, CurrentX, CurrentY)
                End If
                fld.Close()
            Else
                graphics_.DrawString(frmMain.lblDoch.Text, my_Font_, Brushes.Black, CurrentX, CurrentY)
            End If
            '-----------------------------------------------------------------------------
            my_Font_.Dispose()
            my_Font_ = New Font("Arial CE", 7.7!, FontStyle.Bold)

            CurrentX = 500 / ZOOM
            CurrentY = 850 / ZOOM

            If PrintingType = 1 Then
                Dim fld1 As Recordset
                fld1 = datadb.OpenRecordset("SELECT * FROM Oddelenia WHERE OIndex < 500 ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenDynaset)
                ' Looks up the name of department Selectedodd among those with OIndex below 500.
                ' If no match is found, no department line is drawn. In this case the company line
                ' moves down to 1050 instead of staying at 850.
                fld1.FindFirst("oindex= " & CStr(Selectedodd))
                If Not fld1.NoMatch Then
                    graphics_.DrawString("Oddelenie: " & fld1.Fields(1).Value, my_Font_, Brushes.Black, CurrentX, CurrentY)
                End If
                fld1.Close()

                CurrentX = 500 / ZOOM
                CurrentY = 1050 / ZOOM
            End If

            'Preview na vytvorenie a naplnenie firmy
            graphics_.DrawString(IIf(Firmaco = True, "Firma: ", "Inštitúcia: ") & Firmanazov & New String(" "c, 10) & "IČO: " & FirmaIco, my_Font_, Brushes.Black, CurrentX, CurrentY)
        End If

        zac = True
        ' Saves the starting column. PrewdbgDoch sets zac to False when a row does not fit
        ' vertically, and zacni is then restored so the next page repeats the same column band
        ' with the remaining rows.
        Dim polohax1 As Short
        polohax1 = zacni 'v pripade ze sa vytlaca stlpec sucto, pouzil sa zacni1, ktory ukazoval zaciatocnu x-ovu hodnotu
        If Check1_CheckState = 1 Then
            preview_some_text_printed = PrewdbgDoch(graphics_, zac)
        End If

        If zac = False Then
            zacni = polohax1
        End If
        S4 = False

        ' The summary is drawn only when the grid has more than 5 columns, this page shows the
        ' first column band, the checkbox is checked, and the main grid fit completely.
        If frmMain.dbgDoch.Cols > 5 Then
            If polohax1 = 0 And chkSumar_CheckState = 1 And zac = True Then
                '''Preview dbgsumar
                S4 = PrewSumar(graphics_, Check1_CheckState)
                preview_some_text_printed = preview_some_text_printed Or S4
            End If
        End If

        ' When all rows fit, the next page continues with the column where PrewdbgDoch cut the row
        ' (zacni1).
        If zac = True Then
            zacni = zacni1
        End If

        CurrentX = 500 / ZOOM
        CurrentY = CurrentY + 300 / ZOOM

        my_Font_.Dispose()
        my_Font_ = New Font("Arial CE", 7.7!, FontStyle.Regular)

        ' The closing line is drawn only on a page where everything from the first column band fit
        ' and the summary did not overflow.
        If (polohax1 = 0 And zac = True And S4 = False) Then
            graphics_.DrawString("Spracované dochádzkovým systémom Obtavio Dochádzkomer 2012 firmy Obtavio", _
                my_Font_, Brushes.Black, CurrentX, CurrentY)
        End If

        my_Font_.Dispose()
        Return preview_some_text_printed

    End Function

    ''' <summary>
    ''' Draws grid rows starting at the shared row cursor PrewI and columns starting at zacni. It
    ''' returns True if the page was cut on either axis, and sets moze_tlacit to False when rows ran
    ''' past Pvyska.
    ''' </summary>
    Private Function PrewdbgDoch(ByRef graphics_ As Graphics, ByRef moze_tlacit As Boolean) As Boolean
        '
        ' Vytlaci hlavicku
        '
        Dim myFont0 As Font
        Dim myFont1 As Font

        Dim myPen As Pen

        Dim Znaky As Short
        Dim S1 As Boolean

        myPen = New Pen(Brushes.Black, Pen_width) 'Atribúty pera

        myFont0 = New Font("Arial CE", 7.7!, FontStyle.Regular)

        myFont1 = New Font("Arial CE", 7.7!, FontStyle.Bold)

        CurrentX = 500 / ZOOM
        CurrentY = (1430 - IIf(1 = 1, 0, 200)) / ZOOM
        ' Body rows start 400/ZOOM below the header position. PrewX and PrewY track the top-left
        ' corner of the current cell.
        PrewY = CurrentY + 400 / ZOOM

        PrewX = CurrentX

        S1 = False

        'tlac cez riadky
        '
        For PrewI = PrewI To frmMain.dbgDoch.Rows - 1
            ' Rows with zero height are hidden in the grid and are skipped.
            If frmMain.dbgDoch.RowHeight(PrewI) > 0 Then
                frmMain.dbgDoch.Row = PrewI
                If Pvyska > PrewY + frmMain.dbgDoch.RowHeight(PrewI) / ZOOM Then '' som pridal ZOOM!


                    'tlac jedneho riadku
                    '
                    For Znaky = zacni To frmMain.dbgDoch.Cols - 1
                        ' A column whose right edge would pass psyrka ends the row. The column is
                        ' stored in zacni1 so the next page can start there, and the left border
                        ' is drawn to close the row.
                        If psyrka < PrewX + frmMain.dbgDoch.ColWidth(Znaky) / ZOOM Then
                            zacni1 = Znaky
                            'ciarovanie pri presirke vertikal

                            graphics_.DrawLine(myPen, PrewX, PrewY - 25, PrewX, (PrewY - 25) + frmMain.dbgDoch.RowHeight(PrewI) / ZOOM) 'Slaba čiara-laterálna čiara ľava
                            S1 = True
                            Exit For
                        End If

                        If frmMain.dbgDoch.ColWidth(Znaky) <> 0 Then
                            frmMain.dbgDoch.Col = Znaky

                            CurrentY = PrewY
                            CurrentX = PrewX

                            If (PrewX + frmMain.dbgDoch.ColWidth(Znaky) / ZOOM) > psyrka Then '' Ak je moc siroky stlpec
                                graphics_.DrawLine(myPen, PrewX, PrewY - 25, PrewX, (PrewY - 25) + frmMain.dbgDoch.RowHeight(PrewI) / ZOOM) 'Slaba čiara-laterálna čiara ľava
                                Exit For
                            End If

                            graphics_.DrawLine(myPen, PrewX, PrewY - 25, PrewX + frmMain.dbgDoch.ColWidth(Znaky) / ZOOM, PrewY - 25) 'Slaba čiara-spodná vodorovná: vonkajšia-laterálna
                            graphics_.DrawLine(myPen, PrewX, (PrewY - 25) + frmMain.dbgDoch.RowHeight(PrewI) / ZOOM, PrewX + frmMain.dbgDoch.ColWidth(Znaky) / ZOOM, (PrewY - 25) + frmMain.dbgDoch.RowHeight(PrewI) / ZOOM) 'Slaba čiara-horná vonkajšia vodorovná: laterálna
                            '
                            ' Napis udaje
                            '
                            CurrentY = (PrewY - 350 / ZOOM) ' kvoly kraju = - 350
                            CurrentX = PrewX + 50 / ZOOM
                            IIf(frmMain.dbgDoch.CellFontBold, myFont1, myFont0)

                            ' Body cells always get their text.
                            If frmMain.dbgDoch.Row >= frmMain.dbgDoch.FixedRows Then
                                graphics_.DrawString(frmMain.dbgDoch.Text, IIf(frmMain.dbgDoch.CellFontBold, myFont1, myFont0), Brushes.Black, CurrentX, CurrentY)
                            End If

                            ''
                            If frmMain.dbgDoch.Row < frmMain.dbgDoch.FixedRows Then
                                If frmMain.dbgDoch.Col > 0 Then
                                    ' In a fixed header row, a cell with the same text as its
                                    ' visible left neighbour is skipped, including its left
                                    ' border, so the repeated header looks like one merged cell.
                                    ' TextArray is read row by row, so row*Cols+Col-1 is that
                                    ' neighbour.
                                    If frmMain.dbgDoch.TextArray(frmMain.dbgDoch.Row * frmMain.dbgDoch.Cols + frmMain.dbgDoch.Col - 1) = frmMain.dbgDoch.Text And frmMain.dbgDoch.ColWidth(frmMain.dbgDoch.Col - 1) <> 0 Then
                                        GoTo DalsiStlpec
                                    Else
                                        graphics_.DrawString(frmMain.dbgDoch.Text, IIf(frmMain.dbgDoch.CellFontBold, myFont1, myFont0), Brushes.Black, CurrentX, CurrentY)
                                    End If
                                Else
                                    graphics_.DrawString(frmMain.dbgDoch.Text, IIf(frmMain.dbgDoch.CellFontBold, myFont1, myFont0), Brushes.Black, CurrentX, CurrentY)
                                End If

                            End If
                            ''

                            graphics_.DrawLine(myPen, PrewX, PrewY - 25, PrewX, (PrewY - 25) + frmMain.dbgDoch.RowHeight(PrewI) / ZOOM) 'Slaba čiara-laterálna čiara ľava
                        End If

DalsiStlpec:
                        ' Hidden columns (width 0) pass through here without moving PrewX.
                        PrewX = CInt(PrewX + frmMain.dbgDoch.ColWidth(Znaky) / ZOOM)

                        If Znaky = frmMain.dbgDoch.Cols - 1 Then
                            graphics_.DrawLine(myPen, PrewX, PrewY - 25, PrewX, (PrewY - 25) + frmMain.dbgDoch.RowHeight(PrewI) / ZOOM) 'Slaba čiara-laterálna čiara ľava
                        End If
                    Next Znaky

                    PrewY = CInt(PrewY + frmMain.dbgDoch.RowHeight(PrewI) / ZOOM)

                Else

                    ' A row that reaches Pvyska ends the page. The next page starts at 1000/ZOOM,
                    ' and PrewI still points at this row, so the next call draws it first.
                    Dim riadok_presahuje As Boolean = Pvyska <= PrewY + frmMain.dbgDoch.RowHeight(PrewI) / ZOOM
                    PrewY = CInt(PrewY + frmMain.dbgDoch.RowHeight(PrewI) / ZOOM)
                    If riadok_presahuje Then
                        PrewY = CInt(1000 / ZOOM)
                        moze_tlacit = False '' Nastavim, aby program nevedel tlacit lebo neviem, ci to neskore netlacil do vsetkych podprogramov, ktore budu volane ?! co som rozchodil kod... Tiez by som sa priklonil k nazoru nech v print preview nikdy netlaci
                        S1 = True
                        GoTo Derr1
                    End If
                End If

                ' Each new row starts again at the left margin.
                PrewX = CInt(500 / ZOOM)
            End If

        Next PrewI
        ' The cursor is reset only after the last row, so the next preview starts from the top.
        PrewI = 0

Derr1:

        myPen.Dispose()
        myFont0.Dispose()
        myFont1.Dispose()
        PrewdbgDoch = S1
    End Function


    'Preview dbgsumar..
    Private Function PrewSumar(ByRef graphics_ As Graphics, ByVal Check1_CheckState As Short) As Boolean

        Dim myFont As Font
        Dim Znaky As Short
        Dim S1 As Boolean
        Dim myPen As Pen

        S1 = False

        myPen = New Pen(Brushes.Black, Pen_width) 'bez berie jej atributy pera

        If frmMain.dbgSumar.Visible = False Then 'Ak sa nezobrazuje dbgsumar na obrazovke
            myPen.Dispose()
            Exit Function
        End If

        ' The summary is drawn only on pages that start at the first column.
        If zacni = 0 Then 'Ak prechadza stlpec sucto

            myFont = New Font("Arial CE", 7.7!, FontStyle.Regular)

            CurrentX = 500 / ZOOM
            CurrentY = 0

            ' Below the main grid, drawing continues at its current PrewY. Without the main grid,
            ' it starts at 100, which is not scaled by ZOOM.
            If Check1_CheckState = 1 Then
                CurrentY = PrewY
            Else
                PrewY = CInt(CurrentY + 100)
            End If

            PrewX = CInt(CurrentX)

            'Cyklus preme
            For PrewS = PrewS To frmMain.dbgSumar.Rows - 1

                frmMain.dbgSumar.Row = PrewS
                'Vytlacam vsetky bunky v riadku
                For Znaky = 0 To frmMain.dbgSumar.Cols - 1
                    'Vytlac horizonatalne ciary
                    frmMain.dbgSumar.Col = Znaky
                    CurrentY = PrewY
                    CurrentX = PrewX
                    ' Each cell gets all four borders, so neighbouring cells draw their shared
                    ' edges twice.
                    graphics_.DrawLine(myPen, PrewX, PrewY - 25, PrewX, PrewY - 25 + frmMain.dbgSumar.RowHeight(PrewS) / ZOOM) 'laterálna: vodorovná lavá strana
                    graphics_.DrawLine(myPen, PrewX, PrewY - 25 + frmMain.dbgSumar.RowHeight(PrewS) / ZOOM, PrewX + frmMain.dbgSumar.ColWidth(Znaky) / ZOOM, PrewY - 25 + frmMain.dbgSumar.RowHeight(PrewS) / ZOOM) 'laterálna: vodorovná spodná strana
                    'Vytlac vertikalne ciary
                    graphics_.DrawLine(myPen, PrewX + frmMain.dbgSumar.ColWidth(Znaky) / ZOOM, PrewY - 25, PrewX + frmMain.dbgSumar.ColWidth(Znaky) / ZOOM, PrewY - 25 + frmMain.dbgSumar.RowHeight(PrewS) / ZOOM)  'laterálna: vodorovná spodná strana
                    graphics_.DrawLine(myPen, PrewX, PrewY - 25, PrewX + frmMain.dbgSumar.ColWidth(Znaky) / ZOOM, PrewY - 25) 'Slaba čiara-horná horizontálna: laterálna
                    'Vytlac samotny text bunky
                    CurrentY = PrewY - 350 / ZOOM
                    CurrentX = PrewX + 50 / ZOOM
                    graphics_.DrawString(frmMain.dbgSumar.Text, myFont, Brushes.Black, CurrentX, CurrentY)
                    PrewX = CInt(PrewX + frmMain.dbgSumar.ColWidth(Znaky) / ZOOM)
                Next Znaky
                PrewY = CInt(PrewY + frmMain.dbgSumar.RowHeight(PrewS) / ZOOM)
                ' After a row passes the page height, PrewS is moved past it by hand, since
                ' leaving through GoTo skips the loop's Next. PrewY restarts at 0 for the
                ' following page.
                If PrewY > Pvyska Then 'Na sirky stranky sa sutoval dbgsumar
                    PrewY = 0
                    PrewS = PrewS + 1
                    S1 = True
                    GoTo Koniec
                Else
                    PrewX = CInt(500 / ZOOM)
                End If
            Next PrewS
            ' Reset after the last row so the next preview starts at the top of the summary.
            PrewS = 0
        End If
Koniec:
        myPen.Dispose()
        ' myFont is created only when zacni is 0, so it may be Nothing here.
        If myFont IsNot Nothing Then myFont.Dispose()
        PrewSumar = S1
    End Function

    Public Class moj
    End Class
End Module
