#Region "Imports"

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.Xml.Serialization
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Net.Sockets

#End Region

Partial Module Modulespol


#Region "Declarations"



#End Region


    ''' <summary>
    ''' Cell formatting properties act only on the current cell, so the loop moves Col across every
    ''' column of row riadok. The caller's Row, Col and Redraw are saved first and restored at the
    ''' end, so the cursor appears not to move.
    ''' </summary>
    Public Sub zrus_bold(ByRef dbgDoch As AxMSFlexGridLib.AxMSFlexGrid, ByRef riadok As Short)
        Dim cl1 As Short
        Dim r As Short
        Dim c As Short
        Dim redraw As Boolean
        redraw = dbgDoch.Redraw
        r = dbgDoch.Row
        c = dbgDoch.Col
        ' Redraw is turned off only if it was on. The final assignment therefore restores the
        ' exact earlier state and never re-enables drawing that a caller had already suspended.
        If redraw Then
            dbgDoch.Redraw = False
        End If
        dbgDoch.Row = riadok
        dbgDoch.Col = 0
        ' A hidden row (height 0) is made visible again by giving it the height of row 0.
        If dbgDoch.get_RowHeight(riadok) = 0 Then
            dbgDoch.set_RowHeight(riadok, dbgDoch.get_RowHeight(0))
        End If

        For cl1 = 0 To dbgDoch.Cols - 1
            dbgDoch.Col = cl1
            dbgDoch.CellFontBold = False
            dbgDoch.CellFontName = default_Font
        Next
        dbgDoch.Row = r
        dbgDoch.Col = c
        dbgDoch.Redraw = redraw
    End Sub

    ''' <summary>
    ''' Each test isolates one bit: (x Mod 2^(n+1)) \ 2^n is bit n. Example:
    ''' frmzobrazdovolenkanulove = 12 (binary 1100) gives (12 Mod 16)\8 = 1, so 41–43 are True, and
    ''' (12 Mod 8)\4 = 1, so 8 is True. (12 Mod 4)\2 = 0 leaves 44 and 45 False, and any unlisted
    ''' ktory is False.
    ''' </summary>
    Public Function frmzobrazdovolenkanulove_p(ByVal ktory As Short) As Boolean
        Dim s1 As Short
        s1 = (frmzobrazdovolenkanulove Mod 16) \ 8

        If ktory = 5 And (frmzobrazdovolenkanulove Mod 64) \ Modulespol.KEY_CREATE_LINK = 1 Then
            Return True
        ElseIf ktory = 11 And (frmzobrazdovolenkanulove Mod Modulespol.KEY_CREATE_LINK) \ 16 = 1 Then
            Return True
        ElseIf (ktory = 41 Or ktory = 42 Or ktory = 43) And (frmzobrazdovolenkanulove Mod 16) \ 8 = 1 Then
            Return True
        ElseIf ktory = 8 And (frmzobrazdovolenkanulove Mod 8) \ 4 = 1 Then
            Return True
        ElseIf (ktory = 44 Or ktory = 45) And (frmzobrazdovolenkanulove Mod 4) \ 2 = 1 Then
            Return True
        ElseIf (ktory = 46 Or ktory = 47) And (frmzobrazdovolenkanulove Mod 2) \ 1 = 1 Then
            Return True
        ElseIf ktory = 43 And (frmzobrazdovolenkanulove2 Mod 8) \ 4 = 1 Then
            Return True
        ElseIf ktory = 13 And (frmzobrazdovolenkanulove2 Mod 4) \ 2 = 1 Then
            Return True
        ElseIf ktory = 9 And (frmzobrazdovolenkanulove2 Mod 2) \ 1 = 1 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Turns decimal hours into h:mm text unless decimal hours are selected. Example: "1,5" gives
    ''' 90 minutes, y1 = 30, and 60\60 = 1, so the result is "1:30". "-0,25" sets the sign flag and
    ''' gives "-0:15". "2" has zero minutes and returns just "2".
    ''' </summary>
    Public Function preved_hod(ByVal s1 As String) As String
        'pozor rozne vysledky na PC (AMD Athlob 64 3000) a notebook
        '0,3333*60    = 19,998,              na notebooku
        '0,3333*60    = 20,0,                na PC
        '0,66666...*6 = 3,99999999999999,    na notebooku
        '0,66666...*6 = 4,0,                 na PC
        ' potrebujeme, aby to vychadzalo ako na PC, a tu uz ostane zaokruhlovat nepobudeme
        On Error GoTo Err_preved_hod
        Dim x1, y1 As Short
        Dim s2 As String
        s2 = s1
        ' Rounding to hundredths happens before either output path, so the decimal-hours result is
        ' also returned with at most two decimals.
        s1 = Math.Round(CDbl(s1), 2)
        If (DecimalHoursChecked()) Then
            Return s1
        End If
        x1 = 0
        If CSng(s1) < 0 Then
            s1 = CSng(s1) * -1
            x1 = 1
        End If
        s1 = CDbl(s1) * 60
        ' y1 is a Short, so the minute remainder is rounded to whole minutes here. Example: 0,33 h
        ' is 19,8 min, so y1 = 20. Subtracting leaves -0,2, which \ 60 turns into 0 hours, and the
        ' result is "0:20".
        y1 = CDbl(s1) Mod 60
        s1 = CDbl(s1) - y1
        ' Minutes are appended only when nonzero and are padded to two digits.
        preved_hod = IIf(x1 = 1, "-", "") & CShort(CDbl(s1) \ 60) & IIf(y1 = 0, "", ":" & VB6.Format(y1, "00"))

        Exit Function
