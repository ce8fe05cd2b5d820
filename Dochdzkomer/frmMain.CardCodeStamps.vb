' Maintains the Persons and Peciatky tables of the open DAO database datadb and sends person data
' to a terminal through the serial control mscserial. The card-code and BIO routines take the
' person from column 0 of dbgPersons, open the port, check VerifyOnLine, get the divisor i from
' Zisti_verziu and pass the person number to ComReceiv, closing the port after the send or in the
' error handler. Deletion works on the selected row of dbgDoch and then redraws the view from
' DochSQL. The viewing routines run frmPrez to produce DochSQL and the lblDoch caption, and
' CloseDochWin clears them again.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when a new 16-character code was saved for the person in the current
    ''' dbgPersons row; every refusal, cancel or error leaves the result False.
    ''' </summary>
    Public Function CodePerson() As Boolean
        'Kontrolovanie heslo alebo hardware kľúča
        If frmhesloktory > 0 Or Not iba_na_citanie And Not frmheslozmeny(frmhesloktory) And Not frmhesloktory = 0 Or Not iba_na_citanie Then
            If Not iba_na_citanie Then
                msgbox1("Súbor je otvorený iba na čítanie", MsgBoxStyle.OKOnly, "", Nothing, Nothing)
            Else
                msgbox1(text76, MsgBoxStyle.OKOnly, "", Nothing, Nothing)
            End If
            Exit Function
        End If
        Dim newkode, zamestn As String
        Dim i As Short
        Dim rs, rs1 As DAO.Recordset
        Dim va As Object

        ' Column 0 is selected so that dbgPersons.Text gives the value FindFirst matches against
        ' the Name field.
        dbgPersons.Col = 0
        On Error GoTo cody
        ' Only active persons (State = 1) are searched, and the dynaset stays open so that the
        ' same record can be edited at the end.
        rs = datadb.OpenRecordset("SELECT * FROM Persons WHERE State = 1 ORDER BY name1", DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' Single quotes are doubled so a name such as O'Neil stays one string literal inside the
        ' DAO criteria.
        rs.FindFirst("Name = '" & Replace(dbgPersons.Text, "'", "''") & "'")
        If rs.NoMatch Then
            Exit Function
        Else
            ' Fields(1) holds the current code and becomes the InputBox default, so pressing OK
            ' without changes re-enters the existing code.
            newkode = rs.Fields(1).Value
' Execution jumps back here after a wrong length or a duplicate, with the last typed value offered
' again as the default.
getnewkode:
            newkode = InputBox(TEXT29, TEXT242, newkode)
            ' Cancel also returns an empty string, so it ends the function here without saving.
            If newkode = "" Then Exit Function
            If kontrolujspravnost(newkode) Then Exit Function

            If frmhesloktory > 0 Or Not iba_na_citanie And Not frmheslozmeny(frmhesloktory) And Not frmhesloktory = 0 Or Not iba_na_citanie Then
                If Not iba_na_citanie Then
                    msgbox1("Súbor je otvorený iba na čítanie", MsgBoxStyle.OKOnly, "", Nothing, Nothing)
                    Exit Function
                End If
                msgbox1(text76, MsgBoxStyle.OKOnly, "", Nothing, Nothing)
                Exit Function
            End If

            ' Exactly 16 characters are required; a 15-character entry, for example, shows TEXT25
            ' and returns to the prompt.
            If Len(newkode) <> 16 Then
                msgbox1(TEXT25, MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, TEXT23, Nothing, Nothing)
                GoTo getnewkode
            End If
            ' Upper-casing happens before the duplicate search, so the value that is compared,
            ' stored and transmitted is the same string.
            newkode = UCase(newkode)
            ' Fields(9) has the role here that PIndex has in Codeperson_BIO. Leaving out the
            ' person's own row lets them keep their current code without it counting as a
            ' duplicate, and the leading name column becomes Fields(0) for the message.
            rs1 = datadb.OpenRecordset("SELECT name,* FROM Persons WHERE State = 1 AND PIndex <> " & rs.Fields(9).Value, DAO.RecordsetTypeEnum.dbOpenSnapshot)
            rs1.FindFirst("Kode = '" & Replace(newkode, "'", "''") & "'")
            If rs1.NoMatch = True Then
            Else
                ' The name of the person who already holds the code is appended, with Chr(13) line
                ' breaks between the parts.
                zamestn = TEXT30 & Chr(13) & TEXT31 & Chr(13) & "Zamestnanec: " & rs1.Fields(0).Value
                msgbox1(zamestn, MsgBoxStyle.Information + MsgBoxStyle.OKOnly, Modulespol.Text1, Nothing, Nothing)
                rs1.Close()
                GoTo getnewkode
            End If
        End If

        rs1.Close()

        'Nastavovanie touch-personu
        If lentouch Then
        Else
            ' From here on, errors go to touPerr so that the message names the serial port instead
            ' of the generic database error.
            On Error GoTo touPerr
            ' The transfer is refused unless zisti_hardwarkluc matches heslo_hard; no change has
            ' been written to the database at this point.
            If zisti_hardwarkluc() <> heslo_hard Then
                msgbox1(moddennypraccas.neplatnyharkluc, MsgBoxStyle.OKOnly, "", Nothing, Nothing)
                Exit Function
            End If
            mscserial.portopen = True
            If VerifyOnLine() Then Exit Function
            ' i serves as the divisor for the person number. With i = 100 and a number of 257, the
            ' first command carries 2 and the second carries 57; if i were 0, the integer division
            ' would raise an error handled by touPerr.
            Zisti_verziu(i)
            va = ComReceiv(2, Chr(&H16) & Chr((rs.Fields(9).Value \ i)))
            ' The remainder travels together with MakeCode(newkode), so the code reaches the
            ' terminal in the second exchange.
            va = ComReceiv(2, Chr(&HD) & Chr((rs.Fields(9).Value Mod i)) & MakeCode(newkode))
            mscserial.portopen = False
        End If

        ' Errors go back to cody here; the code is saved only after the terminal step has
        ' finished, or when it was skipped because lentouch is set.
        On Error GoTo cody
        rs.Edit()
        rs.Fields(1).Value = newkode
        rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        posledna_zmena()
        rs.Close()
        FileDirty = True

        ' synchronizujtouchpersons runs after the table already holds the new code.
        synchronizujtouchpersons(Nothing)

        CodePerson = True
        Exit Function
cody:
        ' The port check lets cody serve errors both from before and from after the transfer.
        If mscserial.portopen Then mscserial.portopen = False
        msgbox1(TEXT22, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, Modulespol.Text1, Nothing, Nothing)

        Exit Function
touPerr:
        ' Closes the port if the error came after it was opened. CommPort 100 is shown as
        ' " ServerCommport " instead of a number.
        If mscserial.portopen Then mscserial.portopen = False
        msgbox1(TEXT23 & IIf(mscserial.CommPort = 100, " ServerCommport ", mscserial.CommPort) & TEXT18, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, Modulespol.Text1, Nothing, Nothing)
        Exit Function
    End Function

    ''' <summary>
    ''' The code button in BIO mode: sends the fingerprints stored for the person selected in
    ''' dbgPersons to the terminal, as the upload (mnuprenos) does for each person. Nothing is sent
    ''' for a Touch-only file or without the licensed hardware key.
    ''' </summary>
    Public Sub Codeperson_BIO()
        Dim qd As DAO.QueryDef
        Dim rs As DAO.Recordset
        Dim i As Short
        Dim va As Object

        If lentouch Then Exit Sub
        dbgPersons.Col = 0
        On Error GoTo touPerr
        ' A parameter query passes the name without the manual quote escaping that CodePerson
        ' uses; only active persons match.
        qd = datadb.CreateQueryDef("", "PARAMETERS pMeno Text ( 255 ); SELECT * FROM Persons WHERE Name = [pMeno] AND State = 1")
        qd.Parameters("pMeno").Value = dbgPersons.Text
        rs = qd.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
        ' When no active person has that name, nothing is sent and no message appears.
        If rs.EOF Then Exit Sub
        If zisti_hardwarkluc() <> heslo_hard Then
            msgbox1(moddennypraccas.neplatnyharkluc, MsgBoxStyle.OKOnly, "", Nothing, Nothing)
            Exit Sub
        End If
        mscserial.portopen = True
        If VerifyOnLine() Then Exit Sub
        Zisti_verziu(i)
        ' Only the quotient command is sent here; Posli_nastav_code receives the full PIndex
        ' together with the PouzOdtl, Odtl and PoisOdtl fields.
        va = ComReceiv(2, Chr(&H16) & Chr((rs.Fields("PIndex").Value \ i)))
        ' The port is closed before Posli_nastav_code is called.
        mscserial.portopen = False
        ' Null Odtl and PoisOdtl values are passed as empty strings, while the PouzOdtl flags are
        ' passed as read.
        Posli_nastav_code(rs.Fields("PIndex").Value, rs.Fields("PouzOdtl1").Value, IIf(IsDBNull(rs.Fields("Odtl1").Value), "", rs.Fields("Odtl1").Value), IIf(IsDBNull(rs.Fields("PoisOdtl1").Value), "", rs.Fields("PoisOdtl1").Value), rs.Fields("PouzOdtl2").Value, IIf(IsDBNull(rs.Fields("Odtl2").Value), "", rs.Fields("Odtl2").Value), IIf(IsDBNull(rs.Fields("PoisOdtl2").Value), "", rs.Fields("PoisOdtl2").Value))
        rs.Close()
        Exit Sub
touPerr:
        If mscserial.portopen Then mscserial.portopen = False
        msgbox1(TEXT23 & IIf(mscserial.CommPort = 100, " ServerCommport ", mscserial.CommPort) & TEXT18, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical, Modulespol.Text1, Nothing, Nothing)
    End Sub
	
	''' <summary>
	''' Opens frmNewPec modeless over the disabled main form, but only when Peciatky has at least
	''' one row; an empty table returns without any message.
	''' </summary>
	Public Sub NewDochPec()
        Dim rs As DAO.Recordset
	
        rs = datadb.OpenRecordset("select * from peciatky")
        If rs.EOF Then
            rs.Close()
            Exit Sub
        Else
            rs.Close()
            Me.Enabled = False
            VB6.ShowForm(frmNewPec, VB6.FormShowConstants.Modeless, Me)
        End If
	End Sub

	Public Sub NewDochPec1()
        Dim dbPecNew As New frmNewPec()


        dbPecNew.Show()

        dbPecNew.Close()
        dbPecNew = Nothing
	End Sub
	
    ''' <summary>
    ''' Deletes the stamp in the selected dbgDoch row. When column 1 of that row has text, it
    ''' instead asks for confirmation and calls ReCalculate4 and zapiszmenu.
    ''' </summary>
    Public Sub DelDochPec()

        Dim xe As Short
        Dim datum1 As Date
        Dim rozdiel As Single
        Dim rs, rs1 As DAO.Recordset
        Dim cell As String
        Dim zariadenie As Short

        If frmhesloktory > 0 Or Not iba_na_citanie And Not frmheslozmeny(frmhesloktory) And Not frmhesloktory = 0 Or Not iba_na_citanie Then
            If Not iba_na_citanie Then
                msgbox1("Súbor je otvorený iba na čítanie", MsgBoxStyle.OKOnly, "", Nothing, Nothing)
            Else
                msgbox1(text76, MsgBoxStyle.OKOnly, "", Nothing, Nothing)
            End If
            Exit Sub
        End If

        With dbgDoch

            ' zmenavtabulke describes the deleted row using columns 1, 3, 4, 7, 8 and 9, skipping
            ' empty cells; a row with only columns 1 and 9 filled gives "Vymazanie: <col1> -NV:
            ' <col9>".
            zmenavtabulke = "Vymazanie:"
            ' TextArray is row-major, so cell (Row, c) is at index Row * Cols + c; in a 10-column
            ' grid, row 2, column 3 is index 23.
            cell = .get_TextArray(.Row * .Cols + 1)
            If cell <> "" Then zmenavtabulke = zmenavtabulke & " " & cell
            cell = .get_TextArray(.Row * .Cols + 3)
            If cell <> "" Then zmenavtabulke = zmenavtabulke & " Odchod na : " & cell
            cell = .get_TextArray(.Row * .Cols + 4)
            If cell <> "" Then zmenavtabulke = zmenavtabulke & " " & cell

            cell = .get_TextArray(.Row * .Cols + 7)
            If cell <> "" Then zmenavtabulke = zmenavtabulke & " Iné : " & cell
            cell = .get_TextArray(.Row * .Cols + 8)
            If cell <> "" Then zmenavtabulke = zmenavtabulke & " " & cell
            cell = .get_TextArray(.Row * .Cols + 9)
            If cell <> "" Then zmenavtabulke = zmenavtabulke & " -NV: " & cell

        End With

        ' Redraw stays off while Col is moved to 1 to read its text, and both branches restore the
        ' previous column before redrawing.
        dbgDoch.Redraw = False
        xe = dbgDoch.Col
        dbgDoch.Col = 1

        If dbgDoch.Text = "" Then
            dbgDoch.Col = xe
            dbgDoch.Redraw = True
            ' Row 0 is the header, so grid row n corresponds to recordset position n - 1.
            If dbgDoch.Row > 0 Then
                ' An empty posldatum means the single-person view backed by dochpecrs; otherwise
                ' the row is found through DochSQL, and field 7 gives the person index.
                If posldatum = "" Then
                    dochpecrs.AbsolutePosition = dbgDoch.Row - 1
                    rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & SelectedIndex)

                    ' DateValue and TimeValue are compared separately, so the stamp in Time1 must
                    ' match both the day and the time of day shown in dochpecrs.
                    rs.FindFirst("DateValue(Time1) = DateValue('" & dochpecrs.Fields(1).Value & "') AND TimeValue(Time1) = TimeValue('" & dochpecrs.Fields(1).Value & "')")
                    datum1 = DateValue(dochpecrs.Fields(1).Value)
                Else
                    rs = datadb.OpenRecordset(DochSQL)
                    rs.AbsolutePosition = dbgDoch.Row - 1
                    zariadenie = rs.Fields(7).Value
                    datum1 = rs.Fields(1).Value
                    SelectedName2 = rs.Fields(0).Value
                    rs.Close()

                    ' The stamp is matched by the person from field 7, the posldatum day and the
                    ' time of day of field 1.
                    rs = datadb.OpenRecordset("SELECT * FROM Peciatky WHERE PIndex = " & zariadenie & " and datevalue(date)=datevalue('" & posldatum & "') and timevalue(time1)=timevalue('" & TimeValue(datum1) & "')")

                End If

                zmenadatum = datum1

                If Not rs.NoMatch Then
                    If msgbox1(TEXT36, MsgBoxStyle.YesNo + MsgBoxStyle.Question, TEXT37, Nothing, Nothing) = MsgBoxResult.No Then Exit Sub
                    ' Only a stamp of type 11 sets rozdiel to field 18 minus field 22; for other
                    ' types rozdiel stays 0 and no other row is adjusted.
                    If rs.Fields(4).Value = 11 Then
                        rozdiel = rs.Fields(18).Value - rs.Fields(22).Value
                    End If
                    rs.Delete()

                    If rozdiel <> 0 Then
                        ' The last stamp of the same day with a nonzero type and positive
                        ' hodinyspolu has the difference taken off field 22; for example, 8.0 -
                        ' 6.5 gives a rozdiel of 1.5 to subtract there.
                        rs.FindLast("DateValue(Time1) = DateValue('" & datum1 & "') AND type<>0 and hodinyspolu>0")
                        If Not rs.NoMatch Then
                            rs.Edit()
                            rs.Fields(22).Value = rs.Fields(22).Value - rozdiel
                            ' Field 23 is reduced as well only when column 7 of the row reads
                            ' tabodchod(13) and the Settings row valid on that day (the last one
                            ' with Time1 on or before it) matches one of three combinations of
                            ' fields 47, 28, 66 and 48.
                            If dbgDoch.get_TextArray(dbgDoch.Row * dbgDoch.Cols + 7) = tabodchod(13) Then
                                rs1 = datadb.OpenRecordset("SELECT * FROM Settings WHERE PIndex = " & SelectedIndex & " ORDER BY Time1,time2")
                                rs1.FindLast("DateValue(Time1) <= DateValue('" & rs.Fields(1).Value & "')")
                                If rs1.Fields(47).Value And rs1.Fields(28).Value And rs1.Fields(66).Value = False Then
                                    rs.Fields(23).Value = rs.Fields(23).Value - rozdiel
                                End If
                                If rs1.Fields(47).Value And rs1.Fields(28).Value = False And rs1.Fields(66).Value = True Then
                                    rs.Fields(23).Value = rs.Fields(23).Value - rozdiel
                                End If
                                If rs1.Fields(47).Value And rs1.Fields(28).Value = False And rs1.Fields(66).Value = False And rs1.Fields(48).Value = False Then
                                    rs.Fields(23).Value = rs.Fields(23).Value - rozdiel
                                End If
                                'ak by troch vysla nula prerobime na "0"

                                If rs.Fields(23).Value <= 0 Then rs.Fields(23).Value = 0
                                rs1.Close()
                            End If
                            rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                            posledna_zmena()
                        End If
                    End If
                    rs.Close()
                End If
                FileDirty = True

                Refresh()

                ' The grid is rebuilt in the same view the row came from: showpeciatky plus
                ' ShowSumar for the person view, and ShowPeciatky2 for the day view.
                If posldatum = "" Then
                    showpeciatky(DochSQL, Nothing)
                    ShowSumar(False)
                Else
                    ShowPeciatky2(DochSQL, "f", posldatum)
                End If
            End If
            Exit Sub
        Else
            dbgDoch.Col = xe
            dbgDoch.Redraw = True
            If msgbox1(TEXT36, MsgBoxStyle.YesNo + MsgBoxStyle.Question, TEXT37, Nothing, Nothing) = MsgBoxResult.No Then Exit Sub
            ReCalculate4()
            zapiszmenu()
        End If
	End Sub
	
    ''' <summary>
    ''' Runs frmPrez without showing it, picking the month option when frmprezakoe is set and the
    ''' week option otherwise, and presses OK in code if it is enabled. Returns the created label
    ''' and hands back query1 through Query.
    ''' </summary>
    Public Function Prezeranie_(ByRef Query As String) As String
        Dim frmpCreatedLabel As String
        Dim frmp As New frmPrez

        frmp.frmPrez_Load()
        If frmprezakoe Then
            frmp.optMounth.Checked = True
            If frmp.cmdOk.Enabled Then frmp.cmdOK_Click(Nothing, New System.EventArgs())
        Else
            frmp.optWeek.Checked = True
            If frmp.cmdOk.Enabled Then frmp.cmdOK_Click(Nothing, New System.EventArgs())
        End If
        frmpCreatedLabel = frmp.CreatedLabel
        Query = query1

        frmp.Close()
        Prezeranie_ = frmpCreatedLabel
    End Function
    ''' <summary>
    ''' Loads the selected person from SelPersRS into SelectedName, SelectedIndex and Selectedodd,
    ''' then lets frmPrez build the period query as Prezeranie_ does and shows the result in
    ''' dbgDoch.
    ''' </summary>
    Public Sub Prezeranie()
        Dim frmp As frmPrez
        Dim frmpCreatedLabel As String

        Label5.Visible = False
        ' Row -1 means no person is selected.
        If dbgPersons.Row = -1 Then Exit Sub

        SetWorkState(histcpt & "dochádzke")

        frmp = New frmPrez()

        ' The dbgPersons row is used directly as the absolute position, without the header offset
        ' that dbgDoch needs.
        SelPersRS.AbsolutePosition = dbgPersons.Row
        ' A Null name becomes an empty string so that the caption can still be built.
        If IsDBNull(SelPersRS.Fields(0).Value) Then
            SelectedName = ""
        Else
            SelectedName = SelPersRS.Fields(0).Value
        End If
        SelectedIndex = SelPersRS.Fields(9).Value
        Selectedodd = SelPersRS.Fields(12).Value
        frmp.Text = histcpt & cptdoch
        frmp.frmPrez_Load()

        If frmprezakoe Then
            frmp.optMounth.Checked = True
            If frmp.cmdOk.Enabled Then frmp.cmdOK_Click(Nothing, New System.EventArgs())
        Else
            frmp.optWeek.Checked = True
            If frmp.cmdOk.Enabled Then frmp.cmdOK_Click(Nothing, New System.EventArgs())
        End If

        ' With an empty CreatedLabel, DochSQL and the current dbgDoch content are left as they
        ' are.
        If frmp.CreatedLabel <> "" Then
            frmpCreatedLabel = frmp.CreatedLabel

            lblDoch.Text = cptdoch & frmpCreatedLabel & " - " & SelectedName
            DochSQL = frmp.CreatedQuery
            Refresh()

            showpeciatky(DochSQL, Nothing)

            ShowSumar(False)

        End If
        frmp.Close()
        frmp = Nothing
        LastType = 99 'pre znovunaaktualizovanie
	End Sub
	
	''' <summary>
	''' Works like Prezeranie, but frmPrez is shown modally so the user chooses the period. teraz is
	''' set to True beforehand, and the view is replaced only if it is still True afterwards and
	''' CreatedQuery is not empty.
	''' </summary>
	Private Sub HistoriaPrezeranie()

        Dim frmp As New frmPrez


        SelPersRS.AbsolutePosition = dbgPersons.Row
        If IsDBNull(SelPersRS.Fields(0).Value) Then
            SelectedName = ""
        Else
            SelectedName = SelPersRS.Fields(0).Value
        End If
        SelectedIndex = SelPersRS.Fields(9).Value
        frmp.Text = histcpt & cptdoch
        teraz = True
        frmp.ShowDialog()
        If teraz And frmp.CreatedQuery <> "" Then
            lblDoch.Text = cptdoch & frmp.CreatedLabel & " - " & SelectedName
            DochSQL = frmp.CreatedQuery
            Refresh()
            showpeciatky(DochSQL, Nothing)
            ShowSumar(False)
        End If

        frmp.Close()

        frmp = Nothing
        LastType = 99 'pre znovunaaktualizovanie
	End Sub
	
	Public Sub MenuCells()
		If FileName <> "" Then
            ' A CellName property holding a single space means the column is unnamed, and the
            ' numbered caption with an & access key is used instead.
            mnuViewCell(1).Text = IIf(datadb.Properties("CellName1").Value = " ", "&1. stĺpec", datadb.Properties("CellName1").Value)
            mnuViewCell(2).Text = IIf(datadb.Properties("CellName2").Value = " ", "&2. stĺpec", datadb.Properties("CellName2").Value)
            mnuViewCell(3).Text = IIf(datadb.Properties("CellName3").Value = " ", "&3. stĺpec", datadb.Properties("CellName3").Value)
            mnuViewCell(4).Text = IIf(datadb.Properties("CellName4").Value = " ", "&4. stĺpec", datadb.Properties("CellName4").Value)
            mnuViewCell(5).Text = IIf(datadb.Properties("CellName5").Value = " ", "&5. stĺpec", datadb.Properties("CellName5").Value)
		Else
            mnuViewCell(1).Text = "&1. stĺpec"
            mnuViewCell(2).Text = "&2. stĺpec"
            mnuViewCell(3).Text = "&3. stĺpec"
            mnuViewCell(4).Text = "&4. stĺpec"
            mnuViewCell(5).Text = "&5. stĺpec"
        End If
        ' Toolbar items 1, 3 and 5 are disabled and the summary grid is hidden, then
        ' frmMain_Resize is called directly so the layout adapts to the hidden controls.
        Toolbar1.Items(1).Enabled = False
        Toolbar1.Items(3).Enabled = False
        Toolbar1.Items(5).Enabled = False

        ScrollBoxX3.Visible = False
        dbgSumar.Visible = False
        frmMain_Resize(Me, New System.EventArgs())
	End Sub
    Private Sub CloseDochWin()
        'Closes that docház window
        dbgDoch.Rows = 1
        dbgSumar.Rows = 1
        DochSQL = ""
        dochpecrs = Nothing 'reset dochpecrs pre refresh
        lblDoch.Text = ""
        PrintingType = 0
        mnuDataUp.Enabled = False
        tbToolbar.Items(33).Enabled = False 'zly vypis
        cmdCloseDoch.Enabled = False

    End Sub

End Class
