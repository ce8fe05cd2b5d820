Option Strict Off
Option Explicit On
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Save, Save as and Save from a date: the caller has closed datadb. The file it had open (the
    ''' opened database, or TMPDB002.TIN after an earlier save) is compacted into TMPDB002.TIN in
    ''' TempPath, which the callers open again to go on working, and copied to meno, which becomes
    ''' FileName.
    ''' </summary>
    Public Sub SaveFileAs(ByRef meno As String)
        Dim zdroj As String
        Dim hl_Fname As String
        zdroj = datadb.Name
        hl_Fname = TempPath & TEMPDB & "_x"
        ' CompactDatabase fails if the target exists.
        If Dir(hl_Fname) <> "" Then Kill(hl_Fname)
        DAODBEngine_definst.CompactDatabase(zdroj, hl_Fname, , , ";PWD=DB_PASSWORD_A")
        If Dir(TempPath & TEMPDB) <> "" Then Kill(TempPath & TEMPDB)
        FileCopy(hl_Fname, TempPath & TEMPDB)
        Kill(hl_Fname)
        If Dir(meno) <> "" Then Kill(meno)
        FileCopy(TempPath & TEMPDB, meno)
        FileName = meno
        FileNew = False
        FileDirty = False
    End Sub

    ''' <summary>
    ''' At close, a day on which stamps were downloaded (bDataAdded) is kept as LastDate.
    ''' </summary>
    Private Sub SaveDate()
        If bDataAdded Then SaveSetting(REG_APP_NAME, "Properties", REG_KEY16, CStr(Now.ToOADate))
    End Sub

    ''' <summary>
    ''' After a download: table Sumar gets one row per current employee with the hours worked
    ''' (HodinySpolu) and the hours to work (DennyUvezok of each working day) in this month.
    ''' </summary>
    Public Sub Vypocitaj_sumar()
        Dim osoby, sumar, nast, rs As DAO.Recordset
        Dim dotaz As DAO.QueryDef
        Dim den, zaciatok As Date
        Dim fond As Decimal
        zaciatok = DateSerial(Year(Now), Month(Now), 1)
        SetWorkState("Prebieha výpočet sumára")
        datadb.Execute("DELETE FROM Sumar")
        sumar = datadb.OpenRecordset("SELECT * FROM Sumar")
        nast = datadb.OpenRecordset("SELECT * FROM Settings ORDER BY Time1,time2", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        dotaz = datadb.CreateQueryDef("", "PARAMETERS ppindex Long, pod DateTime, pdo DateTime; SELECT Sum(HodinySpolu) FROM Peciatky WHERE PIndex = ppindex AND Date >= pod AND Date < pdo")
        osoby = datadb.OpenRecordset("SELECT PIndex FROM Persons WHERE State = 1", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        Do While Not osoby.EOF
            dotaz.Parameters("ppindex").Value = osoby.Fields(0).Value
            dotaz.Parameters("pod").Value = zaciatok
            dotaz.Parameters("pdo").Value = DateAdd(DateInterval.Month, 1, zaciatok)
            rs = dotaz.OpenRecordset()
            fond = 0
            den = zaciatok
            ' The working-day test of showpeciatky's planning pass.
            Do While den < DateAdd(DateInterval.Month, 1, zaciatok)
                GetProperty2(nast, osoby.Fields(0).Value, den, True)
                If Not nast.NoMatch AndAlso (((Weekday(den) >= 2 And Weekday(den) <= 6) And Not nast.Fields(82).Value) Or (nast.Fields(82).Value And nast.Fields(50 + Weekday(den, FirstDayOfWeek.Monday)).Value)) Then
                    If nast.Fields(67).Value Or Not zisti_ci_je_sviatok(den) Then fond = fond + nast.Fields(2).Value
                End If
                den = DateAdd(DateInterval.Day, 1, den)
            Loop
            sumar.AddNew()
            sumar.Fields(0).Value = osoby.Fields(0).Value
            sumar.Fields(1).Value = IIf(IsDBNull(rs.Fields(0).Value), 0, rs.Fields(0).Value)
            sumar.Fields(2).Value = fond
            sumar.Update()
            posledna_zmena()
            rs.Close()
            osoby.MoveNext()
        Loop
        osoby.Close()
        nast.Close()
        sumar.Close()
        SetWorkState("")
    End Sub

    ''' <summary>
    ''' combo4 has set column 7 (Iné) of a row with stamps. A shift goes to the shift column, where
    ''' ReCalculate reads it, and the day is recalculated; any other kind is stored in the stamp's
    ''' Smena (and its reason in Dodvodine) as ReCalculate3 stores it for rows without stamps.
    ''' </summary>
    Sub ReCalculate2()
        Dim rs As DAO.Recordset
        Dim dotaz As DAO.QueryDef
        Dim kod, dovod As Short
        Dim peccounter As Integer
        If dbgDoch.Row <= 0 Then Exit Sub
        kod = GetSmenaInt(dbgDoch.Text, dovod)
        If kod >= 1 And kod <= 3 Then
            dbgDoch.TextArray(dbgDoch.Row * dbgDoch.Cols + dbgDoch.Cols - 25) = dbgDoch.Text
            dbgDoch.Text = ""
            ReCalculate()
            Exit Sub
        End If
        peccounter = PecCounter_riadku()
        dotaz = datadb.CreateQueryDef("", "PARAMETERS ppc Long; SELECT * FROM Peciatky WHERE PecCounter = ppc")
        dotaz.Parameters("ppc").Value = peccounter
        rs = dotaz.OpenRecordset()
        If rs.EOF Then
            msgbox1("Niekto už tento záznam zmenil,načitam znova ")
        Else
            zmenadatum = DateValue(rs.Fields(6).Value)
            rs.Edit()
            rs.Fields(4).Value = kod
            rs.Fields(58).Value = IIf(dovod < 0, DBNull.Value, dovod)
            rs.Update()
            posledna_zmena()
            FileDirty = True
        End If
        rs.Close()
        Refresh()
        If posldatum <> "" Then
            ShowPeciatky2(DochSQL, "f", posldatum)
        Else
            showpeciatky(DochSQL)
            ShowSumar()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the stamp of the selected row (a row with times) and recalculates the person's day
    ''' from the stamps left, as the recount does (nacitaj_den, vypocitaj_den).
    ''' </summary>
    Sub ReCalculate4()
        Dim rs As DAO.Recordset
        Dim dotaz As DAO.QueryDef
        Dim pindex, volny As Short
        Dim den As Date
        If dbgDoch.Row <= 0 Then Exit Sub
        dotaz = datadb.CreateQueryDef("", "PARAMETERS ppc Long; SELECT * FROM Peciatky WHERE PecCounter = ppc")
        dotaz.Parameters("ppc").Value = PecCounter_riadku()
        rs = dotaz.OpenRecordset()
        If rs.EOF Then
            msgbox1("Niekto už tento záznam zmenil,načitam znova ")
            rs.Close()
        Else
            pindex = rs.Fields(0).Value
            den = DateValue(rs.Fields(6).Value)
            zmenadatum = den
            rs.Delete()
            posledna_zmena()
            rs.Close()
            nacitaj_den(den, pindex, volny)
            If volny > 0 Then vypocitaj_den()
            FileDirty = True
        End If
        Refresh()
        If posldatum <> "" Then
            ShowPeciatky2(DochSQL, "f", posldatum)
        Else
            showpeciatky(DochSQL)
            ShowSumar()
        End If
    End Sub

    ''' <summary>
    ''' PecCounter of the selected grid row: from dochpecrs in the person view, from DochSQL in the
    ''' date view (posldatum), as editkeycode reads it.
    ''' </summary>
    Private Function PecCounter_riadku() As Integer
        Dim rs As DAO.Recordset
        If posldatum = "" Then
            dochpecrs.AbsolutePosition = dbgDoch.Row - 1
            Return dochpecrs.Fields("PecCounter").Value
        End If
        rs = datadb.OpenRecordset(DochSQL)
        rs.AbsolutePosition = dbgDoch.Row - 1
        SelectedName2 = rs.Fields(0).Value
        PecCounter_riadku = rs.Fields("PecCounter").Value
        rs.Close()
    End Function
End Class