Err_preved_hod:
        ' Any conversion failure, such as non-numeric text, returns the input exactly as it was
        ' given.
        preved_hod = s2
    End Function
    ''' <summary>
    ''' Parses h:mm text into decimal hours. Example: "-1:30" drops the sign, finds the colon at 3,
    ''' computes m = 30/60 = 0,5 and v = 1 + 0,5, and returns -1,5. Without a colon, i is 0 and
    ''' Left(s1, -1) raises an error, so the result is 0 with chyba True.
    ''' </summary>
    Public Function preved_pov1(ByVal s1 As String, ByRef chyba As Boolean) As Single
        chyba = False
        On Error GoTo Err_preved_pov
        Application.DoEvents()
        Dim i As Byte
        Dim m As Single
        Dim v As Single
        Dim z As Boolean
        z = False
        If VB.Left(Trim(s1), 1) = "-" Then
            s1 = VB.Mid(s1, 2)
            z = True
        End If

        i = InStr(s1, ":")
        m = CSng(VB.Mid(s1, i + 1))
        m = m / 60
        s1 = VB.Left(s1, i - 1)

        v = CSng(s1) + m
        If z = True Then
            preved_pov1 = -v
        Else
            preved_pov1 = v
        End If
        Exit Function
Err_preved_pov:
        v = 0
        chyba = True
        preved_pov1 = v

    End Function

    ''' <summary>
    ''' Only the first "." is replaced, e.g. "2.25" becomes "2,25" before CSng. If CSng fails, such
    ''' as on "1:30", the h:mm parser is tried instead, and 0 is returned when that fails too.
    ''' </summary>
    Public Function preved_pov(ByVal s1 As String) As Single
        'ak je tam bodka nahradi ju ciarkou
        'bodka ma vyznam oddelovania tisicov
        On Error GoTo Err_preved_pov
        Dim chyba As Boolean
        Dim i As Byte
        i = InStr(s1, ".")
        If i Then
            s1 = VB.Left(s1, i - 1) & "," & VB.Mid(s1, i + 1, Len(s1))
        End If
        preved_pov = CSng(s1)
        Exit Function
Err_preved_pov:
        ' The fallback receives s1 after the dot substitution, not the original text.
        preved_pov = preved_pov1(s1, chyba)
        If chyba Then
            preved_pov = 0
        End If
    End Function


    ''' <summary>
    ''' Does nothing if Fname is missing. Otherwise it stores cislo in the database property at
    ''' index prop_cis when that index is at least 15. When pridal is set, it searches nast
    ''' backwards from the last row for the first row whose first field trims to empty and writes a
    ''' single space there. Errors jump to the empty handler, so they end the method silently.
    ''' </summary>
    Private Sub vrat(ByRef Fname As String, ByRef cislo As Short)
        If FSys.FileExists(Fname) = False Then Exit Sub
        On Error GoTo DBEngineOpenDatabase_error
        ' The connect text passed here is not used, because DBEngineOpenDatabase_ ignores its
        ' heslo argument and supplies its own passwords.
        DBEngineOpenDatabase(Fname, False, False, ";PWD =DB_PASSWORD_C")
        If prop_cis >= 15 Then
            datadb.Properties(prop_cis).Value = cislo
        End If
        If pridal Then
            Dim dataset3 As DAO.Recordset
            dataset3 = datadb.OpenRecordset("select * from nast")
            dataset3.MoveLast(0)
            While Not dataset3.BOF AndAlso Not dataset3.EOF AndAlso Not (VB.Trim(dataset3.Fields(0).Value) = Trim(" "))
                dataset3.MovePrevious()
            End While

            If dataset3.BOF = False And dataset3.EOF = False Then
                dataset3.Edit()
                dataset3.Fields(0).Value = " "
                dataset3.Update(, False)
                posledna_zmena()
            End If
            dataset3.Close()
        End If
        datadb.Close()
        Exit Sub
DBEngineOpenDatabase_error:
    End Sub


    ''' <summary>
    ''' All three updates run in one workspace transaction. Every pindex of 500 or more moves up by
    ''' 4500 (so 500 becomes 5000), and smaller values stay. On error everything is rolled back and
    ''' the function returns its default False. FileDirty is set only after the commit.
    ''' </summary>
    Private Function updatuj_potrebne_na_5000() As Boolean
        On Error GoTo Err_skonvertuj
        Dim SQL As String
        DAODBEngine_definst.Workspaces(0).BeginTrans()

        SQL = "update peciatky set pindex=pindex+4500 where pindex>=500"
        datadb.Execute(SQL)
        SQL = "update persons set pindex=pindex+4500 where pindex>=500"
        datadb.Execute(SQL)
        SQL = "update settings set pindex=pindex+4500 where pindex>=500"
        datadb.Execute(SQL)
        DAODBEngine_definst.Workspaces(0).CommitTrans()
        updatuj_potrebne_na_5000 = True
        FileDirty = True
        Exit Function
