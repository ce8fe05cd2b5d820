' Handles the main form's menu commands: help, the period check marks, the presence view, clearing
' device memories over the serial link, and creating, opening, closing and saving the attendance
' database. New and Open first call mnuClose_Click and give up if FileName is still set
' afterwards; then they rebuild the view through uprav_combo1_combo2_combo4, ShowGroups,
' TreeView1_AfterSelect and MenuCells. The serial routines share a guard: they return when
' cakaj_Serialport is set while mscserial.zoserveru is true, then set the flag, open the port and
' remember its earlier state. On normal exit they restore the port and clear the flag. On error
' they close the port instead of restoring it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System
Imports System.Array
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The help file is looked up in the application directory, and any failure, such as a missing
    ''' file, only shows text69.
    ''' </summary>
    Public Sub mnuHelpmain_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpmain.Click
        On Error GoTo err_handler
        Hhopen1.OpenHelp(My.Application.Info.DirectoryPath & "\Help_Doch.chm", "stamps\right.htm")

        Exit Sub
err_handler:
        msgbox1(text69, MsgBoxStyle.OkOnly, "")
    End Sub


    ''' <summary>
    ''' Month, week and period work as one choice: each handler checks its own item and clears the
    ''' other two.
    ''' </summary>
    Public Sub mnuMesiac_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuMesiac.Click
        mnuMesiac.Checked = True
        mnuTyzden.Checked = False
        mnuObdobie.Checked = False
    End Sub
    ''' <summary>
    ''' When the argument is omitted, present people are shown (True); a passed value is converted
    ''' to Boolean, which Option Strict Off allows.
    ''' </summary>
    Private Sub mnu_pritomny_novsi(Optional ByRef Pritomne As Object = Nothing)
        Dim i As Short
        Dim pritomne_bool As Boolean
        If IsNothing(Pritomne) Then pritomne_bool = True Else pritomne_bool = Pritomne


        ' potvrdit is True when frmhesloktory is 0 or frmheslodopln accepts it. In that case the
        ' prompt is text 1 or 2 with Yes/No. Otherwise it is text 3 or 4 with OK only, which can
        ' never return Yes and so always leads to mnuPritomny_Click.
        Dim potvrdit As Boolean = (frmhesloktory = 0) OrElse frmheslodopln(frmhesloktory)

        ' Touch setups skip the prompt and go straight to the plain presence view.
        If lentouch Then
            mnuPritomny_Click(pritomne_bool)
        Else

            If msgbox1(IIf(potvrdit, IIf(pritomne_bool, mnuPritomny_text(1), mnuPritomny_text(2)), IIf(pritomne_bool, mnuPritomny_text(3), mnuPritomny_text(4))), IIf(potvrdit, MsgBoxStyle.YesNo, MsgBoxStyle.OkOnly), "") = MsgBoxResult.Yes Then
                mnuPritomny2_Click(pritomne_bool)
            Else
                mnuPritomny_Click(pritomne_bool)
            End If
        End If
        ' Counts grid rows whose first cell is not blank. TextArray is flat, so Cols * i is column
        ' 0 of row i; for example, with 5 columns, row 2 is index 10. Row 0 is the header and is
        ' skipped.
        Dim tira_jedna As Short = 0
        Label5.Visible = True
        For i = 1 To dbgDoch.Rows - 1
            If Trim(dbgDoch.get_TextArray(dbgDoch.Cols * i)) <> "" Then tira_jedna = tira_jedna + 1
        Next
        ' Column widths are in twips, so the label width is converted to pixels to line up with
        ' column 0.
        Label5.Width = CInt(VB6.TwipsToPixelsX(dbgDoch.get_ColWidth(0)))
        Label5.Text = Pritomny_1 + CStr(tira_jedna)
    End Sub

    Private Sub mnuPritomny_Click(ByRef Pritomne As Boolean)
        ' Now feeds both SQL builders and the date text, so the list and the label show the same
        ' day.
        ShowPeciatky3(CreatePeciatkySQL3(Now), CreateNamesSQL3(Now), CStr(DateValue(CStr(Now))), Pritomne)
        lblDoch.Text = IIf(Pritomne, Pritomny_2, Pritomny_3) & VB6.Format(Now, "d.m.yyyy")
        Toolbar1.Items(1).Enabled = False
        Toolbar1.Items(3).Enabled = False
        Toolbar1.Items(5).Enabled = False
        ScrollBoxX3.Visible = False
        dbgSumar.Visible = False
        ' The resize handler is called so the layout is recomputed once the scroll box and summary
        ' grid are hidden.
        frmMain_Resize(Me, New System.EventArgs())

    End Sub


    ''' <summary>
    ''' After confirmation, the reply's element 2 gives how many memories to clear. Two commands are
    ''' sent for each index from 0 to that count minus 1; a count of 0 sends nothing.
    ''' </summary>
    Public Sub mnuServisDelPec_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuServisDelPec.Click
        On Error GoTo err_handler
        Dim i_del As Short
        Dim i As Short
        If msgbox1(text62, MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, text63) = MsgBoxResult.No Then _
            Exit Sub
        ' Busy guard: a second serial operation is refused while the server-side port is in use.
        If cakaj_Serialport And mscserial.zoserveru Then Exit Sub
        cakaj_Serialport = True
        ' The port's prior state is kept so a port that was closed before this call is closed
        ' again afterwards.
        Dim old_portopen As Boolean = mscserial.portopen       ''nastavenie portu, dolok je po skoncani portu vrateny povodny stav
        If Not old_portopen Then mscserial.portopen = True
        Dim ik As Object = ComReceiv(3, Chr(23))
        i = ik(2)
        'vymaze pamate tela
        For i_del = 0 To i - 1
            ComReceiv(2, Chr(22) & Chr(i_del))
            ComReceiv(2, Chr(18))
        Next
        mscserial.portopen = old_portopen
        cakaj_Serialport = False
        Exit Sub
