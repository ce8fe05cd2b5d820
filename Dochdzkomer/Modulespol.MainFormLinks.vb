Option Strict Off
Option Explicit On
Partial Module Modulespol

    ''' <summary>
    ''' Completes RecordCount of a Settings recordset and, with hladaj, moves it to the last row of
    ''' employee ind whose period covers Datum (as GetProperty does for settrs).
    ''' </summary>
    Public Sub GetProperty2(ByRef rs As DAO.Recordset, ByVal ind As Integer, ByVal Datum As Date, ByVal hladaj As Boolean)
        If rs.EOF And rs.BOF Then Exit Sub
        rs.MoveLast()
        rs.MoveFirst()
        If hladaj Then
            rs.FindLast("PIndex = " & ind & " AND DateValue('" & Datum & "') >= Time1 AND " & _
                        "DateValue('" & Datum & "') < DateValue(Time2)")
        End If
    End Sub

    ''' <summary>
    ''' Display text of shift code smena, the reverse of GetSmenaInt; rep picks a user-defined
    ''' reason by its Reprezentovane value.
    ''' </summary>
    Public Function GetSmena(ByVal smena As Short, Optional ByVal rep As Integer = -1) As String
        Dim i As Short
        Select Case smena
            Case 1, 2, 3 : Return CStr(smena) & tabsmena
            Case 4 To 8 : Return tabodchod(smena + 2)
            Case 9
                For i = 1 To typodchodovPrestavka(0).pocet + 1
                    If Not typodchodovPrestavka(i).pv_Renamed And typodchodovPrestavka(i).reprezentovane = rep Then Return typodchodovPrestavka(i).popis
                Next i
                For i = 1 To typodchodovNPV(0).pocet + 1
                    If typodchodovNPV(i).reprezentovane = rep Then Return typodchodovNPV(i).popis
                Next i
                Return tabodchod(11)
            Case 10 : Return tabodchod(12)
            Case 11
                For i = 1 To typodchodovSC(0).pocet + 1
                    If typodchodovSC(i).reprezentovane = rep Then Return typodchodovSC(i).popis
                Next i
                Return tabodchod(13)
            Case 12 : Return tabodchod(16)
            Case 13
                For i = 1 To typodchodovPrestavka(0).pocet + 1
                    If typodchodovPrestavka(i).pv_Renamed And typodchodovPrestavka(i).reprezentovane = rep Then Return typodchodovPrestavka(i).popis
                Next i
                For i = 1 To typodchodovPV(0).pocet + 1
                    If typodchodovPV(i).reprezentovane = rep Then Return typodchodovPV(i).popis
                Next i
                Return tabodchod(14)
            Case 14 : Return tabodchod(15)
            Case 32 To 34 : Return tabodchod(smena - 15)
            Case 41 To 48 : Return tabodchod(smena - 21)
            Case 52 : Return tabodchod(35)
            Case 58
                For i = 1 To typodchodovPracovne(0).pocet + 1
                    If typodchodovPracovne(i).reprezentovane = rep Then Return typodchodovPracovne(i).popis
                Next i
                Return tabodchod(37)
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Display text of departure type t, the reverse of GetOdchodTypeInt; rep picks a
    ''' user-defined reason by its Reprezentovane value.
    ''' </summary>
    Public Function GetOdchodType(ByVal t As Short, Optional ByVal rep As Integer = -1) As String
        Dim zoznam() As dovododchodu = Nothing
        Dim w As Short
        Select Case t
            Case 3 : Return tabodchod(0)
            Case 5 : Return tabodchod(1)
            Case 7 : Return tabodchod(2)
            Case 9 : zoznam = typodchodovSC
            Case 11 : zoznam = typodchodovPrestavka
            Case 13 : Return tabodchod(28)
            Case 15 : Return tabodchod(29)
            Case 17 : Return tabodchod(30)
            Case 19 : zoznam = typodchodovPV
            Case 21 : zoznam = typodchodovNPV
            Case 23 : Return tabodchod(33)
            Case 25 : Return tabodchod(34)
            Case 27 : zoznam = typodchodovPracovne
            Case Else : Return ""
        End Select
        For w = 1 To zoznam(0).pocet + 1
            If zoznam(w).reprezentovane = rep Then Return zoznam(w).popis
        Next w
        Select Case t
            Case 9 : Return tabodchod(3)
            Case 11 : Return tabodchod(4)
            Case 19 : Return tabodchod(31)
            Case 21 : Return tabodchod(32)
        End Select
        Return tabodchod(36)
    End Function

    Public Sub GetSummaryGrid(ByRef MSFGrid As AxMSFlexGridLib.AxMSFlexGrid)
        MSFGrid = frmMain.dbgSumar
    End Sub

    ''' <summary>
    ''' Header of the side-by-side grid: COLMAX is the last column; three-column stamp groups run
    ''' from column 1 to COLMAX - 24, the columns after them are fixed.
    ''' </summary>
    Public Sub dbgDochMAX1(ByRef COLMAX As Short, Optional ByRef dbgDoch As AxMSFlexGridLib.AxMSFlexGrid = Nothing)
        Dim a As Short
        If dbgDoch Is Nothing Then dbgDoch = frmMain.dbgDoch
        With dbgDoch
            .Cols = COLMAX + 1
            For a = 0 To COLMAX
                .set_ColAlignment(a, 1)
            Next
            .set_ColWidth(0, 830)
            .set_TextArray(0, nazstlpc(0))
            For a = 1 To COLMAX - 24 Step 3
                .set_ColWidth(a, 670)
                .set_ColWidth(a + 1, 670)
                .set_ColWidth(a + 2, 1270)
                .set_TextArray(a, nazstlpc(1))
                .set_TextArray(a + 1, nazstlpc(2))
                .set_TextArray(a + 2, nazstlpc(3))
            Next
            .Row = 0
        End With
    End Sub

    ' The menu ticks that mirror the pristup rows and database properties read by OpenFile.
    Private Sub UncheckOpenWithPassword()
        frmMain.mnusheslom.Checked = False
    End Sub
    Private Sub CheckShowNamesAndCodes()
        frmMain.mnuzobrazovat.Checked = True
    End Sub
    Private Sub CheckOpenWithPassword()
        frmMain.mnusheslom.Checked = True
    End Sub
    Private Sub SetShowNamesAndCodes(ByVal zobrazovat As Boolean)
        frmMain.mnuzobrazovat.Checked = zobrazovat
    End Sub
    Private Sub SetFillAfterStart(ByVal nacitavat As Boolean)
        frmMain.mnudoplnpootvoreni.Checked = nacitavat
    End Sub
    Private Sub SetFillFromSeveral(ByVal viacerych As Boolean)
        frmMain.mnuZviacerych.Checked = viacerych
    End Sub
    Private Sub UncheckShowNamesAndCodes()
        frmMain.mnuzobrazovat.Checked = False
    End Sub

    ' Log-in for a password-protected file; frmheslo sets stav11 = 1 when it fails.
    Private Sub ShowLogIn()
        frmheslo.ShowDialog()
    End Sub
    ' err_ only drops the reference, so a refused log-in closes the database first.
    Private Sub CloseDataDb()
        datadb.Close()
    End Sub
    Private Sub EnableChangePassword(ByVal hlavny As Boolean)
        frmMain.mnuzmenitheslo.Enabled = hlavny Or pouzzmena
    End Sub
    Private Function OpenWithPasswordChecked() As Boolean
        Return frmMain.mnusheslom.Checked
    End Function
    ' Rows 5 to 7 of pristup feed the Prevedenie opravy dialog; mnuView_Click only ever turns
    ' its menu off, so each open turns it on again, and a log-in leaves it to the main user.
    Private Sub EnableCorrections()
        frmMain.mnuPrevedenieOpravy.Enabled = True
    End Sub
    Private Sub EnableCorrectionsForMainUser()
        frmMain.mnuPrevedenieOpravy.Enabled = frmhesloktory = 0
    End Sub
    ' The rule frmMain_Load applies after the start-up log-in.
    Private Sub ApplyLogInToMenus()
        frmMain.mnusheslom.Enabled = frmhesloktory <= 0
        frmMain.mnuBIO(0).Enabled = stav11 = 67 And frmhesloktory = 0
        frmMain.mnuBIO(1).Enabled = frmMain.mnuBIO(0).Enabled
    End Sub
    ' The close stops this timer; the open starts it again.
    Private Sub StartOpenCheck()
        frmMain.kontr_otvorenia.Enabled = True
    End Sub
    ' nacitdatabazaBio only makes sure the property exists; the mode and its menu ticks are
    ' taken from it here, before the callers put " BIO " in the title.
    Private Sub ReadBioMode()
        databazaBIO = datadb.Properties("databazaBIO").Value
        frmMain.mnuBio_ = databazaBIO
    End Sub

    ' An instance whose socket is bound to no port cannot be reached by the others, so it is
    ' not listed in localIP.
    Private Function PeerServerHasNoPort() As Boolean
        Return frmMain.Vzajomny_Server.LocalPort = 0
    End Function
    ' The localIP row other instances use to reach this one (see posli_vsetkym, zrus_porty).
    Private Sub WritePeerAddress(ByRef rst1 As DAO.Recordset)
        rst1.Fields("uzivatel").Value = frmMain.Vzajomny_Server.LocalIP
        rst1.Fields("port").Value = frmMain.Vzajomny_Server.LocalPort
    End Sub

    ' View - Hodiny: decimal hours instead of hours and minutes.
    Private Function DecimalHoursChecked() As Boolean
        Return frmMain.frmhodiny(0).Checked
    End Function

End Module
