' Rewrites the whole dovod table from five in-memory arrays of reason entries: typodchodovSC,
' typodchodovPV, typodchodovNPV, typodchodovPrestavka and typodchodovPracovne. Every existing row
' is deleted first. Each array is then written as one header row built from its element 0,
' followed by its entries from index 1 upward, with field 0 set to the category number 1 to 5.
' posledna_zmena is called after every saved row. Once all rows are written, FileDirty is raised,
' the recordset is closed and Module3.RefreshReasonPickers runs.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility
Imports DAO
Imports Microsoft.VisualBasic.PowerPacks
Partial Module Modulespol

    ''' <summary>
    ''' Replaces the table contents, so the five arrays must already hold the complete current
    ''' state, with element 0 of each carrying the entry count in pocet and that category's export
    ''' settings.
    ''' </summary>
    Public Sub uloz_dovod(ByRef datadb_1 As DAO.Database)
        Dim dovod_rec As DAO.Recordset
        Dim ii As Short

        ' This is opened before the Try, so if OpenRecordset fails there is nothing for Finally to
        ' close and the exception leaves the routine at once.
        dovod_rec = datadb_1.OpenRecordset("Select * from dovod")
        Try

        ' Each current row is deleted before moving on. The method opens no transaction of its
        ' own, so a failure later on leaves the table with whatever rows were already removed or
        ' added.
        Do While Not dovod_rec.EOF
            dovod_rec.Delete()
            dovod_rec.MoveNext()
        Loop

        ' The header row for category 1 takes its count and export settings from element 0. Fields
        ' 2 to 4 get fixed placeholder values rather than entry data.
        dovod_rec.AddNew()
        dovod_rec.Fields(0).Value = 1
        ' pocet is stored on the header and on every entry row of the category, so any single row
        ' of a category carries its count.
        dovod_rec.Fields(1).Value = typodchodovSC(0).pocet
        dovod_rec.Fields(2).Value = 0
        dovod_rec.Fields(3).Value = "aaa"
        dovod_rec.Fields(4).Value = "Prazdne NV"
        dovod_rec.Fields(6).Value = typodchodovSC(0).export_option2
        dovod_rec.Fields(7).Value = typodchodovSC(0).export_option1
        dovod_rec.Fields(8).Value = typodchodovSC(0).export_check1
        dovod_rec.Fields(9).Value = typodchodovSC(0).export_Text1
        ' Every AddNew is completed by its own Update before the next row begins, and
        ' posledna_zmena follows each one.
        dovod_rec.Update(1)
        Call posledna_zmena()

        ' The loop runs from 1 through pocet + 1. With pocet = 3 it writes elements 1 to 4, giving
        ' four entry rows after the header, so the array needs at least pocet + 2 elements.
        For ii = 1 To typodchodovSC(0).pocet + 1
            dovod_rec.AddNew()
            dovod_rec.Fields(0).Value = 1
            dovod_rec.Fields(1).Value = typodchodovSC(0).pocet
            dovod_rec.Fields(2).Value = typodchodovSC(ii).Reprezentovane
            dovod_rec.Fields(3).Value = typodchodovSC(ii).popis
            dovod_rec.Fields(4).Value = typodchodovSC(ii).poznamka
            dovod_rec.Fields(6).Value = typodchodovSC(ii).export_option2
            dovod_rec.Fields(7).Value = typodchodovSC(ii).export_option1
            dovod_rec.Fields(8).Value = typodchodovSC(ii).export_check1
            dovod_rec.Fields(9).Value = typodchodovSC(ii).export_Text1
            dovod_rec.Update(1)
            Call posledna_zmena()
        Next ii

        ' Category 2 repeats the same header-then-entries layout, this time using typodchodovPV.
        dovod_rec.AddNew()
        dovod_rec.Fields(0).Value = 2
        dovod_rec.Fields(1).Value = typodchodovPV(0).pocet
        dovod_rec.Fields(2).Value = 0
        dovod_rec.Fields(3).Value = "aaa"
        dovod_rec.Fields(4).Value = "Prazdne NV"
        dovod_rec.Fields(6).Value = typodchodovPV(0).export_option2
        dovod_rec.Fields(7).Value = typodchodovPV(0).export_option1
        dovod_rec.Fields(8).Value = typodchodovPV(0).export_check1
        dovod_rec.Fields(9).Value = typodchodovPV(0).export_Text1
        dovod_rec.Update(1)
        Call posledna_zmena()

        For ii = 1 To typodchodovPV(0).pocet + 1
            dovod_rec.AddNew()
            dovod_rec.Fields(0).Value = 2
            dovod_rec.Fields(1).Value = typodchodovPV(0).pocet
            dovod_rec.Fields(2).Value = typodchodovPV(ii).Reprezentovane
            dovod_rec.Fields(3).Value = typodchodovPV(ii).popis
            dovod_rec.Fields(4).Value = typodchodovPV(ii).poznamka
            dovod_rec.Fields(6).Value = typodchodovPV(ii).export_option2
            dovod_rec.Fields(7).Value = typodchodovPV(ii).export_option1
            dovod_rec.Fields(8).Value = typodchodovPV(ii).export_check1
            dovod_rec.Fields(9).Value = typodchodovPV(ii).export_Text1
            dovod_rec.Update(1)
            Call posledna_zmena()
        Next ii

        ' Category 3 uses typodchodovNPV, with the same header placeholders as categories 1 and 2.
        dovod_rec.AddNew()
        dovod_rec.Fields(0).Value = 3
        dovod_rec.Fields(1).Value = typodchodovNPV(0).pocet
        dovod_rec.Fields(2).Value = 0
        dovod_rec.Fields(3).Value = "aaa"
        dovod_rec.Fields(4).Value = "Prazdne NV"
        dovod_rec.Fields(6).Value = typodchodovNPV(0).export_option2
        dovod_rec.Fields(7).Value = typodchodovNPV(0).export_option1
        dovod_rec.Fields(8).Value = typodchodovNPV(0).export_check1
        dovod_rec.Fields(9).Value = typodchodovNPV(0).export_Text1
        dovod_rec.Update(1)
        Call posledna_zmena()

        For ii = 1 To typodchodovNPV(0).pocet + 1
            dovod_rec.AddNew()
            dovod_rec.Fields(0).Value = 3
            dovod_rec.Fields(1).Value = typodchodovNPV(0).pocet
            dovod_rec.Fields(2).Value = typodchodovNPV(ii).Reprezentovane
            dovod_rec.Fields(3).Value = typodchodovNPV(ii).popis
            dovod_rec.Fields(4).Value = typodchodovNPV(ii).poznamka
            dovod_rec.Fields(6).Value = typodchodovNPV(ii).export_option2
            dovod_rec.Fields(7).Value = typodchodovNPV(ii).export_option1
            dovod_rec.Fields(8).Value = typodchodovNPV(ii).export_check1
            dovod_rec.Fields(9).Value = typodchodovNPV(ii).export_Text1
            dovod_rec.Update(1)
            Call posledna_zmena()
        Next ii
        ' Category 4 uses typodchodovPrestavka. Its header row still leaves field 5 unset.
        dovod_rec.AddNew()
        dovod_rec.Fields(0).Value = 4
        dovod_rec.Fields(1).Value = typodchodovPrestavka(0).pocet
        dovod_rec.Fields(2).Value = 0
        dovod_rec.Fields(3).Value = "aaa"
        dovod_rec.Fields(4).Value = "Prazdne NV"
        dovod_rec.Fields(6).Value = typodchodovPrestavka(0).export_option2
        dovod_rec.Fields(7).Value = typodchodovPrestavka(0).export_option1
        dovod_rec.Fields(8).Value = typodchodovPrestavka(0).export_check1
        dovod_rec.Fields(9).Value = typodchodovPrestavka(0).export_Text1
        dovod_rec.Update(1)
        Call posledna_zmena()

        For ii = 1 To typodchodovPrestavka(0).pocet + 1
            dovod_rec.AddNew()
            dovod_rec.Fields(0).Value = 4
            dovod_rec.Fields(1).Value = typodchodovPrestavka(0).pocet
            dovod_rec.Fields(2).Value = typodchodovPrestavka(ii).Reprezentovane
            dovod_rec.Fields(3).Value = typodchodovPrestavka(ii).popis
            dovod_rec.Fields(4).Value = typodchodovPrestavka(ii).poznamka
            ' Field 5 is filled only for category 4 entry rows. Headers and rows of the other
            ' categories never set it.
            dovod_rec.Fields(5).Value = typodchodovPrestavka(ii).pv_Renamed
            dovod_rec.Fields(6).Value = typodchodovPrestavka(ii).export_option2
            dovod_rec.Fields(7).Value = typodchodovPrestavka(ii).export_option1
            dovod_rec.Fields(8).Value = typodchodovPrestavka(ii).export_check1
            dovod_rec.Fields(9).Value = typodchodovPrestavka(ii).export_Text1
            dovod_rec.Update(1)
            Call posledna_zmena()
        Next ii

        ' The category 5 header uses a different placeholder text in field 4 from the other four
        ' headers.
        dovod_rec.AddNew()
        dovod_rec.Fields(0).Value = 5
        dovod_rec.Fields(1).Value = typodchodovPracovne(0).pocet
        dovod_rec.Fields(2).Value = 0
        dovod_rec.Fields(3).Value = "aaa"
        dovod_rec.Fields(4).Value = "Prazdne Pracovne"
        dovod_rec.Fields(6).Value = typodchodovPracovne(0).export_option2
        dovod_rec.Fields(7).Value = typodchodovPracovne(0).export_option1
        dovod_rec.Fields(8).Value = typodchodovPracovne(0).export_check1
        dovod_rec.Fields(9).Value = typodchodovPracovne(0).export_Text1
        dovod_rec.Update(1)
        Call posledna_zmena()

        For ii = 1 To typodchodovPracovne(0).pocet + 1
            dovod_rec.AddNew()
            dovod_rec.Fields(0).Value = 5
            dovod_rec.Fields(1).Value = typodchodovPracovne(0).pocet
            dovod_rec.Fields(2).Value = typodchodovPracovne(ii).Reprezentovane
            dovod_rec.Fields(3).Value = typodchodovPracovne(ii).popis
            dovod_rec.Fields(4).Value = typodchodovPracovne(ii).poznamka
            dovod_rec.Fields(6).Value = typodchodovPracovne(ii).export_option2
            dovod_rec.Fields(7).Value = typodchodovPracovne(ii).export_option1
            dovod_rec.Fields(8).Value = typodchodovPracovne(ii).export_check1
            dovod_rec.Fields(9).Value = typodchodovPracovne(ii).export_Text1
            dovod_rec.Update(1)
            Call posledna_zmena()
        Next ii

        ' This flag is set only when every category was written without an exception. If a write
        ' throws, the flag is left unchanged.
        FileDirty = True
        Finally
            ' The recordset is closed whether the rewrite finished or threw partway through.
            dovod_rec.Close()
        End Try

        ' This call sits after the Try block, so it runs only when the save completed and is
        ' skipped if an exception escapes.
        Call Module3.RefreshReasonPickers()
    End Sub

End Module