Err_skonvertuj:

        DAODBEngine_definst.Workspaces(0).Rollback()
    End Function

    ''' <summary>
    ''' If reading any of the three properties fails, the handler appends all three: two text
    ''' properties holding a space and a Boolean holding False. The module variables are set to
    ''' empty text, empty text and True.
    ''' </summary>
    Private Sub nacitaj_firmu()

        On Error GoTo Err_nacitaj_firmu
        Firmanazov = datadb.Properties("firmanazov").Value
        FirmaIco = datadb.Properties("firmaIco").Value
        Firmaco = datadb.Properties("Firmaco").Value
        Exit Sub
Err_nacitaj_firmu:
        datadb.Properties.Append(datadb.CreateProperty("firmanazov", DAO.DataTypeEnum.dbText, " "))
        datadb.Properties.Append(datadb.CreateProperty("firmaIco", DAO.DataTypeEnum.dbText, " "))
        datadb.Properties.Append(datadb.CreateProperty("Firmaco", DAO.DataTypeEnum.dbBoolean, False))
        Firmanazov = ""
        FirmaIco = ""
        Firmaco = True
    End Sub
    ''' <summary>
    ''' Every heslo value in hesla is replaced by zakoduj of itself inside one transaction. On error
    ''' the recordset is closed and the transaction rolled back, so no rows stay half converted.
    ''' </summary>
    Private Sub Zakoduje_hesiel()
        Dim dataset3 As DAO.Recordset
        'zakoduje heslo

        On Error GoTo Err_nacitaj_firmu
        DAODBEngine_definst.Workspaces(0).BeginTrans()
        dataset3 = datadb.OpenRecordset("Select heslo from hesla")
        While Not dataset3.EOF
            dataset3.Edit()
            dataset3.Fields(0).Value = zakoduj(dataset3.Fields(0).Value)
            dataset3.Update(, False)
            posledna_zmena()
            dataset3.MoveNext()
        End While
        dataset3.Close()
        DAODBEngine_definst.Workspaces(0).CommitTrans()
        FileDirty = True
        Exit Sub
Err_nacitaj_firmu:
        If Not dataset3 Is Nothing Then dataset3.Close()
        DAODBEngine_definst.Workspaces(0).Rollback()
    End Sub

#Region "prerob databazu z anglictiny na slovencinu"


    ''' <summary>
    ''' Each listed accented letter becomes its base letter plus a digit from 1 to 3, and every
    ''' other character is followed by "0". Each input character therefore gives exactly two output
    ''' characters, e.g. "Šab" becomes "S1a0b0". Ý and Í map to lowercase "y1" and "i1".
    ''' </summary>
    Public Function convert1(ByVal s1 As String) As String
        Dim s2 As String
        Dim s3 As String
        Dim i1 As Short
        s2 = ""
        For i1 = 1 To VB.Len(s1)
            s3 = VB.Mid(s1, i1, 1)
            If s3 = "ľ" Then
                s2 = s2 & "l1"
            ElseIf s3 = "ĺ" Then
                s2 = s2 & "l2"
            ElseIf s3 = "Ľ" Then
                s2 = s2 & "L1"
            ElseIf s3 = "Ĺ" Then
                s2 = s2 & "L2"
            ElseIf s3 = "š" Then
                s2 = s2 & "s1"
            ElseIf s3 = "Š" Then
                s2 = s2 & "S1"
            ElseIf s3 = "č" Then
                s2 = s2 & "c1"
            ElseIf s3 = "Č" Then
                s2 = s2 & "C1"
            ElseIf s3 = "ť" Then
                s2 = s2 & "t1"
            ElseIf s3 = "Ť" Then
                s2 = s2 & "T1"
            ElseIf s3 = "ž" Then
                s2 = s2 & "z1"
            ElseIf s3 = "Ž" Then
                s2 = s2 & "Z1"
            ElseIf s3 = "ý" Then
                s2 = s2 & "y1"
            ElseIf s3 = "Ý" Then
                s2 = s2 & "y1"
            ElseIf s3 = "á" Then
                s2 = s2 & "a1"
            ElseIf s3 = "ä" Then
                s2 = s2 & "a2"
            ElseIf s3 = "Á" Then
                s2 = s2 & "A1"
            ElseIf s3 = "Ä" Then
                s2 = s2 & "A2"
            ElseIf s3 = "ô" Then
                s2 = s2 & "o1"
            ElseIf s3 = "ó" Then
                s2 = s2 & "o2"
            ElseIf s3 = "ö" Then
                s2 = s2 & "o3"
            ElseIf s3 = "Ô" Then
                s2 = s2 & "O1"
            ElseIf s3 = "Ó" Then
                s2 = s2 & "O2"
            ElseIf s3 = "Ö" Then
                s2 = s2 & "O3"
            ElseIf s3 = "é" Then
                s2 = s2 & "e1"
            ElseIf s3 = "É" Then
                s2 = s2 & "E1"
            ElseIf s3 = "ě" Then
                s2 = s2 & "e2"
            ElseIf s3 = "Ě" Then
                s2 = s2 & "E2"
            ElseIf s3 = "ú" Then
                s2 = s2 & "u1"
            ElseIf s3 = "ü" Then
                s2 = s2 & "u2"
            ElseIf s3 = "Ú" Then
                s2 = s2 & "U1"
            ElseIf s3 = "Ü" Then
                s2 = s2 & "U2"
            ElseIf s3 = "ß" Then
                s2 = s2 & "B1"
            ElseIf s3 = "ň" Then
                s2 = s2 & "n1"
            ElseIf s3 = "Ň" Then
                s2 = s2 & "N1"
            ElseIf s3 = "ŕ" Then
                s2 = s2 & "r1"
            ElseIf s3 = "Ŕ" Then
                s2 = s2 & "R1"
            ElseIf s3 = "ř" Then
                s2 = s2 & "r2"
            ElseIf s3 = "Ř" Then
                s2 = s2 & "R2"
            ElseIf s3 = "Ď" Then
                s2 = s2 & "D1"
            ElseIf s3 = "ď" Then
                s2 = s2 & "d1"
            ElseIf s3 = "í" Then
                s2 = s2 & "i1"
            ElseIf s3 = "Í" Then
                s2 = s2 & "i1"
            Else
                s2 = s2 & VB.Mid(s1, i1, 1) & "0"
            End If
        Next i1
        convert1 = s2
    End Function
    ''' <summary>
    ''' Runs the conversion only once per database, keyed on the property verzia. A value other than
    ''' 200 is overwritten with 200, and a missing property is created by the handler as currency
    ''' 200. Either way the code then adds the text field Field24_name (100 chars) to table
    ''' TABLE0_NAME and fills Persons field 16.
    ''' </summary>
    Private Sub prerob_angl_na_sl()
        Dim dataset3 As DAO.Recordset
        Dim aa As Short
        Dim verzia As Decimal
        On Error GoTo Err_pr
        verzia = datadb.Properties("verzia").Value
        If verzia <> 200 Then
            datadb.Properties("verzia").Value = 200
            GoTo Prerob
        Else
            Exit Sub
        End If
