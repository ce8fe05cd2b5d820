' Keeps a set of VP variables and moves them to and from a positional array. ulozvp writes them
' into slots 8 to 56 and 65, and vratvp reads slots 8 to 56 back, both skipping slot 37. VP36 goes
' through its Value property, unlike the rest. The array must reach index 56 for vratvp and 65 for
' ulozvp, and ulvp, sized 0 to 65, fits both. kontrolujdochzaznamsys separately builds an empty
' zaloha1 table in a DAO database.
Partial Module module_priadvanie

    '-------------- generovanie os dni -----------------------------------------------
    Dim volny As Short ' suradnica zieleneho x

    Dim posledny_datum As Date

    Dim bol_zadefinovany As Boolean

    Dim datum_posledneho_zaznamu As Date
    Dim datum_posledneho_zaznamu1 As Date
    ''' <summary>
    ''' VB bounds are inclusive, so this holds four flags, indexes 0 to 3.
    ''' </summary>
    Dim smena1(3) As Boolean

    Dim prepocitat As Boolean
    Dim koho_pocita As String

    '-----------------------------------------------------------------------------------
    '###################################################################################

    Public ulvp(65)


    ''' <summary>
    ''' Reads by fixed position, the reverse of ulozvp, so a round trip restores each VP value. For
    ''' example, VP20 comes back from sx(20).
    ''' </summary>
    Public Sub vratvp(ByRef sx As Array)

        VP8 = sx(8)
        VP9 = sx(9)
        VP10 = sx(10)
        VP11 = sx(11)
        VP12 = sx(12)
        VP13 = sx(13)
        VP14 = sx(14)
        VP15 = sx(15)
        VP16 = sx(16)
        VP17 = sx(17)
        VP18 = sx(18)
        VP19 = sx(19)

        VP20 = sx(20)
        VP21 = sx(21)
        VP22 = sx(22)
        VP23 = sx(23)
        VP24 = sx(24)
        VP25 = sx(25)
        VP26 = sx(26)
        VP27 = sx(27)
        VP28 = sx(28)
        VP29 = sx(29)
        VP30 = sx(30)
        VP31 = sx(31)
        VP32 = sx(32)
        VP33 = sx(33)
        VP34 = sx(34)
        VP35 = sx(35)
        ' VP36 is set through its Value property rather than assigned directly like its
        ' neighbours.
        VP36.Value = sx(36)
        VP38 = sx(38)
        VP39 = sx(39)
        VP40 = sx(40)
        VP41 = sx(41)
        vp42 = sx(42)
        vp43 = sx(43)
        vp44 = sx(44)
        vp45 = sx(45)
        vp46 = sx(46)
        vp47 = sx(47)
        vp48 = sx(48)
        vp49 = sx(49)
        vp50 = sx(50)
        vp51 = sx(51)
        vp52 = sx(52)
        vp53 = sx(53)
        vp54 = sx(54)
        vp55 = sx(55)
        vp56 = sx(56)
    End Sub

    ''' <summary>
    ''' Writes by fixed position. Slots 0 to 7 and 37 keep whatever the array already held.
    ''' </summary>
    Public Sub ulozvp(ByRef rs As Array)

        rs(8) = VP8
        rs(9) = VP9
        rs(10) = VP10
        rs(11) = VP11
        rs(12) = VP12
        rs(13) = VP13
        rs(14) = VP14
        rs(15) = VP15
        rs(16) = VP16
        rs(17) = VP17
        rs(18) = VP18
        rs(19) = VP19

        rs(20) = VP20
        rs(21) = VP21
        rs(22) = VP22
        rs(23) = VP23
        rs(24) = VP24
        rs(25) = VP25
        rs(26) = VP26
        rs(27) = VP27
        rs(28) = VP28
        rs(29) = VP29
        rs(30) = VP30
        rs(31) = VP31
        rs(32) = VP32
        rs(33) = VP33
        rs(34) = VP34
        rs(35) = VP35
        rs(36) = VP36.Value
        rs(38) = VP38
        rs(39) = VP39
        rs(40) = VP40
        rs(41) = VP41
        rs(42) = vp42
        rs(43) = vp43
        rs(44) = vp44
        rs(45) = vp45
        rs(46) = vp46
        rs(47) = vp47
        rs(48) = vp48
        rs(49) = vp49
        rs(50) = vp50
        rs(51) = vp51
        rs(52) = vp52
        rs(53) = vp53
        rs(54) = vp54
        rs(55) = vp55
        rs(56) = vp56
        ' Only ulozvp touches index 65, and vratvp leaves vp_65 unchanged.
        rs(65) = vp_65
    End Sub


    ''' <summary>
    ''' DAO raises an error on Append if zaloha1 already exists, so a second call on the same
    ''' database fails there.
    ''' </summary>
    Public Sub kontrolujdochzaznamsys(ByRef datadb3 As DAO.Database)

        Dim myDesc As DAO.TableDef

        myDesc = datadb3.CreateTableDef("zaloha1")
        With myDesc
            .Fields.Append(.CreateField("Pindex", DAO.DataTypeEnum.dbInteger))
            .Fields.Append(.CreateField("type", DAO.DataTypeEnum.dbInteger))
            .Fields.Append(.CreateField("date", DAO.DataTypeEnum.dbDate))
            .Fields.Append(.CreateField("zonline", DAO.DataTypeEnum.dbBoolean))

            .Fields.Append(.CreateField("poradie", DAO.DataTypeEnum.dbLong))

            .Fields.Append(.CreateField("type_1", DAO.DataTypeEnum.dbByte))
            ' Rows inserted without a type_1 value get 0 instead of Null.
            .Fields("type_1").DefaultValue = 0

        End With
        ' The table reaches the database only at this Append, after all its fields are defined.
        datadb3.TableDefs.Append(myDesc)
    End Sub

End Module