err_handler:
        cakaj_Serialport = False
        If mscserial.portopen Then mscserial.portopen = False
        ' CommPort 100 is reported as the server port rather than as a number.
        msgbox1(TEXT23 & IIf(mscserial.CommPort = 100, " ServerCommport ", mscserial.CommPort) & TEXT18, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Text1)
    End Sub

    ''' <summary>
    ''' Touch setups skip the serial clearing; both paths then resynchronise persons with
    ''' synchronizujtouchpersons(True).
    ''' </summary>
    Public Sub mnuServisDelPerson_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuServisDelPerson.Click
        Dim i_del As Object
        Dim i As Short
        If msgbox1(text64 & vbCrLf & text65, MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, text66) = MsgBoxResult.No Then _
            Exit Sub
        On Error GoTo err_handler
        If lentouch Then
        Else
            If cakaj_Serialport And mscserial.zoserveru Then Exit Sub
            cakaj_Serialport = True
            Dim old_portopen As Boolean = mscserial.portopen
            If Not old_portopen Then mscserial.portopen = True   ''nastavenie portu, dolok je po skoncani portu vrateny povodny stav

            ' When VerifyOnLine returns True, the port and busy flag are restored and nothing is
            ' erased.
            If VerifyOnLine() Then mscserial.portopen = old_portopen : cakaj_Serialport = False : Exit Sub

            Dim cas As Short
            ' cas is filled here and used as the number of slots per bank in the inner loop; cas1
            ' below is the number of banks.
            Zisti_verziu(cas)
            Dim ik As Object = ComReceiv(3, Chr(23))
            'vymaze pamate tela

            Dim cas1 As Short = ik(2)
            Dim i_del2 As Short
            For i_del = 0 To cas1 - 1
                For i_del2 = 0 To cas - 1
                    ' Progress is the step count over total steps, in percent. With cas 250 and
                    ' cas1 4, bank 1 slot 50 gives 300 / (2.5 * 4) = 30 %. A zero count skips the
                    ' loop, so the division never runs.
                    stbStatus.Panels(1).Text = "Mazem pamate " & CShort(((i_del * cas) + i_del2) / (cas / 100 * cas1)) & " %"
                    ComReceiv(2, Chr(22) & Chr(i_del))
                    ' Each slot is overwritten with 16 zero bytes.
                    ComReceiv(2, Chr(14) & Chr(i_del2) & New String(Chr(0), 16))
                    ' Lets the status bar repaint and the form respond during the long loop.
                    Application.DoEvents()
                Next
                ComReceiv(3, Chr(20) & Chr(cas))
                ComReceiv(2, Chr(18))
            Next
            stbStatus.Panels(1).Text = ""
            mscserial.portopen = old_portopen
            cakaj_Serialport = False
        End If
        synchronizujtouchpersons(True)
        ' Only the touch path gets this confirmation.
        If lentouch Then msgbox1("Vymazanie ukončene", MsgBoxStyle.OkOnly, "")
        Exit Sub
