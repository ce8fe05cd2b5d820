' Builds the SQL text used to read attendance rows, positions the shared recordset on an
' employee's record for a given day, converts between odd numeric entry-type codes and their
' labels, and loads the program's interface texts (Slovak) into module-level variables and
' Modulespol fields. Both SQL builders join Persons to Peciatky on PIndex and apply the same State
' filter derived from Modulespol.SelDatabase. GetPecType and GetOdchodTypeInt both work from
' labels in Modulespol.tabodchod, several of which nastav_pov assigns, so nastav_pov has to run
' before either is used. GetProperty returns nothing; its effect is the new position of
' Modulespol.settrs.
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Module moddennypraccas
    ''' <summary>
    ''' Returns SQL listing each distinct employee name and PIndex that has a Peciatky row on the
    ''' calendar day of time, sorted by name. Because both sides go through DateValue, the time of
    ''' day carried in time has no effect. time is passed ByRef but is only read.
    ''' </summary>
    Function CreateNamesSQL(ByRef time As Date) As String
        ' State filter: for SelDatabase 1 or less no condition is added; otherwise State must
        ' equal 3 - SelDatabase, so SelDatabase 2 selects State 1 and SelDatabase 3 selects State
        ' 0. The day literal is written as d.m.yyyy, day first, without leading zeros.
        Dim sql As String = "SELECT DISTINCT Name, Peciatky.PIndex FROM Persons, Peciatky " & _
                            "WHERE Persons.PIndex = Peciatky.PIndex" & _
                            IIf(Modulespol.SelDatabase > 1, " AND State = " & (3 - Modulespol.SelDatabase), "") & _
                            " AND DateValue(Time1) = DateValue('" & VB6.Format(time, "d.m.yyyy") & "') " & _
                            "ORDER BY Name"
        Return sql
    End Function
    ''' <summary>
    ''' Returns SQL for every joined Persons/Peciatky row whose Time1 falls on or after January 1 of
    ''' the year taken from Now at call time, with the same State filter as CreateNamesSQL. Ordering
    ''' by Time1 and then Type keeps rows that share a Time1 grouped by type.
    ''' </summary>
    Function CreateDovZostSQL() As String
        ' Only a lower bound on Time1 is applied, so rows with any later Time1 in the table are
        ' included as well.
        Dim sql As String = "SELECT Name, Time1, Time2, Type, Smena, Odchod, State, Peciatky.PIndex, Date FROM Persons, Peciatky" & _
                    " WHERE Persons.PIndex = Peciatky.PIndex" & _
                    IIf(Modulespol.SelDatabase > 1, " AND State = " & (3 - Modulespol.SelDatabase), "") & _
                    " AND Datevalue(Time1) >= DateValue('" & VB6.Format(DateSerial(Year(Now), 1, 1), "d.m.yyyy") & "') ORDER BY Time1, Type"
        Return sql
    End Function
    ''' <summary>
    ''' Moves Modulespol.settrs to the last record for employee ind whose span covers Datum: Time1
    ''' at or before the date and the date strictly before DateValue(Time2), so the end day itself
    ''' is excluded. Time1 is compared without DateValue, so a Time1 carrying a time later than
    ''' midnight does not match its own day. Datum goes into the criteria through VB's default
    ''' Date-to-string conversion, and callers read settrs afterwards, including when nothing
    ''' matched.
    ''' </summary>
    Sub GetProperty(ByVal Datum As Date, ByVal ind As Short)
        Modulespol.settrs.FindLast("PIndex = " & ind & " AND DateValue('" & Datum & "') >= Time1 AND " & _
                                        "DateValue('" & Datum & "') < DateValue(Time2)")
    End Sub
    ''' <summary>
    ''' Maps an odd entry-type code to its display label. Code 1 (work) and any code not listed,
    ''' which includes every even code and 0, give an empty string. Labels for 5, 7, 9, 11 and 25
    ''' are read from Modulespol.tabodchod and so depend on nastav_pov having filled it; the other
    ''' labels are fixed text.
    ''' </summary>
    Function GetPecType(ByVal t As Short) As String
        Dim s As String = ""
        Select Case t
            Case 1 : s = "" 'Práca
            Case 3 : s = "Ostatné náhrady"
            Case 5 :
                s = Modulespol.tabodchod(1) 'Náhradné volno
            Case 7 : s = Modulespol.tabodchod(7)
            Case 9
                s = Modulespol.tabodchod(2) 'Služobná cesta
            Case 11
                s = Modulespol.tabodchod(4) 'Prestávka
            Case 13 : s = "Nepl. voľno ospr."
            Case 15 : s = "Nepl. voľno neospr."
            Case 17 : s = "Ošet. člena rodiny"
            Case 19 : s = "Práceneschopný"
            Case 21 : s = "Platený sviatok"
            Case 23 : s = "Návšteva lekára"
            Case 25
                s = Modulespol.tabodchod(16) 'Nadčas
            Case 27 : s = "Nočný príplatok"
        End Select
        Return s
    End Function
    ''' <summary>
    ''' Assigns every interface text used by the forms to module-level variables and Modulespol
    ''' fields, and sets the flags spusti, trebae and vymazcombo1 to True. Some arrays are filled
    ''' through Choose loops, and the tabodchod labels assigned near the end are read both by the
    ''' statistics loop below and by GetPecType and GetOdchodTypeInt. Calling it again simply
    ''' reassigns the same values.
    ''' </summary>
    Sub nastav_pov()
        spusti = True

        '########################################

        'Form2 expo.frm nr.5
        previewcpt = "Náhľad na tlač"
        previewsum = "Sumár"
        previewstrana = "Strana"
        previewvyhl = "Vyhľadávanie mena:"
        previewhelp = "Pomoc"
        previewzrus = "Zruš"
        previewframecapt = "Zamestnanci"
        previewtooltip(0) = "Prvá strana"
        previewtooltip(1) = "Predchádzajúca strana"
        previewtooltip(2) = "Nasledujúca strana"
        previewtooltip(3) = "Posledná strana"
        previewtooltip(4) = "Plus"
        previewtooltip(5) = "Mínus"
        previewtooltip(6) = "Vytlačiť údaje"

        '########################################

        'Form4 DISPLMOD.FRM nr.6
        displcpt = "Nastavenie displeja"
        displabel7 = "Pre 1.smenu"
        displabel9 = "Pre 2.smenu"
        displabel10 = "Pre 3.smenu"
        displabel1 = "Nastav čas, kedy sa má príslušný názov  vyobraziť na displeji!"

        '#########################################

        'Form5 HELP.FRM nr.7

        helpcpt = "Návod k programu"

        '#########################################

        'Form6 MODUL.FRM nr.8
        trebae = True

        '############################################################

        'Form7  XLS.frm nr.17

        Modulespol.Text1 = "Dochádzkomer"
        Modulespol.Text2 = "Otvoriť databázu"
        ' Written as description|pattern pairs, the format a file dialog Filter property expects:
        ' all files first, then .mdb databases.
        Modulespol.text3 = "Všetky súbory (*.*)|*.*|Databázové súbory (*.mdb)|*.mdb"
        Modulespol.text4 = "Vytváram novú databázu ..."
        Modulespol.Text5 = "Súbor "
        Modulespol.Text6 = " sa nepodarilo otvoriť."
        Modulespol.Text7 = "Načítávam databázu zo súbora ..."
        Modulespol.Text8 = "Uložiť databázu"
        Modulespol.Text9 = "Zadajte meno firmy."
        Modulespol.Text10 = "Ukladám databazu do súboru ..."
        Modulespol.TEXT11 = "Uložiť databázu"
        Modulespol.TEXT12 = " sa nepodarilo uložiť."
        Modulespol.TEXT13 = "Databázu sa nepodarilo otvoriť."
        Modulespol.TEXT14 = "Databáza "
        Modulespol.TEXT15 = " bola zmenená."
        Modulespol.TEXT16 = "Chceťe zmeny uložiť ?"
        Modulespol.TEXT17 = "Zariadenie na linke COM"
        Modulespol.TEXT18 = "  nie je dostupná !"
        Modulespol.TEXT19 = "Pripojte zariadenie a skúste to znovu."
        Modulespol.TEXT20 = "V zariadení nie sú žiadne nové záznamy."
        Modulespol.TEXT21 = "Prebieha prenos údajov ..."
        Modulespol.TEXT22 = "Chyba pri spracovaní údajov."
        Modulespol.TEXT23 = "Sériová linka COM"
        Modulespol.TEXT24 = "Edituj meno"
        Modulespol.TEXT241 = "Ukončenie pracovného pomeru"
        Modulespol.TEXT242 = "Edituj kód"
        Modulespol.TEXT25 = "Zlý formát zadanej hodnoty."
        Modulespol.TEXT26 = "Nový zamestnanec"
        Modulespol.TEXT27 = "Chcete skutočne vymazať zamestnanca: "
        Modulespol.TEXT28 = "Uveďte meno zamestnanca (max. 16 znakov)"
        Modulespol.TEXT29 = "Uveďte kód zamestnanca (16 znakov)"
        Modulespol.TEXT30 = "Tento kód klúčenky patrí inému zamestnancovi."
        Modulespol.TEXT31 = "Zvoľte iný kód !"
        Modulespol.TEXT32 = "Nastav interval započítavania pracovnej doby v minútach. (Ak niekto mešká napr. 1 min. a je nastavený interval 30 min., z pracovnej doby mu program odráta 30 min.)"
        Modulespol.TEXT33 = "Prac. Doba interval"
        Modulespol.TEXT28 = "Uveďte meno zamestnanca (max. 16 znakov)"
        Modulespol.TEXT29 = "Uveďte kód zamestnanca (16 znakov)"
        Modulespol.TEXT34 = "Napíš deň, ktorý má program vyhľadať a otvoriť."
        Modulespol.TEXT35 = "Vyhľadávanie dňa"
        Modulespol.TEXT36 = "Chcete skutočne zmazať tento záznam ?"
        Modulespol.TEXT37 = "Zmazať položku"
        Modulespol.TEXT38 = "Chcete skutočne zmazať toto oddelenie ?"
        Modulespol.TEXT39 = "Zmazať oddelenie"
        Modulespol.TEXT40 = "Zadané oddelenie neexistuje !"
        Modulespol.TEXT41 = "Editovať zamestnanca"
        Modulespol.TEXT42 = "Zadajte názov kolónky (max. 16 znakov)."
        Modulespol.TEXT43 = "Osobné údaje"
        Modulespol.TEXT44 = "Prebieha vyhľadávanie údajov ..."
        Modulespol.TEXT45 = "Prebieha vyhodnocovanie údajov ..."
        Modulespol.TEXT46 = "Prebieha spracovanie údajov ..."
        Modulespol.TEXT47 = "Prebieha tlačenie údajov ..."
        Modulespol.TEXT48 = "Databáza je prázdna!   "
        Modulespol.TEXT49 = "Napíš deň, od ktorého  má program uložiť údaje"
        Modulespol.TEXT50 = "Nastavenie dátumu"
        Modulespol.TEXT51 = "Zadajte názov oddelenia."
        Modulespol.TEXT52 = "Nové oddelenie"
        Modulespol.text53 = "Zadajte dátum ukončenia pracovného pomeru."
        Modulespol.TEXT54 = "Zadajte dátum odchodu"
        Modulespol.TEXT55 = "Nesprávny formát času"
        Modulespol.text57 = "Skutočne chcete vymazať sviatok "
        Modulespol.text58 = "Nezadali ste dátum sviatku, chcete ho zadať ?"
        Modulespol.text59 = "Nový sviatok"
        Modulespol.text60 = "Nezadali ste popis sviatku, chcete ho zadať ?"
        Modulespol.text61 = "Vymazanie sviatku"
        Modulespol.text62 = "Naozaj chcete zmazať pečiaktky z dochádzkomera?"
        Modulespol.text63 = "Potvrdenie odstránenia záznamov"
        Modulespol.text64 = "Naozaj chcete previesť RESET dochádzkomera?"
        Modulespol.text65 = "Trvá asi 2 minuty"
        Modulespol.text66 = "RESET dochadzkomera"
        Modulespol.text67 = "Prípadné nové dáta sa neuložením stratia."
        Modulespol.text68 = "Chcete pokračovať ?"
        Modulespol.text69 = "Chýba Internet Explorer 4.0 alebo vyšší"
        Modulespol.text70 = "Zle zadaná hodnota!"
        Modulespol.text76 = "Nemáte oprávnenie prevádzať zmeny"
        '########################################################################

        'frmVlozOprav.frm  nr.11
        presunycpt = "Presuny"
        vlozopravcapt = "Vlož / oprav"
        vlozopravdatum = "Dátum:"
        vlozopravok = "O.K."
        vlozopravpridat = "Pridať riadok"
        vlozopravzrusit = "Zrušiť"
        vlozopravprep = "Prepočítať a nastaviť"
        vlozopravhelp = "Pomoc"
        novyzamlab(0) = "Meno:"
        novyzamlab(1) = "Kód:"
        novyzamlab(2) = "Dátum narodenia:"
        novyzamlab(3) = "Nástup:"
        novyzamlab2 = "Oddelenie:"
        novyzamok = "O.K."
        novyzamzrus = "Zrušiť"
        novyzamhelp = "Pomoc"
        novyzamedit = "Editovať"
        novyzamnastup = "Nástup do práce"
        novyzamukonc = " Ukončnie pr.pomeru"
        novyzamcapt = "Osobné údaje"
        OddelenieNove = "Nové odd."
        Oddeleniezmazat = "Zmazať"
        oddeleniepresun = "Presun"
        '########################################################################
        '########################################################################

        'frmBudikMod.frm  nr.13
        cptdoch = "Dochádzka "
        budikcpt = "Nastavenie budíkov"
        budiklabel1 = "Por. č."
        budiklabel2 = "Čas budenia"
        budiklabel16 = "Nastav čas, kedy sa má spustiť  sirénka oznamujúca napr. začiatok alebo koniec pracovnej doby, popr. prestávky."
        vymazcombo1 = True
        '########################################################################
        comes = "mesiac"
        cotyzd = "tyždeň"


        'KONŠTANTY NUTNE PRE tohto PROJEKTU
        Modulespol.typy1(0) = "čerpaní dovolenky "
        Modulespol.typy1(1) = "práceneschopnosti "
        Modulespol.typy1(2) = "ošetrovaní člena rodiny "
        Modulespol.typy1(6) = "náhradnom voľne "
        Modulespol.typy1(7) = "neplatenom voľne ospr. "
        Modulespol.typy1(8) = "neplatenom voľne neospr. "
        Modulespol.typy1(4) = "služobných cestách "
        Modulespol.typy1(9) = "iných náhradách "
        Modulespol.typy1(3) = "návštevách lekára "
        Modulespol.typy1(5) = "nadčasoch "
        Modulespol.typy1(10) = "oneskorených príchodoch "
        Modulespol.typy1(11) = "skorých odchodoch na prestávky "
        Modulespol.typy1(12) = "oneskorených príchodoch z prestávok "
        Modulespol.typy1(13) = "Materská dovolenka"
        Modulespol.typy1(14) = "Pohotovosť"

        'form12 (frmHision.frm)  nr.18
        histstatcpt = "Zobrazované obdobie "
        histstatfra = "Obdobie..."
        histstatoption(3) = "Rok"
        histstatoption(4) = "Obdobie"
        histstatoption(5) = "Dni"
        histstatoption(6) = "Týždne"
        histstatoption(7) = "Mesiace"
        histstatoption(8) = "Roky"
        histlabel1 = "Bližšie určenie časového obdobia"
        histlabel2 = "Nastav rok"
        histwmount = "Týždeň v mesiaci"
        histcpt = "Prezeranie údajov o "

        'form 17 frmsviatky.frm    nr.24
        sviatkycpt = "Prehľad platených sviatkov"
        sviatkprid = "Pridanie nového sviatku"
        sviatkoprav = "Oprava sviatku"
        sviatkydatum = "Dátum"
        sviatkypopis = "Popis"
        sviatkynovy = "Nový"
        sviatkyoprav = " Oprav"
        sviatkyvymaz = "Vymaž"

        'form18 frmprenos.frm      nr.25
        prenoscpt = "Prenos databázy do dochádzkomera"
        prenoscmd2 = "S vymazaním"
        prenoscmd3 = "Bez vymazania"
        prenoslabel1 = "Pred prenesením databázy mien do dochádzkomera doporučujeme vymazať pämet"

        'form19 frmexport.frm      nr.26
        exportcpt = "Export do dbf a textového súboru"
        exportcmd1 = "Exportovať do "
        exportdbf = "Uloženie do dbf formátu"
        exporttxt = "Uloženie do textového  formátu"
        nastavcpt = "Nastavenie pracovného úväzku"
        nastavnastav = "Nastaviť"
        nastavsviatky = "Platené sviatky"
        nastavoption1_0 = "Editovať"
        nastavoption1_1 = "Pridať nové nastavenie od dátumu:"
        nastavoptDennyPracCas = "Denný prac. čas"
        nastavoptInyPracCas = "Iný prac. čas"
        nastavmenit = "Menit"
        nastavsmena = ".smena"

        ' Choose is 1-based, so each loop passes Pod + 1 to give index 0 the first listed string;
        ' for example nastavdni(0) gets "Pondelok" and nastavdni(6) gets "Nedeľa".
        Dim Pod As Short
        For Pod = 0 To 6
            nastavdni(Pod) = Choose(Pod + 1, "Pondelok", "Utorok", "Streda", "Štvrtok", "Piatok", "Sobota", "Nedeľa")
        Next Pod
        nastavsmeny = "Smeny"
        nastavlebel10 = "úväzok"
        nastavoptPruzPracCas_0 = "Pružný prac. deň"
        nastavoptPruzPracCas_1 = "Pružný prac. mesiac"
        nastavframe2 = "Nastavenie úväzku"
        nastavframe3 = "Pre vyhodnotenie dochádzky"
        nastavfraNastCasuPrestavok = " Nastavenie času prestávok "
        nastavfraostatne = "Pri nedodržaní pracovnej doby automaticky prideliť:"
        nastavfraPocitaniePriplatkov = " Počítanie príplatkov"

        nastavlabel1 = "Pracovný úväzok"
        nastavlabel2 = "Platená prestávka"
        nastavlabel4 = "Interval prac. doby (min)"
        For Pod = 0 To 2
            ' One break label per shift, indexes 0 to 2 matching shifts 1 to 3.
            nastavoptPrestavka(Pod) = Choose(Pod + 1, "Prestávka pre 1. smenu", "Prestávka pre 2. smenu", "Prestávka pre 3. smenu")
        Next Pod
        nastavchkPoobednajsia = "Poobedňajšia"
        nastavchkNocna = "Noťcná"
        naatsvachkPovolenyNadcas = "Povolený nadčas po smene"
        nastavchkPovolenyPred = "Povolený nadčas pred smenou min.                 min"
        For Pod = 0 To 3
            nastavoptPriNedodPracDoby(Pod) = Choose(Pod + 1, "Neplatené voľno ospravedlnené", "Neplatené voľno neospravedlnené", "Náhradné voľno", "Nič")
        Next Pod
        ' The loop runs downward, but each index gets its own string, so the result is the same as
        ' an upward loop: nastavsstab(0) is "Pracovný čas" and nastavsstab(2) is "Ostatné".
        For Pod = 2 To 0 Step -1
            nastavsstab(Pod) = Choose(Pod + 1, "Pracovný čas", "Úväzok a prestávky", "Ostatné")
        Next Pod
        nastavvsetci = "Všetky zamestnanci"

        'form21 (grafmod.frm)  nr.29
        nastgrafcaption = "Nastavenie grafov"
        nastgraflabel1 = "Pre hodnoty"
        nastgraflabel2 = "Pre percentá"
        ' Ten chart types go to nastgraflist1, indexes 0 to 9, while nastgraflist2 below holds
        ' only the two pie chart variants.
        For Pod = 0 To 9
            nastgraflist1(Pod) = Choose(Pod + 1, "3d spojnicový", "2d spojnicový", "3d stľpcový", "2d stľpcový", "3d bodový s prepojením", "2d bodový s prepojením", "3d bodový", "2d bodový", "3d plošný", "2d plošný")
        Next Pod
        nastgraflist2(0) = "3d koláčocý"
        nastgraflist2(1) = "2d koláčocý"

        ' form22(frmstatistika.frm)  nr.30
        statOptdochadzka = "Dochádzka"
        ' These labels must be assigned before the statOptdochachadzka loop below, which copies
        ' tabodchod(2), (16) and (14) into its positions 5, 6 and 10. Index 5 of tabodchod is not
        ' set here; entries 3 and 7 share "Dovolenka", and 14 and 15 share "Návš. lek.".
        Modulespol.tabodchod(0) = "Návš.lekára"
        Modulespol.tabodchod(1) = "Náhradné volno"
        Modulespol.tabodchod(2) = "Služobná cesta"
        Modulespol.tabodchod(3) = "Dovolenka"
        Modulespol.tabodchod(4) = "Prestávka"
        Modulespol.tabodchod(6) = "Sviatok"
        Modulespol.tabodchod(7) = "Dovolenka"
        Modulespol.tabodchod(8) = "PN"
        Modulespol.tabodchod(9) = "OČR"
        Modulespol.tabodchod(10) = "NV"
        Modulespol.tabodchod(11) = "NVO"
        Modulespol.tabodchod(12) = "NVN"
        Modulespol.tabodchod(13) = "SC"
        Modulespol.tabodchod(14) = "Návš. lek."
        Modulespol.tabodchod(15) = "Návš. lek."
        Modulespol.tabodchod(16) = "Nadčas"
        For Pod = 0 To 10
            ' Choose evaluates all eleven arguments on each pass, so all three tabodchod entries
            ' it reads must already hold their labels.
            statOptdochachadzka(Pod) = Choose(Pod + 1, "Odprac. v riadnej smene", "Riadná  dovolenka", "Práce nechopný", "Ošet. člena rodiny", "Návšteva lekára", Modulespol.tabodchod(2), Modulespol.tabodchod(16), "Náhradné voľno", "Neplat. voľno ospr.", "Neplat. voľno neospr.", Modulespol.tabodchod(14))
        Next Pod
        statlabel8 = "Úväzok za obdobie"
        statlabel11 = "hod."
        statcheck1 = "Oneskor. pr. do práce"
        statcheck2 = "Skorý odch. na prest."
        statcheck3 = "Oneskor. prích. z prest."
        statlabel4 = "Príchodov do práce"
        statlabel5 = "Odchodov na prestávku"
        statOptoneskorenie = "Oneskorenie do práce"
        statOptoppr = "Oneskorenie  pri prestávke"
        statlabel3 = "Počet"
        statoptceleobdpbie = "Celé Obdobie"
        statOptpodnoch = "Po dňoch"
        statoptpotyzdnoch = "Po týždňoch"
        statoptpomesiacoch = "Po mesiacoch"
        statoptpostvrtroku = "Po štvrťroku"
        statOptpopolroku = "Po polroku"
        statOptporoku = "Po roku"
        statCmdvybergrafu = "Výber grafu"
        statpopis_2 = "Hystória"
        statpopis_4 = "Tlačiť graf"
        statvsetci = "Dochádzka pre % oddelenia "
        statcaption = "Štatistika dochádzky"

        statlabel14 = "Hodiny"
        statpre = "pre"
        tabsmena = ". smena"
        ' Labels for the summary lines, indexes 0 to 22; entry 16 has leading spaces and no colon,
        ' setting it apart from the entries 17 to 22 after it.
        Modulespol.tabsum(0) = "Odpracovaných spolu:"
        Modulespol.tabsum(1) = "V riadnej smene:"
        Modulespol.tabsum(2) = "1. smena:"
        Modulespol.tabsum(3) = "2. smena:"
        Modulespol.tabsum(4) = "3. smena:"
        Modulespol.tabsum(5) = "Platené sviatky:"
        Modulespol.tabsum(6) = "Riadna dovolenka:"
        Modulespol.tabsum(7) = "Práce neschopný:"
        Modulespol.tabsum(8) = "Ošet. člena rod.:"
        Modulespol.tabsum(9) = "Náhradné voľno:"
        Modulespol.tabsum(10) = "Neplat. voľno ospr.:"
        Modulespol.tabsum(11) = "Neplat. voľno neospr.:"
        Modulespol.tabsum(12) = "Služobná cesta:"
        Modulespol.tabsum(13) = "Nadčas:"
        Modulespol.tabsum(14) = "Iné náhrady:"
        Modulespol.tabsum(15) = "Návšteva lekára:"
        Modulespol.tabsum(16) = "       Príplatky"
        Modulespol.tabsum(17) = "Nadčas:"
        Modulespol.tabsum(18) = "Sobota:"
        Modulespol.tabsum(19) = "Nedeľa:"
        Modulespol.tabsum(20) = "Sviatky:"
        Modulespol.tabsum(21) = "Poobedňajšia:"
        Modulespol.tabsum(22) = "Nočná:"

        'form 41(frmcitnazov.frm  nr.48)
        frmcitackynazov = "Nastavenie názvov čitačiek"
        Frmcitackynazovcit = "Názov čitačky"
        Frmcitackycit = "čitačky"
        frmcitackypridaj = "Pridaj"
        frmcitackyzrusposlednu = "Zruš poslednú"

        'Form 42(frmheslo.frm)    nr.50
        frmjheslolabel1 = "Meno"
        frmjheslolabel2 = "heslo:"
        frmjheslocheck1 = "Povoliť zmeny"
        frmjheslonovy = "Nový uživateľ"
        frmjheslonovy1 = "Opravenie hesla"

        'Form 44 (frmzobrazprics.frm)  nr.52
        frmzobraznazov = "Zobraziť príplatky v summári"

        'Form 49 (frmzmeny.frm)
        frmzmenycele = "celé obdobie"
        frmzmenyobdobie = "obdobie "
        frmzmenycaption = "Zmeny vykonané v datábáze dochádzky za "
        frmzmenypre = " pre "
        frmzmenyceleod = "Všetky oddelenia"
        frmzmenyod = "oddelenie "

        'frmnastuziv.frm
        frmnasthlabel1 = "Mená:"
        frmnasthlabel2 = "Hlavný užívateľ:"
        frmnasthlabel4 = "Ostatní užívatelia:"
        frmnasthnazov = "Nastavenie uživateľov"
    End Sub
    ''' <summary>
    ''' Converts a label back to an odd entry-type code: "" or a single space gives 1, a label equal
    ''' to one of the listed tabodchod entries gives that entry's code, and any other label is
    ''' searched in five custom type lists. The result is 0 when nothing matches.
    ''' </summary>
    Function GetOdchodTypeInt(ByRef t As String, Optional ByRef xx As Object = Nothing) As Short
        Dim rt As Short = 0
        ' xx is set to -1 only when the caller passed a non-Nothing object; a match in a custom
        ' list below overwrites it with that item's Reprezentovane value, so -1 left in xx means
        ' no custom entry matched.
        If Not IsNothing(xx) Then xx = -1
        Dim w As Short
        ' Select Case takes the first Case whose value equals t, so if two listed tabodchod
        ' entries held the same label the earlier Case would decide. With the labels from
        ' nastav_pov, "Dovolenka" returns 9 through tabodchod(3), and "Návš.lekára" returns 3
        ' through tabodchod(0).
        Select Case t
            Case "" : rt = 1
            Case " " : rt = 1
            Case Modulespol.tabodchod(0) : rt = 3 'Návšteva
            Case Modulespol.tabodchod(1) : rt = 5 'Náhradné volno
            Case Modulespol.tabodchod(2) : rt = 7 'Služobná cesta
            Case Modulespol.tabodchod(3) : rt = 9 'Dovolenka
            Case Modulespol.tabodchod(4) : rt = 11 'Prestávka
            Case Modulespol.tabodchod(28) : rt = 13 'Neplatené voľno ospravedlnené
            Case Modulespol.tabodchod(29) : rt = 15 'Neplatené voľno neospravedlnené
            Case Modulespol.tabodchod(30) : rt = 17 'Ošetrovanie člena rodiny
            Case Modulespol.tabodchod(31) : rt = 19 'Práceneschopný
            Case Modulespol.tabodchod(32) : rt = 21 'Platený sviatok
            Case Modulespol.tabodchod(33) : rt = 23 'Návšteva lekára
            Case Modulespol.tabodchod(34) : rt = 25 'Nadčas
            Case Modulespol.tabodchod(36) : rt = 27 'Nočný príplatok
            ' Unlisted labels are searched in typodchodovPrestavka (11), typodchodovSC (9),
            ' typodchodovPV (19), typodchodovNPV (21) and typodchodovPracovne (27), in that order,
            ' and the first exact popis match decides. Element 0 of each list only supplies the
            ' bound: items 1 through pocet + 1 are checked, so a pocet of 2 checks items 1, 2 and
            ' 3.
            Case Else
                'Prestávky okrem bežných
                For w = 1 To Modulespol.typodchodovPrestavka(0).pocet + 1
                    If t = Modulespol.typodchodovPrestavka(w).popis Then
                        rt = 11
                        xx = Modulespol.typodchodovPrestavka(w).Reprezentovane
                        ' GoTo pocitaj leaves both the loop and the Select Case at once, so no
                        ' later list is searched after a match.
                        GoTo pocitaj
                    End If
                Next w
                'Cesty okrem bežných
                For w = 1 To Modulespol.typodchodovSC(0).pocet + 1
                    If t = Modulespol.typodchodovSC(w).popis Then
                        rt = 9
                        xx = Modulespol.typodchodovSC(w).Reprezentovane
                        GoTo pocitaj
                    End If
                Next w
                'PV okrem bežných
                For w = 1 To Modulespol.typodchodovPV(0).pocet + 1
                    If t = Modulespol.typodchodovPV(w).popis Then
                        rt = 19
                        xx = Modulespol.typodchodovPV(w).Reprezentovane
                        GoTo pocitaj
                    End If
                Next w
                'NPV okrem bežných
                For w = 1 To Modulespol.typodchodovNPV(0).pocet + 1
                    If t = Modulespol.typodchodovNPV(w).popis Then
                        rt = 21
                        xx = Modulespol.typodchodovNPV(w).Reprezentovane
                        GoTo pocitaj
                    End If
                Next w
                'Práce okrem bežných
                For w = 1 To Modulespol.typodchodovPracovne(0).pocet + 1
                    If t = Modulespol.typodchodovPracovne(w).popis Then
                        rt = 27
                        xx = Modulespol.typodchodovPracovne(w).Reprezentovane
                        ' Exit For is enough here because this is the last list; control then
                        ' reaches pocitaj the same way.
                        Exit For
                    End If
                Next w
        End Select
' rt is still 0 here when t matched nothing; GetPecType turns that 0 into an empty string.
pocitaj:
        Return rt
    End Function
End Module