Err_pr:
        datadb.Properties.Append(datadb.CreateProperty("verzia", DAO.DataTypeEnum.dbCurrency, 200))
Prerob:
        aa = 0
        ' The loop stops at the first table named TABLE0_NAME, and the following If appends the
        ' field only on a name match.
        While (datadb.TableDefs(aa).Name <> TABLE0_NAME) And aa <= datadb.TableDefs.Count
            aa = aa + 1
        End While
        If datadb.TableDefs(aa).Name = TABLE0_NAME Then
            datadb.TableDefs(aa).Fields.Append(datadb.TableDefs(aa).CreateField(Field24_name, DAO.DataTypeEnum.dbText, 100))
        End If
        dataset3 = datadb.OpenRecordset("Select * from Persons")

        While Not dataset3.EOF
            dataset3.Edit()
            ' Example: field 0 "Ján" becomes "J0a1n0", which is then cut to field 16's declared
            ' Size.
            dataset3.Fields(16).Value = VB.Left(convert1(dataset3.Fields(0).Value), dataset3.Fields(16).Size)
            dataset3.Update(, False)
            posledna_zmena()
            dataset3.MoveNext()
        End While
        dataset3.Close()
        FileDirty = True
    End Sub

#End Region
    ''' <summary>
    ''' Makes nast hold exactly pocet_uzivatelov rows. If nast cannot be opened, the handler creates
    ''' it with two 50-char text fields and the property fff, then seeds one row with the encoded
    ''' computer name. The loop then steps forward and appends " " rows while at EOF. With 3 rows
    ''' and pocet_uzivatelov = 5, two rows are added; with 7 rows, the last two are deleted.
    ''' </summary>
    Public Sub prerobdatabazu_pristupov()
        On Error GoTo Err_prerobpristup

        Dim dataset6 As DAO.Recordset
        Dim i1 As Short
        dataset6 = datadb.OpenRecordset("Select * from nast")
        GoTo start1