err_handler:
        cakaj_Serialport = False
        If mscserial.portopen Then mscserial.portopen = False
        msgbox1(TEXT23 & IIf(mscserial.CommPort = 100, " ServerCommport ", mscserial.CommPort) & TEXT18, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Text1)

    End Sub

    Private Sub pcbline_Click()

    End Sub
    Public Sub mnuTyzden_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuTyzden.Click
        mnuMesiac.Checked = False
        mnuTyzden.Checked = True
        mnuObdobie.Checked = False
    End Sub
    Public Sub mnuNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuNew.Click

        If frmhesloktory > 0 AndAlso Not frmheslozmeny(frmhesloktory) And Not frmhesloktory = 0 Then
        End If
        ' If closing did not clear FileName, the current file stays open and New stops.
        If Not FileName = "" Then mnuClose_Click(mnuclose, (New System.EventArgs()))
        If Not FileName = "" Then Exit Sub
        vymazcombo1 = True
        zablokuj_podla_touch(mnuEdit.Visible)
        mnuServisDelPerson.Enabled = True
        mnuPrenos.Enabled = True
        mnuPrenos_odpr_casu.Enabled = True
        mnunazvycit.Enabled = True
        NewDatabase()
        ' An empty FileName after NewDatabase means no database was created.
        If FileName = "" Then Exit Sub
        uprav_combo1_combo2_combo4(combo1, UserControl11, combo4)
        FileControls = True
        iba_na_citanie = True
        ' iba_na_citanie True means writable here, so no read-only marker is added to the title.
        Text = Text1 & " 2012 " & IIf(databazaBIO, " BIO ", "") & " - [" & FileName & "]" & IIf(iba_na_citanie, "", " (iba na čítanie)")
        ShowGroups()
        Me.TreeView1_AfterSelect(TreeView1, Nothing)
        MenuCells()

    End Sub

    Public Sub mnuOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuOpen.Click
        Dim w_prom, i, w_max_prom, maximum As Short
        vymazcombo1 = True


        With dlgCommonDialog
            .FileName = ""
            .Filter = "Všetky súbory (*.*)|*.*|Databázové súbory (*.tin)|*.tin"
            .Title = Text2
            .CheckFileExists = True
            .CheckPathExists = True
            .FilterIndex = 2

            On Error Resume Next
            .ShowDialog()
            ' Either error 32755 or an empty file name ends the method without touching the open
            ' database.
            If Err.Number = 32755 Or .FileName = "" Then Exit Sub
            Me.Refresh()
            Dim PreviousFile As String = FileName
            If Not FileName = "" Then mnuClose_Click(mnuclose, (New System.EventArgs()))
            If Not FileName = "" Then Exit Sub
            ' If the chosen file cannot be opened, the previously open file is reopened.
            If Not OpenFile(.FileName, False) Then
                OpenFile(PreviousFile, False)
                Exit Sub
            End If

            updateFileMenu(.FileName)
            FileControls = True


        End With
        uprav_combo1_combo2_combo4(combo1, UserControl11, combo4)
        LastFile = FileName
        Me.Text = Text1 & " 2012 " & IIf(databazaBIO, " BIO ", "") & " - [" & FileName & "]" & IIf(iba_na_citanie, "", " (iba na čítanie)")
        ShowGroups()
        Me.TreeView1_AfterSelect(TreeView1, Nothing)
        MenuCells()
        'toto je hack ked dame otvorit databazu nech je aktivne nieco okrem filemenu.
        If Me.dbgPersons.Rows <> 0 Then
            For i = 9 To 10
                Me.tbToolbar.Items.Item(i).Enabled = True
            Next
        End If
        ''sychronizujeme  prvy len zisti  index v databazu posledneho zaznamu
        Dim rsw As DAO.Recordset
        ' Only indexes below 5000 count toward the highest person index sent to the device.
        rsw = datadb.OpenRecordset("select max(pindex) from persons where pindex<5000", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rsw.MoveFirst()
        ' The recordset is closed on every exit path, including this busy-guard exit.
        If cakaj_Serialport And mscserial.zoserveru Then rsw.Close() : Exit Sub

        cakaj_Serialport = True
        Dim old_portopen As Boolean = mscserial.portopen       ''nastavenie portu, dolok je po skoncani portu vrateny povodny stav
        On Error GoTo err_handler
        mscserial.portopen = True
        If VerifyOnLine() Then mscserial.portopen = old_portopen : cakaj_Serialport = False : rsw.Close() : Exit Sub
        ' Pri zmene count kontroloru. ktora je VA, pretoze sa nezmeni prestane to chodit v Sync_all
        Zisti_verziu(maximum)
        ' The highest index is rounded down to hundreds and 100 is added, at most the bank size
        ' from Zisti_verziu: with 250 per bank 150 gives Chr(200), 37 gives Chr(100) and 400
        ' gives Chr(250).
        Dim ik As Object = ComReceiv(2, Chr(20) & Chr(Math.Min(100 + 100 * ((rsw.Fields(0).Value) \ 100), maximum)))
        mscserial.portopen = old_portopen       ''nastavenie portu, dolok je po skoncani portu vrateny povodny stav
        cakaj_Serialport = False
        rsw.Close()
        Exit Sub
err_handler:
        cakaj_Serialport = False
        If mscserial.portopen Then mscserial.portopen = False
        If Not rsw Is Nothing Then rsw.Close()
        msgbox1(TEXT23 & IIf(mscserial.CommPort = 100, " ServerCommport ", mscserial.CommPort) & TEXT18, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, Text1)
    End Sub
    ''' <summary>
    ''' For a writable file that otvorene does not mark, the database is closed, reopened to reset
    ''' property prop_cis, and closed again. Otherwise it is only closed. The UI is cleared in both
    ''' cases, and FileName becomes empty, which New and Open check.
    ''' </summary>
    Public Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuclose.Click
        Dim relatpath, efPath, path As String
        Dim i As Short = 0
        Dim savechanges As Boolean = False
        Dim MyString As String = ""
        If iba_na_citanie And Not otvorene Then 'stary kod kiada dotaz kvoli ukladaniu zmeneneho file, toto je uz v poriadku.
            If FileDirty And savechanges Then

                Select Case msgbox1(TEXT14 & FileName & TEXT15 & vbCr & vbCr & TEXT16, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Exclamation, Text1)
                    Case MsgBoxResult.Yes       'User chose Yes
                        If FileNew Then MyString = GetFileName(True) : FileName = MyString Else MyString = FileName

                        If MyString = "" Then Exit Sub
                    Case MsgBoxResult.No       'User chose No
                        If msgbox1(text67 & vbCr & text68, MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "") = MsgBoxResult.No Then Exit Sub
                    Case MsgBoxResult.Cancel       'User chose Cancel
                        Exit Sub
                End Select
            End If
            ' From here each cleanup step runs even if an earlier one fails.
            On Error Resume Next
            If Not personsrsw Is Nothing Then personsrsw.Close()
            personsrsw = Nothing
            zrus_porty(False, True)
            If Not datadb Is Nothing Then datadb.Close()
            If MyString <> "" Then
                SaveFileAs(MyString)
                updateFileMenu(MyString)
            End If
            kontr_otvorenia.Enabled = False
            DBEngineOpenDatabase(FileName, False, False, ";PWD =<DB_PASSWORD>")
            ' The else branch runs when the file is writable and either frmhesloktory is 0 or
            ' frmheslozmeny accepts it; And and Or evaluate both sides, so frmheslozmeny is also
            ' called with 0.
            If Not frmheslozmeny(frmhesloktory) And Not frmhesloktory = 0 Or Not iba_na_citanie Then
            Else : datadb.Properties(prop_cis).Value = 0
            End If
            datadb.Properties.Refresh()
            datadb.Close()
        Else
            If Not datadb Is Nothing Then datadb.Close()
        End If
        stbStatus.Panels(2).Text = ""
        FileControls = False
        FileName = ""
        Me.Text = Text1 & " 2012 " & IIf(databazaBIO, " BIO ", "")
        Me.TreeView1.Nodes.Clear()
        dbgPersons.Rows = 0
        CloseDochWin()
        PersControls = False
        tbPersons.Items(1).Enabled = False
        txtSearch.Enabled = False
        MenuCells()
    End Sub


    ''' <summary>
    ''' Saving needs tmpdatabase set, because the reopen below expects the temporary working copy.
    ''' </summary>
    Public Sub mnuSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSave.Click
        Dim DBName As String

        If Not tmpdatabase Then Exit Sub

        ' The check block is entered when the file is read-only, or when frmhesloktory is above 0
        ' and frmheslozmeny rejects it.
        If (frmhesloktory > 0 Or Not iba_na_citanie) AndAlso (Not frmheslozmeny(frmhesloktory) And Not frmhesloktory = 0 Or Not iba_na_citanie) Then

            If Not iba_na_citanie Then
                msgbox1("Súbor je otvorený iba na čítanie", MsgBoxStyle.OkOnly, "")
            ElseIf zdopln Then
                msgbox1(text76, MsgBoxStyle.OkOnly, "")

            End If
            ' Save stops here when zdopln is set or the file is open read-only.
            If zdopln Or Not iba_na_citanie Then Exit Sub
        End If
        If FileNew Then
            ' A new file asks for a name; an empty name skips the save but still updates zdopln
            ' and the title.
            DBName = GetFileName(True)
        Else
            DBName = FileName
        End If


        If Not DBName = "" Then
            ' The database is closed before copying, then the temporary working copy TMPDB002.TIN
            ' is reopened, along with the attendance recordset when DochSQL is set.
            datadb.Close()
            If Not otvorene Then SaveFileAs(DBName)
            On Error GoTo err_handler
            DBEngineOpenDatabase(TempPath & "TMPDB002.TIN", False, False, ";PWD =<DB_PASSWORD>")    ''nastavenie tmppath a otvorenie databazy
            If DochSQL <> "" Then dochpecrs = datadb.OpenRecordset(DochSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ShowGroups()
            Me.TreeView1_AfterSelect(TreeView1, Nothing)
            updateFileMenu(DBName)
            ' The extra parentheses pass bol_newperson by value, so the call cannot change it
            ' before it is reset.
            zalohuj_vsetko((bol_newperson))
            bol_newperson = False


        End If
        ' zdopln is set on both success and failure.
        zdopln = True
        LastFile = FileName
        Me.Text = Text1 & " 2012 " & IIf(databazaBIO, " BIO ", "") & " - [" & FileName & "]" & IIf(iba_na_citanie, "", " (iba na čítanie)")
        Exit Sub
err_handler:
        zdopln = True   ''zabrani spustit saveas a open ked je chybka
        msgbox1(TEXT13, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Text1)
        ' The file stays marked dirty after a failed save.
        FileDirty = True
    End Sub
End Class
