' Loads a large set of menu captions, toolbar tooltips, grid headers and dialog strings from a
' line-oriented text file. Each value is taken purely by its position in the file. Lines go into
' menu items, toolbar items and controls of this form, and into many string variables that other
' code reads later. A single method reads fixed blocks of lines and throws away separator lines.
' It uses the marker lines ;mnusubor, ;nazov pre tlacidla and ;druherozsirenie to get back in
' step. A call counter limits how many loads can run, and any open or read error closes the stream
' and falls back to sk2.lng in the application folder.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True unless control reaches L1. It also returns True when the counter is already at
    ''' its cap and when the file ends before the ;nazov pre tlacidla marker, so True does not mean
    ''' every line was applied. se is ByRef but is only read here. On failure the method calls
    ''' itself with the fallback path, and that call's result is not passed back.
    ''' </summary>
    Private Function nastavjak(ByRef se As String) As Boolean
        ' Receives separator and marker lines whose content is thrown away, and is the value the
        ' resynchronizing loops test against the marker text.
        Dim radek As String
        ' Overwritten on each pass of a toolbar loop, so after the loop it holds the width of the
        ' last item visited, which then sizes the persons toolbar.
        Dim nr As Short
        Dim zkod As Short
        Dim s As String
        Dim nadpis As String
        Dim stlpce As Short
        ' c carries one grid header line at a time into nazstlpc; disell records which of two
        ' captions the grid's first header cell was showing before the reload.
        Dim c As String ''8.1.2007
        Dim disell As Short ''8.1.2007

        ' Set first so that the cap exit and the early end-of-stream exit both report success;
        ' only the L1 handler changes it to False.
        nastavjak = True
        ' pocet_nast is not local, so it counts calls across invocations, including the recursive
        ' fallback call; once it reaches 5, further calls return at once without touching the
        ' file. Nothing in this method lowers it.
        If pocet_nast >= 5 Then
            Exit Function
        End If

        ' Incremented before the file is opened, so failed attempts count toward the cap too.
        ' Example: a bad file followed by a bad fallback uses two of the five allowed calls.
        pocet_nast = pocet_nast + 1
        ' From here on any runtime error jumps to L1. That includes an open failure, reading past
        ' the end of the file and an out-of-range control index.
        On Error GoTo L1
        ' The arguments are read mode, create-if-missing set to True, and Tristate False, which
        ' opens the file as ASCII rather than Unicode. Because of the create flag, a missing path
        ' produces a new empty file instead of an open error. The first ReadLine then runs past
        ' the end and raises, so a missing file still lands in L1. TStream is held outside this
        ' method, which is what lets L1 close it.
        TStream = FSys.OpenTextFile(se, Scripting.IOMode.ForReading, True, Scripting.Tristate.TristateFalse)
        With (TStream)
            ' The first 78 lines go purely by position into the Text and text variables, so
            ' inserting or deleting one line in the file shifts every later assignment. TEXT241
            ' and TEXT242 sit between TEXT24 and TEXT25 in file order.
            Text1 = .ReadLine
            Text2 = .ReadLine
            text3 = .ReadLine
            text4 = .ReadLine
            Text5 = .ReadLine
            Text6 = .ReadLine
            Text7 = .ReadLine
            Text8 = .ReadLine
            Text9 = .ReadLine
            Text10 = .ReadLine
            TEXT11 = .ReadLine
            TEXT12 = .ReadLine
            TEXT13 = .ReadLine
            TEXT14 = .ReadLine
            TEXT15 = .ReadLine
            TEXT16 = .ReadLine
            TEXT17 = .ReadLine
            TEXT18 = .ReadLine
            TEXT19 = .ReadLine
            TEXT20 = .ReadLine
            TEXT21 = .ReadLine
            TEXT22 = .ReadLine
            TEXT23 = .ReadLine
            TEXT24 = .ReadLine
            TEXT241 = .ReadLine
            TEXT242 = .ReadLine
            TEXT25 = .ReadLine
            TEXT26 = .ReadLine
            TEXT27 = .ReadLine
            TEXT28 = .ReadLine
            TEXT29 = .ReadLine
            TEXT30 = .ReadLine
            TEXT31 = .ReadLine
            TEXT32 = .ReadLine
            TEXT33 = .ReadLine
            TEXT34 = .ReadLine
            TEXT35 = .ReadLine
            TEXT36 = .ReadLine
            TEXT37 = .ReadLine
            TEXT38 = .ReadLine
            TEXT39 = .ReadLine
            TEXT40 = .ReadLine
            TEXT41 = .ReadLine
            TEXT42 = .ReadLine
            TEXT43 = .ReadLine
            TEXT44 = .ReadLine
            TEXT45 = .ReadLine
            TEXT46 = .ReadLine
            TEXT47 = .ReadLine
            TEXT48 = .ReadLine
            TEXT49 = .ReadLine
            TEXT50 = .ReadLine
            TEXT51 = .ReadLine
            TEXT52 = .ReadLine
            text53 = .ReadLine
            TEXT54 = .ReadLine
            TEXT55 = .ReadLine
            TEXT56 = .ReadLine
            text57 = .ReadLine
            text58 = .ReadLine
            text59 = .ReadLine
            text60 = .ReadLine
            text61 = .ReadLine
            text62 = .ReadLine
            text63 = .ReadLine
            text64 = .ReadLine
            text65 = .ReadLine
            text66 = .ReadLine
            text67 = .ReadLine
            text68 = .ReadLine
            text69 = .ReadLine
            text70 = .ReadLine
            text71 = .ReadLine
            text72 = .ReadLine
            text73 = .ReadLine
            text74 = .ReadLine
            text75 = .ReadLine
            text76 = .ReadLine
            ' Skips any further lines up to the ;mnusubor marker, so the first block can be longer
            ' than 78 lines without breaking the menu section. If the marker is missing, the loop
            ' consumes the rest of the file and the next ReadLine raises, which goes to L1.
            Do
                radek = .ReadLine
            Loop Until (radek = ";mnusubor") Or .AtEndOfStream = True
            ' Menu captions follow in exactly the order of these statements, one file line per
            ' caption.
            mnuFile.Text = .ReadLine
            mnuNew.Text = .ReadLine
            mnuOpen.Text = .ReadLine
            mnuclose.Text = .ReadLine
            mnuSave.Text = .ReadLine
            mnuSaveas.Text = .ReadLine
            mnuulozitod.Text = .ReadLine
            mnuexport.Text = .ReadLine
            mnuPreview.Text = .ReadLine
            mnuPrint1.Text = .ReadLine
            mnuQuit.Text = .ReadLine
            ' oddelovač
            radek = .ReadLine
            mnuEdit.Text = .ReadLine
            mnuServisDelPec.Text = .ReadLine
            mnuServisDelPerson.Text = .ReadLine
            mnuPrenos.Text = .ReadLine
            mnuprepocet.Text = .ReadLine
            mnufind.Text = .ReadLine
            ' Each bare radek = .ReadLine discards one separator line between menu groups.
            ' Removing one of these statements, or the matching line in the file, misaligns every
            ' caption after it.
            radek = .ReadLine
            mnuView.Text = .ReadLine
            mnuViewCon(1).Text = .ReadLine
            mnuViewCon(2).Text = .ReadLine
            mnuVPracOkne.Text = .ReadLine
            mnuTyzden.Text = .ReadLine
            mnuMesiac.Text = .ReadLine
            mnufrmhodiny.Text = .ReadLine
            frmhodiny(0).Text = .ReadLine
            frmhodiny(1).Text = .ReadLine
            mnuzobraysumar.Text = .ReadLine
            mnuinfofirme.Text = .ReadLine
            mnuPrevedenieOpravy.Text = .ReadLine
            mnuyobraykody.Text = .ReadLine
            mnuzobrazovat.Text = .ReadLine
            radek = .ReadLine
            ' mnudatabase
            mnuDatabase.Text = .ReadLine
            ' Only slots 2 and 3 of mnuDBase are set here; other slots keep their current text.
            mnuDBase(2).Text = .ReadLine
            mnuDBase(3).Text = .ReadLine
            radek = .ReadLine
            'mnudata
            mnudata.Text = .ReadLine
            mnuDataAdd1.Text = .ReadLine
            mnuaktcas.Text = .ReadLine
            mnuPritomny1.Text = .ReadLine
            mnuDataNow.Text = .ReadLine
            mnuDataLast.Text = .ReadLine
            mnuDataDay.Text = .ReadLine
            mnuDataDoch.Text = .ReadLine
            mnuDataUp.Text = .ReadLine
            mnuDataHist.Text = .ReadLine
            mnustatistika.Text = .ReadLine
            ' Thirteen lines are consumed here but only ten captions are set. The lines at
            ' positions 4, 6 and 10 are discarded, so mnudatashow(4), (6) and (10) keep their
            ' current text. Example: the fifth line of this block (zkod 4) goes to radek, and the
            ' sixth goes to mnudatashow(5).
            For zkod = 0 To 12
                If (zkod = 4) Or (zkod = 6) Or (zkod = 10) Then
                    radek = .ReadLine
                Else
                    mnudatashow(zkod).Text = .ReadLine
                End If
            Next zkod
            radek = .ReadLine
            ' Slots 32 and 33 of the same menu array are filled after one more discarded
            ' separator.
            mnudatashow(32).Text = .ReadLine
            mnudatashow(33).Text = .ReadLine
            mnuOneskPrichod.Text = .ReadLine
            mnuSkorydchodPrest.Text = .ReadLine
            mnuOneskPrichodPrest.Text = .ReadLine
            mnuzmeny.Text = .ReadLine
            radek = .ReadLine
            'mnunastavenie
            mnuOptions(2).Text = .ReadLine
            mnuSPort.Text = .ReadLine
            mnuGroup.Text = .ReadLine
            mnunast.Text = .ReadLine
            mnuUdaje.Text = .ReadLine
            mnuDisplej.Text = .ReadLine
            mnuAlarm.Text = .ReadLine
            mnusheslom.Text = .ReadLine
            mnuLastfile.Text = .ReadLine
            'prepinace
            mnuOnLine.Text = .ReadLine
            mnuOffline.Text = .ReadLine
            mnuOnLineOkno.Text = .ReadLine
            'jazyk
            mnuJazyk.Text = .ReadLine
            mnuslov.Text = .ReadLine
            mnucesky.Text = .ReadLine
            mnuanglicky.Text = .ReadLine
            mnuNemecký.Text = .ReadLine
            mnuFrancúzsky.Text = .ReadLine
            mnuMaďarský.Text = .ReadLine
            mnuTalianský.Text = .ReadLine
            mnuŠpanielsky.Text = .ReadLine
            mnuHolanský.Text = .ReadLine
            mnuDánsky.Text = .ReadLine
            mnuŠvédsky.Text = .ReadLine
            mnuFínsky.Text = .ReadLine
            'heslo
            mnuheslo.Text = .ReadLine
            mnuzmenitheslo.Text = .ReadLine
            mnunazvycit.Text = .ReadLine
            mnuexportpam.Text = .ReadLine
            radek = .ReadLine
            mnuHelp.Text = .ReadLine
            mnuHelpmain.Text = .ReadLine
            mnuOprograme.Text = .ReadLine
            mnusysinfo.Text = .ReadLine
            radek = .ReadLine
            ' The toolbar tooltips come as 37 lines mapped to fixed item indexes: 2 to 6, 8 to 11,
            ' 14 to 18, 20 to 25 without 23, 33 to 46, then 48, 50, 54 and 55. Indexes not listed,
            ' such as 7, 12, 13 and 23, get no line. A change to the toolbar's item order needs
            ' these ranges and the file changed together.
            For zkod = 2 To 6
                tbToolbar.Items(zkod).ToolTipText = .ReadLine
            Next zkod
            For zkod = 8 To 11
                tbToolbar.Items(zkod).ToolTipText = .ReadLine
            Next zkod
            For zkod = 14 To 18
                tbToolbar.Items(zkod).ToolTipText = .ReadLine
            Next zkod
            For zkod = 20 To 25
                If zkod <> 23 Then
                    tbToolbar.Items(zkod).ToolTipText = .ReadLine
                End If
            Next zkod
            For zkod = 33 To 46
                tbToolbar.Items(zkod).ToolTipText = .ReadLine
            Next zkod
            tbToolbar.Items(48).ToolTipText = .ReadLine
            tbToolbar.Items(50).ToolTipText = .ReadLine
            tbToolbar.Items(54).ToolTipText = .ReadLine
            tbToolbar.Items(55).ToolTipText = .ReadLine
            ' Resynchronizes on ;nazov pre tlacidla, so extra lines after the toolbar tooltips are
            ' ignored.
            Do
                radek = .ReadLine
            Loop Until (radek = ";nazov pre tlacidla") Or .AtEndOfStream = True
            ' A file that ends without that marker, or has it as its last line, stops here. The
            ' stream is closed and the method returns True, but suborsjaz and the typodchod
            ' defaults at the end are not updated. All later captions and strings keep their
            ' previous values.
            If .AtEndOfStream = True Then
                .Close()
                Exit Function
            Else
                ' Six lines become the captions of cmdControl(0) to cmdControl(5).
                For zkod = 0 To 5
                    cmdControl(zkod).Text = .ReadLine
                Next zkod
                Label1.Text = .ReadLine
                radek = .ReadLine
                'nazvy stlpcov
                For zkod = 1 To 13 Step 2
                    nr = tbPersons.Items(zkod).Width
                    tbPersons.Items(zkod).Text = .ReadLine
                    tbPersons.Items(zkod).ToolTipText = .ReadLine
                Next zkod
                ' zkod is reused to hold the toolbar's old width in twips. It must be captured
                ' before the next line changes the width.
                zkod = PixelsToTwipsX(tbPersons.Width)
                ' The new width is five times nr plus 100, taken as twips. Example: nr = 60 gives
                ' 5 * 160 = 800 twips, about 53 pixels at 15 twips per pixel.
                tbPersons.Width = TwipsToPixelsX((5 * (nr + 100)))
                ' Shifts the toolbar left by the change in width so its right edge stays put.
                ' Example: left 3000 and old width 1500 put the right edge at 4500 twips. With the
                ' new width of 800, the left becomes 3000 + 1500 - 800 = 3700, and 3700 + 800 is
                ' still 4500.
                tbPersons.Left = TwipsToPixelsX(PixelsToTwipsX(tbPersons.Left) + zkod - PixelsToTwipsX(tbPersons.Width))

                fraPersons.Text = .ReadLine
                Label3.Text = .ReadLine
                lblPersoncell.Text = .ReadLine

                ' The all-entries caption is stored in moddennypraccas for other code to reuse. It
                ' goes into the first tree node only when the tree already has nodes, since
                ' Nodes(0) on an empty tree would raise and send control to L1.
                moddennypraccas.textvsetky = .ReadLine
                If (TreeView1.Nodes.Count <> 0) Then
                    TreeView1.Nodes(0).Text = moddennypraccas.textvsetky
                End If
                radek = .ReadLine
                ' toolbar pod osobami
                For zkod = 1 To 5 Step 2
                    nr = Toolbar1.Items(zkod).Width
                    Toolbar1.Items(zkod).Text = .ReadLine
                    Toolbar1.Items(zkod).ToolTipText = .ReadLine
                Next zkod
                zkod = PixelsToTwipsX(Toolbar1.Width)

                For zkod = 1 To 3 Step 2
                    nr = Toolbar2.Items(zkod).Width
                    Toolbar2.Items(zkod).Text = .ReadLine
                    Toolbar2.Items(zkod).ToolTipText = .ReadLine
                Next zkod

                zkod = PixelsToTwipsX(Toolbar2.Width)
                ' posledny index stlpca mriezky
                stlpce = dbgDoch.Cols - 1
                ' stlpce, just above, is the grid's last column index. Both nadpis and s must be
                ' captured before the loop below replaces nazstlpc. nadpis is the text now in cell
                ' 0, and s is entry 11 from the previously loaded file, so together they show
                ' which of two captions the cell currently holds.
                nadpis = dbgDoch.get_TextArray(0) '"Pocet hodin:"
                s = nazstlpc(11)
                zkod = 0
                ' Reads exactly 29 lines into nazstlpc(0) to nazstlpc(28). The Debug.Print call
                ' only writes to the debugger output.
                Do While zkod <= 28
                    c = .ReadLine
                    Debug.Print("nazstlpc(" & zkod & ") =""" & c & """")
                    nazstlpc(zkod) = c
                    zkod += 1
                Loop
                ' Keeps cell 0 in the same role across a file switch. Example: if cell 0 showed
                ' the old entry 11, disell is 0 and the cell gets the new entry 11. If it showed
                ' any other text, the cell gets the new entry 0.
                If nadpis = s Then
                    disell = 0
                Else
                    disell = 1
                End If
                If disell = 0 Then
                    dbgDoch.set_TextArray(0, nazstlpc(11))
                Else
                    dbgDoch.set_TextArray(0, nazstlpc(0))
                End If
                'hlavny stlpec
                If (dbgDoch.Rows <> 0) And (stlpce >= 7) Then
                    ' Runs only when the grid has rows and at least eight columns. Data columns
                    ' are labeled in groups of three starting at column 1. The first column of
                    ' each group gets entries 1 and 2 joined by a hyphen, the second is blanked
                    ' and the third gets entry 3. The loop stops at stlpce - 21, so its last group
                    ' reaches column stlpce - 19.
                    For zkod = 1 To stlpce - 21 Step 3
                        dbgDoch.set_TextArray(zkod, nazstlpc(1) & "-" & nazstlpc(2))
                        dbgDoch.set_TextArray(zkod + 1, "")
                        dbgDoch.set_TextArray(zkod + 2, nazstlpc(3))
                    Next
                    ' SUM rozsirenie
                    dbgDoch.set_TextArray(stlpce - 23, nazstlpc(4))
                    dbgDoch.set_TextArray(stlpce - 22, nazstlpc(5))
                    dbgDoch.set_TextArray(stlpce - 21, nazstlpc(6))
                    dbgDoch.set_TextArray(stlpce - 20, nazstlpc(7))
                    dbgDoch.set_TextArray(stlpce - 19, nazstlpc(8))
                    dbgDoch.set_TextArray(stlpce - 18, nazstlpc(9))
                    ' Together with the six assignments just above, this fixed block labels
                    ' columns stlpce - 23 to stlpce, except stlpce - 3, with entries 4 to 28;
                    ' entries 11 and 19 are not used here. Because it runs after the loop, it
                    ' replaces the loop's text wherever the ranges overlap. Example: with Cols =
                    ' 33, stlpce is 32, the loop labels columns 1 to 12, and this block rewrites
                    ' columns 9 to 32 apart from column 29.
                    dbgDoch.set_TextArray(stlpce - 4, nazstlpc(25))
                    dbgDoch.set_TextArray(stlpce - 5, nazstlpc(24))
                    dbgDoch.set_TextArray(stlpce - 6, nazstlpc(23))
                    dbgDoch.set_TextArray(stlpce - 7, nazstlpc(22))
                    dbgDoch.set_TextArray(stlpce - 8, nazstlpc(21))
                    dbgDoch.set_TextArray(stlpce - 9, nazstlpc(20))
                    dbgDoch.set_TextArray(stlpce - 10, nazstlpc(18))
                    dbgDoch.set_TextArray(stlpce - 17, nazstlpc(10))
                    dbgDoch.set_TextArray(stlpce - 16, nazstlpc(12))
                    dbgDoch.set_TextArray(stlpce - 15, nazstlpc(14))
                    dbgDoch.set_TextArray(stlpce - 14, nazstlpc(15))
                    dbgDoch.set_TextArray(stlpce - 13, nazstlpc(16))
                    dbgDoch.set_TextArray(stlpce - 12, nazstlpc(17))
                    dbgDoch.set_TextArray(stlpce - 11, nazstlpc(13))
                    dbgDoch.set_TextArray(stlpce - 2, nazstlpc(26))
                    dbgDoch.set_TextArray(stlpce - 1, nazstlpc(27))
                    dbgDoch.set_TextArray(stlpce, nazstlpc(28))
                End If
                radek = .ReadLine
                ' After a separator come three single strings, then 33 lines for typy1(0) to
                ' typy1(32).
                cptdoch = .ReadLine
                comes = .ReadLine
                cotyzd = .ReadLine
                For zkod = 0 To 32
                    typy1(zkod) = .ReadLine
                Next zkod
                radek = .ReadLine
                ' From here, most blocks are one discarded separator followed by a fixed number of
                ' strings kept in variables rather than controls. This method does not apply them
                ' to any control, so they take effect only where other code reads them.
                vlozopravcapt = .ReadLine
                vlozopravdatum = .ReadLine
                vlozopravok = .ReadLine
                vlozopravpridat = .ReadLine
                vlozopravzrusit = .ReadLine
                vlozopravprep = .ReadLine
                vlozopravhelp = .ReadLine
                ' Novy zamestnanec
                radek = .ReadLine
                ' Four consecutive lines fill novyzamlab(0) to (3), then nine single strings
                ' follow in the listed order.
                novyzamlab(0) = .ReadLine
                novyzamlab(1) = .ReadLine
                novyzamlab(2) = .ReadLine
                novyzamlab(3) = .ReadLine
                novyzamlab2 = .ReadLine
                novyzamok = .ReadLine
                novyzamzrus = .ReadLine
                novyzamhelp = .ReadLine
                novyzamedit = .ReadLine
                novyzamnastup = .ReadLine
                novyzamukonc = .ReadLine
                novyzamcapt = .ReadLine
                frmosobneosobnecislo = .ReadLine
                radek = .ReadLine
                ' preview
                previewcpt = .ReadLine
                ' Seven tooltip lines land in previewtooltip(0) to previewtooltip(6).
                previewtooltip(0) = .ReadLine
                previewtooltip(1) = .ReadLine
                previewtooltip(2) = .ReadLine
                previewtooltip(3) = .ReadLine
                previewtooltip(4) = .ReadLine
                previewtooltip(5) = .ReadLine
                previewtooltip(6) = .ReadLine
                previewsum = .ReadLine
                previewstrana = .ReadLine
                previewframecapt = .ReadLine
                previewvyhl = .ReadLine
                previewhelp = .ReadLine
                previewzrus = .ReadLine
                previewladscape = .ReadLine
                previewportrait = .ReadLine
                previewdochadzka = .ReadLine
                radek = .ReadLine

                ' presun
                presunycpt = .ReadLine
                radek = .ReadLine
                ' Oddelenie
                OddelenieNove = .ReadLine
                Oddeleniezmazat = .ReadLine
                oddeleniepresun = .ReadLine
                radek = .ReadLine
                'budik
                budikcpt = .ReadLine
                budiklabel1 = .ReadLine
                budiklabel2 = .ReadLine
                budiklabel16 = .ReadLine
                radek = .ReadLine
                'displej
                displcpt = .ReadLine
                displabel1 = .ReadLine
                displabel7 = .ReadLine
                displabel9 = .ReadLine
                displabel10 = .ReadLine
                radek = .ReadLine
                ' help
                helpcpt = .ReadLine
                radek = .ReadLine
                'histstat
                histstatcpt = .ReadLine
                histstatfra = .ReadLine
                ' histstatoption is filled from index 3 to 8, six lines; slots below 3 are not
                ' assigned here.
                For zkod = 3 To 8
                    histstatoption(zkod) = .ReadLine
                Next zkod
                histcpt = .ReadLine
                histlabel1 = .ReadLine
                histwmount = .ReadLine
                histlabel2 = .ReadLine
                radek = .ReadLine
                'sviatky
                sviatkycpt = .ReadLine
                sviatkprid = .ReadLine
                sviatkoprav = .ReadLine
                sviatkydatum = .ReadLine
                sviatkypopis = .ReadLine
                sviatkynovy = .ReadLine
                sviatkyoprav = .ReadLine
                sviatkyvymaz = .ReadLine
                radek = .ReadLine
                'prenos
                prenoscpt = .ReadLine
                prenoscmd2 = .ReadLine
                prenoscmd3 = .ReadLine
                prenoslabel1 = .ReadLine
                radek = .ReadLine
                'export
                exportcpt = .ReadLine
                exportcmd1 = .ReadLine
                exportdbf = .ReadLine
                exporttxt = .ReadLine
                radek = .ReadLine
                'nastavenie
                nastavcpt = .ReadLine
                nastavnastav = .ReadLine
                nastavsviatky = .ReadLine
                nastavoption1_0 = .ReadLine
                nastavoption1_1 = .ReadLine
                nastavoptDennyPracCas = .ReadLine
                nastavoptInyPracCas = .ReadLine
                nastavoption2 = .ReadLine
                nastavlabel24 = .ReadLine
                nastavlabel251 = .ReadLine
                nastavlabel27 = .ReadLine
                nastavmenit = .ReadLine
                nastavsmena = .ReadLine
                ' Seven lines for nastavdni(0) to nastavdni(6).
                For zkod = 0 To 6
                    nastavdni(zkod) = .ReadLine
                Next zkod
                nastavsmeny = .ReadLine
                nastavlebel10 = .ReadLine
                nastavoptPruzPracCas_0 = .ReadLine
                nastavoptPruzPracCas_1 = .ReadLine
                nastavframe2 = .ReadLine
                nastavframe3 = .ReadLine
                nastavfraNastCasuPrestavok = .ReadLine
                nastavfraostatne = .ReadLine
                nastavfraPocitaniePriplatkov = .ReadLine
                nastavlabel1 = .ReadLine
                nastavlabel2 = .ReadLine
                nastavlabel25 = .ReadLine
                nastavlabel3 = .ReadLine
                nastavlabel4 = .ReadLine
                ' Three lines for nastavoptPrestavka(0) to (2).
                For zkod = 0 To 2
                    nastavoptPrestavka(zkod) = .ReadLine
                Next zkod
                nastavchkPoobednajsia = .ReadLine
                nastavchkNocna = .ReadLine
                naatsvachkPovolenyNadcas = .ReadLine
                nastavchkPovolenyPred = .ReadLine
                ' Four lines for nastavoptPriNedodPracDoby(0) to (3).
                For zkod = 0 To 3
                    nastavoptPriNedodPracDoby(zkod) = .ReadLine
                Next zkod
                ' This loop counts down, so the first of the three lines goes to nastavsstab(2)
                ' and the last to nastavsstab(0). The file order is the reverse of the index
                ' order.
                For zkod = 2 To 0 Step -1
                    nastavsstab(zkod) = .ReadLine
                Next zkod
                nastavvsetci = .ReadLine
                radek = .ReadLine
                'graf
                nastgrafcaption = .ReadLine
                nastgraflabel1 = .ReadLine
                nastgraflabel2 = .ReadLine
                ' Ten lines for nastgraflist1(0) to (9), then two for nastgraflist2(0) and (1).
                For zkod = 0 To 9
                    nastgraflist1(zkod) = .ReadLine
                Next zkod
                nastgraflist2(0) = .ReadLine
                nastgraflist2(1) = .ReadLine
                radek = .ReadLine
                'statistika
                statcaption = .ReadLine
                statOptdochadzka = .ReadLine
                statlabel11 = .ReadLine
                statlabel8 = .ReadLine
                ' Eleven lines for statOptdochachadzka(0) to (10).
                For zkod = 0 To 10
                    statOptdochachadzka(zkod) = .ReadLine
                Next zkod
                statOptoneskorenie = .ReadLine
                statlabel3 = .ReadLine
                statlabel4 = .ReadLine
                statcheck1 = .ReadLine
                statOptoppr = .ReadLine
                statlabel5 = .ReadLine
                statcheck2 = .ReadLine
                statcheck3 = .ReadLine
                statlabel14 = .ReadLine
                statoptceleobdpbie = .ReadLine
                statOptpodnoch = .ReadLine
                statoptpotyzdnoch = .ReadLine
                statoptpomesiacoch = .ReadLine
                statoptpostvrtroku = .ReadLine
                statOptpopolroku = .ReadLine
                statOptporoku = .ReadLine
                statCmdvybergrafu = .ReadLine
                statpopis_2 = .ReadLine
                statpopis_4 = .ReadLine
                statvsetci = .ReadLine
                statpre = .ReadLine
                radek = .ReadLine
                ' zmena
                tabsmena = .ReadLine
                'nacitany popis z rozbalovacieho zoznamu
                Combo3.Items.Clear()
                ' The three-item list is rebuilt from the single tabsmena line. Str puts a sign
                ' space before the number and Trim removes it, so each item is the digit followed
                ' directly by tabsmena. Example: if tabsmena is " shift", the items are "1 shift",
                ' "2 shift" and "3 shift".
                For zkod = 1 To 3
                    Combo3.Items.Add(Trim(Str(zkod)) & tabsmena)
                Next zkod
                ' The loop visits 0 to 37 but reads only 37 lines, because index 5 is skipped.
                ' tabodchod(5) is then set to a single space no matter what the file holds.
                ' Several of these entries are copied into the typodchod tables at the end, so
                ' their positions matter beyond this block.
                For zkod = 0 To 37
                    If zkod <> 5 Then
                        radek = .ReadLine
                        tabodchod(zkod) = radek
                    End If
                Next zkod
                tabodchod(5) = " "
                radek = .ReadLine
                ' After one separator, 46 lines fill tabsum(0) to tabsum(45).
                For zkod = 0 To 45
                    radek = .ReadLine
                    tabsum(zkod) = radek
                Next zkod
                radek = .ReadLine
                'citacky
                frmcitackynazov = .ReadLine
                Frmcitackycit = .ReadLine
                Frmcitackynazovcit = .ReadLine
                frmcitackypridaj = .ReadLine
                frmcitackyzrusposlednu = .ReadLine
                radek = .ReadLine
                'zmena hesla
                frmjheslolabel1 = .ReadLine
                frmjheslolabel2 = .ReadLine
                frmjheslocheck1 = .ReadLine
                frmjheslonovy = .ReadLine
                frmjheslonovy1 = .ReadLine

                'zobrazit nazov firmy
                frmzobraznazov = .ReadLine
                frmzobrazsumcapcheck1 = .ReadLine
                frmzobrazsumcapcheck2 = .ReadLine
                Debug.Print("frmzobrazsumcapcheck1=" & frmzobrazsumcapcheck1)
                Debug.Print("frmzobrazsumcapcheck2=" & frmzobrazsumcapcheck2)
                radek = .ReadLine
                'prevedenie zmeny
                frmzmenycele = .ReadLine
                frmzmenyobdobie = .ReadLine
                frmzmenycaption = .ReadLine
                frmzmenypre = .ReadLine
                frmzmenyceleod = .ReadLine
                frmzmenyod = .ReadLine
                radek = .ReadLine
                'nahlad frmnastav
                frmnasthlabel1 = .ReadLine
                frmnasthlabel2 = .ReadLine
                frmnasthlabel4 = .ReadLine
                frmnasthnazov = .ReadLine
                radek = .ReadLine
                'export
                nastav_expcaption = .ReadLine
                nastav_expDochádzka = .ReadLine
                nastav_expPríplatky = .ReadLine
                nastav_expcapt0 = .ReadLine
                nastav_expLabel26 = .ReadLine
                nastav_expLabel27 = .ReadLine
                nastav_expLabel17 = .ReadLine
                nastav_expLabel24 = .ReadLine
                nastav_expLabel18 = .ReadLine
                nastav_expLabel1 = .ReadLine
                nastav_expLabel2 = .ReadLine
                nastav_expLabel3 = .ReadLine
                nastav_expLabel4 = .ReadLine
                nastav_expLabel5 = .ReadLine
                nastav_expLabel6 = .ReadLine
                nastav_expLabel25 = .ReadLine
                nastav_expcapt1 = .ReadLine
                nastav_exppreniest = .ReadLine
                nastav_expframe1 = .ReadLine
                ' Thirty-two lines for nastav_expcheck2(0) to (31).
                For zkod = 0 To 31
                    nastav_expcheck2(zkod) = .ReadLine
                Next zkod
                nastavcheck1 = .ReadLine
                nastavcheck2 = .ReadLine
                nastavcheck3 = .ReadLine
                nastavcheck4 = .ReadLine
                nastavcheck5 = .ReadLine
                nastavcheckddpp = .ReadLine
                'datum label
                frmdatumlabel2 = .ReadLine
                frmdatumlabel3 = .ReadLine
                frmdatumlabel3a = .ReadLine
                'datum command
                text58j = .ReadLine
                text59j = .ReadLine
                text60j = .ReadLine
                text61j = .ReadLine
                ' datum caption
                text57j = .ReadLine
                dddpdcaption = .ReadLine
                ddpdoprav = .ReadLine
                ddpdprid = .ReadLine
                frmgrouplabel1 = .ReadLine
                frmgrouplabel2 = .ReadLine
                frmgroupoprav = .ReadLine
                exportcommand6 = .ReadLine
                statoptdochachadzka_14 = .ReadLine
                statoptdochachadzka_16 = .ReadLine
                statoptdochachadzka_17 = .ReadLine
                statopthod_0 = .ReadLine
                statopthod_1 = .ReadLine
                statsstab1_1 = .ReadLine
                statsstab1_2 = .ReadLine
                statsstab1_3 = .ReadLine
                statzmien = .ReadLine
                frmprepcaption = .ReadLine
                frmpreplabel2_0 = .ReadLine
                frmpreplabel2_1 = .ReadLine
                frmpreplabel4 = .ReadLine
                frmtext1 = .ReadLine
                frmtext2 = .ReadLine
                frmtext3 = .ReadLine
                frmfind_0 = .ReadLine
                frmfind_1 = .ReadLine
                frmfind_2 = .ReadLine
                frmfind_3 = .ReadLine
                frmcaption = .ReadLine
                frmcommand1 = .ReadLine
                frmfindlabel2 = .ReadLine
                frminfocaption = .ReadLine
                frminfolabel2 = .ReadLine
                frminfolabel4 = .ReadLine
                frminfotext1 = .ReadLine
                frmprevcaption = .ReadLine
                frmprevframe1 = .ReadLine
                frmprevcheck1 = .ReadLine
                frmprevframe2 = .ReadLine
                frmprevcheck2 = .ReadLine
                frmprevcheck3 = .ReadLine
                frmpripFrame1 = .ReadLine
                frmpripFrame2 = .ReadLine
                frmpripLabel1 = .ReadLine
                frmpripFrame3 = .ReadLine
                frmpripLabel2 = .ReadLine
                frmpripFrame5 = .ReadLine
                frmpripCheck3 = .ReadLine
                frmpripCheck4 = .ReadLine
                frmpripFrame4 = .ReadLine
                frmpripLabel8 = .ReadLine
                frmpripLabel12 = .ReadLine
                frmpripCheck10 = .ReadLine
                frmpripCheck6 = .ReadLine
                frmpripCheck11 = .ReadLine
                frmpripCheck12 = .ReadLine
                frmpripCheck13 = .ReadLine
                frmpripLabel9 = .ReadLine
                frmnastavtext1 = .ReadLine
                frmnastavtext2 = .ReadLine
                frmnastavtext3 = .ReadLine
                frmnastavtext4 = .ReadLine
                frmnastavcheck6 = .ReadLine
                frmnastavcheck7 = .ReadLine
                frmnastavlabel30 = .ReadLine
                dispsstab1_0 = .ReadLine
                dispsstab1_1 = .ReadLine
                displabel2_1 = .ReadLine
                displabel2_2 = .ReadLine
                displabel2_3 = .ReadLine
                displabel8 = .ReadLine
                displabel3_1 = .ReadLine
                displabel3_2 = .ReadLine
                displabel3_3 = .ReadLine
                ' Seven lines fill nast_kodcombo1, then four fill nast_kodcombo2. After three
                ' single strings (nastkodprenasatpodnoch, nastkodprenasattitle and
                ' neplatnyharkluc), six lines fill pouz.
                For zkod = 0 To 6
                    nast_kodcombo1(zkod) = .ReadLine
                Next zkod
                For zkod = 0 To 3
                    nast_kodcombo2(zkod) = .ReadLine
                Next zkod
                nastkodprenasatpodnoch = .ReadLine
                nastkodprenasattitle = .ReadLine
                neplatnyharkluc = .ReadLine
                For zkod = 0 To 5
                    pouz(zkod) = .ReadLine
                Next zkod
                ' Last resynchronization point: lines are skipped until ;druherozsirenie. If that
                ' marker never appears, the loop stops at the end of the file and the next
                ' ReadLine raises, which goes to L1 and starts the fallback.
                Do
                    radek = .ReadLine
                Loop Until (radek = ";druherozsirenie") Or .AtEndOfStream = True
            End If
            ' druhe rozsirenie
            tbToolbar.Items(28).ToolTipText = .ReadLine ' tbprev
            ' Everything from here to Close runs only after the Else branch, because the other
            ' branch has already exited. These tooltips again use fixed toolbar indexes. Item 50
            ' was already set in the first tooltip block, and this line replaces that text.
            tbToolbar.Items(29).ToolTipText = .ReadLine ' tbtlac
            tbToolbar.Items(30).ToolTipText = .ReadLine ' tbhelp
            tbToolbar.Items(50).ToolTipText = .ReadLine
            tbToolbar.Items(51).ToolTipText = .ReadLine
            tbToolbar.Items(52).ToolTipText = .ReadLine
            tbToolbar.Items(57).ToolTipText = .ReadLine
            ' popup pre TbBtnSpolDat
            _tbToolbar_Button30_ButtonMenu1.Text = .ReadLine
            _tbToolbar_Button30_ButtonMenu2.Text = .ReadLine
            _tbToolbar_Button30_ButtonMenu3.Text = .ReadLine
            _tbToolbar_Button36_ButtonMenu1.Text = .ReadLine
            _tbToolbar_Button36_ButtonMenu2.Text = .ReadLine
            _tbToolbar_Button36_ButtonMenu3.Text = .ReadLine
            _tbToolbar_Button36_ButtonMenu4.Text = .ReadLine
            _tbToolbar_Button47_ButtonMenu1.Text = .ReadLine
            _tbToolbar_Button47_ButtonMenu2.Text = .ReadLine
            _tbToolbar_Button47_ButtonMenu3.Text = .ReadLine
            _tbToolbar_Button47_ButtonMenu4.Text = .ReadLine
            'tbLan
            _tbToolbar_Button48_ButtonMenu1.Text = .ReadLine
            _tbToolbar_Button48_ButtonMenu2.Text = .ReadLine
            _tbToolbar_Button48_ButtonMenu3.Text = .ReadLine
            _tbToolbar_Button48_ButtonMenu4.Text = .ReadLine
            _tbToolbar_Button48_ButtonMenu5.Text = .ReadLine
            _tbToolbar_Button48_ButtonMenu6.Text = .ReadLine
            _tbToolbar_Button48_ButtonMenu7.Text = .ReadLine
            'tbexpo
            _tbToolbar_Button50_ButtonMenu1.Text = .ReadLine
            _tbToolbar_Button50_ButtonMenu2.Text = .ReadLine
            _tbToolbar_Button50_ButtonMenu3.Text = .ReadLine
            ' More menu captions, followed by strings kept in variables for other dialogs.
            mnuexport2003.Text = .ReadLine
            mnuhromadne.Text = .ReadLine
            mnuVlož.Text = .ReadLine
            mnuVymaz.Text = .ReadLine
            mnuPresun_zam.Text = .ReadLine
            mnudoplzalohy.Text = .ReadLine
            mnuObdobie.Text = .ReadLine
            _mnuBIO_0.Text = .ReadLine
            _mnuBIO_1.Text = .ReadLine
            mnunacitatdoyalohy.Text = .ReadLine
            mnunepritomnz.Text = .ReadLine
            mnuspolsumar.Text = .ReadLine
            mnuspolsumodd.Text = .ReadLine
            ToolStripMenuItem3.Text = .ReadLine
            ToolStripMenuItem1.Text = .ReadLine
            ToolStripMenuItem2.Text = .ReadLine
            _mnudatashow_29.Text = .ReadLine
            _mnudatashow_30.Text = .ReadLine
            mnufondodprac.Text = .ReadLine
            mnufondneodprac.Text = .ReadLine
            mnufondnaviac.Text = .ReadLine
            mnuverziapristroja.Text = .ReadLine
            mnulicencia.Text = .ReadLine
            frmexport_command4 = .ReadLine
            frmexport_command8 = .ReadLine
            frmexport_chkVsetci = .ReadLine
            frmvloz_caption = .ReadLine
            frmVloz_Label4 = .ReadLine
            frmVloz_Label5 = .ReadLine
            frmVloz_Label6 = .ReadLine
            frmVloz_Label7 = .ReadLine
            frmVloz_Label8 = .ReadLine
            frmvymaz_caption = .ReadLine
            frmvymaz_label4 = .ReadLine
            frmPrez_option4 = .ReadLine
            frmheslo_label1 = .ReadLine
            frmheslo_label2 = .ReadLine
            frmheslo_command1_0 = .ReadLine
            frmheslo_command1_1 = .ReadLine
            frmdoplzalohy_caption = .ReadLine
            frmdoplzalohy_Label2_0 = .ReadLine
            frmdoplzalohy_Label2_1 = .ReadLine
            frmdoplzalohy_Label4 = .ReadLine
            frmdoplzalohy_CancelButton_Renamed = .ReadLine
            frmdoplzalohy_OKButton = .ReadLine
            frmakt_caption = .ReadLine
            frmakt_Command1 = .ReadLine
            frmakt_Command3 = .ReadLine
            frmakt_label1 = .ReadLine
            ' menu obdobie
            mnuObdobie_caption = .ReadLine
            ' mnuPritomny_text is filled from index 1 to 7; index 0 is not assigned here.
            mnuPritomny_text(1) = .ReadLine
            mnuPritomny_text(2) = .ReadLine
            mnuPritomny_text(3) = .ReadLine
            mnuPritomny_text(4) = .ReadLine
            mnuPritomny_text(5) = .ReadLine
            mnuPritomny_text(6) = .ReadLine
            mnuPritomny_text(7) = .ReadLine
            mnudataadd_text = .ReadLine
            mnunacitatdoyalohy_text = .ReadLine
            frmnazovfirmy_label1 = .ReadLine
            frmnazovfirmy_label2 = .ReadLine
            frmnazovfirmy_caption = .ReadLine
            frmnazovfirmy_option2 = .ReadLine
            frmnazovfirmy_option1 = .ReadLine
            'frmnastavenie
            frmNastav_TabControl1_TabPages_1 = .ReadLine
            frmNastav_TabControl1_TabPages_2 = .ReadLine
            frmNastav_TabControl1_TabPages_3 = .ReadLine
            frmNastav_TabControl1_TabPages_4 = .ReadLine
            frmNastav_Option1_2 = .ReadLine
            frmNastav_label41 = .ReadLine
            frmNastav_label42 = .ReadLine
            frmNastav_label8 = .ReadLine
            frmNastav_label9 = .ReadLine
            frmNastav_Label40_0 = .ReadLine
            frmNastav_Label43_0 = .ReadLine
            frmNastav_label28 = .ReadLine
            frmNastav_label11 = .ReadLine
            frmNastav_optTyzdeniPracCas = .ReadLine
            frmNastav_Frame5 = .ReadLine
            frmNastav_label46 = .ReadLine
            frmNastav_label47 = .ReadLine
            frmNastav_label48 = .ReadLine
            ' frmNastav_label48 here, and frmNastav_label5 two lines below, are each assigned
            ' twice in a row. The first line of each pair is read and then overwritten, yet both
            ' lines must stay in the file to keep everything after them aligned.
            frmNastav_label48 = .ReadLine
            frmNastav_label5 = .ReadLine
            frmNastav_label5 = .ReadLine
            frmNastav_label30 = .ReadLine
            frmNastav_label31 = .ReadLine
            frmNastav_label33 = .ReadLine
            frmNastav_label34 = .ReadLine
            frmNastav_label35 = .ReadLine
            frmNastav_label36 = .ReadLine
            frmNastav_label37 = .ReadLine
            frmNastav_label6 = .ReadLine
            frmNastav_check10 = .ReadLine
            frmNastav_check8 = .ReadLine
            frmNastav_check9 = .ReadLine
            frmNastav_Frame6 = .ReadLine
            frmNastav_combo5_1 = .ReadLine
            frmNastav_combo5_2 = .ReadLine
            'frmgroup
            frmGroup_1 = .ReadLine
            frmGroup_2 = .ReadLine
            frmgroup_3 = .ReadLine
            frmgroup_4 = .ReadLine
            frmgroup_5 = .ReadLine
            'frmoddelenie
            Frmoddelenie_option1_0 = .ReadLine
            Frmoddelenie_option1_1 = .ReadLine
            Frmoddelenie_label3 = .ReadLine
            'frmdalsia
            dalsia_caption = .ReadLine
            dalsia_frame1 = .ReadLine
            dalsia_frame2 = .ReadLine
            dalsia_frame3 = .ReadLine
            dalsia_frame4 = .ReadLine
            dalsia_command6 = .ReadLine
            dalsia_command7 = .ReadLine
            dalsia_command1 = .ReadLine
            dalsia_command2 = .ReadLine
            dalsia_command3 = .ReadLine
            dalsia_command4 = .ReadLine
            dalsia_command5 = .ReadLine
            dalsia_1 = .ReadLine
            dalsia_2 = .ReadLine
            dalsia_3 = .ReadLine
            dalsia_4 = .ReadLine
            dalsia_6 = .ReadLine
            dalsia_7 = .ReadLine
            dalsia_8 = .ReadLine
            dalsia_9 = .ReadLine
            dalsia_10 = .ReadLine
            dalsia_11 = .ReadLine
            dalsia_12 = .ReadLine
            dalsia_13 = .ReadLine
            'frmautom
            frmautom_caption = .ReadLine
            frmautom_Label1 = .ReadLine
            frmautom_Label2 = .ReadLine
            frmautom_Command2 = .ReadLine
            frmautom_Command3 = .ReadLine
            frmautom_Command4 = .ReadLine
            frmautom_check1_0 = .ReadLine
            frmautom_check1_1 = .ReadLine
            frmautom_check1_2 = .ReadLine
            frmautom_check1_3 = .ReadLine
            frmautom_check1_4 = .ReadLine
            frmautom_check1_5 = .ReadLine
            frmautom_check1_6 = .ReadLine
            frmautom_check1_7 = .ReadLine
            'frmprenos
            frmprenos_Caption = .ReadLine
            frmprenos_check1 = .ReadLine
            frmprenos_Option1_0 = .ReadLine
            frmprenos_Option1_1 = .ReadLine
            frmprenos_Option1_2 = .ReadLine
            frmprenos_Option1_3 = .ReadLine
            frmprenos_Label1 = .ReadLine
            frmprenos_OKButton = .ReadLine
            frmprenos_CancelButton_Renamed = .ReadLine
            'frmonline
            frmOnLine_caption = .ReadLine
            frmOnLine_label1 = .ReadLine
            frmOnLine_check1 = .ReadLine
            frmOnLine_check2 = .ReadLine
            frmOnLine_check3 = .ReadLine
            frmOnLine_cmdOK = .ReadLine
            frmOnLine_cmdZrus = .ReadLine
            'frm zmena hesla
            frmjheslo_check2 = .ReadLine
            frmjheslo_check3 = .ReadLine
            frmjheslo_check4 = .ReadLine
            'frm nastavenie hesla
            Frmnastheslo_check1 = .ReadLine
            Frmnastheslo_label5 = .ReadLine
            Frmnastheslo_1 = .ReadLine
            'frmcitacky
            frmcitacky_TabPages_0 = .ReadLine
            frmcitacky_TabPages_1 = .ReadLine
            frmcitacky_TabPages_2 = .ReadLine
            frmcitacky_TabPages_3 = .ReadLine
            'touch
            frmTouch_caption = .ReadLine
            frmTouch_label1 = .ReadLine
            frmTouch_Check1 = .ReadLine
            frmTouch_command1 = .ReadLine
            frmTouch_command2 = .ReadLine
            frmTouch_command3 = .ReadLine
            frmTouch_command4 = .ReadLine
            'zmeny
            Frmzmeny_1 = .ReadLine
            Frmzmeny_2 = .ReadLine
            Frmzmeny_3 = .ReadLine
            Frmzmeny_4 = .ReadLine
            Frmzmeny_5 = .ReadLine
            frmzmeny_6 = .ReadLine
            frmzmeny_7 = .ReadLine
            frmzmeny_8 = .ReadLine
            frmzmeny_9 = .ReadLine
            frmzmeny_10 = .ReadLine
            frzmeny_command4 = .ReadLine
            frzmeny_label2_0 = .ReadLine
            frzmeny_label2_1 = .ReadLine
            frzmeny_label2_2 = .ReadLine
            frzmeny_label2_3 = .ReadLine
            nastav_expLabel9 = .ReadLine
            nastav_expLabel8 = .ReadLine
            Frmexportpam_frame2 = .ReadLine
            Frmexportpam_check2_32 = .ReadLine
            Frmexportpam_check2_33 = .ReadLine
            Frmexportpam_check2_34 = .ReadLine
            Frmexportpam_check2_35 = .ReadLine
            Frmexportpam_check2_36 = .ReadLine
            Frmexportpam_check2_37 = .ReadLine
            Frmexportpam_check2_38 = .ReadLine
            Frmexportpam_check2_39 = .ReadLine
            mnuDovodOchodu.Text = .ReadLine
            mnuZviacerych.Text = .ReadLine
            mnuTouch.Text = .ReadLine
            mnuAutom.Text = .ReadLine
            mnuPrenos_odpr_casu.Text = .ReadLine
            mnunastserver.Text = .ReadLine
            Nastserv_caption = .ReadLine
            Nastserv_command1 = .ReadLine
            Nastserv_command2 = .ReadLine
            Nastserv_label2 = .ReadLine
            Nastserv_label3 = .ReadLine
            Nastserv_label4 = .ReadLine
            Nastserv_label5 = .ReadLine
            Nastserv_label6 = .ReadLine
            Nastserv_label7 = .ReadLine
            Nastserv_label8 = .ReadLine
            'frmperson
            frmperson_Label1_5 = .ReadLine
            frmperson_Label34 = .ReadLine
            frmperson_Label35 = .ReadLine
            frmperson_Label36 = .ReadLine
            frmperson_Label3 = .ReadLine
            frmperson_Label6 = .ReadLine
            frmperson_Label15 = .ReadLine
            frmPerson_1 = .ReadLine
            frmPerson_2 = .ReadLine
            frmPerson_3 = .ReadLine
            frmPerson_4 = .ReadLine
            frmPerson_5 = .ReadLine
            frmPerson_6 = .ReadLine
            frmperson_7 = .ReadLine
            frmperson_8 = .ReadLine
            frmperson_9 = .ReadLine
            frmperson_10 = .ReadLine
            frmperson_11 = .ReadLine
            frmperson_12 = .ReadLine
            frmperson_13 = .ReadLine
            frmperson_14 = .ReadLine
            frmperson_command1 = .ReadLine
            frmperson_command2 = .ReadLine
            frmperson_command3 = .ReadLine
            ' Twelve lines for frmperson_label12(0) to (11), then five for frmperson_lblKolonka(1)
            ' to (5).
            For zkod = 0 To 11
                frmperson_label12(zkod) = .ReadLine
            Next zkod
            frmperson_lblKolonka(1) = .ReadLine
            frmperson_lblKolonka(2) = .ReadLine
            frmperson_lblKolonka(3) = .ReadLine
            frmperson_lblKolonka(4) = .ReadLine
            frmperson_lblKolonka(5) = .ReadLine
            frmperson_Chkpracdni = .ReadLine
            frmperson_Chksobota = .ReadLine
            frmperson_chknedela = .ReadLine
            'osobne nastavenie
            frmosobne_pristup = .ReadLine
            neopr_1 = .ReadLine
            neopr_2 = .ReadLine
            neopr_3 = .ReadLine
            neopr_4 = .ReadLine
            ' For _cmdControl_6 the line becomes a ToolTip1 tip instead of a Text property, and
            ' the following line becomes the caption of _cmdControl_7.
            ToolTip1.SetToolTip(_cmdControl_6, .ReadLine)
            _cmdControl_7.Text = .ReadLine
            frmpreview_cmdtlac = .ReadLine
            frmpreview_label4 = .ReadLine
            frmpreview_label2 = .ReadLine

            'zobrazovanie priplatkov
            frmzobrazprip_frame7 = .ReadLine
            frmzobrazprip_check14 = .ReadLine
            frmzobrazprip_check15 = .ReadLine
            frmzobrazprip_check16 = .ReadLine
            frmzobrazprip_check17 = .ReadLine
            frmzobrazprip_check9_0 = .ReadLine
            frmzobrazprip_check9_1 = .ReadLine
            frmzobrazprip_check9_2 = .ReadLine
            frmzobrazprip_check9_3 = .ReadLine
            frmzobrazprip_check9_4 = .ReadLine
            frmzobrazprip_check9_5 = .ReadLine
            frmzobrazprip_check9_6 = .ReadLine
            frmzobrazprip_check9_7 = .ReadLine
            frmzobrazprip_check9_8 = .ReadLine
            ' prehlad kodov menu
            mnuyobraykody_1 = .ReadLine
            mnuyobraykody_2 = .ReadLine
            mnuyobraykody_3 = .ReadLine
            mnuyobraykody_4 = .ReadLine
            mnuyobraykody_5 = .ReadLine
            mnuyobraykody_6 = .ReadLine
            Pritomny_1 = .ReadLine
            Pritomny_2 = .ReadLine
            Pritomny_3 = .ReadLine
            Dochazka_3 = .ReadLine
            Dochazka_2 = .ReadLine
            Dochazka_1 = .ReadLine
            radek = .ReadLine
            ' toolbar okolo oblasti dochadzky
            dochadzka_4 = .ReadLine
            frmmain_Sumar_1 = .ReadLine
            frmmain_Sumar_2 = .ReadLine
            frmmain_Sumar_3 = .ReadLine
            frmmain_Sumar_4 = .ReadLine
            frmmain_Sumar_5 = .ReadLine
            frmmain_Sumar_6 = .ReadLine
            ' PV_0, NPV_0 and SC_0 take three lines each. The Debug.Print calls after them only
            ' echo SC_0 to the debugger output.
            PV_0(0) = .ReadLine
            PV_0(1) = .ReadLine
            PV_0(2) = .ReadLine
            NPV_0(0) = .ReadLine
            NPV_0(1) = .ReadLine
            NPV_0(2) = .ReadLine
            SC_0(0) = .ReadLine
            SC_0(1) = .ReadLine
            SC_0(2) = .ReadLine
            ' kontrola zmeny textu
            Debug.Print(SC_0(0))
            Debug.Print(SC_0(1))
            Debug.Print(SC_0(2))
            _tbToolbar_Button39_ButtonMenu1.Text = .ReadLine
            _tbToolbar_Button39_ButtonMenu2.Text = .ReadLine
            _tbToolbar_Button39_ButtonMenu3.Text = .ReadLine
            _tbToolbar_Button48.ToolTipText = .ReadLine
            _tbToolbar_Button50.ToolTipText = .ReadLine
            _tbToolbar_Button57.ToolTipText = .ReadLine
            _mnuPn_spolu_0.Text = .ReadLine
            _mnuPn_spolu_1.Text = .ReadLine
            _mnuPn_spolu_2.Text = .ReadLine
            _mnuPn_spolu_3.Text = .ReadLine
            'show data
            _mnuDataShow1_11.Text = .ReadLine
            _mnuDataShow1_12.Text = .ReadLine
            _mnuDataShow1_13.Text = .ReadLine
            _mnuDataShow1_14.Text = .ReadLine
            _mnuDataShow2_15.Text = .ReadLine
            _mnuDataShow2_16.Text = .ReadLine
            _mnuDataShow2_17.Text = .ReadLine
            _mnuDataShow2_18.Text = .ReadLine
            _mnuDataShow2_19.Text = .ReadLine
            _mnuDataShow2_20.Text = .ReadLine
            _mnuDataShow2_21.Text = .ReadLine
            'pohlady
            _mnupoh__1.Text = .ReadLine
            _mnupoh__2.Text = .ReadLine
            _mnupoh__3.Text = .ReadLine
            ' Prints the current tooltip to the debugger before the next line replaces it.
            Debug.Print(_tbToolbar_Button28.ToolTipText)
            _tbToolbar_Button28.ToolTipText = .ReadLine
            ' spolupracovnici
            mnuspolsumar_1 = .ReadLine
            mnuspolsumar_2 = .ReadLine
            mnuspolsumar_3 = .ReadLine
            mnuspolsumar_4 = .ReadLine
            mnuspolsumar_5 = .ReadLine
            mnuspolsumar_6 = .ReadLine
            mnuspolsumar_7 = .ReadLine
            mnuspolsumar_8 = .ReadLine
            mnuspolsumar_9 = .ReadLine
            mnuspolsumar_10 = .ReadLine
            mnuspolsumar_11 = .ReadLine
            mnuspolsumar_12 = .ReadLine
            mnuspolsumar_13 = .ReadLine
            mnuspolsumar_14 = .ReadLine
            mnuspolsumar_15 = .ReadLine
            mnuspolsumar_16 = .ReadLine
            mnuspolsumar_17 = .ReadLine
            mnuspolsumar_18 = .ReadLine
            mnuspolsumar_19 = .ReadLine
            mnuspolsumar_20 = .ReadLine
            mnuspolsumar_21 = .ReadLine
            mnuspolsumar_22 = .ReadLine
            mnuspolsumar_23 = .ReadLine
            mnuspolsumar_24 = .ReadLine
            mnuspolsumar_25 = .ReadLine
            mnuspolsumar_26 = .ReadLine
            mnuspolsumar_27 = .ReadLine
            mnuspolsumar_28 = .ReadLine
            mnuspolsumar_29 = .ReadLine
            mnuspolsumar_30 = .ReadLine
            mnuspolsumar_31 = .ReadLine
            mnuspolsumar_32 = .ReadLine
            mnuspolsumar_33 = .ReadLine
            mnuspolsumar_34 = .ReadLine
            mnuspolsumar_35 = .ReadLine
            mnuspolsumar_36 = .ReadLine
            mnuspolsumar_37 = .ReadLine
            mnuspolsumar_38 = .ReadLine
            mnuspolsumar_39 = .ReadLine
            mnuspolsumar_40 = .ReadLine
            mnuspolsumar_41 = .ReadLine
            mnuspolsumar_42 = .ReadLine
            mnuspolsumar_43 = .ReadLine
            error_1 = .ReadLine
            error_2 = .ReadLine
            dalsia_frame5 = .ReadLine
            frzmeny_command5 = .ReadLine
            ' PC_0(0) to (2) are the last lines read; anything after them in the file is ignored.
            PC_0(0) = .ReadLine
            PC_0(1) = .ReadLine
            PC_0(2) = .ReadLine
            ' Closes the stream on the success path; on the error path L1 closes it.
            .Close()
        End With
        ' Remembers which file was loaded. It is set only after every line was read, so an early
        ' exit or an error leaves it naming the previous file.
        suborsjaz = se
        ' Switches the handler: an error in the assignments below jumps to L0 and returns True
        ' instead of starting the fallback.
        On Error GoTo L0
        ' Copies texts from fixed tabodchod positions into slot 0 of several tables. As
        ' description and note, SC gets entries 13 and 3, PV gets 14 and 31, NPV gets 11 and 32,
        ' and Pracovne gets 37 and 36. Prestavka gets only a note, from entry 4. These positions
        ' depend on the line order of the tabodchod block.
        typodchodovSC(0).popis = tabodchod(13)
        typodchodovSC(0).poznamka = tabodchod(3)
        typodchodovPV(0).popis = tabodchod(14)
        typodchodovPV(0).poznamka = tabodchod(31)
        typodchodovNPV(0).popis = tabodchod(11)
        typodchodovNPV(0).poznamka = tabodchod(32)
        typodchodovPracovne(0).popis = tabodchod(37)
        typodchodovPracovne(0).poznamka = tabodchod(36)
        typodchodovPrestavka(0).poznamka = tabodchod(4)
L0:
        ' Without this exit, a successful load would fall through into L1, return False and load
        ' the fallback file.
        Exit Function
L1:
        ' Error handler. The stream may still be open after a partial read, so it is closed first.
        If Not TStream Is Nothing Then TStream.Close()
        ' An empty path skips the format message but still counts as failure. The result becomes
        ' False and stays False whatever the fallback below does.
        If se <> "" Then msgbox1("Zlý formát  Musíte znovu spustiť program", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
        nastavjak = False
        ' Compared case-insensitively against Sk2.LNG in the application folder. If the file that
        ' failed was already the fallback, a reinstall message is shown and the recursion stops
        ' here.
        If UCase(se) = UCase(My.Application.Info.DirectoryPath & "\Sk2.LNG") Then
            msgbox1("Treba preinštalovať program", MsgBoxStyle.OkOnly, "", Nothing, Nothing)
            Exit Function
        End If
        ' Otherwise the method calls itself with the fallback file, which also increments
        ' pocet_nast. Example: a bad custom file fails and the fallback then loads. This call
        ' still returns False, while the captions now come from the fallback. If the fallback
        ' fails too, the inner call reaches the check above and shows the reinstall message.
        nastavjak(My.Application.Info.DirectoryPath & "\sk2.lng")
        Exit Function
    End Function
End Class