Err_prerobpristup:

        Dim tabulka As DAO.TableDef
        tabulka = datadb.CreateTableDef("nast")
        tabulka.Fields.Append(tabulka.CreateField("noname", DAO.DataTypeEnum.dbText, 50))
        tabulka.Fields.Append(tabulka.CreateField("noname1", DAO.DataTypeEnum.dbText, 50))
        datadb.TableDefs.Append(tabulka)
        datadb.Properties.Append(datadb.CreateProperty("fff", DAO.DataTypeEnum.dbInteger, 0))
        dataset6 = datadb.OpenRecordset("Select * from nast")

        dataset6.AddNew()
        dataset6.Fields(0).Value = zakoduj(getcomputername())
        dataset6.Update(, False)
        posledna_zmena()
        dataset6.MoveFirst()

start1:
        For i1 = 1 To pocet_uzivatelov
            If dataset6.EOF Then
                ' After Update the recordset stays at EOF, so the MoveNext below is skipped and
                ' each further iteration appends another row.
                dataset6.AddNew()

                dataset6.Fields(0).Value = " "
                dataset6.Update(, False)
                posledna_zmena()
            End If
            If dataset6.EOF = False Then
                dataset6.MoveNext()
            End If
        Next i1
        While Not dataset6.EOF
            dataset6.Delete()
            dataset6.MoveNext()
        End While
        dataset6.Close()

    End Sub
    ''' <summary>
    ''' Opens Fname with the primary password. If that fails, it opens exclusively with the first
    ''' and then the second fallback password, changes that password to the primary one, closes, and
    ''' reopens with the caller's x1/X2 options. heslo is not used. The Boolean result is never
    ''' assigned, so it is False.
    ''' </summary>
    Public Function DBEngineOpenDatabase_(ByRef datadbx As DAO.Database, ByRef Fname As String, ByRef x1 As Boolean, ByRef X2 As Boolean, ByRef heslo As String) As Boolean
        On Error GoTo chyba1

        datadbx = DAODBEngine_definst.OpenDatabase(Fname, x1, X2, ";PWD=DB_PASSWORD_A")
        Exit Function
