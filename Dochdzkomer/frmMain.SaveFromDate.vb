Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub mnustatistika_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnustatistika.Click
        'hlavne menu
        Dim Load_Statistics_OK As DAO.Recordset
        Dim f_state As String
        Dim Frmstatistika As New Frmstatistika
        ' The dialog can change SelPersRS, so the current selection is kept and restored
        ' afterwards.
        Load_Statistics_OK = SelPersRS
        Frmstatistika.Frmstatistika_Load()
        Frmstatistika.ShowDialog()
        Frmstatistika.Dispose()
        Frmstatistika = Nothing
        f_state = ""
        SetWorkState(f_state)
        Me.Activate()
        'vyber pracovnikov pre statistiku
        SelPersRS = Load_Statistics_OK

    End Sub

    Public Sub mnusysinfo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnusysinfo.Click
        frmHelpMain.cmdSysInfo_Click(Nothing, New System.EventArgs())
    End Sub

    Public Sub mnuulozitod_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuulozitod.Click
        'ulozenie zaznamov
        Dim datum_od As Date
        Dim new_datum As String
        Dim db_zal_pec_Table As DAO.Recordset

        'kontroly na integritu a konzistenciu

        If (frmhesloktory > 0 Or Not iba_na_citanie) AndAlso (Not frmheslozmeny(frmhesloktory) And Not frmhesloktory = 0 Or Not iba_na_citanie) Then
            If Not iba_na_citanie Then
                Modulespol.msgbox1("Súbor je otvorený iba na čítanie")
            Else
                Modulespol.msgbox1(text76)
            End If
            Exit Sub
        End If

        ' A date that fails conversion jumps to err_datum and asks again; empty input cancels.
        On Error GoTo err_datum
vstup:  'vstupny datum
        new_datum = InputBox(TEXT49, TEXT50)

        If new_datum = "" Then Exit Sub
        datum_od = new_datum
        GoTo uloz1
err_datum:
        msgbox1("Nesprávny format datumu ")
        Resume vstup

        ' a ulozi nazov suboru pre ulozenie zaznamu 
uloz1:
        On Error GoTo err1
        Dim new_name As String = ""
        Dim new_name2 As String = ""
        Dim subor_v_praci As String = ""
        Do

            new_name = Module3.GetFileName(True)

            new_name2 = new_name & "_x"

        Loop While Not (skontroluj_subor(new_name) And skontroluj_subor(new_name2) And new_name <> FileName)
        '- kontrola za nazov suberu

        If new_name <> "" Then
            Dim Backup_File_Pl As String
            ' The main database is closed before SaveFileAs copies it to the temporary _x file. Its
            ' name is kept, so that the same file is opened again below.
            subor_v_praci = datadb.Name
            datadb.Close()
            Backup_File_Pl = Modulespol.FileName
            SaveFileAs(new_name2)
            ' The copy is not the file in work, which is opened again below.
            Modulespol.FileName = Backup_File_Pl
            On Error GoTo err1
            DBEngineOpenDatabase_(datadb1, new_name2, False, False, ";PWD=<database-password-1>")

            On Error GoTo err1
            db_zal_pec_Table = datadb1.OpenRecordset("select * from peciatky order by time1")
            db_zal_pec_Table.MoveFirst()

            On Error GoTo er2
            ' Rows come sorted by time1, so deletion stops at the first record dated on or after
            ' datum_od; any error here jumps to er2 and keeps what was already removed.
            While Not db_zal_pec_Table.EOF And CDate(db_zal_pec_Table.Fields(1).Value) < datum_od
                db_zal_pec_Table.Delete()
                db_zal_pec_Table.MoveNext()
            End While
er2:
            On Error GoTo -1
            On Error GoTo err1
            datadb1.Properties(prop_cis).Value = 0
            datadb1.Properties.Refresh()

            datadb1.Close()
            ' CompactDatabase fails if the target exists, so an earlier copy the user chose to
            ' replace is removed first.
            If Dir(new_name) <> "" Then Kill(new_name)
            On Error GoTo err2
            ' Compaction is tried with three passwords in turn, each failure falling through to
            ' the next.
            UpgradeSupport.DAODBEngine_definst.CompactDatabase(new_name2, new_name, , , ";PWD =<database-password-1>")
            GoTo vytaz
err2:
            On Error GoTo -1
            On Error GoTo err3
            UpgradeSupport.DAODBEngine_definst.CompactDatabase(new_name2, new_name, , , ";PWD =<database-password-2>")
            GoTo vytaz
err3:
            On Error GoTo -1
            On Error GoTo err1
            UpgradeSupport.DAODBEngine_definst.CompactDatabase(new_name2, new_name, , , ";PWD =<database-password-3>")
            On Error GoTo err1
vytaz:
            ' Only the compacted file is kept.
            Kill(new_name2)

            Call prav_kopiu_doch_zazanam_sys(new_name, Backup_File_Pl & ".doch_zaznam.zal")

            DBEngineOpenDatabase(subor_v_praci, False, False, ";PWD =<database-password-3>")

            ' The old recordset belonged to the closed database, so it is reopened.
            If DochSQL <> "" Then
                dochpecrs = datadb.OpenRecordset(DochSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            End If

            Call updateFileMenu(new_name)
        End If
        ShowGroups()
        TreeView1_AfterSelect(TreeView1, Nothing)
        Call updateFileMenu(new_name)
        Exit Sub

err1:
        ' The copy's work file is removed and, once the main database was closed, the file in work
        ' is opened again with its views, as after a copy.
        On Error GoTo -1
        On Error Resume Next
        datadb1.Close()
        Kill(new_name2)
        If subor_v_praci <> "" Then
            DBEngineOpenDatabase(subor_v_praci, False, False, ";PWD =<database-password-3>")
            If DochSQL <> "" Then dochpecrs = datadb.OpenRecordset(DochSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ShowGroups()
            TreeView1_AfterSelect(TreeView1, Nothing)
        End If
        msgbox1(TEXT13, MsgBoxStyle.Critical, Text1)
    End Sub
End Class
