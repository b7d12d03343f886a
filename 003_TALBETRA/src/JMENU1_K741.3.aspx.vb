' Loads the record flags for the year, prefecture and insurer held in the page's g-fields and
' shows them as 有/無 labels. It first calls jan.JAN更新 and stops with a message if that returns
' False. Otherwise it clears the shared arrays g有無f1, g有無f2 and g有無f3, reads one row of 実績有無表
' through an OdbcDbIf connection, and copies its FLG columns into indexes 1–99 of the three
' arrays. Selected entries of g有無f2 and g有無f3 then set 20 labels, in pairs with and without a
' trailing F. If no row matches, all 20 labels are blanked, and any exception is reported with
' JMsgBox.
Imports System.Data.Odbc

Partial Public Class JMENU1_K741
    Inherits System.Web.UI.Page

#Region " 表示画面項目設定処理 "
    ''' <summary>
    ''' Takes no parameters and returns nothing. Its whole input comes from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and Mn.複保F. Its output goes into the g有無 arrays and the label controls on this
    ''' page.
    ''' </summary>
    Private Sub Prs_有無Set()
        ' Stays Nothing until ExecuteSql2 returns a reader. It is used only inside the Try block,
        ' after that call succeeds.
        Dim dtrData As OdbcDataReader = Nothing
        ' Holds the SELECT text that is built up piece by piece below and handed to ExecuteSql2 as
        ' a single string.
        Dim wSql As String = ""
        '====================================================================
        'JANテーブル更新処理
        'ORCL : 1=処理済指定
        '       2=処理済解除
        'FNC  : 800番台 := 窓口入力


        Dim odc As New OdbcDbIf
        ' The JAN update runs before any of the reading below, with 1 and 887 in the two positions
        ' the comment above describes. If it returns False, the method leaves at once. In that
        ' case the g有無 arrays and every label keep whatever values they held before this call.
        If Not jan.JAN更新(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887) Then
            ' The first argument is the message title and the second is the text shown to the
            ' user.
            JMsgBox("実績有無ファイル", "更新に失敗しました。")
            Exit Sub
        End If
        '====================================================================
        wSql = "Select"
        ' Selects every column, because the reads below pick out 297 FLG columns by name from the
        ' returned row.
        wSql &= " *"
        wSql &= " From 実績有無表"
        ' NENDO is compared as a quoted string literal, so gﾈﾝﾄﾞ is inserted between single quotes
        ' exactly as it is.
        wSql &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        ' TCD and HCD are concatenated without quotes. Their values must therefore render as plain
        ' numbers for the statement to parse. For example, 13 and 131 give "And TCD =13 And HCD
        ' =131".
        wSql &= "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        wSql &= "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' The finished text reads as one line: Select * From 実績有無表 Where NENDO ='…' And TCD =… And
        ' HCD =…; followed by the trailing semicolon.
        wSql &= ";"
        ' Loop counter for resetting all three flag arrays, including index 0, which no column
        ' ever fills.
        Dim idx As Integer
        ' Every array is zeroed before the query runs, so nothing left from an earlier call
        ' survives into this one. If no row is found, all flags stay 0. If an exception stops the
        ' copying partway, the entries not yet reached also stay 0.
        For idx = 0 To 99
            ' Covers indexes 0 through 99. The copy below fills only 1 through 99, so index 0 is
            ' always left at 0 after this method.
            g有無f1(idx) = 0
            g有無f2(idx) = 0
            g有無f3(idx) = 0
        Next
        ' The Try covers connecting, querying, copying and every label update. Any failure in
        ' these steps goes to the single Catch, and Finally disposes odc on every way out.
        Try
            ' Opens the connection through OdbcDbIf with the arguments shown. Nothing is read
            ' before this succeeds; a failure here goes straight to the Catch.
            odc.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Runs the SELECT and keeps the returned OdbcDataReader. The rest of the method
            ' depends on whether this reader has any rows.
            dtrData = odc.ExecuteSql2(wSql, -1)
            ' With a matching row, the flags are copied and the labels show 有 or 無. With no row,
            ' the Else branch sets all 20 labels to empty text in red, and the arrays stay all
            ' zero from the reset above.
            If dtrData.HasRows Then
                ' Only one Read is made, so only the first row is used. Any further rows matching
                ' the same NENDO, TCD and HCD are ignored.
                dtrData.Read()
                ' Each column is read by name as an Object and stored in the array element, so any
                ' conversion to the element type happens here, one column at a time. If one
                ' conversion fails, control jumps to the Catch, and the elements after it keep the
                ' 0 from the reset. Index n of g有無f1 takes column FLG plus n as two digits, so
                ' index 7 takes FLG07.
                g有無f1(1) = dtrData("FLG01")
                g有無f1(2) = dtrData("FLG02")
                g有無f1(3) = dtrData("FLG03")
                g有無f1(4) = dtrData("FLG04")
                g有無f1(5) = dtrData("FLG05")
                g有無f1(6) = dtrData("FLG06")
                g有無f1(7) = dtrData("FLG07")
                g有無f1(8) = dtrData("FLG08")
                g有無f1(9) = dtrData("FLG09")
                g有無f1(10) = dtrData("FLG10")
                g有無f1(11) = dtrData("FLG11")
                g有無f1(12) = dtrData("FLG12")
                g有無f1(13) = dtrData("FLG13")
                g有無f1(14) = dtrData("FLG14")
                g有無f1(15) = dtrData("FLG15")
                g有無f1(16) = dtrData("FLG16")
                g有無f1(17) = dtrData("FLG17")
                g有無f1(18) = dtrData("FLG18")
                g有無f1(19) = dtrData("FLG19")
                g有無f1(20) = dtrData("FLG20")
                g有無f1(21) = dtrData("FLG21")
                g有無f1(22) = dtrData("FLG22")
                g有無f1(23) = dtrData("FLG23")
                g有無f1(24) = dtrData("FLG24")
                g有無f1(25) = dtrData("FLG25")
                g有無f1(26) = dtrData("FLG26")
                g有無f1(27) = dtrData("FLG27")
                g有無f1(28) = dtrData("FLG28")
                g有無f1(29) = dtrData("FLG29")
                g有無f1(30) = dtrData("FLG30")
                g有無f1(31) = dtrData("FLG31")
                g有無f1(32) = dtrData("FLG32")
                g有無f1(33) = dtrData("FLG33")
                g有無f1(34) = dtrData("FLG34")
                g有無f1(35) = dtrData("FLG35")
                g有無f1(36) = dtrData("FLG36")
                g有無f1(37) = dtrData("FLG37")
                g有無f1(38) = dtrData("FLG38")
                g有無f1(39) = dtrData("FLG39")
                g有無f1(40) = dtrData("FLG40")
                g有無f1(41) = dtrData("FLG41")
                g有無f1(42) = dtrData("FLG42")
                g有無f1(43) = dtrData("FLG43")
                g有無f1(44) = dtrData("FLG44")
                g有無f1(45) = dtrData("FLG45")
                g有無f1(46) = dtrData("FLG46")
                g有無f1(47) = dtrData("FLG47")
                g有無f1(48) = dtrData("FLG48")
                g有無f1(49) = dtrData("FLG49")
                g有無f1(50) = dtrData("FLG50")
                g有無f1(51) = dtrData("FLG51")
                g有無f1(52) = dtrData("FLG52")
                g有無f1(53) = dtrData("FLG53")
                g有無f1(54) = dtrData("FLG54")
                g有無f1(55) = dtrData("FLG55")
                g有無f1(56) = dtrData("FLG56")
                g有無f1(57) = dtrData("FLG57")
                g有無f1(58) = dtrData("FLG58")
                g有無f1(59) = dtrData("FLG59")
                g有無f1(60) = dtrData("FLG60")
                g有無f1(61) = dtrData("FLG61")
                g有無f1(62) = dtrData("FLG62")
                g有無f1(63) = dtrData("FLG63")
                g有無f1(64) = dtrData("FLG64")
                g有無f1(65) = dtrData("FLG65")
                g有無f1(66) = dtrData("FLG66")
                g有無f1(67) = dtrData("FLG67")
                g有無f1(68) = dtrData("FLG68")
                g有無f1(69) = dtrData("FLG69")
                g有無f1(70) = dtrData("FLG70")
                g有無f1(71) = dtrData("FLG71")
                g有無f1(72) = dtrData("FLG72")
                g有無f1(73) = dtrData("FLG73")
                g有無f1(74) = dtrData("FLG74")
                g有無f1(75) = dtrData("FLG75")
                g有無f1(76) = dtrData("FLG76")
                g有無f1(77) = dtrData("FLG77")
                g有無f1(78) = dtrData("FLG78")
                g有無f1(79) = dtrData("FLG79")
                g有無f1(80) = dtrData("FLG80")
                g有無f1(81) = dtrData("FLG81")
                g有無f1(82) = dtrData("FLG82")
                g有無f1(83) = dtrData("FLG83")
                g有無f1(84) = dtrData("FLG84")
                g有無f1(85) = dtrData("FLG85")
                g有無f1(86) = dtrData("FLG86")
                g有無f1(87) = dtrData("FLG87")
                g有無f1(88) = dtrData("FLG88")
                g有無f1(89) = dtrData("FLG89")
                g有無f1(90) = dtrData("FLG90")
                g有無f1(91) = dtrData("FLG91")
                g有無f1(92) = dtrData("FLG92")
                g有無f1(93) = dtrData("FLG93")
                g有無f1(94) = dtrData("FLG94")
                g有無f1(95) = dtrData("FLG95")
                g有無f1(96) = dtrData("FLG96")
                g有無f1(97) = dtrData("FLG97")
                g有無f1(98) = dtrData("FLG98")
                g有無f1(99) = dtrData("FLG99")
                ' g有無f2 uses the same numbering with the prefix FLG2, so index 7 takes FLG207 and
                ' index 41 takes FLG241.
                g有無f2(1) = dtrData("FLG201")
                g有無f2(2) = dtrData("FLG202")
                g有無f2(3) = dtrData("FLG203")
                g有無f2(4) = dtrData("FLG204")
                g有無f2(5) = dtrData("FLG205")
                g有無f2(6) = dtrData("FLG206")
                g有無f2(7) = dtrData("FLG207")
                g有無f2(8) = dtrData("FLG208")
                g有無f2(9) = dtrData("FLG209")
                g有無f2(10) = dtrData("FLG210")
                g有無f2(11) = dtrData("FLG211")
                g有無f2(12) = dtrData("FLG212")
                g有無f2(13) = dtrData("FLG213")
                g有無f2(14) = dtrData("FLG214")
                g有無f2(15) = dtrData("FLG215")
                g有無f2(16) = dtrData("FLG216")
                g有無f2(17) = dtrData("FLG217")
                g有無f2(18) = dtrData("FLG218")
                g有無f2(19) = dtrData("FLG219")
                g有無f2(20) = dtrData("FLG220")
                g有無f2(21) = dtrData("FLG221")
                g有無f2(22) = dtrData("FLG222")
                g有無f2(23) = dtrData("FLG223")
                g有無f2(24) = dtrData("FLG224")
                g有無f2(25) = dtrData("FLG225")
                g有無f2(26) = dtrData("FLG226")
                g有無f2(27) = dtrData("FLG227")
                g有無f2(28) = dtrData("FLG228")
                g有無f2(29) = dtrData("FLG229")
                g有無f2(30) = dtrData("FLG230")
                g有無f2(31) = dtrData("FLG231")
                g有無f2(32) = dtrData("FLG232")
                g有無f2(33) = dtrData("FLG233")
                g有無f2(34) = dtrData("FLG234")
                g有無f2(35) = dtrData("FLG235")
                g有無f2(36) = dtrData("FLG236")
                g有無f2(37) = dtrData("FLG237")
                g有無f2(38) = dtrData("FLG238")
                g有無f2(39) = dtrData("FLG239")
                g有無f2(40) = dtrData("FLG240")
                g有無f2(41) = dtrData("FLG241")
                g有無f2(42) = dtrData("FLG242")
                g有無f2(43) = dtrData("FLG243")
                g有無f2(44) = dtrData("FLG244")
                g有無f2(45) = dtrData("FLG245")
                g有無f2(46) = dtrData("FLG246")
                g有無f2(47) = dtrData("FLG247")
                g有無f2(48) = dtrData("FLG248")
                g有無f2(49) = dtrData("FLG249")
                g有無f2(50) = dtrData("FLG250")
                g有無f2(51) = dtrData("FLG251")
                g有無f2(52) = dtrData("FLG252")
                g有無f2(53) = dtrData("FLG253")
                g有無f2(54) = dtrData("FLG254")
                g有無f2(55) = dtrData("FLG255")
                g有無f2(56) = dtrData("FLG256")
                g有無f2(57) = dtrData("FLG257")
                g有無f2(58) = dtrData("FLG258")
                g有無f2(59) = dtrData("FLG259")
                g有無f2(60) = dtrData("FLG260")
                g有無f2(61) = dtrData("FLG261")
                g有無f2(62) = dtrData("FLG262")
                g有無f2(63) = dtrData("FLG263")
                g有無f2(64) = dtrData("FLG264")
                g有無f2(65) = dtrData("FLG265")
                g有無f2(66) = dtrData("FLG266")
                g有無f2(67) = dtrData("FLG267")
                g有無f2(68) = dtrData("FLG268")
                g有無f2(69) = dtrData("FLG269")
                g有無f2(70) = dtrData("FLG270")
                g有無f2(71) = dtrData("FLG271")
                g有無f2(72) = dtrData("FLG272")
                g有無f2(73) = dtrData("FLG273")
                g有無f2(74) = dtrData("FLG274")
                g有無f2(75) = dtrData("FLG275")
                g有無f2(76) = dtrData("FLG276")
                g有無f2(77) = dtrData("FLG277")
                g有無f2(78) = dtrData("FLG278")
                g有無f2(79) = dtrData("FLG279")
                g有無f2(80) = dtrData("FLG280")
                g有無f2(81) = dtrData("FLG281")
                g有無f2(82) = dtrData("FLG282")
                g有無f2(83) = dtrData("FLG283")
                g有無f2(84) = dtrData("FLG284")
                g有無f2(85) = dtrData("FLG285")
                g有無f2(86) = dtrData("FLG286")
                g有無f2(87) = dtrData("FLG287")
                g有無f2(88) = dtrData("FLG288")
                g有無f2(89) = dtrData("FLG289")
                g有無f2(90) = dtrData("FLG290")
                g有無f2(91) = dtrData("FLG291")
                g有無f2(92) = dtrData("FLG292")
                g有無f2(93) = dtrData("FLG293")
                g有無f2(94) = dtrData("FLG294")
                g有無f2(95) = dtrData("FLG295")
                g有無f2(96) = dtrData("FLG296")
                g有無f2(97) = dtrData("FLG297")
                g有無f2(98) = dtrData("FLG298")
                g有無f2(99) = dtrData("FLG299")
                ' g有無f3 uses the prefix FLG3, so index 7 takes FLG307. None of g有無f1's entries
                ' decide a label below; only entries of g有無f2 and g有無f3 do.
                g有無f3(1) = dtrData("FLG301")
                g有無f3(2) = dtrData("FLG302")
                g有無f3(3) = dtrData("FLG303")
                g有無f3(4) = dtrData("FLG304")
                g有無f3(5) = dtrData("FLG305")
                g有無f3(6) = dtrData("FLG306")
                g有無f3(7) = dtrData("FLG307")
                g有無f3(8) = dtrData("FLG308")
                g有無f3(9) = dtrData("FLG309")
                g有無f3(10) = dtrData("FLG310")
                g有無f3(11) = dtrData("FLG311")
                g有無f3(12) = dtrData("FLG312")
                g有無f3(13) = dtrData("FLG313")
                g有無f3(14) = dtrData("FLG314")
                g有無f3(15) = dtrData("FLG315")
                g有無f3(16) = dtrData("FLG316")
                g有無f3(17) = dtrData("FLG317")
                g有無f3(18) = dtrData("FLG318")
                g有無f3(19) = dtrData("FLG319")
                g有無f3(20) = dtrData("FLG320")
                g有無f3(21) = dtrData("FLG321")
                g有無f3(22) = dtrData("FLG322")
                g有無f3(23) = dtrData("FLG323")
                g有無f3(24) = dtrData("FLG324")
                g有無f3(25) = dtrData("FLG325")
                g有無f3(26) = dtrData("FLG326")
                g有無f3(27) = dtrData("FLG327")
                g有無f3(28) = dtrData("FLG328")
                g有無f3(29) = dtrData("FLG329")
                g有無f3(30) = dtrData("FLG330")
                g有無f3(31) = dtrData("FLG331")
                g有無f3(32) = dtrData("FLG332")
                g有無f3(33) = dtrData("FLG333")
                g有無f3(34) = dtrData("FLG334")
                g有無f3(35) = dtrData("FLG335")
                g有無f3(36) = dtrData("FLG336")
                g有無f3(37) = dtrData("FLG337")
                g有無f3(38) = dtrData("FLG338")
                g有無f3(39) = dtrData("FLG339")
                g有無f3(40) = dtrData("FLG340")
                g有無f3(41) = dtrData("FLG341")
                g有無f3(42) = dtrData("FLG342")
                g有無f3(43) = dtrData("FLG343")
                g有無f3(44) = dtrData("FLG344")
                g有無f3(45) = dtrData("FLG345")
                g有無f3(46) = dtrData("FLG346")
                g有無f3(47) = dtrData("FLG347")
                g有無f3(48) = dtrData("FLG348")
                g有無f3(49) = dtrData("FLG349")
                g有無f3(50) = dtrData("FLG350")
                g有無f3(51) = dtrData("FLG351")
                g有無f3(52) = dtrData("FLG352")
                g有無f3(53) = dtrData("FLG353")
                g有無f3(54) = dtrData("FLG354")
                g有無f3(55) = dtrData("FLG355")
                g有無f3(56) = dtrData("FLG356")
                g有無f3(57) = dtrData("FLG357")
                g有無f3(58) = dtrData("FLG358")
                g有無f3(59) = dtrData("FLG359")
                g有無f3(60) = dtrData("FLG360")
                g有無f3(61) = dtrData("FLG361")
                g有無f3(62) = dtrData("FLG362")
                g有無f3(63) = dtrData("FLG363")
                g有無f3(64) = dtrData("FLG364")
                g有無f3(65) = dtrData("FLG365")
                g有無f3(66) = dtrData("FLG366")
                g有無f3(67) = dtrData("FLG367")
                g有無f3(68) = dtrData("FLG368")
                g有無f3(69) = dtrData("FLG369")
                g有無f3(70) = dtrData("FLG370")
                g有無f3(71) = dtrData("FLG371")
                g有無f3(72) = dtrData("FLG372")
                g有無f3(73) = dtrData("FLG373")
                g有無f3(74) = dtrData("FLG374")
                g有無f3(75) = dtrData("FLG375")
                g有無f3(76) = dtrData("FLG376")
                g有無f3(77) = dtrData("FLG377")
                g有無f3(78) = dtrData("FLG378")
                g有無f3(79) = dtrData("FLG379")
                g有無f3(80) = dtrData("FLG380")
                g有無f3(81) = dtrData("FLG381")
                g有無f3(82) = dtrData("FLG382")
                g有無f3(83) = dtrData("FLG383")
                g有無f3(84) = dtrData("FLG384")
                g有無f3(85) = dtrData("FLG385")
                g有無f3(86) = dtrData("FLG386")
                g有無f3(87) = dtrData("FLG387")
                g有無f3(88) = dtrData("FLG388")
                g有無f3(89) = dtrData("FLG389")
                g有無f3(90) = dtrData("FLG390")
                g有無f3(91) = dtrData("FLG391")
                g有無f3(92) = dtrData("FLG392")
                g有無f3(93) = dtrData("FLG393")
                g有無f3(94) = dtrData("FLG394")
                g有無f3(95) = dtrData("FLG395")
                g有無f3(96) = dtrData("FLG396")
                g有無f3(97) = dtrData("FLG397")
                g有無f3(98) = dtrData("FLG398")
                g有無f3(99) = dtrData("FLG399")
                ' Only a stored value of exactly 1 shows 有 in blue; 0 or any other value shows 無
                ' in red. Labels come in pairs read from adjacent flags: index 41 drives the F
                ' label of the pair and index 42 drives the plain one.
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
                ' The pair for 070412 uses the next two flags, 43 and 44. The index steps between
                ' pairs are irregular, so each pair's indexes must be matched to its columns one
                ' by one.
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
                ' This pair skips ahead to indexes 61 and 62 of g有無f2. Entries 45 through 60 are
                ' loaded but do not affect any label here.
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
                ' The 070414 pair reads indexes 77 and 78. It is followed by 90 and 91 for the
                ' 070415 pair, the last pair taken from g有無f2.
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
                ' From here on the labels read g有無f3. Indexes 12 and 13 drive the 070416 pair,
                ' again with the F label on the lower index.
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
                ' Indexes 48 through 53 of g有無f3 drive three consecutive pairs: 070417, 070418 and
                ' 070419, two indexes each.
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
                ' The last pair, suffixed A, reads indexes 71 and 72. With the Else branch, this
                ' completes all 20 labels, and each label's Text and ForeColor are set on both
                ' branches.
                If g有無f3(71) = 1 Then
                    有無Y07041AF.Text = "有"
                    有無Y07041AF.ForeColor = Drawing.Color.Blue
                Else
                    有無Y07041AF.Text = "無"
                    有無Y07041AF.ForeColor = Drawing.Color.Red
                End If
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
            ' On the normal path the connection is closed and the reader disposed here. This runs
            ' whether or not a row was found.
            odc.Disconnect()
            dtrData.Dispose()
            ' Leaving the Try with Exit Sub still runs the Finally block, so odc is disposed on
            ' this path as well.
            Exit Sub
        Catch exExcept As Exception
            ' Shows the exception text under the title 有無Set. Labels set before the failure keep
            ' their new text, later ones keep their previous text, and the arrays hold whatever
            ' was copied before the failure.
            JMsgBox("有無Set", exExcept.Message)
            Exit Sub
        Finally
            ' Runs after both the normal Exit Sub and the Catch, so odc is disposed on every path
            ' that reaches the Try.
            odc.Dispose()
        End Try


    End Sub
#End Region

End Class