chyba1:

        ' On Error GoTo -1 clears the error being handled, so the newly armed chyba2 handler can
        ' catch a failure of the second attempt.
        On Error GoTo -1
        On Error GoTo chyba2
        datadbx = DAODBEngine_definst.OpenDatabase(Fname, True, False, ";PWD=DB_PASSWORD_B")
        datadbx.NewPassword("DB_PASSWORD_B", "DB_PASSWORD_A")
        datadbx.Close()
        GoTo Zacna

chyba2:
        datadbx = DAODBEngine_definst.OpenDatabase(Fname, True, False, ";PWD=DB_PASSWORD_C")
        datadbx.NewPassword("DB_PASSWORD_C", "DB_PASSWORD_A")
        datadbx.Close()
Zacna:
        datadbx = Nothing
        datadbx = DAODBEngine_definst.OpenDatabase(Fname, x1, X2, ";PWD=DB_PASSWORD_A")

    End Function
    ''' <summary>
    ''' Same opening sequence, but the result always lands in the module-level datadb.
    ''' </summary>
    Public Function DBEngineOpenDatabase(ByRef Fname As String, ByRef x1 As Boolean, ByRef X2 As Boolean, ByRef heslo As String) As Boolean
        Return DBEngineOpenDatabase_(datadb, Fname, x1, X2, heslo)
    End Function

    ''' <summary>
    ''' Replaces MsgBox. With nic_nepis set it shows nothing and returns 0, which matches no
    ''' MsgBoxResult button. In automatic mode it writes the time, prompt and title to autom_ts
    ''' instead and answers Ok. helpfile and context are ignored.
    ''' </summary>
    Public Function msgbox1(ByVal prompt As String, Optional ByVal buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal title As String = "", Optional ByRef helpfile As Object = Nothing, Optional ByRef context As Object = Nothing) As MsgBoxResult
        If nic_nepis = True Then Exit Function
        If aut_doplnenie Then
            autom_ts.Write(VB.Now & " Vypis:" & vbNewLine)
            autom_ts.Write(Space(15) & prompt & vbNewLine)
            autom_ts.Write(Space(15) & IIf(IsNothing(title), "", title) & vbNewLine)

            msgbox1 = MsgBoxResult.Ok
            ' Critical is 16 and Exclamation is 48, so the second mask is also nonzero for
            ' Question (32). A Question prompt therefore clears autom_chyba too.
            If (buttons And MsgBoxStyle.Critical) > 0 Or (buttons And MsgBoxStyle.Exclamation) > 0 Then
                autom_chyba = False
            End If
        Else
            msgbox1 = MsgBox(prompt, buttons, title)
        End If
    End Function
    ''' <summary>
    ''' Opens Fname into datadb through the normal password sequence; a missing file or an open
    ''' failure ends the method quietly.
    ''' </summary>
    Private Sub otvor_orgin8lne(ByRef Fname As String)
        If FSys.FileExists(Fname) = False Then
            Exit Sub
        End If

        On Error GoTo DBEngineOpenDatabase_error
        DBEngineOpenDatabase(Fname, False, False, ";PWD =DB_PASSWORD_B")
        Exit Sub
