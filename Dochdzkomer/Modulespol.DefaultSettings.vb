Option Strict Off
Option Explicit On
Partial Module Modulespol

    ''' <summary>
    ''' A new person's Settings row valid from od to do_; every other column gets the default
    ''' that kontroluj_settings gives a null (its True ones are set here, as a Yes/No column is never null).
    ''' </summary>
    Public Sub default_settings(ByVal pindex As Integer, ByVal od As Date, ByVal do_ As Date)
        Dim rs As DAO.Recordset
        rs = datadb.OpenRecordset("SELECT * FROM Settings")
        rs.AddNew()
        ' The columns kontroluj_settings sets True (a new Yes/No column reads False, not null).
        For Each i As Integer In New Integer() {6, 51, 52, 53, 54, 55, 67, 68, 69, 71, 73, 74, 77, 79, 81, 83, 84, 85, 86, 87, 88}
            rs.Fields(i).Value = True
        Next
        rs.Fields(0).Value = od
        rs.Fields(1).Value = do_
        rs.Fields(21).Value = pindex
        rs.Update()
        posledna_zmena()
        rs.Close()
        kontroluj_settings()
    End Sub

    ''' <summary>
    ''' Stores the stamps Pecs(0 to posledny) as Peciatky rows, as the download does (ProcessData).
    ''' uzavri lets them close the open arrivals (Type 2) first, those matching podmienka if given.
    ''' </summary>
    Public Sub sprav(ByVal posledny As Short, ByRef Pecs() As TPecs, ByVal uzavri As Boolean, ByVal podmienka As String)
        ProcessData(posledny + 1, Pecs, uzavri, podmienka)
    End Sub
End Module
