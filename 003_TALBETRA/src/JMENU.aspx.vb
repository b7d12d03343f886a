' Shows which flags are set for one key of year, prefecture number and insurer number, all taken
' from globals. For each key it paints a set of labels with 有 in blue or 無 in red. Prs_有無Set first
' asks jan to create and then update the record for that key, and it stops with a JMsgBox message
' if either call returns False. It then clears three 100-slot global arrays and reads the matching
' row of 実績有無表 over ODBC into them. Each label is then driven by one slot, or, for the labels
' ending in K, by a count over twenty or thirty slots. When no row matches, the labels are given
' empty text in red instead.
Partial Public Class JMENU1
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Rebuilds the display from the database on each call. The jan create and update run first,
    ''' and the row is read back afterwards, so the labels show the row as it stands after those two
    ''' calls. The arrays g有無f1, g有無f2 and g有無f3 are cleared and refilled here, so once the Try has
    ''' run they hold either this row's flags or zeros.
    ''' </summary>
    Private Sub Prs_有無Set()

        ' Stays Nothing until ExecuteSql2 runs inside the Try. The reader is disposed on the
        ' normal path, right after the connection is closed.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' Built up one piece at a time below and passed as a single string to ExecuteSql2.
        Dim SQLcmd As String = ""
        ' Created before the Try so that the Finally block can dispose it on any path that enters
        ' the Try, including a failed Connect. The two early Exit Sub paths above leave before the
        ' object is used.
        Dim lcmDb As New OdbcDbIf

        '-------------------------
        'JANファイル作成
        '-------------------------
        If Not jan.JAN作成(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
                     Mn.複保F, 1, 887) Then
            ' JAN作成 is treated as a Boolean result. On False this title and message are shown and
            ' the method ends, before the arrays are cleared or any label is touched, so the page
            ' keeps whatever it showed before. Both jan calls get the same three globals, then
            ' Mn.複保F, then the literals 1 and 887.
            Call JMsgBox("実績有無ファイル", "作成に失敗しました。")
            ' Leaves before the Try, so on this path no connection is opened and no query runs.
            Exit Sub
        End If

        ' Reached only when JAN作成 returned True, and it gets the identical argument list, so for a
        ' given key the create call always comes before the update call.
        If Not jan.JAN更新(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
                     Mn.複保F, 1, 887) Then
            ' A False here also ends the method before the arrays are cleared. The create step has
            ' already run at this point, but the labels keep their earlier text and colours.
            Call JMsgBox("実績有無ファイル", "更新に失敗しました。")
            ' Like the exit above, this returns before the database connection is opened.
            Exit Sub
        End If

        '-------------------------------------
        'SQL:文字列作成()
        '-------------------------------------
        '実績有無テーブル参照
        SQLcmd = "Select"
        ' Every column is selected. The code later picks out the 297 flag columns by name, so any
        ' other columns in the row play no part.
        SQLcmd = SQLcmd & " *"
        ' The table name is in Japanese characters, so the ODBC driver and the database must
        ' accept it as an identifier.
        SQLcmd = SQLcmd & " From 実績有無表"
        ' NENDO is compared with a quoted literal, so the year global is matched as text exactly
        ' as it stands. With a year value of 05 this piece reads Where NENDO ='05'.
        SQLcmd = SQLcmd & " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        ' TCD gets no quotes, so the prefecture global is inserted as a bare value. With 13 the
        ' piece adds   And TCD =13.
        SQLcmd = SQLcmd & "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' Same unquoted form for HCD. With the values 05, 13 and 101 the whole text becomes Select
        ' * From 実績有無表 Where NENDO ='05'   And TCD =13   And HCD =101;
        SQLcmd = SQLcmd & "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' The closing semicolon is part of the text handed to the driver.
        SQLcmd = SQLcmd & ";"


        'ワークエリアクリア
        Dim I As Integer
        ' Clears slots 0 to 99 of all three arrays, so each array needs an upper bound of at least
        ' 99. This loop runs before the Try, so an index error here would not reach the Catch
        ' below. Clearing first means that when no row is found, every slot holds 0 rather than
        ' the previous call's values.
        For I = 0 To 99
            ' Slot 0 is cleared here but no column is ever read into it, so it stays 0 after a
            ' successful read as well.
            g有無f1(I) = 0
            ' g有無f2 receives the FLG2nn columns. It feeds single labels and also the six K counts
            ' below.
            g有無f2(I) = 0
            ' g有無f3 receives the FLG3nn columns. It feeds the K counts and a smaller set of single
            ' labels near the end.
            g有無f3(I) = 0
        Next

        ' Connect, query, row reading and all the label updates share one Try. Any failure among
        ' them goes to the single Catch, and labels already repainted before the failure keep
        ' their new text.
        Try
            'データベースコネクション
            lcmDb.Connect("kokuho", "kokuho", "YOUR_DB_PASSWORD")

            'SQL:実行(文字列)
            dr = lcmDb.ExecuteSql2(SQLcmd)

            ' Only the first row is read, even if several rows match the key. When none match, the
            ' branch below gives the labels empty text in red, and the arrays keep the zeros from
            ' the clearing loop.
            If dr.HasRows = True Then
                '読込み
                dr.Read()

                'データデリミタをセットする
                g有無f1(1) = dr.Item("FLG01")
                ' Slot n of g有無f1 takes the column named FLG plus n in two digits, so FLG02 goes
                ' to slot 2 and FLG42 to slot 42. The lookup is by name at run time, so a missing
                ' column raises an error that the Catch reports before any label is changed.
                g有無f1(2) = dr.Item("FLG02")
                g有無f1(3) = dr.Item("FLG03")
                g有無f1(4) = dr.Item("FLG04")
                g有無f1(5) = dr.Item("FLG05")
                g有無f1(6) = dr.Item("FLG06")
                g有無f1(7) = dr.Item("FLG07")
                g有無f1(8) = dr.Item("FLG08")
                g有無f1(9) = dr.Item("FLG09")
                g有無f1(10) = dr.Item("FLG10")
                g有無f1(11) = dr.Item("FLG11")
                g有無f1(12) = dr.Item("FLG12")
                g有無f1(13) = dr.Item("FLG13")
                g有無f1(14) = dr.Item("FLG14")
                g有無f1(15) = dr.Item("FLG15")
                g有無f1(16) = dr.Item("FLG16")
                g有無f1(17) = dr.Item("FLG17")
                g有無f1(18) = dr.Item("FLG18")
                g有無f1(19) = dr.Item("FLG19")
                g有無f1(20) = dr.Item("FLG20")
                g有無f1(21) = dr.Item("FLG21")
                g有無f1(22) = dr.Item("FLG22")
                g有無f1(23) = dr.Item("FLG23")
                g有無f1(24) = dr.Item("FLG24")
                g有無f1(25) = dr.Item("FLG25")
                g有無f1(26) = dr.Item("FLG26")
                g有無f1(27) = dr.Item("FLG27")
                g有無f1(28) = dr.Item("FLG28")
                g有無f1(29) = dr.Item("FLG29")
                g有無f1(30) = dr.Item("FLG30")
                g有無f1(31) = dr.Item("FLG31")
                g有無f1(32) = dr.Item("FLG32")
                g有無f1(33) = dr.Item("FLG33")
                g有無f1(34) = dr.Item("FLG34")
                g有無f1(35) = dr.Item("FLG35")
                g有無f1(36) = dr.Item("FLG36")
                g有無f1(37) = dr.Item("FLG37")
                g有無f1(38) = dr.Item("FLG38")
                g有無f1(39) = dr.Item("FLG39")
                g有無f1(40) = dr.Item("FLG40")
                ' Slot 41, from FLG41, later drives 有無Y0600B0.
                g有無f1(41) = dr.Item("FLG41")
                ' Slots 42 and 43 later drive 有無NC2 and 有無NC3, right after slot 4 drives 有無NC1.
                g有無f1(42) = dr.Item("FLG42")
                g有無f1(43) = dr.Item("FLG43")
                g有無f1(44) = dr.Item("FLG44")
                g有無f1(45) = dr.Item("FLG45")
                g有無f1(46) = dr.Item("FLG46")
                g有無f1(47) = dr.Item("FLG47")
                g有無f1(48) = dr.Item("FLG48")
                g有無f1(49) = dr.Item("FLG49")
                g有無f1(50) = dr.Item("FLG50")
                g有無f1(51) = dr.Item("FLG51")
                g有無f1(52) = dr.Item("FLG52")
                g有無f1(53) = dr.Item("FLG53")
                g有無f1(54) = dr.Item("FLG54")
                g有無f1(55) = dr.Item("FLG55")
                g有無f1(56) = dr.Item("FLG56")
                g有無f1(57) = dr.Item("FLG57")
                g有無f1(58) = dr.Item("FLG58")
                g有無f1(59) = dr.Item("FLG59")
                g有無f1(60) = dr.Item("FLG60")
                g有無f1(61) = dr.Item("FLG61")
                g有無f1(62) = dr.Item("FLG62")
                g有無f1(63) = dr.Item("FLG63")
                g有無f1(64) = dr.Item("FLG64")
                g有無f1(65) = dr.Item("FLG65")
                g有無f1(66) = dr.Item("FLG66")
                g有無f1(67) = dr.Item("FLG67")
                g有無f1(68) = dr.Item("FLG68")
                ' Slots 69 to 71 later drive the H labels that pair with slots 7, 8 and 9.
                g有無f1(69) = dr.Item("FLG69")
                g有無f1(70) = dr.Item("FLG70")
                g有無f1(71) = dr.Item("FLG71")
                g有無f1(72) = dr.Item("FLG72")
                g有無f1(73) = dr.Item("FLG73")
                g有無f1(74) = dr.Item("FLG74")
                g有無f1(75) = dr.Item("FLG75")
                g有無f1(76) = dr.Item("FLG76")
                g有無f1(77) = dr.Item("FLG77")
                g有無f1(78) = dr.Item("FLG78")
                g有無f1(79) = dr.Item("FLG79")
                g有無f1(80) = dr.Item("FLG80")
                g有無f1(81) = dr.Item("FLG81")
                g有無f1(82) = dr.Item("FLG82")
                g有無f1(83) = dr.Item("FLG83")
                g有無f1(84) = dr.Item("FLG84")
                g有無f1(85) = dr.Item("FLG85")
                g有無f1(86) = dr.Item("FLG86")
                g有無f1(87) = dr.Item("FLG87")
                g有無f1(88) = dr.Item("FLG88")
                g有無f1(89) = dr.Item("FLG89")
                g有無f1(90) = dr.Item("FLG90")
                g有無f1(91) = dr.Item("FLG91")
                g有無f1(92) = dr.Item("FLG92")
                g有無f1(93) = dr.Item("FLG93")
                g有無f1(94) = dr.Item("FLG94")
                g有無f1(95) = dr.Item("FLG95")
                g有無f1(96) = dr.Item("FLG96")
                g有無f1(97) = dr.Item("FLG97")
                g有無f1(98) = dr.Item("FLG98")
                ' FLG99 is the last column of this group. The label code below reads g有無f1 at
                ' indexes between 1 and 88.
                g有無f1(99) = dr.Item("FLG99")

                ' The second group follows the same rule with a 2 after FLG, so FLG201 goes to
                ' g有無f2 slot 1 and FLG299 to slot 99. The array index is the column number minus
                ' 200.
                g有無f2(1) = dr.Item("FLG201")
                g有無f2(2) = dr.Item("FLG202")
                g有無f2(3) = dr.Item("FLG203")
                g有無f2(4) = dr.Item("FLG204")
                g有無f2(5) = dr.Item("FLG205")
                g有無f2(6) = dr.Item("FLG206")
                g有無f2(7) = dr.Item("FLG207")
                g有無f2(8) = dr.Item("FLG208")
                g有無f2(9) = dr.Item("FLG209")
                g有無f2(10) = dr.Item("FLG210")
                g有無f2(11) = dr.Item("FLG211")
                g有無f2(12) = dr.Item("FLG212")
                ' Slots 13 to 18 of g有無f2 each drive one Z label further down, for example slot 13
                ' for 有無Y070210FZ and slot 18 for 有無Y060310Z.
                g有無f2(13) = dr.Item("FLG213")
                g有無f2(14) = dr.Item("FLG214")
                g有無f2(15) = dr.Item("FLG215")
                g有無f2(16) = dr.Item("FLG216")
                g有無f2(17) = dr.Item("FLG217")
                g有無f2(18) = dr.Item("FLG218")
                ' Slots 19 to 22 open the g有無f2 part of the 有無Y07011K count. The remaining terms
                ' of that part are slots 50, 51, 66, 67, 79 and 80.
                g有無f2(19) = dr.Item("FLG219")
                g有無f2(20) = dr.Item("FLG220")
                g有無f2(21) = dr.Item("FLG221")
                g有無f2(22) = dr.Item("FLG222")
                ' Slots 23 to 28 open the g有無f2 part of the thirty-term 有無Y07021K count.
                g有無f2(23) = dr.Item("FLG223")
                g有無f2(24) = dr.Item("FLG224")
                g有無f2(25) = dr.Item("FLG225")
                g有無f2(26) = dr.Item("FLG226")
                g有無f2(27) = dr.Item("FLG227")
                g有無f2(28) = dr.Item("FLG228")
                ' Slots 29 to 32 start the g有無f2 part of the 有無Y07022K count.
                g有無f2(29) = dr.Item("FLG229")
                g有無f2(30) = dr.Item("FLG230")
                g有無f2(31) = dr.Item("FLG231")
                g有無f2(32) = dr.Item("FLG232")
                ' Slots 33 to 36 start the g有無f2 part of the 有無Y07031K count.
                g有無f2(33) = dr.Item("FLG233")
                g有無f2(34) = dr.Item("FLG234")
                g有無f2(35) = dr.Item("FLG235")
                g有無f2(36) = dr.Item("FLG236")
                ' Slots 37 to 40 start the g有無f2 part of the 有無Y07032K count.
                g有無f2(37) = dr.Item("FLG237")
                g有無f2(38) = dr.Item("FLG238")
                g有無f2(39) = dr.Item("FLG239")
                g有無f2(40) = dr.Item("FLG240")
                ' Slots 41 to 44 start the g有無f2 part of the 有無Y07041K count.
                g有無f2(41) = dr.Item("FLG241")
                g有無f2(42) = dr.Item("FLG242")
                g有無f2(43) = dr.Item("FLG243")
                g有無f2(44) = dr.Item("FLG244")
                ' Slots 45 and 46 later drive 有無Y060111 and 有無Y060111Z.
                g有無f2(45) = dr.Item("FLG245")
                g有無f2(46) = dr.Item("FLG246")
                ' Slot 47 drives 有無Y060121, slot 48 drives 有無Y090111 and slot 49 drives 有無Y090121.
                g有無f2(47) = dr.Item("FLG247")
                g有無f2(48) = dr.Item("FLG248")
                g有無f2(49) = dr.Item("FLG249")
                g有無f2(50) = dr.Item("FLG250")
                g有無f2(51) = dr.Item("FLG251")
                g有無f2(52) = dr.Item("FLG252")
                g有無f2(53) = dr.Item("FLG253")
                g有無f2(54) = dr.Item("FLG254")
                g有無f2(55) = dr.Item("FLG255")
                g有無f2(56) = dr.Item("FLG256")
                g有無f2(57) = dr.Item("FLG257")
                g有無f2(58) = dr.Item("FLG258")
                g有無f2(59) = dr.Item("FLG259")
                g有無f2(60) = dr.Item("FLG260")
                g有無f2(61) = dr.Item("FLG261")
                g有無f2(62) = dr.Item("FLG262")
                g有無f2(63) = dr.Item("FLG263")
                g有無f2(64) = dr.Item("FLG264")
                g有無f2(65) = dr.Item("FLG265")
                g有無f2(66) = dr.Item("FLG266")
                g有無f2(67) = dr.Item("FLG267")
                g有無f2(68) = dr.Item("FLG268")
                g有無f2(69) = dr.Item("FLG269")
                g有無f2(70) = dr.Item("FLG270")
                g有無f2(71) = dr.Item("FLG271")
                g有無f2(72) = dr.Item("FLG272")
                g有無f2(73) = dr.Item("FLG273")
                g有無f2(74) = dr.Item("FLG274")
                g有無f2(75) = dr.Item("FLG275")
                g有無f2(76) = dr.Item("FLG276")
                g有無f2(77) = dr.Item("FLG277")
                g有無f2(78) = dr.Item("FLG278")
                g有無f2(79) = dr.Item("FLG279")
                g有無f2(80) = dr.Item("FLG280")
                g有無f2(81) = dr.Item("FLG281")
                g有無f2(82) = dr.Item("FLG282")
                g有無f2(83) = dr.Item("FLG283")
                g有無f2(84) = dr.Item("FLG284")
                g有無f2(85) = dr.Item("FLG285")
                g有無f2(86) = dr.Item("FLG286")
                g有無f2(87) = dr.Item("FLG287")
                g有無f2(88) = dr.Item("FLG288")
                g有無f2(89) = dr.Item("FLG289")
                g有無f2(90) = dr.Item("FLG290")
                g有無f2(91) = dr.Item("FLG291")
                g有無f2(92) = dr.Item("FLG292")
                g有無f2(93) = dr.Item("FLG293")
                g有無f2(94) = dr.Item("FLG294")
                g有無f2(95) = dr.Item("FLG295")
                g有無f2(96) = dr.Item("FLG296")
                g有無f2(97) = dr.Item("FLG297")
                g有無f2(98) = dr.Item("FLG298")
                ' FLG299 closes the second group. The third group uses the same scheme with 300
                ' subtracted.
                g有無f2(99) = dr.Item("FLG299")

                ' FLG301 goes to g有無f3 slot 1. Slots 1 and 2 are the first two g有無f3 terms of the
                ' 有無Y07011K count.
                g有無f3(1) = dr.Item("FLG301")
                g有無f3(2) = dr.Item("FLG302")
                g有無f3(3) = dr.Item("FLG303")
                g有無f3(4) = dr.Item("FLG304")
                g有無f3(5) = dr.Item("FLG305")
                g有無f3(6) = dr.Item("FLG306")
                g有無f3(7) = dr.Item("FLG307")
                g有無f3(8) = dr.Item("FLG308")
                g有無f3(9) = dr.Item("FLG309")
                g有無f3(10) = dr.Item("FLG310")
                g有無f3(11) = dr.Item("FLG311")
                g有無f3(12) = dr.Item("FLG312")
                g有無f3(13) = dr.Item("FLG313")
                ' Slot 14 of g有無f3, from FLG314, later drives 有無Y070110FZ.
                g有無f3(14) = dr.Item("FLG314")
                ' Slots 15 to 20 also feed the 有無Y07011K count.
                g有無f3(15) = dr.Item("FLG315")
                g有無f3(16) = dr.Item("FLG316")
                g有無f3(17) = dr.Item("FLG317")
                g有無f3(18) = dr.Item("FLG318")
                g有無f3(19) = dr.Item("FLG319")
                g有無f3(20) = dr.Item("FLG320")
                ' Slots 21 to 29 form the longest single run in the 有無Y07021K count.
                g有無f3(21) = dr.Item("FLG321")
                g有無f3(22) = dr.Item("FLG322")
                g有無f3(23) = dr.Item("FLG323")
                g有無f3(24) = dr.Item("FLG324")
                g有無f3(25) = dr.Item("FLG325")
                g有無f3(26) = dr.Item("FLG326")
                g有無f3(27) = dr.Item("FLG327")
                g有無f3(28) = dr.Item("FLG328")
                g有無f3(29) = dr.Item("FLG329")
                g有無f3(30) = dr.Item("FLG330")
                g有無f3(31) = dr.Item("FLG331")
                g有無f3(32) = dr.Item("FLG332")
                g有無f3(33) = dr.Item("FLG333")
                g有無f3(34) = dr.Item("FLG334")
                g有無f3(35) = dr.Item("FLG335")
                g有無f3(36) = dr.Item("FLG336")
                g有無f3(37) = dr.Item("FLG337")
                g有無f3(38) = dr.Item("FLG338")
                g有無f3(39) = dr.Item("FLG339")
                g有無f3(40) = dr.Item("FLG340")
                g有無f3(41) = dr.Item("FLG341")
                g有無f3(42) = dr.Item("FLG342")
                g有無f3(43) = dr.Item("FLG343")
                g有無f3(44) = dr.Item("FLG344")
                g有無f3(45) = dr.Item("FLG345")
                g有無f3(46) = dr.Item("FLG346")
                g有無f3(47) = dr.Item("FLG347")
                g有無f3(48) = dr.Item("FLG348")
                g有無f3(49) = dr.Item("FLG349")
                g有無f3(50) = dr.Item("FLG350")
                g有無f3(51) = dr.Item("FLG351")
                g有無f3(52) = dr.Item("FLG352")
                g有無f3(53) = dr.Item("FLG353")
                ' Slots 54 and 55 drive 有無Y060113 and its Z label. Slots 56 to 59 then drive
                ' 有無Y060123, 有無Y090112, 有無Y090122 and 有無Y1102.
                g有無f3(54) = dr.Item("FLG354")
                g有無f3(55) = dr.Item("FLG355")
                g有無f3(56) = dr.Item("FLG356")
                g有無f3(57) = dr.Item("FLG357")
                g有無f3(58) = dr.Item("FLG358")
                g有無f3(59) = dr.Item("FLG359")
                ' Slots 60 to 72 are split in pairs across the counts: 60-61 for Y07011K, 62-64
                ' for Y07021K, 65-66 for Y07022K, 67-68 for Y07031K, 69-70 for Y07032K and 71-72
                ' for Y07041K.
                g有無f3(60) = dr.Item("FLG360")
                g有無f3(61) = dr.Item("FLG361")
                g有無f3(62) = dr.Item("FLG362")
                g有無f3(63) = dr.Item("FLG363")
                g有無f3(64) = dr.Item("FLG364")
                g有無f3(65) = dr.Item("FLG365")
                g有無f3(66) = dr.Item("FLG366")
                g有無f3(67) = dr.Item("FLG367")
                g有無f3(68) = dr.Item("FLG368")
                g有無f3(69) = dr.Item("FLG369")
                g有無f3(70) = dr.Item("FLG370")
                g有無f3(71) = dr.Item("FLG371")
                g有無f3(72) = dr.Item("FLG372")
                ' Slots 73 and 74 drive 有無Y060114 and its Z label, and slot 75 drives 有無Y060124.
                g有無f3(73) = dr.Item("FLG373")
                g有無f3(74) = dr.Item("FLG374")
                g有無f3(75) = dr.Item("FLG375")
                g有無f3(76) = dr.Item("FLG376")
                g有無f3(77) = dr.Item("FLG377")
                g有無f3(78) = dr.Item("FLG378")
                g有無f3(79) = dr.Item("FLG379")
                g有無f3(80) = dr.Item("FLG380")
                g有無f3(81) = dr.Item("FLG381")
                g有無f3(82) = dr.Item("FLG382")
                g有無f3(83) = dr.Item("FLG383")
                g有無f3(84) = dr.Item("FLG384")
                g有無f3(85) = dr.Item("FLG385")
                g有無f3(86) = dr.Item("FLG386")
                g有無f3(87) = dr.Item("FLG387")
                g有無f3(88) = dr.Item("FLG388")
                g有無f3(89) = dr.Item("FLG389")
                g有無f3(90) = dr.Item("FLG390")
                g有無f3(91) = dr.Item("FLG391")
                g有無f3(92) = dr.Item("FLG392")
                g有無f3(93) = dr.Item("FLG393")
                g有無f3(94) = dr.Item("FLG394")
                g有無f3(95) = dr.Item("FLG395")
                g有無f3(96) = dr.Item("FLG396")
                g有無f3(97) = dr.Item("FLG397")
                g有無f3(98) = dr.Item("FLG398")
                ' FLG399 is the last of the 297 columns read.
                g有無f3(99) = dr.Item("FLG399")

                '--------------------------------
                I = 1
                ' Each block like this shows 有 in blue only when the slot equals 1 exactly. A 0,
                ' any other number, or the zero left by the clearing loop all give 無 in red. Here
                ' the value comes from column FLG01.
                If g有無f1(I) = 1 Then
                    有無Y03.Text = "有"
                    有無Y03.ForeColor = Drawing.Color.Blue
                Else
                    有無Y03.Text = "無"
                    有無Y03.ForeColor = Drawing.Color.Red
                End If
                I = I + 1
                If g有無f1(I) = 1 Then
                    有無Y04.Text = "有"
                    有無Y04.ForeColor = Drawing.Color.Blue
                Else
                    有無Y04.Text = "無"
                    有無Y04.ForeColor = Drawing.Color.Red
                End If
                I = I + 1
                If g有無f1(I) = 1 Then
                    有無NB.Text = "有"
                    有無NB.ForeColor = Drawing.Color.Blue
                Else
                    有無NB.Text = "無"
                    有無NB.ForeColor = Drawing.Color.Red
                End If
                '2022.05.27 モード追加
                I = I + 1
                ' The step gives slot 4, from FLG04, for 有無NC1. The next two NC labels then jump
                ' to fixed slots 42 and 43 instead of carrying on.
                If g有無f1(I) = 1 Then
                    有無NC1.Text = "有"
                    有無NC1.ForeColor = Drawing.Color.Blue
                Else
                    有無NC1.Text = "無"
                    有無NC1.ForeColor = Drawing.Color.Red
                End If
                I = 42
                If g有無f1(I) = 1 Then
                    有無NC2.Text = "有"
                    有無NC2.ForeColor = Drawing.Color.Blue
                Else
                    有無NC2.Text = "無"
                    有無NC2.ForeColor = Drawing.Color.Red
                End If
                ' 有無NC3 takes FLG43, the slot next to the one used for 有無NC2.
                I = 43
                If g有無f1(I) = 1 Then
                    有無NC3.Text = "有"
                    有無NC3.ForeColor = Drawing.Color.Blue
                Else
                    有無NC3.Text = "無"
                    有無NC3.ForeColor = Drawing.Color.Red
                End If
                '-----２次判定進行中
                I = 5
                If g有無f1(I) = 1 Then
                    有無NCB.Text = "有"
                    有無NCB.ForeColor = Drawing.Color.Blue
                Else
                    有無NCB.Text = "無"
                    有無NCB.ForeColor = Drawing.Color.Red
                End If
                '-----判定依頼
                I = I + 1
                ' From 5 the step gives slot 6, so 有無NG shows FLG06.
                If g有無f1(I) = 1 Then
                    有無NG.Text = "有"
                    有無NG.ForeColor = Drawing.Color.Blue
                Else
                    有無NG.Text = "無"
                    有無NG.ForeColor = Drawing.Color.Red
                End If
                '-----内容点検
                I = I + 1
                ' Slot 7, from FLG07, drives 有無Y0500. Its H label comes from slot 69 just below.
                If g有無f1(I) = 1 Then
                    有無Y0500.Text = "有"
                    有無Y0500.ForeColor = Drawing.Color.Blue
                Else
                    有無Y0500.Text = "無"
                    有無Y0500.ForeColor = Drawing.Color.Red
                End If
                ' 有無Y0500H shows FLG69. Slots 69, 70 and 71 supply the H labels paired with slots
                ' 7, 8 and 9.
                I = 69
                If g有無f1(I) = 1 Then
                    有無Y0500H.Text = "有"
                    有無Y0500H.ForeColor = Drawing.Color.Blue
                Else
                    有無Y0500H.Text = "無"
                    有無Y0500H.ForeColor = Drawing.Color.Red
                End If
                '-----帳票出力
                I = 8
                ' 有無Y0501 shows FLG08 and pairs with slot 70 for its H label.
                If g有無f1(I) = 1 Then
                    有無Y0501.Text = "有"
                    有無Y0501.ForeColor = Drawing.Color.Blue
                Else
                    有無Y0501.Text = "無"
                    有無Y0501.ForeColor = Drawing.Color.Red
                End If
                ' 有無Y0501H shows FLG70.
                I = 70
                If g有無f1(I) = 1 Then
                    有無Y0501H.Text = "有"
                    有無Y0501H.ForeColor = Drawing.Color.Blue
                Else
                    有無Y0501H.Text = "無"
                    有無Y0501H.ForeColor = Drawing.Color.Red
                End If
                '-----確定処理
                I = 9
                ' 有無Y0502 shows FLG09 and pairs with slot 71 below.
                If g有無f1(I) = 1 Then
                    有無Y0502.Text = "有"
                    有無Y0502.ForeColor = Drawing.Color.Blue
                Else
                    有無Y0502.Text = "無"
                    有無Y0502.ForeColor = Drawing.Color.Red
                End If
                ' 有無Y0502H shows FLG71, the last of the three H labels.
                I = 71
                If g有無f1(I) = 1 Then
                    有無Y0502H.Text = "有"
                    有無Y0502H.ForeColor = Drawing.Color.Blue
                Else
                    有無Y0502H.Text = "無"
                    有無Y0502H.ForeColor = Drawing.Color.Red
                End If
                '-----層別　データ０７
                I = 10
                ' 有無Y070110F shows FLG10 through g有無f1 slot 10.
                If g有無f1(I) = 1 Then
                    有無Y070110F.Text = "有"
                    有無Y070110F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070110F.Text = "無"
                    有無Y070110F.ForeColor = Drawing.Color.Red
                End If
                '-----層別　データ０７　追加　20025.12
                I = 14
                ' Index 14 is used twice in a row on different arrays. Here it is g有無f3 slot 14,
                ' from FLG314, for the Z label.
                If g有無f3(I) = 1 Then
                    有無Y070110FZ.Text = "有"
                    有無Y070110FZ.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070110FZ.Text = "無"
                    有無Y070110FZ.ForeColor = Drawing.Color.Red
                End If
                '-----消込　データ０７
                I = 14
                ' 有無Y070110 shows FLG14 through g有無f1 slot 14, whatever the g有無f3 value just
                ' tested was.
                If g有無f1(I) = 1 Then
                    有無Y070110.Text = "有"
                    有無Y070110.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070110.Text = "無"
                    有無Y070110.ForeColor = Drawing.Color.Red
                End If
                '-----消込　データ０７　あん摩
                ' 増分
                I = 0
                I = I + g有無f2(19)
                I = I + g有無f2(20)
                I = I + g有無f2(21)
                I = I + g有無f2(22)
                ' Slots 50 and 51 continue the g有無f2 part of this count. The pairs at 66-67 and
                ' 79-80 complete its ten terms.
                I = I + g有無f2(50)
                I = I + g有無f2(51)
                I = I + g有無f2(66)
                I = I + g有無f2(67)
                I = I + g有無f2(79)
                I = I + g有無f2(80)

                ' 元量 20,21,62,63
                I = I + g有無f3(1)
                ' The g有無f3 part adds ten more terms: slots 1, 2, 15 to 20, 60 and 61.
                I = I + g有無f3(2)
                I = I + g有無f3(15)
                I = I + g有無f3(16)
                I = I + g有無f3(17)
                I = I + g有無f3(18)
                I = I + g有無f3(19)
                I = I + g有無f3(20)
                ' Slots 60 and 61, from FLG360 and FLG361, are the last two terms of this count.
                I = I + g有無f3(60)
                I = I + g有無f3(61)
                ' There are twenty terms, so 20 means all of them are 1 when they hold 0 or 1. For
                ' example, nineteen 1s and one 0 give 19 and the label is blanked. Unlike the
                ' single-slot labels, the other case shows empty text in red instead of 無.
                If I = 20 Then
                    有無Y07011K.Text = "有"
                    有無Y07011K.ForeColor = Drawing.Color.Blue
                Else
                    有無Y07011K.Text = ""
                    有無Y07011K.ForeColor = Drawing.Color.Red
                End If

                '-----層別　データ１３
                I = 1
                If g有無f2(I) = 1 Then
                    有無Y070130F.Text = "有"
                    有無Y070130F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070130F.Text = "無"
                    有無Y070130F.ForeColor = Drawing.Color.Red
                End If
                ' The step gives slot 2, so 有無Y070130 shows FLG202.
                I = I + 1
                If g有無f2(I) = 1 Then
                    有無Y070130.Text = "有"
                    有無Y070130.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070130.Text = "無"
                    有無Y070130.ForeColor = Drawing.Color.Red
                End If
                '-----層別　データ１５
                I = 63
                ' 有無Y070150F shows FLG63 through g有無f1 slot 63.
                If g有無f1(I) = 1 Then
                    有無Y070150F.Text = "有"
                    有無Y070150F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070150F.Text = "無"
                    有無Y070150F.ForeColor = Drawing.Color.Red
                End If
                ' 有無Y070150 shows FLG15.
                I = 15
                If g有無f1(I) = 1 Then
                    有無Y070150.Text = "有"
                    有無Y070150.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070150.Text = "無"
                    有無Y070150.ForeColor = Drawing.Color.Red
                End If
                '-----層別　データ16
                I = 72
                ' 有無Y070160F shows FLG72.
                If g有無f1(I) = 1 Then
                    有無Y070160F.Text = "有"
                    有無Y070160F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070160F.Text = "無"
                    有無Y070160F.ForeColor = Drawing.Color.Red
                End If
                ' 有無Y070160 shows FLG16.
                I = 16
                If g有無f1(I) = 1 Then
                    有無Y070160.Text = "有"
                    有無Y070160.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070160.Text = "無"
                    有無Y070160.ForeColor = Drawing.Color.Red
                End If
                '-----層別　データ２１
                I = 11
                If g有無f1(I) = 1 Then
                    有無Y070210F.Text = "有"
                    有無Y070210F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070210F.Text = "無"
                    有無Y070210F.ForeColor = Drawing.Color.Red
                End If
                ' The Z label shows FLG213 through g有無f2 slot 13.
                If g有無f2(13) = 1 Then
                    有無Y070210FZ.Text = "有"
                    有無Y070210FZ.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070210FZ.Text = "無"
                    有無Y070210FZ.ForeColor = Drawing.Color.Red
                End If
                ' 有無Y070210 shows FLG44 through g有無f1 slot 44.
                I = 44
                If g有無f1(I) = 1 Then
                    有無Y070210.Text = "有"
                    有無Y070210.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070210.Text = "無"
                    有無Y070210.ForeColor = Drawing.Color.Red
                End If
                '-----消込　データ２１　あんま
                ' 増分
                I = 0
                ' The second count, again started from 0 on the line above. Its g有無f2 part has
                ' fifteen terms: slots 23 to 28, 52 to 54, 68 to 70 and 81 to 83.
                I = I + g有無f2(23)
                I = I + g有無f2(24)
                I = I + g有無f2(25)
                I = I + g有無f2(26)
                I = I + g有無f2(27)
                I = I + g有無f2(28)
                I = I + g有無f2(52)
                I = I + g有無f2(53)
                I = I + g有無f2(54)
                ' Slots 68 to 70 are three adjacent terms here; the other counts take only a pair
                ' at this position.
                I = I + g有無f2(68)
                I = I + g有無f2(69)
                I = I + g有無f2(70)
                I = I + g有無f2(81)
                I = I + g有無f2(82)
                I = I + g有無f2(83)

                ' 元量 20,22,23,24,25,26,27,28,29,64,65,66
                I = I + g有無f3(3)
                ' Fifteen g有無f3 terms follow: slots 3 to 5, 21 to 29 and 62 to 64.
                I = I + g有無f3(4)
                I = I + g有無f3(5)
                I = I + g有無f3(21)
                I = I + g有無f3(22)
                I = I + g有無f3(23)
                I = I + g有無f3(24)
                I = I + g有無f3(25)
                I = I + g有無f3(26)
                I = I + g有無f3(27)
                I = I + g有無f3(28)
                I = I + g有無f3(29)
                I = I + g有無f3(62)
                I = I + g有無f3(63)
                ' Slot 64, from FLG364, is the last of the thirty terms.
                I = I + g有無f3(64)
                ' This count has thirty terms, so its threshold is 30 rather than 20. If a slot is
                ' added to or removed from the sum, this number must change with it, or the label
                ' can never show 有.
                If I = 30 Then
                    有無Y07021K.Text = "有"
                    有無Y07021K.ForeColor = Drawing.Color.Blue
                Else
                    有無Y07021K.Text = ""
                    有無Y07021K.ForeColor = Drawing.Color.Red
                End If

                '-----層別　データ２２
                I = 57
                ' 有無Y070220F shows FLG57 through g有無f1 slot 57.
                If g有無f1(I) = 1 Then
                    有無Y070220F.Text = "有"
                    有無Y070220F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070220F.Text = "無"
                    有無Y070220F.ForeColor = Drawing.Color.Red
                End If
                I = 58
                ' 有無Y070220 shows FLG58.
                If g有無f1(I) = 1 Then
                    有無Y070220.Text = "有"
                    有無Y070220.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070220.Text = "無"
                    有無Y070220.ForeColor = Drawing.Color.Red
                End If
                '-----消込　データ２２
                ' 増分
                I = 0
                ' The third count, from 0. Its ten g有無f2 terms are slots 29 to 32, 55, 56, 71, 72,
                ' 84 and 85.
                I = I + g有無f2(29)
                I = I + g有無f2(30)
                I = I + g有無f2(31)
                I = I + g有無f2(32)
                I = I + g有無f2(55)
                I = I + g有無f2(56)
                I = I + g有無f2(71)
                I = I + g有無f2(72)
                I = I + g有無f2(84)
                ' The g有無f2 share is complete here, at most 10.
                I = I + g有無f2(85)

                ' 元量 30,31,32,33,34,35,36,37,38,39
                I = I + g有無f3(6)
                ' Ten g有無f3 terms: slots 6, 7, 30 to 35, 65 and 66.
                I = I + g有無f3(7)
                I = I + g有無f3(30)
                I = I + g有無f3(31)
                I = I + g有無f3(32)
                I = I + g有無f3(33)
                I = I + g有無f3(34)
                I = I + g有無f3(35)
                I = I + g有無f3(65)
                I = I + g有無f3(66)
                ' Twenty terms, so all must be 1 for 有. Any shortfall blanks the label in red.
                If I = 20 Then
                    有無Y07022K.Text = "有"
                    有無Y07022K.ForeColor = Drawing.Color.Blue
                Else
                    有無Y07022K.Text = ""
                    有無Y07022K.ForeColor = Drawing.Color.Red
                End If

                '-----層別　データ２３
                I = 3
                ' 有無Y070230F shows FLG203 through g有無f2 slot 3.
                If g有無f2(I) = 1 Then
                    有無Y070230F.Text = "有"
                    有無Y070230F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070230F.Text = "無"
                    有無Y070230F.ForeColor = Drawing.Color.Red
                End If
                I = 4
                ' 有無Y070230 shows FLG204.
                If g有無f2(I) = 1 Then
                    有無Y070230.Text = "有"
                    有無Y070230.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070230.Text = "無"
                    有無Y070230.ForeColor = Drawing.Color.Red
                End If
                '-----層別　データ２４
                I = 5
                ' 有無Y070240F shows FLG205 through g有無f2 slot 5.
                If g有無f2(I) = 1 Then
                    有無Y070240F.Text = "有"
                    有無Y070240F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070240F.Text = "無"
                    有無Y070240F.ForeColor = Drawing.Color.Red
                End If
                I = 6
                ' 有無Y070240 shows FLG206.
                If g有無f2(I) = 1 Then
                    有無Y070240.Text = "有"
                    有無Y070240.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070240.Text = "無"
                    有無Y070240.ForeColor = Drawing.Color.Red
                End If
                '-----層別　データ２５
                I = 64
                ' Back to g有無f1: 有無Y070250F shows FLG64.
                If g有無f1(I) = 1 Then
                    有無Y070250F.Text = "有"
                    有無Y070250F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070250F.Text = "無"
                    有無Y070250F.ForeColor = Drawing.Color.Red
                End If
                I = 45
                ' 有無Y070250 shows FLG45.
                If g有無f1(I) = 1 Then
                    有無Y070250.Text = "有"
                    有無Y070250.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070250.Text = "無"
                    有無Y070250.ForeColor = Drawing.Color.Red
                End If
                '-----層別　データ２６
                I = 73
                ' 有無Y070260F shows FLG73.
                If g有無f1(I) = 1 Then
                    有無Y070260F.Text = "有"
                    有無Y070260F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070260F.Text = "無"
                    有無Y070260F.ForeColor = Drawing.Color.Red
                End If
                I = 46
                ' 有無Y070260 shows FLG46.
                If g有無f1(I) = 1 Then
                    有無Y070260.Text = "有"
                    有無Y070260.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070260.Text = "無"
                    有無Y070260.ForeColor = Drawing.Color.Red
                End If
                '-----層別　データ31
                I = 12
                ' 有無Y070310F shows FLG12 through g有無f1 slot 12.
                If g有無f1(I) = 1 Then
                    有無Y070310F.Text = "有"
                    有無Y070310F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070310F.Text = "無"
                    有無Y070310F.ForeColor = Drawing.Color.Red
                End If
                I = 47
                ' 有無Y070310 shows FLG47.
                If g有無f1(I) = 1 Then
                    有無Y070310.Text = "有"
                    有無Y070310.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070310.Text = "無"
                    有無Y070310.ForeColor = Drawing.Color.Red
                End If
                '-----消込　データ31
                ' 増分
                I = 0
                ' The fourth count, from 0. Its g有無f2 terms are slots 33 to 36, 57, 58, 73, 74, 86
                ' and 87.
                I = I + g有無f2(33)
                I = I + g有無f2(34)
                I = I + g有無f2(35)
                I = I + g有無f2(36)
                I = I + g有無f2(57)
                I = I + g有無f2(58)
                I = I + g有無f2(73)
                I = I + g有無f2(74)
                I = I + g有無f2(86)
                ' At most 10 from g有無f2 at this point.
                I = I + g有無f2(87)

                ' 元量 40,41,42,43,44,45,46,47,48,49
                I = I + g有無f3(8)
                ' g有無f3 terms for this count: slots 8, 9, 36 to 41, 67 and 68.
                I = I + g有無f3(9)
                I = I + g有無f3(36)
                I = I + g有無f3(37)
                I = I + g有無f3(38)
                I = I + g有無f3(39)
                I = I + g有無f3(40)
                I = I + g有無f3(41)
                I = I + g有無f3(67)
                I = I + g有無f3(68)
                ' Twenty terms, so the threshold is 20. Otherwise the label gets empty text in
                ' red.
                If I = 20 Then
                    有無Y07031K.Text = "有"
                    有無Y07031K.ForeColor = Drawing.Color.Blue
                Else
                    有無Y07031K.Text = ""
                    有無Y07031K.ForeColor = Drawing.Color.Red
                End If

                '-----層別　データ32
                I = 22
                ' 有無Y070320F shows FLG22 through g有無f1 slot 22.
                If g有無f1(I) = 1 Then
                    有無Y070320F.Text = "有"
                    有無Y070320F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070320F.Text = "無"
                    有無Y070320F.ForeColor = Drawing.Color.Red
                End If
                I = 23
                ' 有無Y070320 shows FLG23.
                If g有無f1(I) = 1 Then
                    有無Y070320.Text = "有"
                    有無Y070320.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070320.Text = "無"
                    有無Y070320.ForeColor = Drawing.Color.Red
                End If
                '-----消込　データ32
                ' 増分
                I = 0
                ' The fifth count, from 0. Its g有無f2 terms are slots 37 to 40, 59, 60, 75, 76, 88
                ' and 89.
                I = I + g有無f2(37)
                I = I + g有無f2(38)
                I = I + g有無f2(39)
                I = I + g有無f2(40)
                I = I + g有無f2(59)
                I = I + g有無f2(60)
                I = I + g有無f2(75)
                I = I + g有無f2(76)
                I = I + g有無f2(88)
                ' Slot 89, from FLG289, is the highest g有無f2 slot in this count.
                I = I + g有無f2(89)

                ' 元量 50,51,52,53,54,55,56,57,58,59
                I = I + g有無f3(10)
                ' g有無f3 terms for this count: slots 10, 11, 42 to 47, 69 and 70.
                I = I + g有無f3(11)
                I = I + g有無f3(42)
                I = I + g有無f3(43)
                I = I + g有無f3(44)
                I = I + g有無f3(45)
                I = I + g有無f3(46)
                I = I + g有無f3(47)
                I = I + g有無f3(69)
                I = I + g有無f3(70)
                ' Twenty terms give the threshold 20, as in the other counts of this size.
                If I = 20 Then
                    有無Y07032K.Text = "有"
                    有無Y07032K.ForeColor = Drawing.Color.Blue
                Else
                    有無Y07032K.Text = ""
                    有無Y07032K.ForeColor = Drawing.Color.Red
                End If

                '-----層別　データ33
                I = 7
                ' 有無Y070330F shows FLG207 through g有無f2 slot 7.
                If g有無f2(I) = 1 Then
                    有無Y070330F.Text = "有"
                    有無Y070330F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070330F.Text = "無"
                    有無Y070330F.ForeColor = Drawing.Color.Red
                End If
                I = 8
                ' 有無Y070330 shows FLG208.
                If g有無f2(I) = 1 Then
                    有無Y070330.Text = "有"
                    有無Y070330.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070330.Text = "無"
                    有無Y070330.ForeColor = Drawing.Color.Red
                End If
                '-----層別　データ34
                I = 9
                ' 有無Y070340F shows FLG209.
                If g有無f2(I) = 1 Then
                    有無Y070340F.Text = "有"
                    有無Y070340F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070340F.Text = "無"
                    有無Y070340F.ForeColor = Drawing.Color.Red
                End If
                I = 10
                ' 有無Y070340 shows FLG210.
                If g有無f2(I) = 1 Then
                    有無Y070340.Text = "有"
                    有無Y070340.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070340.Text = "無"
                    有無Y070340.ForeColor = Drawing.Color.Red
                End If
                '-----層別　データ35
                I = 65
                ' 有無Y070350F shows FLG65 through g有無f1 slot 65.
                If g有無f1(I) = 1 Then
                    有無Y070350F.Text = "有"
                    有無Y070350F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070350F.Text = "無"
                    有無Y070350F.ForeColor = Drawing.Color.Red
                End If
                I = 48
                ' 有無Y070350 shows FLG48.
                If g有無f1(I) = 1 Then
                    有無Y070350.Text = "有"
                    有無Y070350.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070350.Text = "無"
                    有無Y070350.ForeColor = Drawing.Color.Red
                End If
                '-----層別　データ36
                I = 74
                ' 有無Y070360F shows FLG74.
                If g有無f1(I) = 1 Then
                    有無Y070360F.Text = "有"
                    有無Y070360F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070360F.Text = "無"
                    有無Y070360F.ForeColor = Drawing.Color.Red
                End If
                I = 49
                ' 有無Y070360 shows FLG49.
                If g有無f1(I) = 1 Then
                    有無Y070360.Text = "有"
                    有無Y070360.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070360.Text = "無"
                    有無Y070360.ForeColor = Drawing.Color.Red
                End If
                '-----消込　データ41
                '-----層別　データ41
                I = 13
                ' 有無Y070410F shows FLG13. Here the two single labels come before their count
                ' rather than after it.
                If g有無f1(I) = 1 Then
                    有無Y070410F.Text = "有"
                    有無Y070410F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070410F.Text = "無"
                    有無Y070410F.ForeColor = Drawing.Color.Red
                End If
                I = 50
                ' 有無Y070410 shows FLG50.
                If g有無f1(I) = 1 Then
                    有無Y070410.Text = "有"
                    有無Y070410.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070410.Text = "無"
                    有無Y070410.ForeColor = Drawing.Color.Red
                End If
                ' 増分
                I = 0
                ' The sixth count, from 0. Its g有無f2 terms are slots 41 to 44, 61, 62, 77, 78, 90
                ' and 91.
                I = I + g有無f2(41)
                I = I + g有無f2(42)
                I = I + g有無f2(43)
                I = I + g有無f2(44)
                I = I + g有無f2(61)
                I = I + g有無f2(62)
                I = I + g有無f2(77)
                I = I + g有無f2(78)
                I = I + g有無f2(90)
                ' Slot 91, from FLG291, is the highest g有無f2 slot read by any of the counts.
                I = I + g有無f2(91)

                ' 元量 50,51,52,53,54,55,56,57,58,59
                I = I + g有無f3(12)
                ' The g有無f3 terms read here are slots 12, 13, 48 to 53, 71 and 72.
                I = I + g有無f3(13)
                I = I + g有無f3(48)
                I = I + g有無f3(49)
                I = I + g有無f3(50)
                I = I + g有無f3(51)
                I = I + g有無f3(52)
                I = I + g有無f3(53)
                I = I + g有無f3(71)
                I = I + g有無f3(72)
                ' Twenty terms, threshold 20. Otherwise the label gets empty text in red.
                If I = 20 Then
                    有無Y07041K.Text = "有"
                    有無Y07041K.ForeColor = Drawing.Color.Blue
                Else
                    有無Y07041K.Text = ""
                    有無Y07041K.ForeColor = Drawing.Color.Red
                End If

                '-----層別　データ43
                I = 11
                ' 有無Y070430F shows FLG211 through g有無f2 slot 11.
                If g有無f2(I) = 1 Then
                    有無Y070430F.Text = "有"
                    有無Y070430F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070430F.Text = "無"
                    有無Y070430F.ForeColor = Drawing.Color.Red
                End If
                I = 12
                ' 有無Y070430 shows FLG212.
                If g有無f2(I) = 1 Then
                    有無Y070430.Text = "有"
                    有無Y070430.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070430.Text = "無"
                    有無Y070430.ForeColor = Drawing.Color.Red
                End If

                '-----層別　データ45
                I = 66
                ' 有無Y070450F shows FLG66.
                If g有無f1(I) = 1 Then
                    有無Y070450F.Text = "有"
                    有無Y070450F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070450F.Text = "無"
                    有無Y070450F.ForeColor = Drawing.Color.Red
                End If
                I = 51
                ' 有無Y070450 shows FLG51.
                If g有無f1(I) = 1 Then
                    有無Y070450.Text = "有"
                    有無Y070450.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070450.Text = "無"
                    有無Y070450.ForeColor = Drawing.Color.Red
                End If
                '-----層別　データ46
                I = 75
                ' 有無Y070460F shows FLG75.
                If g有無f1(I) = 1 Then
                    有無Y070460F.Text = "有"
                    有無Y070460F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070460F.Text = "無"
                    有無Y070460F.ForeColor = Drawing.Color.Red
                End If
                I = 52
                ' 有無Y070460 shows FLG52.
                If g有無f1(I) = 1 Then
                    有無Y070460.Text = "有"
                    有無Y070460.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070460.Text = "無"
                    有無Y070460.ForeColor = Drawing.Color.Red
                End If

                '-------------------------------------------------

                '-----給付    データ11  
                I = 17
                If g有無f1(I) = 1 Then
                    有無Y080100F.Text = "有"
                    有無Y080100F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y080100F.Text = "無"
                    有無Y080100F.ForeColor = Drawing.Color.Red
                End If
                I = 21
                ' 有無Y080100 shows FLG21.
                If g有無f1(I) = 1 Then
                    有無Y080100.Text = "有"
                    有無Y080100.ForeColor = Drawing.Color.Blue
                Else
                    有無Y080100.Text = "無"
                    有無Y080100.ForeColor = Drawing.Color.Red
                End If
                '-----給付  データ12
                I = 18
                ' 有無Y080210F shows FLG18.
                If g有無f1(I) = 1 Then
                    有無Y080210F.Text = "有"
                    有無Y080210F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y080210F.Text = "無"
                    有無Y080210F.ForeColor = Drawing.Color.Red
                End If

                If g有無f2(14) = 1 Then
                    有無Y080210FZ.Text = "有"
                    有無Y080210FZ.ForeColor = Drawing.Color.Blue
                Else
                    有無Y080210FZ.Text = "無"
                    有無Y080210FZ.ForeColor = Drawing.Color.Red
                End If

                I = 53
                ' 有無Y080210 shows FLG53.
                If g有無f1(I) = 1 Then
                    有無Y080210.Text = "有"
                    有無Y080210.ForeColor = Drawing.Color.Blue
                Else
                    有無Y080210.Text = "無"
                    有無Y080210.ForeColor = Drawing.Color.Red
                End If

                '-----給付  データ２２０
                I = 60
                ' 有無Y080220F shows FLG60.
                If g有無f1(I) = 1 Then
                    有無Y080220F.Text = "有"
                    有無Y080220F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y080220F.Text = "無"
                    有無Y080220F.ForeColor = Drawing.Color.Red
                End If
                I = 61
                ' 有無Y080220 shows FLG61.
                If g有無f1(I) = 1 Then
                    有無Y080220.Text = "有"
                    有無Y080220.ForeColor = Drawing.Color.Blue
                Else
                    有無Y080220.Text = "無"
                    有無Y080220.ForeColor = Drawing.Color.Red
                End If

                '-----給付  データ31
                I = 19
                ' 有無Y080310F shows FLG19.
                If g有無f1(I) = 1 Then
                    有無Y080310F.Text = "有"
                    有無Y080310F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y080310F.Text = "無"
                    有無Y080310F.ForeColor = Drawing.Color.Red
                End If
                I = 56
                ' 有無Y080310 shows FLG56.
                If g有無f1(I) = 1 Then
                    有無Y080310.Text = "有"
                    有無Y080310.ForeColor = Drawing.Color.Blue
                Else
                    有無Y080310.Text = "無"
                    有無Y080310.ForeColor = Drawing.Color.Red
                End If

                '-----給付  データ32
                I = 54
                ' 有無Y080320F shows FLG54.
                If g有無f1(I) = 1 Then
                    有無Y080320F.Text = "有"
                    有無Y080320F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y080320F.Text = "無"
                    有無Y080320F.ForeColor = Drawing.Color.Red
                End If
                I = 55
                ' 有無Y080320 shows FLG55.
                If g有無f1(I) = 1 Then
                    有無Y080320.Text = "有"
                    有無Y080320.ForeColor = Drawing.Color.Blue
                Else
                    有無Y080320.Text = "無"
                    有無Y080320.ForeColor = Drawing.Color.Red
                End If

                '-----給付  データ4
                I = 20
                ' 有無Y080400F shows FLG20.
                If g有無f1(I) = 1 Then
                    有無Y080400F.Text = "有"
                    有無Y080400F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y080400F.Text = "無"
                    有無Y080400F.ForeColor = Drawing.Color.Red
                End If
                I = 59
                ' 有無Y080400 shows FLG59.
                If g有無f1(I) = 1 Then
                    有無Y080400.Text = "有"
                    有無Y080400.ForeColor = Drawing.Color.Blue
                Else
                    有無Y080400.Text = "無"
                    有無Y080400.ForeColor = Drawing.Color.Red
                End If

                '-------------------------------------------------

                '-----資格  データ01 
                I = 24
                ' 有無Y060010 shows FLG24 through g有無f1 slot 24.
                If g有無f1(I) = 1 Then
                    有無Y060010.Text = "有"
                    有無Y060010.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060010.Text = "無"
                    有無Y060010.ForeColor = Drawing.Color.Red
                End If
                I = 25
                ' The Z label reads g有無f2 slot 15, from FLG215, through a literal index.
                If g有無f2(15) = 1 Then
                    有無Y060010Z.Text = "有"
                    有無Y060010Z.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060010Z.Text = "無"
                    有無Y060010Z.ForeColor = Drawing.Color.Red
                End If
                '-----資格  データ02
                I = 76
                ' 有無Y060020 shows FLG76.
                If g有無f1(I) = 1 Then
                    有無Y060020.Text = "有"
                    有無Y060020.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060020.Text = "無"
                    有無Y060020.ForeColor = Drawing.Color.Red
                End If
                '-----資格  データ03
                I = 85
                ' 有無Y060030 shows FLG85.
                If g有無f1(I) = 1 Then
                    有無Y060030.Text = "有"
                    有無Y060030.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060030.Text = "無"
                    有無Y060030.ForeColor = Drawing.Color.Red
                End If
                '-----資格  データ04
                I = 86
                ' 有無Y060040 shows FLG86.
                If g有無f1(I) = 1 Then
                    有無Y060040.Text = "有"
                    有無Y060040.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060040.Text = "無"
                    有無Y060040.ForeColor = Drawing.Color.Red
                End If
                '-----資格  データ05
                I = 67
                ' 有無Y060050 shows FLG67.
                If g有無f1(I) = 1 Then
                    有無Y060050.Text = "有"
                    有無Y060050.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060050.Text = "無"
                    有無Y060050.ForeColor = Drawing.Color.Red
                End If
                '-----資格  データ06
                I = 77
                ' 有無Y060060 shows FLG77.
                If g有無f1(I) = 1 Then
                    有無Y060060.Text = "有"
                    有無Y060060.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060060.Text = "無"
                    有無Y060060.ForeColor = Drawing.Color.Red
                End If
                '-----資格  データB0
                I = 41
                ' 有無Y0600B0 shows FLG41.
                If g有無f1(I) = 1 Then
                    有無Y0600B0.Text = "有"
                    有無Y0600B0.ForeColor = Drawing.Color.Blue
                Else
                    有無Y0600B0.Text = "無"
                    有無Y0600B0.ForeColor = Drawing.Color.Red
                End If
                '----------------------------------------------
                '-----資格  データ11     5.10追加
                I = 25
                ' 有無Y060110 shows FLG25. The labels that follow switch between all three arrays,
                ' so check the array name as well as the index.
                If g有無f1(I) = 1 Then
                    有無Y060110.Text = "有"
                    有無Y060110.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060110.Text = "無"
                    有無Y060110.ForeColor = Drawing.Color.Red
                End If

                I = 16
                ' 有無Y060110Z shows FLG216 through g有無f2 slot 16.
                If g有無f2(I) = 1 Then
                    有無Y060110Z.Text = "有"
                    有無Y060110Z.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060110Z.Text = "無"
                    有無Y060110Z.ForeColor = Drawing.Color.Red
                End If

                I = 45
                ' 有無Y060111 shows FLG245 through g有無f2 slot 45.
                If g有無f2(I) = 1 Then
                    有無Y060111.Text = "有"
                    有無Y060111.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060111.Text = "無"
                    有無Y060111.ForeColor = Drawing.Color.Red
                End If

                I = 46
                ' 有無Y060111Z shows FLG246.
                If g有無f2(I) = 1 Then
                    有無Y060111Z.Text = "有"
                    有無Y060111Z.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060111Z.Text = "無"
                    有無Y060111Z.ForeColor = Drawing.Color.Red
                End If

                I = 63
                ' 有無Y060112 shows FLG263 through g有無f2 slot 63.
                If g有無f2(I) = 1 Then
                    有無Y060112.Text = "有"
                    有無Y060112.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060112.Text = "無"
                    有無Y060112.ForeColor = Drawing.Color.Red
                End If
                I = 64
                ' 有無Y060112Z shows FLG264.
                If g有無f2(I) = 1 Then
                    有無Y060112Z.Text = "有"
                    有無Y060112Z.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060112Z.Text = "無"
                    有無Y060112Z.ForeColor = Drawing.Color.Red
                End If

                I = 54
                ' 有無Y060113 shows FLG354 through g有無f3 slot 54.
                If g有無f3(I) = 1 Then
                    有無Y060113.Text = "有"
                    有無Y060113.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060113.Text = "無"
                    有無Y060113.ForeColor = Drawing.Color.Red
                End If
                I = 55
                ' 有無Y060113Z shows FLG355.
                If g有無f3(I) = 1 Then
                    有無Y060113Z.Text = "有"
                    有無Y060113Z.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060113Z.Text = "無"
                    有無Y060113Z.ForeColor = Drawing.Color.Red
                End If
                I = 73
                ' 有無Y060114 shows FLG373 through g有無f3 slot 73.
                If g有無f3(I) = 1 Then
                    有無Y060114.Text = "有"
                    有無Y060114.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060114.Text = "無"
                    有無Y060114.ForeColor = Drawing.Color.Red
                End If
                I = 74
                ' 有無Y060114Z shows FLG374.
                If g有無f3(I) = 1 Then
                    有無Y060114Z.Text = "有"
                    有無Y060114Z.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060114Z.Text = "無"
                    有無Y060114Z.ForeColor = Drawing.Color.Red
                End If
                '----------------------------------------------

                '-----資格  データ12   5.10追加
                I = 78
                ' 有無Y060120 shows FLG78 through g有無f1 slot 78.
                If g有無f1(I) = 1 Then
                    有無Y060120.Text = "有"
                    有無Y060120.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060120.Text = "無"
                    有無Y060120.ForeColor = Drawing.Color.Red
                End If

                I = 47
                ' 有無Y060121 shows FLG247 through g有無f2 slot 47.
                If g有無f2(I) = 1 Then
                    有無Y060121.Text = "有"
                    有無Y060121.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060121.Text = "無"
                    有無Y060121.ForeColor = Drawing.Color.Red
                End If
                I = 65
                ' 有無Y060122 shows FLG265 through g有無f2 slot 65.
                If g有無f2(I) = 1 Then
                    有無Y060122.Text = "有"
                    有無Y060122.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060122.Text = "無"
                    有無Y060122.ForeColor = Drawing.Color.Red
                End If
                I = 56
                ' 有無Y060123 shows FLG356 through g有無f3 slot 56.
                If g有無f3(I) = 1 Then
                    有無Y060123.Text = "有"
                    有無Y060123.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060123.Text = "無"
                    有無Y060123.ForeColor = Drawing.Color.Red
                End If
                I = 75
                ' 有無Y060124 shows FLG375 through g有無f3 slot 75.
                If g有無f3(I) = 1 Then
                    有無Y060124.Text = "有"
                    有無Y060124.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060124.Text = "無"
                    有無Y060124.ForeColor = Drawing.Color.Red
                End If
                '----------------------------------------------

                '-----資格  データ21
                I = 26
                ' 有無Y060210 shows FLG26.
                If g有無f1(I) = 1 Then
                    有無Y060210.Text = "有"
                    有無Y060210.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060210.Text = "無"
                    有無Y060210.ForeColor = Drawing.Color.Red
                End If

                I = 17
                ' 有無Y060210Z shows FLG217 through g有無f2 slot 17.
                If g有無f2(I) = 1 Then
                    有無Y060210Z.Text = "有"
                    有無Y060210Z.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060210Z.Text = "無"
                    有無Y060210Z.ForeColor = Drawing.Color.Red
                End If
                '-----資格  データ22
                I = 79
                ' 有無Y060220 shows FLG79.
                If g有無f1(I) = 1 Then
                    有無Y060220.Text = "有"
                    有無Y060220.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060220.Text = "無"
                    有無Y060220.ForeColor = Drawing.Color.Red
                End If
                '-----資格  データ31
                I = 27
                ' 有無Y060310 shows FLG27.
                If g有無f1(I) = 1 Then
                    有無Y060310.Text = "有"
                    有無Y060310.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060310.Text = "無"
                    有無Y060310.ForeColor = Drawing.Color.Red
                End If

                I = 18
                ' 有無Y060310Z shows FLG218 through g有無f2 slot 18.
                If g有無f2(I) = 1 Then
                    有無Y060310Z.Text = "有"
                    有無Y060310Z.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060310Z.Text = "無"
                    有無Y060310Z.ForeColor = Drawing.Color.Red
                End If
                '-----資格  データ32
                I = 80
                ' 有無Y060320 shows FLG80.
                If g有無f1(I) = 1 Then
                    有無Y060320.Text = "有"
                    有無Y060320.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060320.Text = "無"
                    有無Y060320.ForeColor = Drawing.Color.Red
                End If
                '-----資格  データ4
                I = 62
                ' 有無Y060400 shows FLG62.
                If g有無f1(I) = 1 Then
                    有無Y060400.Text = "有"
                    有無Y060400.ForeColor = Drawing.Color.Blue
                Else
                    有無Y060400.Text = "無"
                    有無Y060400.ForeColor = Drawing.Color.Red
                End If
                '----------------  0430  ----- 0609
                I = 28
                ' 有無Y090010 shows FLG28 through g有無f1 slot 28.
                If g有無f1(I) = 1 Then
                    有無Y090010.Text = "有"
                    有無Y090010.ForeColor = Drawing.Color.Blue
                Else
                    有無Y090010.Text = "無"
                    有無Y090010.ForeColor = Drawing.Color.Red
                End If

                I = 81
                ' 有無Y090020 shows FLG81.
                If g有無f1(I) = 1 Then
                    有無Y090020.Text = "有"
                    有無Y090020.ForeColor = Drawing.Color.Blue
                Else
                    有無Y090020.Text = "無"
                    有無Y090020.ForeColor = Drawing.Color.Red
                End If

                I = 87
                ' 有無Y090030 shows FLG87.
                If g有無f1(I) = 1 Then
                    有無Y090030.Text = "有"
                    有無Y090030.ForeColor = Drawing.Color.Blue
                Else
                    有無Y090030.Text = "無"
                    有無Y090030.ForeColor = Drawing.Color.Red
                End If
                I = 88
                ' 有無Y090040 shows FLG88, the highest g有無f1 slot any label reads.
                If g有無f1(I) = 1 Then
                    有無Y090040.Text = "有"
                    有無Y090040.ForeColor = Drawing.Color.Blue
                Else
                    有無Y090040.Text = "無"
                    有無Y090040.ForeColor = Drawing.Color.Red
                End If
                I = 68
                ' 有無Y090050 shows FLG68.
                If g有無f1(I) = 1 Then
                    有無Y090050.Text = "有"
                    有無Y090050.ForeColor = Drawing.Color.Blue
                Else
                    有無Y090050.Text = "無"
                    有無Y090050.ForeColor = Drawing.Color.Red
                End If
                I = 82
                ' 有無Y090060 shows FLG82.
                If g有無f1(I) = 1 Then
                    有無Y090060.Text = "有"
                    有無Y090060.ForeColor = Drawing.Color.Blue
                Else
                    有無Y090060.Text = "無"
                    有無Y090060.ForeColor = Drawing.Color.Red
                End If

                '-------------------------------------------------
                '----------------  0507  ------------------------
                '------    印刷対象

                I = 29
                ' 有無Y090110 shows FLG29 through g有無f1 slot 29.
                If g有無f1(I) = 1 Then
                    有無Y090110.Text = "有"
                    有無Y090110.ForeColor = Drawing.Color.Blue
                Else
                    有無Y090110.Text = "無"
                    有無Y090110.ForeColor = Drawing.Color.Red
                End If

                I = 48
                ' 有無Y090111 shows FLG248 through g有無f2 slot 48.
                If g有無f2(I) = 1 Then
                    有無Y090111.Text = "有"
                    有無Y090111.ForeColor = Drawing.Color.Blue
                Else
                    有無Y090111.Text = "無"
                    有無Y090111.ForeColor = Drawing.Color.Red
                End If
                I = 57
                ' 有無Y090112 shows FLG357 through g有無f3 slot 57.
                If g有無f3(I) = 1 Then
                    有無Y090112.Text = "有"
                    有無Y090112.ForeColor = Drawing.Color.Blue
                Else
                    有無Y090112.Text = "無"
                    有無Y090112.ForeColor = Drawing.Color.Red
                End If

                I = 83
                ' 有無Y090120 shows FLG83.
                If g有無f1(I) = 1 Then
                    有無Y090120.Text = "有"
                    有無Y090120.ForeColor = Drawing.Color.Blue
                Else
                    有無Y090120.Text = "無"
                    有無Y090120.ForeColor = Drawing.Color.Red
                End If
                I = 49
                ' 有無Y090121 shows FLG249 through g有無f2 slot 49.
                If g有無f2(I) = 1 Then
                    有無Y090121.Text = "有"
                    有無Y090121.ForeColor = Drawing.Color.Blue
                Else
                    有無Y090121.Text = "無"
                    有無Y090121.ForeColor = Drawing.Color.Red
                End If
                I = 58
                ' 有無Y090122 shows FLG358 through g有無f3 slot 58.
                If g有無f3(I) = 1 Then
                    有無Y090122.Text = "有"
                    有無Y090122.ForeColor = Drawing.Color.Blue
                Else
                    有無Y090122.Text = "無"
                    有無Y090122.ForeColor = Drawing.Color.Red
                End If
                '-------------------------------------------------

                I = 30
                ' 有無Y090210 shows FLG30.
                If g有無f1(I) = 1 Then
                    有無Y090210.Text = "有"
                    有無Y090210.ForeColor = Drawing.Color.Blue
                Else
                    有無Y090210.Text = "無"
                    有無Y090210.ForeColor = Drawing.Color.Red
                End If

                I = 84
                ' 有無Y090220 shows FLG84.
                If g有無f1(I) = 1 Then
                    有無Y090220.Text = "有"
                    有無Y090220.ForeColor = Drawing.Color.Blue
                Else
                    有無Y090220.Text = "無"
                    有無Y090220.ForeColor = Drawing.Color.Red
                End If
                '-------------------------------------------------

                '-----督促納付書発行
                I = 31
                ' 有無Y10 shows FLG31.
                If g有無f1(I) = 1 Then
                    有無Y10.Text = "有"
                    有無Y10.ForeColor = Drawing.Color.Blue
                Else
                    有無Y10.Text = "無"
                    有無Y10.ForeColor = Drawing.Color.Red
                End If
                I = 32
                ' 有無Y1101 shows FLG32.
                If g有無f1(I) = 1 Then
                    有無Y1101.Text = "有"
                    有無Y1101.ForeColor = Drawing.Color.Blue
                Else
                    有無Y1101.Text = "無"
                    有無Y1101.ForeColor = Drawing.Color.Red
                End If
                I = 59
                ' 有無Y1102 shows FLG359 through g有無f3 slot 59.
                If g有無f3(I) = 1 Then
                    有無Y1102.Text = "有"
                    有無Y1102.ForeColor = Drawing.Color.Blue
                Else
                    有無Y1102.Text = "無"
                    有無Y1102.ForeColor = Drawing.Color.Red
                End If
                '-----収納状況応答
                I = 33
                ' 有無Y21 shows FLG33.
                If g有無f1(I) = 1 Then
                    有無Y21.Text = "有"
                    有無Y21.ForeColor = Drawing.Color.Blue
                Else
                    有無Y21.Text = "無"
                    有無Y21.ForeColor = Drawing.Color.Red
                End If
                '-----互助収納状況応答
                I = 35
                ' 有無Y0100 shows FLG35.
                If g有無f1(I) = 1 Then
                    有無Y0100.Text = "有"
                    有無Y0100.ForeColor = Drawing.Color.Blue
                Else
                    有無Y0100.Text = "無"
                    有無Y0100.ForeColor = Drawing.Color.Red
                End If
                '-----互助納状況応答
                I = 36
                ' 有無Y0102 shows FLG36.
                If g有無f1(I) = 1 Then
                    有無Y0102.Text = "有"
                    有無Y0102.ForeColor = Drawing.Color.Blue
                Else
                    有無Y0102.Text = "無"
                    有無Y0102.ForeColor = Drawing.Color.Red
                End If
                '-----総括票発行
                I = 37
                ' 有無K0404 shows FLG37.
                If g有無f1(I) = 1 Then
                    有無K0404.Text = "有"
                    有無K0404.ForeColor = Drawing.Color.Blue
                Else
                    有無K0404.Text = "無"
                    有無K0404.ForeColor = Drawing.Color.Red
                End If
                '-----総括表発行B
                I = 38
                ' 有無K0404B shows FLG38.
                If g有無f1(I) = 1 Then
                    有無K0404B.Text = "有"
                    有無K0404B.ForeColor = Drawing.Color.Blue
                Else
                    有無K0404B.Text = "無"
                    有無K0404B.ForeColor = Drawing.Color.Red
                End If
                '-----保険者一覧表発行
                I = 39
                ' 有無K0405 shows FLG39.
                If g有無f1(I) = 1 Then
                    有無K0405.Text = "有"
                    有無K0405.ForeColor = Drawing.Color.Blue
                Else
                    有無K0405.Text = "無"
                    有無K0405.ForeColor = Drawing.Color.Red
                End If
                '-----保険者一覧表印字
                I = 40
                ' 有無K0405B shows FLG40, the last label set from the row.
                If g有無f1(I) = 1 Then
                    有無K0405B.Text = "有"
                    有無K0405B.ForeColor = Drawing.Color.Blue
                Else
                    有無K0405B.Text = "無"
                    有無K0405B.ForeColor = Drawing.Color.Red
                End If


            Else
                有無Y03.Text = ""
                有無Y03.ForeColor = Drawing.Color.Red
                有無Y04.Text = ""
                有無Y04.ForeColor = Drawing.Color.Red
                有無NB.Text = ""
                有無NB.ForeColor = Drawing.Color.Red
                有無NC1.Text = ""
                有無NC1.ForeColor = Drawing.Color.Red
                有無NC2.Text = ""
                有無NC2.ForeColor = Drawing.Color.Red
                有無NC3.Text = ""
                有無NC3.ForeColor = Drawing.Color.Red '2022.05.27　モード追加
                有無NCB.Text = ""
                有無NCB.ForeColor = Drawing.Color.Red
                有無NG.Text = ""
                有無NG.ForeColor = Drawing.Color.Red
                有無Y0500.Text = ""
                有無Y0500.ForeColor = Drawing.Color.Red
                有無Y0500H.Text = ""
                有無Y0500H.ForeColor = Drawing.Color.Red
                有無Y0501.Text = ""
                有無Y0501.ForeColor = Drawing.Color.Red
                有無Y0501H.Text = ""
                有無Y0501H.ForeColor = Drawing.Color.Red
                有無Y0502.Text = ""
                有無Y0502.ForeColor = Drawing.Color.Red
                有無Y0502H.Text = ""
                有無Y0502H.ForeColor = Drawing.Color.Red
                有無Y070110F.Text = ""
                有無Y070110F.ForeColor = Drawing.Color.Red
                有無Y070110FZ.Text = ""
                有無Y070110FZ.ForeColor = Drawing.Color.Red
                有無Y070110.Text = ""
                有無Y070110.ForeColor = Drawing.Color.Red
                有無Y07011K.Text = ""
                有無Y07011K.ForeColor = Drawing.Color.Red
                有無Y070130F.Text = ""
                有無Y070130F.ForeColor = Drawing.Color.Red
                有無Y070130.Text = ""
                有無Y070130.ForeColor = Drawing.Color.Red
                有無Y070150F.Text = ""
                有無Y070150F.ForeColor = Drawing.Color.Red
                有無Y070150.Text = ""
                有無Y070150.ForeColor = Drawing.Color.Red
                有無Y070160F.Text = ""
                有無Y070160F.ForeColor = Drawing.Color.Red
                有無Y070160.Text = ""
                有無Y070160.ForeColor = Drawing.Color.Red
                有無Y070210F.Text = ""
                有無Y070210F.ForeColor = Drawing.Color.Red
                有無Y070210FZ.Text = ""
                有無Y070210FZ.ForeColor = Drawing.Color.Red
                有無Y070210.Text = ""
                有無Y070210.ForeColor = Drawing.Color.Red
                有無Y07021K.Text = ""
                有無Y07021K.ForeColor = Drawing.Color.Red
                有無Y070220F.Text = ""
                有無Y070220F.ForeColor = Drawing.Color.Red
                有無Y070220.Text = ""
                有無Y070220.ForeColor = Drawing.Color.Red
                有無Y07022K.Text = ""
                有無Y07022K.ForeColor = Drawing.Color.Red
                有無Y070230F.Text = ""
                有無Y070230F.ForeColor = Drawing.Color.Red
                有無Y070230.Text = ""
                有無Y070230.ForeColor = Drawing.Color.Red
                有無Y070240F.Text = ""
                有無Y070240F.ForeColor = Drawing.Color.Red
                有無Y070240.Text = ""
                有無Y070240.ForeColor = Drawing.Color.Red
                有無Y070250F.Text = ""
                有無Y070250F.ForeColor = Drawing.Color.Red
                有無Y070250.Text = ""
                有無Y070250.ForeColor = Drawing.Color.Red
                有無Y070260F.Text = ""
                有無Y070260F.ForeColor = Drawing.Color.Red
                有無Y070260.Text = ""
                有無Y070260.ForeColor = Drawing.Color.Red
                有無Y070310F.Text = ""
                有無Y070310F.ForeColor = Drawing.Color.Red
                有無Y070310.Text = ""
                有無Y070310.ForeColor = Drawing.Color.Red
                有無Y07031K.Text = ""
                有無Y07031K.ForeColor = Drawing.Color.Red
                有無Y070320F.Text = ""
                有無Y070320F.ForeColor = Drawing.Color.Red
                有無Y070320.Text = ""
                有無Y070320.ForeColor = Drawing.Color.Red
                有無Y07032K.Text = ""
                有無Y07032K.ForeColor = Drawing.Color.Red
                有無Y070330F.Text = ""
                有無Y070330F.ForeColor = Drawing.Color.Red
                有無Y070330.Text = ""
                有無Y070330.ForeColor = Drawing.Color.Red
                有無Y070340F.Text = ""
                有無Y070340F.ForeColor = Drawing.Color.Red
                有無Y070340.Text = ""
                有無Y070340.ForeColor = Drawing.Color.Red
                有無Y070350F.Text = ""
                有無Y070350F.ForeColor = Drawing.Color.Red
                有無Y070350.Text = ""
                有無Y070350.ForeColor = Drawing.Color.Red
                有無Y070360F.Text = ""
                有無Y070360F.ForeColor = Drawing.Color.Red
                有無Y070360.Text = ""
                有無Y070360.ForeColor = Drawing.Color.Red
                有無Y070410F.Text = ""
                有無Y070410F.ForeColor = Drawing.Color.Red
                有無Y070410.Text = ""
                有無Y070410.ForeColor = Drawing.Color.Red
                有無Y07041K.Text = ""
                有無Y07041K.ForeColor = Drawing.Color.Red
                有無Y070430F.Text = ""
                有無Y070430F.ForeColor = Drawing.Color.Red
                有無Y070430.Text = ""
                有無Y070430.ForeColor = Drawing.Color.Red
                有無Y070450F.Text = ""
                有無Y070450F.ForeColor = Drawing.Color.Red
                有無Y070450.Text = ""
                有無Y070450.ForeColor = Drawing.Color.Red
                有無Y070460F.Text = ""
                有無Y070460F.ForeColor = Drawing.Color.Red
                有無Y070460.Text = ""
                有無Y070460.ForeColor = Drawing.Color.Red
                有無Y080100F.Text = ""
                有無Y080100F.ForeColor = Drawing.Color.Red
                有無Y080100.Text = ""
                有無Y080100.ForeColor = Drawing.Color.Red
                有無Y080210F.Text = ""
                有無Y080210F.ForeColor = Drawing.Color.Red
                有無Y080210FZ.Text = ""
                有無Y080210FZ.ForeColor = Drawing.Color.Red
                有無Y080210.Text = ""
                有無Y080210.ForeColor = Drawing.Color.Red
                有無Y080220F.Text = ""
                有無Y080220F.ForeColor = Drawing.Color.Red
                有無Y080220.Text = ""
                有無Y080220.ForeColor = Drawing.Color.Red
                有無Y080310F.Text = ""
                有無Y080310F.ForeColor = Drawing.Color.Red
                有無Y080310.Text = ""
                有無Y080310.ForeColor = Drawing.Color.Red
                有無Y080320F.Text = ""
                有無Y080320F.ForeColor = Drawing.Color.Red
                有無Y080320.Text = ""
                有無Y080320.ForeColor = Drawing.Color.Red
                有無Y080400F.Text = ""
                有無Y080400F.ForeColor = Drawing.Color.Red
                有無Y080400.Text = ""
                有無Y080400.ForeColor = Drawing.Color.Red
                有無Y060010.Text = ""
                有無Y060010.ForeColor = Drawing.Color.Red
                有無Y060010Z.Text = ""
                有無Y060010Z.ForeColor = Drawing.Color.Red
                有無Y060020.Text = ""
                有無Y060020.ForeColor = Drawing.Color.Red
                有無Y060030.Text = ""
                有無Y060030.ForeColor = Drawing.Color.Red
                有無Y060040.Text = ""
                有無Y060040.ForeColor = Drawing.Color.Red
                有無Y060050.Text = ""
                有無Y060050.ForeColor = Drawing.Color.Red
                有無Y060060.Text = ""
                有無Y060060.ForeColor = Drawing.Color.Red
                有無Y0600B0.Text = ""
                有無Y0600B0.ForeColor = Drawing.Color.Red
                有無Y060110.Text = ""
                有無Y060110.ForeColor = Drawing.Color.Red
                有無Y060110Z.Text = ""
                有無Y060110Z.ForeColor = Drawing.Color.Red
                有無Y060111.Text = ""
                有無Y060111.ForeColor = Drawing.Color.Red
                有無Y060111Z.Text = ""
                有無Y060111Z.ForeColor = Drawing.Color.Red
                有無Y060112.Text = ""
                有無Y060112.ForeColor = Drawing.Color.Red
                有無Y060112Z.Text = ""
                有無Y060112Z.ForeColor = Drawing.Color.Red
                有無Y060113.Text = ""
                有無Y060113.ForeColor = Drawing.Color.Red
                有無Y060113Z.Text = ""
                有無Y060113Z.ForeColor = Drawing.Color.Red
                有無Y060114.Text = ""
                有無Y060114.ForeColor = Drawing.Color.Red
                有無Y060114Z.Text = ""
                有無Y060114Z.ForeColor = Drawing.Color.Red
                有無Y060120.Text = ""
                有無Y060120.ForeColor = Drawing.Color.Red
                有無Y060121.Text = ""
                有無Y060121.ForeColor = Drawing.Color.Red
                有無Y060122.Text = ""
                有無Y060122.ForeColor = Drawing.Color.Red
                有無Y060123.Text = ""
                有無Y060123.ForeColor = Drawing.Color.Red
                有無Y060124.Text = ""
                有無Y060124.ForeColor = Drawing.Color.Red
                有無Y060210.Text = ""
                有無Y060210.ForeColor = Drawing.Color.Red
                有無Y060210Z.Text = ""
                有無Y060210Z.ForeColor = Drawing.Color.Red
                有無Y060220.Text = ""
                有無Y060220.ForeColor = Drawing.Color.Red
                有無Y060310.Text = ""
                有無Y060310.ForeColor = Drawing.Color.Red
                有無Y060310Z.Text = ""
                有無Y060310Z.ForeColor = Drawing.Color.Red
                有無Y060320.Text = ""
                有無Y060320.ForeColor = Drawing.Color.Red
                有無Y060400.Text = ""
                有無Y060400.ForeColor = Drawing.Color.Red
                有無Y090010.Text = ""
                有無Y090010.ForeColor = Drawing.Color.Red
                有無Y090020.Text = ""
                有無Y090020.ForeColor = Drawing.Color.Red
                有無Y090030.Text = ""
                有無Y090030.ForeColor = Drawing.Color.Red
                有無Y090040.Text = ""
                有無Y090040.ForeColor = Drawing.Color.Red
                有無Y090050.Text = ""
                有無Y090050.ForeColor = Drawing.Color.Red
                有無Y090060.Text = ""
                有無Y090060.ForeColor = Drawing.Color.Red
                有無Y090110.Text = ""
                有無Y090110.ForeColor = Drawing.Color.Red
                有無Y090111.Text = ""
                有無Y090111.ForeColor = Drawing.Color.Red
                有無Y090112.Text = ""
                有無Y090112.ForeColor = Drawing.Color.Red
                有無Y090120.Text = ""
                有無Y090120.ForeColor = Drawing.Color.Red
                有無Y090121.Text = ""
                有無Y090121.ForeColor = Drawing.Color.Red
                有無Y090122.Text = ""
                有無Y090122.ForeColor = Drawing.Color.Red
                有無Y090210.Text = ""
                有無Y090210.ForeColor = Drawing.Color.Red
                有無Y090220.Text = ""
                有無Y090220.ForeColor = Drawing.Color.Red
                有無Y10.Text = ""
                有無Y10.ForeColor = Drawing.Color.Red
                有無Y1101.Text = ""
                有無Y1101.ForeColor = Drawing.Color.Red
                有無Y1102.Text = ""
                有無Y1102.ForeColor = Drawing.Color.Red
                有無Y21.Text = ""
                有無Y21.ForeColor = Drawing.Color.Red
                有無Y0100.Text = ""
                有無Y0100.ForeColor = Drawing.Color.Red
                有無Y0102.Text = ""
                有無Y0102.ForeColor = Drawing.Color.Red
                有無K0404.Text = ""
                有無K0404.ForeColor = Drawing.Color.Red
                有無K0404B.Text = ""
                有無K0404B.ForeColor = Drawing.Color.Red
                有無K0405.Text = ""
                有無K0405.ForeColor = Drawing.Color.Red
                有無K0405B.Text = ""
                有無K0405B.ForeColor = Drawing.Color.Red
            End If

            'データベース切断
            lcmDb.Disconnect()

            'レコードセットのクローズ
            dr.Dispose()

        Catch ex As Exception
            ' Any exception from Connect, ExecuteSql2, a column lookup or a label update ends here
            ' with the fixed title 有無Set and the exception's message. On this path the Disconnect
            ' and reader Dispose calls at the end of the Try are skipped, and only the Finally
            ' block's Dispose of lcmDb still runs.
            Call JMsgBox("有無Set", ex.Message)

        Finally
            'データベース開放
            lcmDb.Dispose()
        End Try

    End Sub


End Class
