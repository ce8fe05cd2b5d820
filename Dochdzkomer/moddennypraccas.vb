' Holds program-wide public state and builds SQL SELECT text over the Persons and Peciatky tables.
' The builder functions join strings, adding a State filter of 3 - SelDatabase whenever
' SelDatabase exceeds 1. CreatePersonsSQL and CreatePeciatkySQL3 also add a condition taken from
' the Tag of the node selected in frmMain.TreeView1. Days are written either as d.m.yyyy literals
' or as separate day, month and year numbers, and some builders paste caller-supplied SQL text
' inside parentheses. The rest of the module is public fields, mostly String or String arrays that
' start as Nothing; because Module members need no qualifier, any code can read them, and
' prepis_jazyk can fill any of them by reference.
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module moddennypraccas
    ''' <summary>
    ''' VB.NET array declarations give the upper bound, not the length, so nazovcit holds 33 strings
    ''' at indices 0 through 32, each Nothing until assigned.
    ''' </summary>
    Public nazovcit(32) As String
    ''' <summary>
    ''' Set to 0 explicitly; frmcitackypocet and znizit below also start at 0, because that is the
    ''' default for Short and Single.
    ''' </summary>
    Public intmax1 As Short = 0
    Public frmcitackypocet As Short
    Public znizit As Single
    ''' <summary>
    ''' Four slots, indices 0 to 3, by the same upper-bound rule.
    ''' </summary>
    Public novyzamlab(3) As String
    Public kopiatxtyear As String
    Public poslednykrattyzdne As Short
    Public posldatum As String
    Public query1 As String
    ''' <summary>
    ''' Fourteen entries, indices 0 to 13.
    ''' </summary>
    Public previewtooltip(13) As String
    Public sLabel As String
    ''' <summary>
    ''' By the upper-bound rule, histstatoption has 9 entries, nastavdni 7, nastgraflist1 10,
    ''' nastgraflist2 2 and statOptdochachadzka 11.
    ''' </summary>
    Public histstatoption(8) As String
    Public nastavdni(6) As String
    Public nastavoptPrestavka(2) As String
    Public nastavoptPriNedodPracDoby(3) As String
    Public nastavsstab(2) As String
    Public nastgraflist1(9) As String
    Public nastgraflist2(1) As String
    Public statOptdochachadzka(10) As String
    ''' <summary>
    ''' Starts as False, the Boolean default.
    ''' </summary>
    Public teraz As Boolean
    ''' <summary>
    ''' Selects every column of Persons sorted by name1; the State filter is the only condition it
    ''' can add, so with SelDatabase of 1 or less no WHERE clause is emitted and all rows are
    ''' returned.
    ''' </summary>
    Public Function CreatePersonsSQLpom() As String
        ' Subtraction binds tighter than &, so 3 - SelDatabase is computed first: SelDatabase 2
        ' gives WHERE State = 1 and SelDatabase 3 gives WHERE State = 0.
        CreatePersonsSQLpom = "SELECT * FROM Persons" & IIf(SelDatabase > 1, " WHERE State = " & 3 - SelDatabase, "") & " Order by name1"
    End Function

    ''' <summary>
    ''' Both parameters are ByRef, but only kam is changed: after the call the caller's variable
    ''' holds the same string as co, so passing one of the module fields as kam sets that field.
    ''' </summary>
    Public Sub prepis_jazyk(ByRef kam As String, ByRef co As String)
        kam = co
    End Sub

    ''' <summary>
    ''' Same base query as CreatePersonsSQLpom, with the selected tree node's condition added; when
    ''' nothing is selected it changes the TreeView selection in frmMain before reading it.
    ''' </summary>
    Public Function CreatePersonsSQL() As String
        Dim nodetag As String
        nodetag = "true"
        ' Nodes(1) is the second root node of the zero-based collection, so the tree needs at
        ' least two root nodes for this fallback to find a node.
        If frmMain.TreeView1.SelectedNode Is Nothing Then _
            frmMain.TreeView1.SelectedNode = frmMain.TreeView1.Nodes(1)
        ' Mid is 1-based, so starting at position 8 drops the first seven characters of the Tag
        ' and keeps the rest as SQL condition text; a Tag of seven characters or fewer yields an
        ' empty string.
        nodetag = Mid(frmMain.TreeView1.SelectedNode.Tag, 8)
        ' The tree condition sits inside the IIf true branch, so it is applied only when
        ' SelDatabase exceeds 1; otherwise every person is returned whatever node is selected.
        CreatePersonsSQL = "SELECT * FROM Persons" & IIf(SelDatabase > 1, " WHERE State = " & 3 - SelDatabase & " AND " & nodetag, "") & " ORDER BY Name1"
    End Function

    ''' <summary>
    ''' Reads Persons and Peciatky together and keeps Type 2 rows sorted by Name1.
    ''' </summary>
    Public Function CreatePersonsSQL3() As String
        ' The IIf picks the connective so the Type test always joins correctly: with the State
        ' filter the text reads WHERE State = n AND Peciatky.Type = 2, without it WHERE
        ' Peciatky.Type = 2.
        CreatePersonsSQL3 = "SELECT * FROM Persons, Peciatky" & IIf(SelDatabase > 1, " WHERE State = " & 3 - SelDatabase & " AND", " WHERE") & " Peciatky.Type = 2 ORDER BY Name1"
    End Function

    ''' <summary>
    ''' Returns Peciatky rows joined to Persons on PIndex for one day. The day is written as a
    ''' d.m.yyyy literal, so day and month carry no leading zeros, and DateValue on both sides
    ''' compares dates without the time of day. odd is inserted verbatim inside parentheses and must
    ''' be a complete boolean SQL expression.
    ''' </summary>
    Public Function CreatePeciatkySQL2(ByRef time As Date, ByRef odd As String) As String
        ' Rows sort by person, date and Smena, then by spectyp with null treated as 0, then Time1
        ' and Type; the iif(isnull()) gives null spectyp rows the same place as spectyp 0 instead
        ' of wherever the database puts nulls.
        CreatePeciatkySQL2 = "SELECT Name, Time1, Time2, Type, Smena, Odchod, State, Peciatky.* FROM Persons, Peciatky WHERE Persons.PIndex = Peciatky.PIndex AND DateValue(date) = DateValue('" & VB6.Format(time, "d.m.yyyy") & "')" & IIf(SelDatabase > 1, " AND State = " & 3 - SelDatabase, "") & " and (" & odd & ")" & " ORDER BY Persons.Name1,Date,Smena,iif(isnull(spectyp),0,spectyp),time1, Type"
    End Function

    ''' <summary>
    ''' Same query as CreatePeciatkySQL2, but the extra filter is a numeric Persons.oindex value: -1
    ''' adds no filter, and any other value such as 4 appends and Persons.oindex=4.
    ''' </summary>
    Public Function CreatePeciatkySQL2_e(ByRef time As Date, ByRef odd As Short) As String
        ' Because odd is a Short, concatenation turns it into digits, so this filter can only ever
        ' be an equality on oindex.
        CreatePeciatkySQL2_e = "SELECT Name, Time1, Time2, Type, Smena, Odchod, State, Peciatky.* FROM Persons, Peciatky WHERE Persons.PIndex = Peciatky.PIndex AND DateValue(date) = DateValue('" & VB6.Format(time, "d.m.yyyy") & "')" & IIf(SelDatabase > 1, " AND State = " & 3 - SelDatabase, "") & IIf(odd = -1, "", " and Persons.oindex=" & odd) & " ORDER BY Name1,Date,Smena,iif(isnull(spectyp),0,spectyp),time1, Type"
    End Function

    ''' <summary>
    ''' Has no As clause, so the result is an Object holding the built string. Unlike the other
    ''' builders it ignores SelDatabase and always requires State = 1, and it matches the day by its
    ''' parts instead of through a formatted literal.
    ''' </summary>
    Public Function createpeciatkysql22(ByRef time As Date, ByRef odd As String)
        ' The parts are computed in VB from time and inserted as plain numbers: day 7 of month 11
        ' gives DatePart('d', date) =7 AND DatePart('m', date) = 11 followed by the four-digit
        ' year, so the database never parses a date string.
        createpeciatkysql22 = "SELECT Name, time1, Time2, Type, Smena, Odchod, State, Peciatky.* FROM Peciatky, Persons WHERE Persons.PIndex = Peciatky.PIndex AND State = 1 AND " & " DatePart('d', date) =" & DatePart(DateInterval.Day, time) & " AND DatePart('m', date) = " & DatePart(Microsoft.VisualBasic.DateInterval.Month, time) & " AND Year(date) = " & DatePart(Microsoft.VisualBasic.DateInterval.Year, time) & " and (" & odd & " )" & "ORDER BY  Persons.Name1,Date,Smena,iif(isnull(spectyp),0,spectyp),time1, Type"
    End Function
    ''' <summary>
    ''' Lists Type 2 Peciatky rows whose Time1 falls on the given day, limited by the selected tree
    ''' node's condition and sorted by Smena, Type and Time1; unlike CreatePersonsSQL it does not
    ''' choose a node first, so a node must already be selected.
    ''' </summary>
    Public Function CreatePeciatkySQL3(ByRef time As Date) As String
        ' Replace rewrites every Persons. prefix in the Tag condition to Peciatky., so
        ' Persons.OIndex = 2 would test the Peciatky column of that name. The parentheses keep an
        ' OR inside it from escaping the surrounding ANDs, and the condition is applied whatever
        ' SelDatabase is.
        CreatePeciatkySQL3 = "SELECT Name, Time1, Time2, Type, Smena, Odchod, State, Peciatky.PIndex, Odchod, Date, Peciatky.OIndex FROM Persons, Peciatky WHERE (" & Replace(Mid(frmMain.TreeView1.SelectedNode.Tag, 8), "Persons.", "Peciatky.") & ") AND Persons.PIndex = Peciatky.PIndex AND DateValue(Time1) = DateValue('" & VB6.Format(time, "d.m.yyyy") & "')" & IIf(SelDatabase > 1, " AND State = " & 3 - SelDatabase, "") & " AND Type = 2" & " ORDER BY Smena, Type, Time1"
    End Function
    ''' <summary>
    ''' Returns the distinct people who have a Type 2 Peciatky row whose Time1 falls on the given
    ''' day, ordered by Name, using the same State filter and d.m.yyyy literal as the other
    ''' builders.
    ''' </summary>
    Public Function CreateNamesSQL3(ByRef time As Date) As String
        ' DISTINCT over Name and PIndex collapses several matching rows for one person into a
        ' single result row, while two people sharing a Name stay separate as long as their PIndex
        ' values differ.
        CreateNamesSQL3 = "SELECT DISTINCT Name, Peciatky.PIndex FROM Persons, Peciatky WHERE Persons.PIndex = Peciatky.PIndex" & IIf(SelDatabase > 1, " AND State = " & 3 - SelDatabase, "") & " AND Type = 2" & " AND DateValue(Time1) = DateValue('" & VB6.Format(time, "d.m.yyyy") & "') ORDER BY Name"
    End Function
    Public vymazcombo1 As Boolean
    Public chyba As Boolean
    ''' <summary>
    ''' Declared with no As clause, so spusti is typed Object and can hold any value, unlike the
    ''' typed fields around it.
    ''' </summary>
    Public spusti
    Public previewstrana As String
    Public comes As String
    Public previest As String
    Public trebae As Boolean

    Public nastkodprenasatpodnoch As String
    Public nastkodprenasattitle As String
    Public neplatnyharkluc As String
    Public tabsmena As String
    Public zobrazene_zakazky As Boolean
    Public zobrazene_zakazky_sumar As Boolean
    Public cotyzd As String
    Public cptdoch As String

    Public vlozopravcapt As String
    Public vlozopravdatum As String
    Public vlozopravok As String
    Public vlozopravpridat As String
    Public vlozopravzrusit As String
    Public vlozopravprep As String
    Public vlozopravhelp As String

    Public novyzamlab2 As String
    Public novyzamok As String
    Public novyzamzrus As String
    Public novyzamhelp As String
    Public novyzamedit As String
    Public novyzamnastup As String
    Public novyzamukonc As String
    Public novyzamcapt As String

    Public textvsetky As String
    Public previewhelp As String
    Public previewcpt As String
    Public previewsum As String
    Public previewvyhl As String
    Public previewzrus As String
    Public previewframecapt As String

    Public presunycpt As String
    Public OddelenieNove As String
    Public Oddeleniezmazat As String
    Public oddeleniepresun As String

    Public Frmcitackycit As String
    Public frmcitackynazov As String
    Public Frmcitackynazovcit As String
    Public frmcitackypridaj As String
    Public frmcitackyzrusposlednu As String

    Public budiklabel1 As String
    Public budikcpt As String
    Public budiklabel2 As String
    Public budiklabel16 As String

    Public displabel9 As String
    Public displcpt As String
    Public displabel7 As String
    Public displabel10 As String
    Public displabel1 As String

    Public helpcpt As String
    ''' <summary>
    ''' In VB.NET one As clause types every name in the list, so histstatcpt is a String just like
    ''' histstatfra; the same holds for each comma-separated declaration in this module.
    ''' </summary>
    Public histstatcpt, histstatfra As String
    Public histlabel1, histcpt, histlabel2, histwmount As String

    Public sviatkycpt, sviatkprid As String
    Public sviatkydatum As String
    Public sviatkyoprav, sviatkynovy, sviatkyvymaz, sviatkypopis, sviatkoprav As String
    Public ddpdoprav, ddpdprid As String

    Public prenoscmd2 As String
    Public prenoscpt As String
    Public prenoscmd3 As String
    Public prenoslabel1 As String

    Public exportcmd1 As String
    Public exportcpt As String
    Public exportdbf As String
    Public exporttxt As String

    'premenne v Nastav
    Public nastavlebel10 As String
    Public nastavsmena As String

    Public nastavlabel27, nastavlabel24 As String
    Public nastavoptInyPracCas As String

    Public nastavoption1_1 As String
    Public nastavsviatky As String
    Public nastavcpt As String
    Public nastavnastav As String
    Public nastavoption1_0 As String
    Public nastavoptDennyPracCas As String
    Public nastavoption2 As String
    Public nastavlabel251 As String
    Public nastavmenit As String
    Public nastavsmeny As String

    Public nastavoptPruzPracCas_0 As String
    Public nastavoptPruzPracCas_1 As String
    Public naatsvachkPovolenyNadcas As String
    Public nastavchkPoobednajsia As String
    Public nastavlabel3 As String
    Public nastavlabel2 As String
    Public nastavfraPocitaniePriplatkov As String
    Public nastavfraNastCasuPrestavok As String
    Public nastavframe2 As String
    Public nastavframe3 As String
    Public nastavfraostatne As String
    Public nastavlabel1 As String
    Public nastavlabel25 As String
    Public nastavlabel4 As String
    Public nastavchkNocna As String
    Public nastavchkPovolenyPred As String
    Public nastavvsetci As String
    ''' <summary>
    ''' The identifier contains an accented letter, which VB.NET accepts; every reference must spell
    ''' it with the same letter.
    ''' </summary>
    Public nastav_expPríplatky As String
    Public nastav_expcaption, nastav_expDochádzka, nastav_expcapt1, nastav_expcapt0, nastav_expLabel6, nastav_expLabel4 As String
    Public nastav_expLabel2, nastav_expLabel18, nastav_expLabel17, nastav_expframe1, nastav_expLabel26, nastav_expLabel27 As String
    Public nastav_expLabel24, nastav_expLabel1, nastav_expLabel3, nastav_expLabel5, nastav_expLabel25 As String
    Public nastav_exppreniest As String
    ''' <summary>
    ''' Thirty-three entries, indices 0 to 32.
    ''' </summary>
    Public nastav_expcheck2(32) As String

    ''' <summary>
    ''' nast_kodcombo1 has 8 entries and nast_kodcombo2 has 4.
    ''' </summary>
    Public nast_kodcombo1(7) As String
    Public nast_kodcombo2(3) As String
    Public previewladscape, previewportrait As String
    Public previewdochadzka As String
    Public nastavcheck4, nastavcheck2, nastavcheck1, nastavcheck3 As String
    Public nastavcheck5 As String
    Public nastavcheckddpp As String

    'Premenne v grafe
    Public nastgraflabel1 As String
    Public nastgrafcaption As String
    Public nastgraflabel2 As String
    'Premenne v statistike
    Public statOptoneskorenie, statlabel4, statcheck2, statlabel11 As String
    Public statOptdochadzka As String

    Public statlabel8, statcheck1, statcheck3 As String
    Public statlabel5 As String
    Public statOptoppr As String
    Public statpopis_2 As String
    Public statOptporoku, statoptpostvrtroku, statoptpotyzdnoch As String
    Public statoptceleobdpbie As String
    Public statlabel14 As String
    Public statcaption, statlabel3 As String
    Public statOptpodnoch, statoptpomesiacoch, statOptpopolroku As String
    Public statCmdvybergrafu As String
    Public statpopis_4 As String
    Public statvsetci, statpre As String
    Public statsstab1_3, statsstab1_1, statopthod_0, statoptdochachadzka_16 As String
    Public exportcommand6 As String
    Public statoptdochachadzka_14, statoptdochachadzka_17, statopthod_1, statsstab1_2, statzmien As String

    Public frmjheslonovy, frmjheslolabel2, frmjheslolabel1, frmjheslocheck1, frmjheslonovy1 As String
    Public frmzobrazsumcapcheck1, frmzobrazsumcapcheck2 As String
    Public frmzmenypre, frmzmenyobdobie, frmzmenycele, frmzmenycaption, frmzmenyceleod, frmzmenyod As String
    Public frmnasthlabel2, frmnasthlabel1, frmnasthlabel4, frmnasthnazov As String

    'Premenne vo forme na zmenu datumu
    Public frmdatumlabel2, frmdatumlabel3 As Object
    ''' <summary>
    ''' These four are String, while frmdatumlabel2 and frmdatumlabel3 just above are declared As
    ''' Object; frmdatumlabel3a is a separate field from frmdatumlabel3.
    ''' </summary>
    Public frmdatumlabel3a, text59j, text57j, dddpdcaption As String


    'Premenne vo forme pre nove oddelenie
    Public text58j, text60j, text61j As String

    'Premenne vo forme pre zobraznenie
    Public frmzobraznazov As String
    Public frmdisplaylabel2, frmdisplaysstab1 As String
    Public frmdisplaylabel1, frmdisplaylabel3, frmdisplaylabel4 As String

    'Premenne vo forme pre zmenu rodu
    Public frmcaption, frmfind_2, frmfind_0, frmgrouplabel2, frmosobneosobnecislo As Object
    ''' <summary>
    ''' Like the line above, these five are Object, so values stored in them are not checked as
    ''' strings at compile time.
    ''' </summary>
    Public frmgrouplabel1, frmgroupoprav, frmfind_1, frmfind_3, frmcommand1 As Object

    'Premenne vo forme pre dalsie nastavenia
    Public frmfindlabel2, frminfolabel2, frmtext3, frmtext1, frmpreplabel2_1, frmprepcaption As String
    Public frmpreplabel2_0, frmpreplabel4, frmtext2 As String

    'zmena cisiel
    Public frminfocaption, frminfolabel4, frminfotext1 As String

    'Premenne v forme preview
    Public frmprevframe2, frmprevframe1, frmprevcaption, frmprevcheck1, frmprevcheck2, frmprevcheck3 As String

    'Premenne v Zobraz.Prip.
    Public frmpripCheck12, frmpripCheck6, frmpripLabel12, frmpripFrame4, frmpripCheck3, frmpripLabel2, frmpripLabel1 As String

    Public frmpripFrame1, frmpripFrame2, frmpripFrame3, frmpripFrame5 As String
    Public frmpripCheck4, frmpripLabel8 As String
    Public frmpripCheck10, frmpripCheck11, frmpripCheck13 As String
    Public frmpripLabel9 As String

    Public frmnastavcheck7 As String
    Public frmnastavtext3 As String
    Public frmnastavtext1 As String
    Public frmnastavtext2 As String
    Public frmnastavtext4 As String
    Public frmnastavlabel30 As String
    Public frmnastavcheck6 As String

    Public displabel3_1 As String
    Public displabel2_3 As String
    Public displabel2_1 As String
    Public dispsstab1_0 As String
    Public dispsstab1_1 As String
    Public displabel2_2 As String
    Public displabel8 As String
    Public displabel3_2 As String
    Public displabel3_3 As String

    Public pom_GetPrezCaption, last_pom_GetPrezCaption As String

    Public frmexport_command4, frmexport_command8, frmexport_chkVsetci As String
    Public frmvloz_caption, frmVloz_Label4, frmVloz_Label5, frmVloz_Label6, frmVloz_Label7, frmVloz_Label8 As String
    Public frmvymaz_caption, frmvymaz_label4 As String
    Public frmPrez_option4 As String
    Public frmheslo_label1, frmheslo_label2, frmheslo_command1_0, frmheslo_command1_1 As String
    Public frmdoplzalohy_caption, frmdoplzalohy_Label2_0, frmdoplzalohy_Label2_1, frmdoplzalohy_Label4 As String
    Public frmdoplzalohy_CancelButton_Renamed, frmdoplzalohy_OKButton As String
    Public frmakt_caption, frmakt_Command1, frmakt_Command3, frmakt_label1 As String
    Public mnuObdobie_caption, mnudataadd_text, mnunacitatdoyalohy_text As String
    Public frmnazovfirmy_label1, frmnazovfirmy_label2, frmnazovfirmy_caption, frmnazovfirmy_option2, frmnazovfirmy_option1 As String
    Public frmNastav_TabControl1_TabPages_1, frmNastav_TabControl1_TabPages_2, frmNastav_TabControl1_TabPages_3, frmNastav_TabControl1_TabPages_4 As String
    Public frmNastav_Option1_2, frmNastav_label41, frmNastav_label42, frmNastav_label8, frmNastav_label9 As String
    Public frmNastav_Label40_0, frmNastav_Label43_0, frmNastav_label28, frmNastav_label11 As String
    Public frmNastav_optTyzdeniPracCas, frmNastav_Frame5 As String
    Public frmNastav_label46, frmNastav_label47, frmNastav_label48, frmNastav_label5 As String
    Public frmNastav_label30, frmNastav_label31, frmNastav_label33, frmNastav_label34, frmNastav_label35, frmNastav_label36, frmNastav_label37, frmNastav_label6 As String
    Public frmNastav_check10, frmNastav_check8, frmNastav_check9, frmNastav_Frame6 As String
    Public Frmoddelenie_option1_0, Frmoddelenie_option1_1, Frmoddelenie_label3 As String
    Public frmNastav_combo5_1, frmNastav_combo5_2 As String
    Public frmGroup_1, frmGroup_2, frmgroup_3, frmgroup_4, frmgroup_5 As String
    Public dalsia_caption, dalsia_frame1, dalsia_frame2, dalsia_frame3, dalsia_frame4, dalsia_frame5 As String
    Public dalsia_command6, dalsia_command7, dalsia_command1, dalsia_command2, dalsia_command3, dalsia_command4, dalsia_command5 As String
    ''' <summary>
    ''' The numbered dalsia_ fields run from 1 to 13 with no dalsia_5.
    ''' </summary>
    Public dalsia_1, dalsia_2, dalsia_3, dalsia_4, dalsia_6, dalsia_7, dalsia_8, dalsia_9, dalsia_10, dalsia_11, dalsia_12, dalsia_13 As String
    Public frmautom_caption, frmautom_Label1, frmautom_Label2, frmautom_Command2, frmautom_Command3, frmautom_Command4 As String
    Public frmautom_check1_0, frmautom_check1_1, frmautom_check1_2, frmautom_check1_3, frmautom_check1_4, frmautom_check1_5, frmautom_check1_6, frmautom_check1_7 As String
    Public frmprenos_Caption, frmprenos_check1, frmprenos_Option1_0, frmprenos_Option1_1, frmprenos_Option1_2, frmprenos_Option1_3 As String
    Public frmprenos_Label1, frmprenos_OKButton, frmprenos_CancelButton_Renamed As String
    Public frmOnLine_caption, frmOnLine_label1, frmOnLine_check1, frmOnLine_check2, frmOnLine_check3, frmOnLine_cmdOK, frmOnLine_cmdZrus As String
    Public frmjheslo_check2, frmjheslo_check3, frmjheslo_check4 As String
    Public Frmnastheslo_check1, Frmnastheslo_label5, Frmnastheslo_1 As String
    Public frmcitacky_TabPages_0, frmcitacky_TabPages_1, frmcitacky_TabPages_2, frmcitacky_TabPages_3 As String
    Public frmTouch_caption, frmTouch_label1, frmTouch_Check1, frmTouch_command1, frmTouch_command2, frmTouch_command3, frmTouch_command4 As String
    Public Frmzmeny_1, Frmzmeny_2, Frmzmeny_3, Frmzmeny_4, Frmzmeny_5 As String
    Public frmzmeny_6, frmzmeny_7, frmzmeny_8, frmzmeny_9, frmzmeny_10 As String
    Public frzmeny_command4, frzmeny_label2_0, frzmeny_label2_1, frzmeny_label2_2, frzmeny_label2_3 As String
    Public nastav_expLabel9, nastav_expLabel8 As String
    Public Frmexportpam_frame2 As String
    ''' <summary>
    ''' These are individual String fields, not array elements, so code must name each one rather
    ''' than index into them.
    ''' </summary>
    Public Frmexportpam_check2_32, Frmexportpam_check2_33, Frmexportpam_check2_34, Frmexportpam_check2_35 As String
    Public Frmexportpam_check2_36, Frmexportpam_check2_37, Frmexportpam_check2_38, Frmexportpam_check2_39 As String
    Public frzmeny_command5 As String
    Public Nastserv_caption, Nastserv_command1, Nastserv_command2 As String
    Public Nastserv_label2, Nastserv_label3, Nastserv_label4, Nastserv_label5, Nastserv_label6, Nastserv_label7, Nastserv_label8 As String
    Public frmperson_Label1_5, frmperson_Label34, frmperson_Label35, frmperson_Label36, frmperson_Label3, frmperson_Label6, frmperson_Label15 As String
    Public frmPerson_1, frmPerson_2, frmPerson_3, frmPerson_4, frmPerson_5, frmPerson_6 As String
    Public frmperson_7, frmperson_8, frmperson_9, frmperson_10, frmperson_11, frmperson_12, frmperson_13, frmperson_14 As String
    Public frmperson_command1, frmperson_command2, frmperson_command3 As String
    Public frmperson_Chkpracdni, frmperson_Chksobota, frmperson_chknedela As String
    Public frmosobne_pristup As String
    Public neopr_1, neopr_2, neopr_3, neopr_4 As String
    Public frmmain_cmdControl_6, frmmain_cmdControl_7 As String
    Public frmpreview_cmdtlac, frmpreview_label4, frmpreview_label2 As String
    Public frmzobrazprip_frame7, frmzobrazprip_check14, frmzobrazprip_check15, frmzobrazprip_check16, frmzobrazprip_check17 As String
    Public frmzobrazprip_check9_0, frmzobrazprip_check9_1, frmzobrazprip_check9_2, frmzobrazprip_check9_3, frmzobrazprip_check9_4 As String
    Public frmzobrazprip_check9_5, frmzobrazprip_check9_6, frmzobrazprip_check9_7, frmzobrazprip_check9_8 As String
    Public mnuyobraykody_1, mnuyobraykody_2, mnuyobraykody_3, mnuyobraykody_4, mnuyobraykody_5, mnuyobraykody_6 As String
    Public Pritomny_1, Pritomny_2, Pritomny_3 As String
    Public Dochazka_3, Dochazka_2, Dochazka_1, dochadzka_4 As String
    Public frmmain_Sumar_1, frmmain_Sumar_2, frmmain_Sumar_3, frmmain_Sumar_4, frmmain_Sumar_5, frmmain_Sumar_6 As String
    ''' <summary>
    ''' mnuspolsumar_1 through mnuspolsumar_43 are 43 separate String fields with no gaps in the
    ''' numbering.
    ''' </summary>
    Public mnuspolsumar_1, mnuspolsumar_2, mnuspolsumar_3, mnuspolsumar_4, mnuspolsumar_5, mnuspolsumar_6, mnuspolsumar_7 As String
    Public mnuspolsumar_8, mnuspolsumar_9, mnuspolsumar_10, mnuspolsumar_11, mnuspolsumar_12, mnuspolsumar_13, mnuspolsumar_14 As String
    Public mnuspolsumar_15, mnuspolsumar_16, mnuspolsumar_17, mnuspolsumar_18, mnuspolsumar_19, mnuspolsumar_20, mnuspolsumar_21 As String
    Public mnuspolsumar_22, mnuspolsumar_23, mnuspolsumar_24, mnuspolsumar_25, mnuspolsumar_26, mnuspolsumar_27, mnuspolsumar_28 As String
    Public mnuspolsumar_29, mnuspolsumar_30, mnuspolsumar_31, mnuspolsumar_32, mnuspolsumar_33, mnuspolsumar_34, mnuspolsumar_35 As String
    Public mnuspolsumar_36, mnuspolsumar_37, mnuspolsumar_38, mnuspolsumar_39, mnuspolsumar_40, mnuspolsumar_41, mnuspolsumar_42 As String
    Public mnuspolsumar_43 As String
    Public error_1, error_2 As String

    ''' <summary>
    ''' mnuPritomny_text has 8 entries and frmperson_label12 has 13.
    ''' </summary>
    Public mnuPritomny_text(7) As String
    Public frmperson_label12(12) As String
    ''' <summary>
    ''' Seven entries, indices 0 to 6.
    ''' </summary>
    Public frmperson_lblKolonka(6) As String
    ''' <summary>
    ''' PV_0, NPV_0, SC_0 and PC_0 each have four entries, indices 0 to 3.
    ''' </summary>
    Public PV_0(3) As String
    Public NPV_0(3) As String
    Public SC_0(3) As String
    Public PC_0(3) As String
End Module
