' Loads one record of numbered flags, keyed by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, into the
' three shared arrays g有無f1, g有無f2 and g有無f3, then shows twenty of those flags on this page as 有
' or 無 labels. Prs_有無Set first calls jan.JAN更新 with the same three globals and stops with a
' message if that returns False, so the query runs only after that call succeeds. The arrays are
' zeroed before the database is touched, so a key with no matching row leaves every flag at 0
' instead of values from an earlier call. Each label pair reads two adjacent slots of the second
' or third array, and the label whose name ends in F always takes the lower slot.
Imports System.Data.Odbc

Partial Public Class JMENU2_K741
    Inherits System.Web.UI.Page

    '-------------------------------------------------------------------------------
    '--　処理名    実績有無情報の状態表示
    '--　関数名    Sub Prs_有無Set()
    '-------------------------------------------------------------------------------
    Private Sub Prs_有無Set()

        ' The reader starts as Nothing and is assigned only inside the Try. It is disposed only on
        ' the success path near the end; the Finally block disposes dbm alone.
        Dim rs As OdbcDataReader = Nothing

        Dim Sql As String = ""
        ' dbm is declared outside the Try because variables declared inside a Try block are out of
        ' scope in its Finally, and the Finally must dispose it on every path.
        Dim dbm As New OdbcDbIf

        ' The update call gets the same three key globals that filter the query below, plus Mn.複保F
        ' and the literals 1 and 887, which are passed through unchanged. On a False result the
        ' message names the 実績有無 file and the method returns at once. The arrays are not reset and
        ' no label is written, so the labels keep whatever text and colour they already had.
        If jan.JAN更新(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887) = False Then
            JMsgBox("実績有無ファイル", "更新に失敗しました。")
            Exit Sub
        End If

        ' The statement is built by concatenation. For gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 101
        ' it ends "... And TCD =13 And HCD =101;".
        Sql = "Select"
        Sql = Sql & " *"
        Sql = Sql & " From 実績有無表"
        ' NENDO is compared as quoted text, while TCD and HCD below are inserted bare as numeric
        ' literals, so those two globals must hold plain numbers for the statement to parse.
        Sql = Sql & " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        Sql = Sql & "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        Sql = Sql & "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        Sql = Sql & ";"

        ' Slots 0 through 99 of all three arrays are reset, so each array needs an upper bound of
        ' at least 99. Slot 0 is never loaded below and so always stays 0. The reset runs before
        ' the Try, so a failed connect or query still leaves the arrays zeroed.
        For i = 0 To 99
            g有無f1(i) = 0
            g有無f2(i) = 0
            g有無f3(i) = 0
        Next

        Try
            ' The connection is opened inside the Try. A failure here goes straight to the Catch,
            ' and the arrays stay zeroed from the loop above.
            dbm.Connect("kokuho", "kokuho", "kokuho", -1)

            ' If ExecuteSql2 returns Nothing, the HasRows check below raises a
            ' NullReferenceException, which the Catch reports.
            rs = dbm.ExecuteSql2(Sql, -1)

            ' Only the first row is read. If the key matches more than one row, the later rows are
            ' ignored. With no row, the Else branch blanks the labels and all flags stay 0.
            If rs.HasRows Then
                ' Read must be called to move onto the first row before any rs("...") lookup; the
                ' HasRows check above ensures such a row exists.
                rs.Read()

                ' Slot n of the first array comes from column FLGnn with a two-digit number, so
                ' g有無f1(7) is read from FLG07. The whole array is filled, but no label in this
                ' method uses any slot of it. A missing column name makes the lookup throw, which
                ' leaves all later slots at 0 and jumps to the Catch.
                g有無f1(01) = rs("FLG01")
                g有無f1(02) = rs("FLG02")
                g有無f1(03) = rs("FLG03")
                g有無f1(04) = rs("FLG04")
                g有無f1(05) = rs("FLG05")
                g有無f1(06) = rs("FLG06")
                g有無f1(07) = rs("FLG07")
                g有無f1(08) = rs("FLG08")
                g有無f1(09) = rs("FLG09")
                g有無f1(10) = rs("FLG10")
                g有無f1(11) = rs("FLG11")
                g有無f1(12) = rs("FLG12")
                g有無f1(13) = rs("FLG13")
                g有無f1(14) = rs("FLG14")
                g有無f1(15) = rs("FLG15")
                g有無f1(16) = rs("FLG16")
                g有無f1(17) = rs("FLG17")
                g有無f1(18) = rs("FLG18")
                g有無f1(19) = rs("FLG19")
                g有無f1(20) = rs("FLG20")
                g有無f1(21) = rs("FLG21")
                g有無f1(22) = rs("FLG22")
                g有無f1(23) = rs("FLG23")
                g有無f1(24) = rs("FLG24")
                g有無f1(25) = rs("FLG25")
                g有無f1(26) = rs("FLG26")
                g有無f1(27) = rs("FLG27")
                g有無f1(28) = rs("FLG28")
                g有無f1(29) = rs("FLG29")
                g有無f1(30) = rs("FLG30")
                g有無f1(31) = rs("FLG31")
                g有無f1(32) = rs("FLG32")
                g有無f1(33) = rs("FLG33")
                g有無f1(34) = rs("FLG34")
                g有無f1(35) = rs("FLG35")
                g有無f1(36) = rs("FLG36")
                g有無f1(37) = rs("FLG37")
                g有無f1(38) = rs("FLG38")
                g有無f1(39) = rs("FLG39")
                g有無f1(40) = rs("FLG40")
                g有無f1(41) = rs("FLG41")
                g有無f1(42) = rs("FLG42")
                g有無f1(43) = rs("FLG43")
                g有無f1(44) = rs("FLG44")
                g有無f1(45) = rs("FLG45")
                g有無f1(46) = rs("FLG46")
                g有無f1(47) = rs("FLG47")
                g有無f1(48) = rs("FLG48")
                g有無f1(49) = rs("FLG49")
                g有無f1(50) = rs("FLG50")
                g有無f1(51) = rs("FLG51")
                g有無f1(52) = rs("FLG52")
                g有無f1(53) = rs("FLG53")
                g有無f1(54) = rs("FLG54")
                g有無f1(55) = rs("FLG55")
                g有無f1(56) = rs("FLG56")
                g有無f1(57) = rs("FLG57")
                g有無f1(58) = rs("FLG58")
                g有無f1(59) = rs("FLG59")
                g有無f1(60) = rs("FLG60")
                g有無f1(61) = rs("FLG61")
                g有無f1(62) = rs("FLG62")
                g有無f1(63) = rs("FLG63")
                g有無f1(64) = rs("FLG64")
                g有無f1(65) = rs("FLG65")
                g有無f1(66) = rs("FLG66")
                g有無f1(67) = rs("FLG67")
                g有無f1(68) = rs("FLG68")
                g有無f1(69) = rs("FLG69")
                g有無f1(70) = rs("FLG70")
                g有無f1(71) = rs("FLG71")
                g有無f1(72) = rs("FLG72")
                g有無f1(73) = rs("FLG73")
                g有無f1(74) = rs("FLG74")
                g有無f1(75) = rs("FLG75")
                g有無f1(76) = rs("FLG76")
                g有無f1(77) = rs("FLG77")
                g有無f1(78) = rs("FLG78")
                g有無f1(79) = rs("FLG79")
                g有無f1(80) = rs("FLG80")
                g有無f1(81) = rs("FLG81")
                g有無f1(82) = rs("FLG82")
                g有無f1(83) = rs("FLG83")
                g有無f1(84) = rs("FLG84")
                g有無f1(85) = rs("FLG85")
                g有無f1(86) = rs("FLG86")
                g有無f1(87) = rs("FLG87")
                g有無f1(88) = rs("FLG88")
                g有無f1(89) = rs("FLG89")
                g有無f1(90) = rs("FLG90")
                g有無f1(91) = rs("FLG91")
                g有無f1(92) = rs("FLG92")
                g有無f1(93) = rs("FLG93")
                g有無f1(94) = rs("FLG94")
                g有無f1(95) = rs("FLG95")
                g有無f1(96) = rs("FLG96")
                g有無f1(97) = rs("FLG97")
                g有無f1(98) = rs("FLG98")
                g有無f1(99) = rs("FLG99")


                ' Slot n of the second array comes from column FLG2nn, so g有無f2(41) is read from
                ' FLG241. Of this array, only slots 41 to 44, 61, 62, 77, 78, 90 and 91 drive
                ' labels below.
                g有無f2(01) = rs("FLG201")
                g有無f2(02) = rs("FLG202")
                g有無f2(03) = rs("FLG203")
                g有無f2(04) = rs("FLG204")
                g有無f2(05) = rs("FLG205")
                g有無f2(06) = rs("FLG206")
                g有無f2(07) = rs("FLG207")
                g有無f2(08) = rs("FLG208")
                g有無f2(09) = rs("FLG209")
                g有無f2(10) = rs("FLG210")
                g有無f2(11) = rs("FLG211")
                g有無f2(12) = rs("FLG212")
                g有無f2(13) = rs("FLG213")
                g有無f2(14) = rs("FLG214")
                g有無f2(15) = rs("FLG215")
                g有無f2(16) = rs("FLG216")
                g有無f2(17) = rs("FLG217")
                g有無f2(18) = rs("FLG218")
                g有無f2(19) = rs("FLG219")
                g有無f2(20) = rs("FLG220")
                g有無f2(21) = rs("FLG221")
                g有無f2(22) = rs("FLG222")
                g有無f2(23) = rs("FLG223")
                g有無f2(24) = rs("FLG224")
                g有無f2(25) = rs("FLG225")
                g有無f2(26) = rs("FLG226")
                g有無f2(27) = rs("FLG227")
                g有無f2(28) = rs("FLG228")
                g有無f2(29) = rs("FLG229")
                g有無f2(30) = rs("FLG230")
                g有無f2(31) = rs("FLG231")
                g有無f2(32) = rs("FLG232")
                g有無f2(33) = rs("FLG233")
                g有無f2(34) = rs("FLG234")
                g有無f2(35) = rs("FLG235")
                g有無f2(36) = rs("FLG236")
                g有無f2(37) = rs("FLG237")
                g有無f2(38) = rs("FLG238")
                g有無f2(39) = rs("FLG239")
                g有無f2(40) = rs("FLG240")
                g有無f2(41) = rs("FLG241")
                g有無f2(42) = rs("FLG242")
                g有無f2(43) = rs("FLG243")
                g有無f2(44) = rs("FLG244")
                g有無f2(45) = rs("FLG245")
                g有無f2(46) = rs("FLG246")
                g有無f2(47) = rs("FLG247")
                g有無f2(48) = rs("FLG248")
                g有無f2(49) = rs("FLG249")
                g有無f2(50) = rs("FLG250")
                g有無f2(51) = rs("FLG251")
                g有無f2(52) = rs("FLG252")
                g有無f2(53) = rs("FLG253")
                g有無f2(54) = rs("FLG254")
                g有無f2(55) = rs("FLG255")
                g有無f2(56) = rs("FLG256")
                g有無f2(57) = rs("FLG257")
                g有無f2(58) = rs("FLG258")
                g有無f2(59) = rs("FLG259")
                g有無f2(60) = rs("FLG260")
                g有無f2(61) = rs("FLG261")
                g有無f2(62) = rs("FLG262")
                g有無f2(63) = rs("FLG263")
                g有無f2(64) = rs("FLG264")
                g有無f2(65) = rs("FLG265")
                g有無f2(66) = rs("FLG266")
                g有無f2(67) = rs("FLG267")
                g有無f2(68) = rs("FLG268")
                g有無f2(69) = rs("FLG269")
                g有無f2(70) = rs("FLG270")
                g有無f2(71) = rs("FLG271")
                g有無f2(72) = rs("FLG272")
                g有無f2(73) = rs("FLG273")
                g有無f2(74) = rs("FLG274")
                g有無f2(75) = rs("FLG275")
                g有無f2(76) = rs("FLG276")
                g有無f2(77) = rs("FLG277")
                g有無f2(78) = rs("FLG278")
                g有無f2(79) = rs("FLG279")
                g有無f2(80) = rs("FLG280")
                g有無f2(81) = rs("FLG281")
                g有無f2(82) = rs("FLG282")
                g有無f2(83) = rs("FLG283")
                g有無f2(84) = rs("FLG284")
                g有無f2(85) = rs("FLG285")
                g有無f2(86) = rs("FLG286")
                g有無f2(87) = rs("FLG287")
                g有無f2(88) = rs("FLG288")
                g有無f2(89) = rs("FLG289")
                g有無f2(90) = rs("FLG290")
                g有無f2(91) = rs("FLG291")
                g有無f2(92) = rs("FLG292")
                g有無f2(93) = rs("FLG293")
                g有無f2(94) = rs("FLG294")
                g有無f2(95) = rs("FLG295")
                g有無f2(96) = rs("FLG296")
                g有無f2(97) = rs("FLG297")
                g有無f2(98) = rs("FLG298")
                g有無f2(99) = rs("FLG299")


                ' Slot n of the third array comes from column FLG3nn, so g有無f3(12) is read from
                ' FLG312. Of this array, only slots 12, 13, 48 to 53, 71 and 72 drive labels
                ' below.
                g有無f3(01) = rs("FLG301")
                g有無f3(02) = rs("FLG302")
                g有無f3(03) = rs("FLG303")
                g有無f3(04) = rs("FLG304")
                g有無f3(05) = rs("FLG305")
                g有無f3(06) = rs("FLG306")
                g有無f3(07) = rs("FLG307")
                g有無f3(08) = rs("FLG308")
                g有無f3(09) = rs("FLG309")
                g有無f3(10) = rs("FLG310")
                g有無f3(11) = rs("FLG311")
                g有無f3(12) = rs("FLG312")
                g有無f3(13) = rs("FLG313")
                g有無f3(14) = rs("FLG314")
                g有無f3(15) = rs("FLG315")
                g有無f3(16) = rs("FLG316")
                g有無f3(17) = rs("FLG317")
                g有無f3(18) = rs("FLG318")
                g有無f3(19) = rs("FLG319")
                g有無f3(20) = rs("FLG320")
                g有無f3(21) = rs("FLG321")
                g有無f3(22) = rs("FLG322")
                g有無f3(23) = rs("FLG323")
                g有無f3(24) = rs("FLG324")
                g有無f3(25) = rs("FLG325")
                g有無f3(26) = rs("FLG326")
                g有無f3(27) = rs("FLG327")
                g有無f3(28) = rs("FLG328")
                g有無f3(29) = rs("FLG329")
                g有無f3(30) = rs("FLG330")
                g有無f3(31) = rs("FLG331")
                g有無f3(32) = rs("FLG332")
                g有無f3(33) = rs("FLG333")
                g有無f3(34) = rs("FLG334")
                g有無f3(35) = rs("FLG335")
                g有無f3(36) = rs("FLG336")
                g有無f3(37) = rs("FLG337")
                g有無f3(38) = rs("FLG338")
                g有無f3(39) = rs("FLG339")
                g有無f3(40) = rs("FLG340")
                g有無f3(41) = rs("FLG341")
                g有無f3(42) = rs("FLG342")
                g有無f3(43) = rs("FLG343")
                g有無f3(44) = rs("FLG344")
                g有無f3(45) = rs("FLG345")
                g有無f3(46) = rs("FLG346")
                g有無f3(47) = rs("FLG347")
                g有無f3(48) = rs("FLG348")
                g有無f3(49) = rs("FLG349")
                g有無f3(50) = rs("FLG350")
                g有無f3(51) = rs("FLG351")
                g有無f3(52) = rs("FLG352")
                g有無f3(53) = rs("FLG353")
                g有無f3(54) = rs("FLG354")
                g有無f3(55) = rs("FLG355")
                g有無f3(56) = rs("FLG356")
                g有無f3(57) = rs("FLG357")
                g有無f3(58) = rs("FLG358")
                g有無f3(59) = rs("FLG359")
                g有無f3(60) = rs("FLG360")
                g有無f3(61) = rs("FLG361")
                g有無f3(62) = rs("FLG362")
                g有無f3(63) = rs("FLG363")
                g有無f3(64) = rs("FLG364")
                g有無f3(65) = rs("FLG365")
                g有無f3(66) = rs("FLG366")
                g有無f3(67) = rs("FLG367")
                g有無f3(68) = rs("FLG368")
                g有無f3(69) = rs("FLG369")
                g有無f3(70) = rs("FLG370")
                g有無f3(71) = rs("FLG371")
                g有無f3(72) = rs("FLG372")
                g有無f3(73) = rs("FLG373")
                g有無f3(74) = rs("FLG374")
                g有無f3(75) = rs("FLG375")
                g有無f3(76) = rs("FLG376")
                g有無f3(77) = rs("FLG377")
                g有無f3(78) = rs("FLG378")
                g有無f3(79) = rs("FLG379")
                g有無f3(80) = rs("FLG380")
                g有無f3(81) = rs("FLG381")
                g有無f3(82) = rs("FLG382")
                g有無f3(83) = rs("FLG383")
                g有無f3(84) = rs("FLG384")
                g有無f3(85) = rs("FLG385")
                g有無f3(86) = rs("FLG386")
                g有無f3(87) = rs("FLG387")
                g有無f3(88) = rs("FLG388")
                g有無f3(89) = rs("FLG389")
                g有無f3(90) = rs("FLG390")
                g有無f3(91) = rs("FLG391")
                g有無f3(92) = rs("FLG392")
                g有無f3(93) = rs("FLG393")
                g有無f3(94) = rs("FLG394")
                g有無f3(95) = rs("FLG395")
                g有無f3(96) = rs("FLG396")
                g有無f3(97) = rs("FLG397")
                g有無f3(98) = rs("FLG398")
                g有無f3(99) = rs("FLG399")


                ' Only the exact value 1 shows 有 in blue; 0, 2 or any other value shows 無 in red.
                ' For example, FLG241 = 1 sets g有無f2(41) to 1 and this label reads 有 in blue,
                ' while FLG242 = 0 makes the next label read 無 in red.
                If g有無f2(41) = 1 Then
                    有無Y070411F.Text = "有"
                    有無Y070411F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070411F.Text = "無"
                    有無Y070411F.ForeColor = Drawing.Color.Red
                End If

                If g有無f2(42) = 1 Then
                    有無Y070411.Text = "有"
                    有無Y070411.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070411.Text = "無"
                    有無Y070411.ForeColor = Drawing.Color.Red
                End If

                ' The slot pairs are not evenly spaced: the 411 and 412 pairs use slots 41 to 44,
                ' while the 413 pair jumps to 61 and 62. The mapping exists only in these If
                ' conditions, so changing which flag a label shows means editing the index here.
                If g有無f2(43) = 1 Then
                    有無Y070412F.Text = "有"
                    有無Y070412F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070412F.Text = "無"
                    有無Y070412F.ForeColor = Drawing.Color.Red
                End If

                If g有無f2(44) = 1 Then
                    有無Y070412.Text = "有"
                    有無Y070412.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070412.Text = "無"
                    有無Y070412.ForeColor = Drawing.Color.Red
                End If

                ' The 413 pair reads slots 61 and 62 of the second array.
                If g有無f2(61) = 1 Then
                    有無Y070413F.Text = "有"
                    有無Y070413F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070413F.Text = "無"
                    有無Y070413F.ForeColor = Drawing.Color.Red
                End If

                If g有無f2(62) = 1 Then
                    有無Y070413.Text = "有"
                    有無Y070413.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070413.Text = "無"
                    有無Y070413.ForeColor = Drawing.Color.Red
                End If

                ' The 414 pair reads slots 77 and 78 of the second array.
                If g有無f2(77) = 1 Then
                    有無Y070414F.Text = "有"
                    有無Y070414F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070414F.Text = "無"
                    有無Y070414F.ForeColor = Drawing.Color.Red
                End If

                If g有無f2(78) = 1 Then
                    有無Y070414.Text = "有"
                    有無Y070414.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070414.Text = "無"
                    有無Y070414.ForeColor = Drawing.Color.Red
                End If

                ' The 415 pair reads slots 90 and 91, the last pair taken from the second array.
                If g有無f2(90) = 1 Then
                    有無Y070415F.Text = "有"
                    有無Y070415F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070415F.Text = "無"
                    有無Y070415F.ForeColor = Drawing.Color.Red
                End If

                If g有無f2(91) = 1 Then
                    有無Y070415.Text = "有"
                    有無Y070415.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070415.Text = "無"
                    有無Y070415.ForeColor = Drawing.Color.Red
                End If

                ' From here the labels read the third array. The 416 pair uses slots 12 and 13.
                If g有無f3(12) = 1 Then
                    有無Y070416F.Text = "有"
                    有無Y070416F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070416F.Text = "無"
                    有無Y070416F.ForeColor = Drawing.Color.Red
                End If

                If g有無f3(13) = 1 Then
                    有無Y070416.Text = "有"
                    有無Y070416.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070416.Text = "無"
                    有無Y070416.ForeColor = Drawing.Color.Red
                End If

                ' The 417, 418 and 419 pairs use six consecutive slots, 48 through 53, in that
                ' order.
                If g有無f3(48) = 1 Then
                    有無Y070417F.Text = "有"
                    有無Y070417F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070417F.Text = "無"
                    有無Y070417F.ForeColor = Drawing.Color.Red
                End If

                If g有無f3(49) = 1 Then
                    有無Y070417.Text = "有"
                    有無Y070417.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070417.Text = "無"
                    有無Y070417.ForeColor = Drawing.Color.Red
                End If

                ' The 418 pair reads slots 50 and 51 of the third array.
                If g有無f3(50) = 1 Then
                    有無Y070418F.Text = "有"
                    有無Y070418F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070418F.Text = "無"
                    有無Y070418F.ForeColor = Drawing.Color.Red
                End If

                If g有無f3(51) = 1 Then
                    有無Y070418.Text = "有"
                    有無Y070418.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070418.Text = "無"
                    有無Y070418.ForeColor = Drawing.Color.Red
                End If

                ' The 419 pair reads slots 52 and 53 of the third array.
                If g有無f3(52) = 1 Then
                    有無Y070419F.Text = "有"
                    有無Y070419F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070419F.Text = "無"
                    有無Y070419F.ForeColor = Drawing.Color.Red
                End If

                If g有無f3(53) = 1 Then
                    有無Y070419.Text = "有"
                    有無Y070419.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070419.Text = "無"
                    有無Y070419.ForeColor = Drawing.Color.Red
                End If

                ' The 41A pair reads slots 71 and 72 of the third array and is the last of the
                ' twenty labels set here.
                If g有無f3(71) = 1 Then
                    有無Y07041AF.Text = "有"
                    有無Y07041AF.ForeColor = Drawing.Color.Blue
                Else
                    有無Y07041AF.Text = "無"
                    有無Y07041AF.ForeColor = Drawing.Color.Red
                End If

                ' When no row matched, the Else branch below sets the text of all twenty labels to
                ' empty and their colour to red, so none shows 有 or 無. A label added to the row
                ' branch needs a matching pair of lines there.
                If g有無f3(72) = 1 Then
                    有無Y07041A.Text = "有"
                    有無Y07041A.ForeColor = Drawing.Color.Blue
                Else
                    有無Y07041A.Text = "無"
                    有無Y07041A.ForeColor = Drawing.Color.Red
                End If


            Else
                有無Y070411F.Text = ""
                有無Y070411F.ForeColor = Drawing.Color.Red
                有無Y070411.Text = ""
                有無Y070411.ForeColor = Drawing.Color.Red
                有無Y070412F.Text = ""
                有無Y070412F.ForeColor = Drawing.Color.Red
                有無Y070412.Text = ""
                有無Y070412.ForeColor = Drawing.Color.Red
                有無Y070413F.Text = ""
                有無Y070413F.ForeColor = Drawing.Color.Red
                有無Y070413.Text = ""
                有無Y070413.ForeColor = Drawing.Color.Red
                有無Y070414F.Text = ""
                有無Y070414F.ForeColor = Drawing.Color.Red
                有無Y070414.Text = ""
                有無Y070414.ForeColor = Drawing.Color.Red
                有無Y070415F.Text = ""
                有無Y070415F.ForeColor = Drawing.Color.Red
                有無Y070415.Text = ""
                有無Y070415.ForeColor = Drawing.Color.Red
                有無Y070416F.Text = ""
                有無Y070416F.ForeColor = Drawing.Color.Red
                有無Y070416.Text = ""
                有無Y070416.ForeColor = Drawing.Color.Red
                有無Y070417F.Text = ""
                有無Y070417F.ForeColor = Drawing.Color.Red
                有無Y070417.Text = ""
                有無Y070417.ForeColor = Drawing.Color.Red
                有無Y070418F.Text = ""
                有無Y070418F.ForeColor = Drawing.Color.Red
                有無Y070418.Text = ""
                有無Y070418.ForeColor = Drawing.Color.Red
                有無Y070419F.Text = ""
                有無Y070419F.ForeColor = Drawing.Color.Red
                有無Y070419.Text = ""
                有無Y070419.ForeColor = Drawing.Color.Red
                有無Y07041AF.Text = ""
                有無Y07041AF.ForeColor = Drawing.Color.Red
                有無Y07041A.Text = ""
                有無Y07041A.ForeColor = Drawing.Color.Red

            End If

            ' On the success path the connection is closed first and the reader is disposed
            ' afterwards. An exception anywhere above skips both steps.
            dbm.Disconnect()

            rs.Dispose()

        Catch ex As Exception
            ' The exception text is shown under the title 有無Set, and the method then returns
            ' normally. Slots filled before the failure keep their values and the rest stay 0, and
            ' labels keep whatever state they had reached.
            JMsgBox("有無Set", ex.Message)
        Finally
            ' dbm is disposed on every way out of the Try, including the paths where an exception
            ' skipped Disconnect and the reader's disposal.
            dbm.Dispose()
        End Try

    End Sub

End Class
