' Restores attendance stamps from a backup database for chosen employees over a chosen date range.
' The form lists the employees of the group selected in TreeView1, and the user can check them one
' by one or all at once, or search them by name prefix. On OK, Command1_Click turns the checked
' entries into a pindex list through urob_zoznam_pindex and deletes the current stamps in the
' range from datadb. It then reads the matching backup rows into a TPecs array and hands them to
' sprav. Checked list positions are matched to database rows by position, so the list and the
' pindex query use the same filter and order.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Friend Class frmdoplzalohy
	Inherits System.Windows.Forms.Form
    Dim edt1 As System.Windows.Forms.Control
    Dim d1 As Date
    Dim d2 As Date
    Dim volny As Short
    Dim s As Short
    Dim maxdatum As Date
    Dim zmena As Boolean

    Private Sub Command2_Click()
        Me.Close()
    End Sub

    Private Sub CancelButton_Renamed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CancelButton_Renamed.Click
        Command2_Click()
    End Sub

    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        Command1_Click()
    End Sub

    Private Sub Command1_Click()
        Dim uniq As Boolean
        Dim from As Boolean
        from = False

        Dim obd1 As Object
        Dim obd2 As Object
        Dim ii As Boolean
        Dim i As Short
        Dim tect() As TPecs
        Dim r As DAO.Recordset
        Dim d As DAO.Recordset
        Dim s As String
        Dim sqlstr As String
        Dim dab As DAO.Field
        Dim kolko As Short
        Dim s1 As String
        s1 = ""
        ' Nothing happens unless at least one listed person is checked; s1 then holds their pindex
        ' values joined by commas, such as "12,40", for each IN clause below.
        If Not urob_zoznam_pindex(s1) Then Exit Sub


        If msgbox1("Chcete doplniť údaje zo zálohy? ", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        SetWorkState("Prebieha vymazanie obdobia")
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Until the handler changes, an unparsable date, a start date after the end date or a
        ' failing delete jumps to Err1, which shows frmtext3 and leaves the form open.
        On Error GoTo Err1
        obd1 = DateValue(Text1.Text)
        obd2 = DateValue(Text2.Text)
        If obd1 > obd2 Then GoTo Err1
        SetWorkState("prebieha vymazanie dochádzky za vybrané obdobie ")
        ' Stamps of the checked persons are removed before the backup is read, so if the backup
        ' has no rows in the range, the range is left without stamps; pindex 5000 and above is
        ' never touched.
        datadb.Execute("delete from peciatky where pindex<5000 and datevalue(date)>=datevalue('" & obd1 & "') and datevalue(date)<=datevalue('" & obd2 & "') and pindex in (" & s1 & ")")
        ReDim tect(0)
        On Error GoTo Err2

        datadb3 = Nothing
        d = datadb.OpenRecordset("SELECT * FROM Touch", DAO.RecordsetTypeEnum.dbOpenDynaset)
        ii = True
        ' With from still False, each pass opens FileName & ".doch_zaznam.zal", and ii is cleared
        ' at the end, so the body runs once; Touch is only stepped through when lentouch and from
        ' are both true.
        Do While ii
            If lentouch And from Then
                If Not d.EOF Then
                    s = d.Fields("Subor").Value
                Else
                    s = FileName & ".doch_zaznam.zal"
                End If
            Else
                s = FileName & ".doch_zaznam.zal"
            End If
            datadb3 = DAODBEngine_definst.OpenDatabase(s)
            ' The backup named after FileName stores its timestamp in datum, other files in date,
            ' so IIf picks the column; the ordered query below makes the same choice.
            sqlstr = IIf(s = FileName & ".doch_zaznam.zal", "select pindex,type,datum from zaloha1 where pindex<>-1 and datevalue(datum)>=datevalue('" & obd1 & "') and datevalue(datum)<=datevalue('" & obd2 & "') and pindex in (" & s1 & ")", "select pindex,type,date from zaloha1 where pindex<>-1 and datevalue(date)>=datevalue('" & obd1 & "') and datevalue(date)<=datevalue('" & obd2 & "') and pindex in (" & s1 & ")")
            kolko = kolko_je_peciatok(uniq, sqlstr)
            datadb3.Close()
            datadb3 = Nothing
            ' Only a positive kolko from kolko_je_peciatok leads to the import, and the same value
            ' sizes the call to sprav.
            If kolko > 0 Then
                'toto tu je aj preto aby sme zabranili problemom s ci sa kopiruje aj uloha zo starsej verzie
                datadb3 = DAODBEngine_definst.OpenDatabase(s)

                ' Older backups may lack zonline, type_1 or poradie; each missing column is
                ' appended to zaloha1, because the ordered select names type_1 and sorts by
                ' poradie. The recordset is closed before the table changes and reopened after, so
                ' it sees the new field.
                r = datadb3.OpenRecordset("SELECT * FROM zaloha1")
                uniq = False
                For i = 0 To r.Fields.Count - 1
                    If r.Fields(i).Name = "zonline" Then
                        uniq = True
                        Exit For
                    End If
                Next i
                If uniq = False Then
                    r.Close()
                    dab = datadb3.TableDefs("zaloha1").CreateField("zonline", DAO.DataTypeEnum.dbBoolean)
                    dab.DefaultValue = 0
                    datadb3.TableDefs("zaloha1").Fields.Append(dab)
                    r = datadb3.OpenRecordset("SELECT * FROM zaloha1")
                End If
                'toto tu je aj preto aby sme zabranili problemom s ci sa kopiruje aj uloha zo starsej verzie
                uniq = False
                For i = 0 To r.Fields.Count - 1
                    If r.Fields(i).Name = "type_1" Then
                        uniq = True
                        Exit For
                    End If
                Next i
                If uniq = False Then
                    r.Close()
                    dab = datadb3.TableDefs("zaloha1").CreateField("type_1", DAO.DataTypeEnum.dbByte)
                    dab.DefaultValue = 0
                    datadb3.TableDefs("zaloha1").Fields.Append(dab)
                    r = datadb3.OpenRecordset("SELECT * FROM zaloha1")
                End If
                uniq = False
                ' 16.02.03 mohlo by sa to cislovanie urobit tak ze by sa aj spravil, ale to nie je potrebne, lebo sa tam
                ' potom importuje kazdy zaznam a automaticky sa prideli v poradi, nasvoju ruku sa to dokrivit aj tak nedoda
                For i = 0 To r.Fields.Count - 1
                    If r.Fields(i).Name = "poradie" Then
                        uniq = True
                        Exit For
                    End If
                Next i
                ' A newly added poradie is filled 1, 2, 3 in recordset order, so three existing
                ' rows get 1, 2 and 3 and rows with equal timestamps keep a fixed import order.
                If uniq = False Then
                    r.Close()
                    datadb3.TableDefs("zaloha1").Fields.Append(datadb3.TableDefs("zaloha1").CreateField("poradie", DAO.DataTypeEnum.dbLong))
                    r = datadb3.OpenRecordset("SELECT * FROM zaloha1")
                    If Not r.EOF Then
                        i = 1
                        r.MoveFirst()
                        Do While Not r.EOF
                            r.Edit()
                            r.Fields("poradie").Value = i
                            i = i + 1
                            r.Update()
                            r.MoveNext()
                        Loop
                        r.Close()
                    End If
                End If
                sqlstr = IIf(s = FileName & ".doch_zaznam.zal", "select pindex,type,datum,type_1 from zaloha1 where pindex<>-1 and datevalue(datum)>=datevalue('" & obd1 & "') and datevalue(datum)<=datevalue('" & obd2 & "') and pindex in (" & s1 & ") order by datum,poradie", "select pindex,type,date,type_1 from zaloha1 where pindex<>-1 and datevalue(date)>=datevalue('" & obd1 & "') and datevalue(date)<=datevalue('" & obd2 & "') and pindex in (" & s1 & ")  order by date,poradie")
                ' sprav receives the last index, kolko - 1, of the filled tect array, so for 10
                ' rows it gets 9, together with the same pindex filter.
                nacitaj_pecitaky(kolko, tect, sqlstr)
                SetWorkState("prebieha výpočet dochádzky")
                sprav(kolko - 1, tect, True, " pindex in (" & s1 & ")")
                SetWorkState("")

                datadb3.Close()
                datadb3 = Nothing
                ' After the import the data is saved through frmMain, the person grid is refreshed
                ' and FileDirty is cleared.
                frmMain.mnuSave_Click(Nothing, New System.EventArgs())
                frmMain.dbgPersons_DblClick(Nothing, New System.EventArgs())
                FileDirty = False
                SetWorkState("")
            End If
            ii = False
            If lentouch And from Then
                If Not d.EOF Then
                    d.MoveNext()
                    ii = Not d.EOF
                End If
            End If
        Loop
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Close()
        SetWorkState("")

        frmMain.dbgPersons_DblClick(Nothing, New System.EventArgs())
        FileDirty = True

        Exit Sub
Err1:
        SetWorkState("")
        msgbox1(frmtext3, MsgBoxStyle.OkOnly)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Exit Sub
Err2:
        ' Any error after the delete lands here; the backup database is closed if open and the
        ' user is asked to try again.
        If Not datadb3 Is Nothing Then datadb3.Close()
        datadb3 = Nothing
        SetWorkState("")
        msgbox1("Skúste doplnenie údajov zo zálohy ešte raz")
        Me.Cursor = System.Windows.Forms.Cursors.Default


        Exit Sub

    End Sub

    ''' <summary>
    ''' Runs each time the form is shown: captions go through prepis_jazyk, groups and persons are
    ''' reloaded, and the dates and check-all box are cleared.
    ''' </summary>
    Private Sub frmdoplzalohy_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = False Then Exit Sub
        prepis_jazyk(Me.Text, frmdoplzalohy_caption)
        prepis_jazyk(_Label2_0.Text, frmdoplzalohy_Label2_0)
        prepis_jazyk(_Label2_1.Text, frmdoplzalohy_Label2_1)
        prepis_jazyk(Label4.Text, frmdoplzalohy_Label4)
        prepis_jazyk(CancelButton_Renamed.Text, frmdoplzalohy_CancelButton_Renamed)
        prepis_jazyk(OKButton.Text, frmdoplzalohy_OKButton)
        fraPersons.Text = previewframecapt
        Label3.Text = previewvyhl
        chkVsetci.Text = nastavvsetci

        teraz = True
        zmena = False
        ShowSkupiny()
        TreeView1_AfterSelect(TreeView1, Nothing)
        chkVsetci.Checked = False
        Text1.Text = ""
        Text2.Text = ""


    End Sub

    ''' <summary>
    ''' Selects the first entry starting with the typed text, ignoring case; if exactly one entry
    ''' matches, the box takes its full text. With Novak, Nemec and Kral listed, typing "ne" selects
    ''' Nemec and sets the text to "Nemec".
    ''' </summary>
    Private Sub txtSearch_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSearch.TextChanged
        Dim i As Short
        Dim foundindex As Short
        Dim foundcount As Short
        If Not teraz Then Exit Sub

        ' teraz blocks re-entry, since writing txtSearch.Text below raises this handler again,
        ' which then returns at once.
        teraz = False

        lstPersons.SelectedIndex = -1

        For i = 0 To lstPersons.Items.Count - 1
            If UCase(VB.Left(VB6.GetItemString(lstPersons, i), Len(txtSearch.Text))) = UCase(txtSearch.Text) Then
                If lstPersons.SelectedIndex = -1 Then
                    lstPersons.SelectedIndex = i
                End If
                foundcount = foundcount + 1
            End If
        Next i
        ' foundindex is never assigned, so with no match the first item is selected; an empty list
        ' keeps no selection.
        If lstPersons.SelectedIndex = -1 And lstPersons.Items.Count > 0 Then lstPersons.SelectedIndex = foundindex
        If foundcount = 1 Then txtSearch.Text = VB6.GetItemString(lstPersons, lstPersons.SelectedIndex)

        teraz = True

    End Sub

    ''' <summary>
    ''' Sets every item's check to match chkVsetci, keeping teraz False meanwhile and restoring the
    ''' saved selection at the end.
    ''' </summary>
    Private Sub chkVsetci_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkVsetci.CheckStateChanged
        Dim i As Short
        Dim v As Short
        v = lstPersons.SelectedIndex
        teraz = False
        For i = 0 To lstPersons.Items.Count - 1
            lstPersons.SetItemChecked(i, IIf(chkVsetci.CheckState = System.Windows.Forms.CheckState.Checked, True, False))
            lstPersons.SelectedIndex = -1
        Next i
        teraz = True
        lstPersons.SelectedIndex = v
    End Sub
    Sub ShowSkupiny()
        frmMain.ShowGroups(TreeView1)
        TreeView1_AfterSelect(Me.TreeView1, Nothing)
    End Sub
    ''' <summary>
    ''' The group condition is the selected node's Tag from its eighth character on;
    ''' urob_zoznam_pindex repeats this query and relies on the same Name1 order.
    ''' </summary>
    Sub ShowZamestnanci()
        Dim perso As DAO.Recordset
        lstPersons.Items.Clear()
        perso = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex < 5000 AND " & Mid(TreeView1.SelectedNode.Tag, 8) & " ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenSnapshot)
        If perso.EOF Then perso.Close() : Exit Sub
        Do While Not perso.EOF
            lstPersons.Items.Add(perso.Fields(0).Value)
            perso.MoveNext()
        Loop
        perso.Close()
    End Sub

    Private Sub lstPersons_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstPersons.SelectedIndexChanged

    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ShowZamestnanci()
    End Sub
    ''' <summary>
    ''' Walks the person query in step with lstPersons, so row i belongs to item i, and appends each
    ''' checked row's pindex and a comma. With items 0 and 2 checked for pindex 12 and 40, "12,40,"
    ''' is cut to "12,40". Returns False when the group is empty or nothing is checked.
    ''' </summary>
    Private Function urob_zoznam_pindex(ByRef s1 As String) As Boolean
        Dim d As DAO.Recordset
        Dim i As Short

        d = datadb.OpenRecordset("SELECT * FROM Persons WHERE PIndex < 5000 AND " & Mid(TreeView1.SelectedNode.Tag, 8) & " ORDER BY Name1", DAO.RecordsetTypeEnum.dbOpenSnapshot)

        If d.EOF Then d.Close() : Exit Function
        s1 = ""
        Do While Not d.EOF

            If lstPersons.GetItemChecked(i) Then
                s1 = s1 & d.Fields("pindex").Value ' zaznamenaj do pomocneho stringu
                s1 = s1 & "," ' pripis cirku
            End If
            i = i + 1

            d.MoveNext() 'ides ďalej
        Loop
        d.Close()
        If s1.Length = 0 Then
            urob_zoznam_pindex = False
        Else
            s1 = s1.Substring(0, s1.Length - 1) ' oreze sa posledny znak zo stringu
            urob_zoznam_pindex = True
        End If
    End Function
End Class
