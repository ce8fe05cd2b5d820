Option Strict Off
Option Explicit On
Partial Friend Class Frmexport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The per-person pass of the exports. For each person in zoznam (pindex list from
    ''' urob_zoznam): the previous person's totals go to the department sum (spocitaj) and
    ''' novy_zamestnanec closes the previous person and opens this one; then the module's
    ''' showpeciatky fills a grid and the totals tsxdni/tsxsum/tsxpre for the chosen period
    ''' (frmhiststat1.sqlprikaz), and each row goes out through zapis. The caller writes the last
    ''' person's summary. The main window's person and recordset are kept.
    ''' </summary>
    Private Sub showpeciatky(ByRef sql As String, ByVal zoznam As String)
        Dim cislo As String
        Dim osoba As DAO.Recordset
        Dim dotaz As DAO.QueryDef
        Dim mriezka As New AxMSFlexGridLib.AxMSFlexGrid
        Dim r, c As Integer
        Dim index0 As Short = SelectedIndex
        Dim meno0 As String = SelectedName
        Dim dochpecrs0 As DAO.Recordset = Modulespol.dochpecrs
        Dim od0 As Date = FirstSumDay
        Dim do0 As Date = LastSumDay
        vynuluj1()
        poslednemeno = ""
        poslcislo = Nothing
        dotaz = datadb.CreateQueryDef("", "PARAMETERS ppindex Long; SELECT name FROM Persons WHERE pindex = ppindex")
        For Each cislo In Split(zoznam, ",")
            dotaz.Parameters("ppindex").Value = CInt(cislo)
            osoba = dotaz.OpenRecordset()
            If Not prvykrat Then spocitaj()
            novy_zamestnanec(osoba.Fields(0).Value, posldatum1)
            ' zapis3 writes the change since its last call, so each person starts from zero, not from the previous person's totals.
            vynuluj()
            poslednemeno = osoba.Fields(0).Value
            poslcislo = poslednemeno
            osoba.Close()
            SelectedIndex = CShort(cislo)
            SelectedName = poslednemeno
            ' The person query of frmPrez with the export's period.
            Modulespol.showpeciatky("SELECT Name, Time1, Time2, Type, Smena, Odchod, State, Peciatky.* FROM Peciatky, Persons WHERE Persons.PIndex = Peciatky.PIndex AND Peciatky.PIndex = " & SelectedIndex & " AND " & frmhiststat1.sqlprikaz & " ORDER BY  date,iif(iif(isnull(spectyp),0,spectyp)=2,1,0),time1,smena,type", mriezka)
            posldatum1 = CStr(LastSumDay)
            ' Grid columns 0-9 and the note (column 24) are the export's ten columns.
            For r = 1 To mriezka.Rows - 1
                For c = 0 To 10
                    co(c) = mriezka.get_TextArray(r * mriezka.Cols + IIf(c = 10, 24, c))
                Next
                zapis()
            Next
        Next
        SelectedIndex = index0
        SelectedName = meno0
        Modulespol.dochpecrs = dochpecrs0
        FirstSumDay = od0
        LastSumDay = do0
    End Sub
End Class