DBEngineOpenDatabase_error:
        Dim otvorene As Object
        otvorene = False
    End Sub

    ''' <summary>
    ''' Fills the parallel frmheslo arrays from hesla at indexes 0 to frmheslopocet, where -1 means
    ''' no users. The function returns True on every path, including errors. After an error,
    ''' frmheslopocet keeps whatever value it held at that moment.
    ''' </summary>
    Public Function nacitajheslo() As Boolean
        Dim B As Short

        On Error GoTo ex_nacitajheslo
        frmheslopocet = -1


        Dim dataset As DAO.Recordset
        dataset = datadb.OpenRecordset("SELECT * FROM pristup")
        dataset.MoveFirst()


        If False And UCase(dataset.Fields(0).Value) <> UCase(GetSetting(REG_APP_NAME_, "Properties", "ghu", "")) Then
            nacitajheslo = False
            Exit Function
        End If
        dataset.Close()

        dataset = datadb.OpenRecordset("SELECT meno,heslo,zmeny,oddelenie,spatny,doplnanie,aktualizuj FROM hesla")

        ' For a DAO recordset, RecordCount counts only the rows visited so far, so this value is
        ' only provisional. Zero still reliably means empty, and the final count comes from B
        ' after the loop.
        frmheslopocet = dataset.RecordCount - 1
        B = 0

        If dataset.RecordCount() = 0 Then
            dataset.Close()
            frmheslopocet = -1
            nacitajheslo = True
            Exit Function
        End If
        dataset.MoveFirst()
        While Not dataset.EOF
            ' The stored password is passed through zakoduj on load, the same transform
            ' Zakoduje_hesiel writes back.
            frmheslohesla(B) = zakoduj(dataset.Fields(1).Value)
            frmheslomena(B) = dataset.Fields(0).Value
            frmheslozmeny(B) = dataset.Fields(2).Value
            frmhesloodd(B) = dataset.Fields(3).Value
            frmheslospatny(B) = dataset.Fields(4).Value
            frmheslodopln(B) = dataset.Fields(5).Value
            frmhesloakt(B) = dataset.Fields(6).Value
            B = B + 1
            ' Example: with maxpouz = 20, storing the 19th user makes B = 19, so all seven arrays
            ' grow to upper bound 30. ReDim Preserve keeps the entries already loaded.
            If B >= maxpouz - 1 Then
                maxpouz = maxpouz + 10
                ReDim Preserve frmheslomena(maxpouz)
                ReDim Preserve frmheslohesla(maxpouz)
                ReDim Preserve frmheslozmeny(maxpouz)
                ReDim Preserve frmheslospatny(maxpouz)
                ReDim Preserve frmhesloodd(maxpouz)
                ReDim Preserve frmheslodopln(maxpouz)
                ReDim Preserve frmhesloakt(maxpouz)
            End If
            dataset.MoveNext()
        End While
        frmheslopocet = B - 1
        dataset.Close()

        nacitajheslo = True
        Exit Function
ex_nacitajheslo:
        nacitajheslo = True
    End Function

End Module
