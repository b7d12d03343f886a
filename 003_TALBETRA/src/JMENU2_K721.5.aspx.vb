' Looks up one row of the 実績有無表 table for the current year and the two codes held in gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, copies its 297 flag columns into the arrays g有無f1, g有無f2 and
' g有無f3, and sets a set of page labels from those flags. Prs_有無Set first calls jan.JAN更新 and stops
' if that returns False. Otherwise it clears the arrays, opens an ODBC connection through
' OdbcDbIf, runs the query and reads at most one row. Each label is tied to one fixed array slot:
' a value of 1 shows 有 in blue, anything else shows 無 in red, and when no row matches every label
' is blanked in red. The arrays are not local, so the values loaded here stay in them after the
' method returns.
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class JMENU2_K721
    Inherits System.Web.UI.Page
#Region "Prs_有無Set"
    ''' <summary>
    ''' Takes no arguments; its inputs are gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and Mn.複保F, so these
    ''' must hold their values before the call. Its results are the filled flag arrays and the label
    ''' texts and colours. It returns nothing and reports problems only through JMsgBox, so a caller
    ''' cannot tell from the call itself whether the load succeeded.
    ''' </summary>
    Private Sub Prs_有無Set()

        'オブジェクト作成
        Dim odrOdbc As OdbcDataReader = Nothing
        ' The SQL text is built up piece by piece below and holds the full statement only once the
        ' closing semicolon is appended.
        Dim sSql As String = ""

        ' Created before the Try so that the Finally block can dispose it whatever happens inside;
        ' the connection itself is opened only later, inside the Try.
        Dim odbcDB1 As New OdbcDbIf

        ' Runs before anything else touches the arrays or labels. When it returns False the method
        ' leaves at once, before the Try, so the arrays keep whatever an earlier call loaded, the
        ' labels keep their current text, and no connection is opened.
        If Not jan.JAN更新(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887) Then
            ' The first argument is the message title and the second the body, the same order used
            ' for the exception message in the Catch block.
            JMsgBox("実績有無ファイル", "更新に失敗しました。")
            Exit Sub
        End If

        '//SQL文作成　単票データ
        sSql = "Select"
        ' Select * is relied on: every FLG column read below must be in the result, because
        ' reading a column name the reader does not have raises an exception, which lands in the
        ' Catch block.
        sSql = sSql & " *"
        sSql = sSql & " From 実績有無表"
        ' NENDO is quoted, so gﾈﾝﾄﾞ is compared as text, while TCD and HCD are appended bare and
        ' so their values must already be numeric text. For example, with gﾈﾝﾄﾞ = "X",
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5 the finished statement reads: Select * From
        ' 実績有無表 Where NENDO ='X' And TCD =13 And HCD =5;
        sSql = sSql & " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        sSql = sSql & "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        sSql = sSql & "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' The statement is complete at this point and is not changed again before it is passed to
        ' ExecuteSql2.
        sSql = sSql & ";"

        ' Used only by the reset loop that follows.
        Dim int有無Index As Integer

        ' Clears slots 0 through 99 of all three arrays before the query, so a call that finds no
        ' row leaves every flag at 0 instead of values from an earlier call. Slot 0 is never
        ' filled from the database below, so it holds 0 after each call that gets this far.
        ' Because the loop writes index 99, each array must have room for at least 100 elements.
        For int有無Index = 0 To 99
            g有無f1(int有無Index) = 0
            g有無f2(int有無Index) = 0
            g有無f3(int有無Index) = 0
        Next

        ' Connecting, querying, reading and closing all sit inside the Try, so a database error is
        ' shown through JMsgBox and the page goes on running instead of the exception leaving this
        ' method.
        Try


            'DB接続
            odbcDB1.Connect("kokuho", "kokuho", "YOUR_PASSWORD", -1)

            ' The reader returned here is used for the HasRows check and the column reads below.
            ' It is disposed only after Disconnect on the normal path.
            odrOdbc = odbcDB1.ExecuteSql2(sSql, -1)

            ' HasRows picks one of two display paths. With a row, the flags are copied and each
            ' label shows 有 or 無. With no row, the Else branch sets every label's text to an empty
            ' string in red, so an empty label means no matching record, while 無 means the record
            ' exists with a flag other than 1.
            If odrOdbc.HasRows = True Then

                '１件読込む
                odrOdbc.Read()
                ' Only the first matching row is read; if several rows share the same NENDO, TCD
                ' and HCD, the rest are ignored. Slot n of g有無f1 takes the column FLG followed by
                ' n written as two digits, so FLG01 goes to slot 1 and FLG99 to slot 99.
                g有無f1(1) = odrOdbc("FLG01")
                g有無f1(2) = odrOdbc("FLG02")
                g有無f1(3) = odrOdbc("FLG03")
                g有無f1(4) = odrOdbc("FLG04")
                g有無f1(5) = odrOdbc("FLG05")
                g有無f1(6) = odrOdbc("FLG06")
                g有無f1(7) = odrOdbc("FLG07")
                g有無f1(8) = odrOdbc("FLG08")
                g有無f1(9) = odrOdbc("FLG09")
                g有無f1(10) = odrOdbc("FLG10")
                g有無f1(11) = odrOdbc("FLG11")
                g有無f1(12) = odrOdbc("FLG12")
                g有無f1(13) = odrOdbc("FLG13")
                g有無f1(14) = odrOdbc("FLG14")
                g有無f1(15) = odrOdbc("FLG15")
                g有無f1(16) = odrOdbc("FLG16")
                g有無f1(17) = odrOdbc("FLG17")
                g有無f1(18) = odrOdbc("FLG18")
                g有無f1(19) = odrOdbc("FLG19")
                g有無f1(20) = odrOdbc("FLG20")
                g有無f1(21) = odrOdbc("FLG21")
                g有無f1(22) = odrOdbc("FLG22")
                g有無f1(23) = odrOdbc("FLG23")
                g有無f1(24) = odrOdbc("FLG24")
                g有無f1(25) = odrOdbc("FLG25")
                g有無f1(26) = odrOdbc("FLG26")
                g有無f1(27) = odrOdbc("FLG27")
                g有無f1(28) = odrOdbc("FLG28")
                g有無f1(29) = odrOdbc("FLG29")
                g有無f1(30) = odrOdbc("FLG30")
                g有無f1(31) = odrOdbc("FLG31")
                g有無f1(32) = odrOdbc("FLG32")
                g有無f1(33) = odrOdbc("FLG33")
                g有無f1(34) = odrOdbc("FLG34")
                g有無f1(35) = odrOdbc("FLG35")
                g有無f1(36) = odrOdbc("FLG36")
                g有無f1(37) = odrOdbc("FLG37")
                g有無f1(38) = odrOdbc("FLG38")
                g有無f1(39) = odrOdbc("FLG39")
                g有無f1(40) = odrOdbc("FLG40")
                g有無f1(41) = odrOdbc("FLG41")
                g有無f1(42) = odrOdbc("FLG42")
                g有無f1(43) = odrOdbc("FLG43")
                g有無f1(44) = odrOdbc("FLG44")
                g有無f1(45) = odrOdbc("FLG45")
                g有無f1(46) = odrOdbc("FLG46")
                g有無f1(47) = odrOdbc("FLG47")
                g有無f1(48) = odrOdbc("FLG48")
                g有無f1(49) = odrOdbc("FLG49")
                g有無f1(50) = odrOdbc("FLG50")
                g有無f1(51) = odrOdbc("FLG51")
                g有無f1(52) = odrOdbc("FLG52")
                g有無f1(53) = odrOdbc("FLG53")
                g有無f1(54) = odrOdbc("FLG54")
                g有無f1(55) = odrOdbc("FLG55")
                g有無f1(56) = odrOdbc("FLG56")
                g有無f1(57) = odrOdbc("FLG57")
                g有無f1(58) = odrOdbc("FLG58")
                g有無f1(59) = odrOdbc("FLG59")
                g有無f1(60) = odrOdbc("FLG60")
                g有無f1(61) = odrOdbc("FLG61")
                g有無f1(62) = odrOdbc("FLG62")
                g有無f1(63) = odrOdbc("FLG63")
                g有無f1(64) = odrOdbc("FLG64")
                g有無f1(65) = odrOdbc("FLG65")
                g有無f1(66) = odrOdbc("FLG66")
                g有無f1(67) = odrOdbc("FLG67")
                g有無f1(68) = odrOdbc("FLG68")
                g有無f1(69) = odrOdbc("FLG69")
                g有無f1(70) = odrOdbc("FLG70")
                g有無f1(71) = odrOdbc("FLG71")
                g有無f1(72) = odrOdbc("FLG72")
                g有無f1(73) = odrOdbc("FLG73")
                g有無f1(74) = odrOdbc("FLG74")
                g有無f1(75) = odrOdbc("FLG75")
                g有無f1(76) = odrOdbc("FLG76")
                g有無f1(77) = odrOdbc("FLG77")
                g有無f1(78) = odrOdbc("FLG78")
                g有無f1(79) = odrOdbc("FLG79")
                g有無f1(80) = odrOdbc("FLG80")
                g有無f1(81) = odrOdbc("FLG81")
                g有無f1(82) = odrOdbc("FLG82")
                g有無f1(83) = odrOdbc("FLG83")
                g有無f1(84) = odrOdbc("FLG84")
                g有無f1(85) = odrOdbc("FLG85")
                g有無f1(86) = odrOdbc("FLG86")
                g有無f1(87) = odrOdbc("FLG87")
                g有無f1(88) = odrOdbc("FLG88")
                g有無f1(89) = odrOdbc("FLG89")
                g有無f1(90) = odrOdbc("FLG90")
                g有無f1(91) = odrOdbc("FLG91")
                g有無f1(92) = odrOdbc("FLG92")
                g有無f1(93) = odrOdbc("FLG93")
                g有無f1(94) = odrOdbc("FLG94")
                g有無f1(95) = odrOdbc("FLG95")
                g有無f1(96) = odrOdbc("FLG96")
                g有無f1(97) = odrOdbc("FLG97")
                g有無f1(98) = odrOdbc("FLG98")
                ' g有無f1 is now filled for slots 1 to 99; none of the label checks in this method
                ' read it.
                g有無f1(99) = odrOdbc("FLG99")


                ' g有無f2 uses the prefix FLG2 followed by the two-digit slot number. For example,
                ' slot 23 comes from FLG223, and that is the value the first label check below
                ' tests.
                g有無f2(1) = odrOdbc("FLG201")
                g有無f2(2) = odrOdbc("FLG202")
                g有無f2(3) = odrOdbc("FLG203")
                g有無f2(4) = odrOdbc("FLG204")
                g有無f2(5) = odrOdbc("FLG205")
                g有無f2(6) = odrOdbc("FLG206")
                g有無f2(7) = odrOdbc("FLG207")
                g有無f2(8) = odrOdbc("FLG208")
                g有無f2(9) = odrOdbc("FLG209")
                g有無f2(10) = odrOdbc("FLG210")
                g有無f2(11) = odrOdbc("FLG211")
                g有無f2(12) = odrOdbc("FLG212")
                g有無f2(13) = odrOdbc("FLG213")
                g有無f2(14) = odrOdbc("FLG214")
                g有無f2(15) = odrOdbc("FLG215")
                g有無f2(16) = odrOdbc("FLG216")
                g有無f2(17) = odrOdbc("FLG217")
                g有無f2(18) = odrOdbc("FLG218")
                g有無f2(19) = odrOdbc("FLG219")
                g有無f2(20) = odrOdbc("FLG220")
                g有無f2(21) = odrOdbc("FLG221")
                g有無f2(22) = odrOdbc("FLG222")
                g有無f2(23) = odrOdbc("FLG223")
                g有無f2(24) = odrOdbc("FLG224")
                g有無f2(25) = odrOdbc("FLG225")
                g有無f2(26) = odrOdbc("FLG226")
                g有無f2(27) = odrOdbc("FLG227")
                g有無f2(28) = odrOdbc("FLG228")
                g有無f2(29) = odrOdbc("FLG229")
                g有無f2(30) = odrOdbc("FLG230")
                g有無f2(31) = odrOdbc("FLG231")
                g有無f2(32) = odrOdbc("FLG232")
                g有無f2(33) = odrOdbc("FLG233")
                g有無f2(34) = odrOdbc("FLG234")
                g有無f2(35) = odrOdbc("FLG235")
                g有無f2(36) = odrOdbc("FLG236")
                g有無f2(37) = odrOdbc("FLG237")
                g有無f2(38) = odrOdbc("FLG238")
                g有無f2(39) = odrOdbc("FLG239")
                g有無f2(40) = odrOdbc("FLG240")
                g有無f2(41) = odrOdbc("FLG241")
                g有無f2(42) = odrOdbc("FLG242")
                g有無f2(43) = odrOdbc("FLG243")
                g有無f2(44) = odrOdbc("FLG244")
                g有無f2(45) = odrOdbc("FLG245")
                g有無f2(46) = odrOdbc("FLG246")
                g有無f2(47) = odrOdbc("FLG247")
                g有無f2(48) = odrOdbc("FLG248")
                g有無f2(49) = odrOdbc("FLG249")
                g有無f2(50) = odrOdbc("FLG250")
                g有無f2(51) = odrOdbc("FLG251")
                g有無f2(52) = odrOdbc("FLG252")
                g有無f2(53) = odrOdbc("FLG253")
                g有無f2(54) = odrOdbc("FLG254")
                g有無f2(55) = odrOdbc("FLG255")
                g有無f2(56) = odrOdbc("FLG256")
                g有無f2(57) = odrOdbc("FLG257")
                g有無f2(58) = odrOdbc("FLG258")
                g有無f2(59) = odrOdbc("FLG259")
                g有無f2(60) = odrOdbc("FLG260")
                g有無f2(61) = odrOdbc("FLG261")
                g有無f2(62) = odrOdbc("FLG262")
                g有無f2(63) = odrOdbc("FLG263")
                g有無f2(64) = odrOdbc("FLG264")
                g有無f2(65) = odrOdbc("FLG265")
                g有無f2(66) = odrOdbc("FLG266")
                g有無f2(67) = odrOdbc("FLG267")
                g有無f2(68) = odrOdbc("FLG268")
                g有無f2(69) = odrOdbc("FLG269")
                g有無f2(70) = odrOdbc("FLG270")
                g有無f2(71) = odrOdbc("FLG271")
                g有無f2(72) = odrOdbc("FLG272")
                g有無f2(73) = odrOdbc("FLG273")
                g有無f2(74) = odrOdbc("FLG274")
                g有無f2(75) = odrOdbc("FLG275")
                g有無f2(76) = odrOdbc("FLG276")
                g有無f2(77) = odrOdbc("FLG277")
                g有無f2(78) = odrOdbc("FLG278")
                g有無f2(79) = odrOdbc("FLG279")
                g有無f2(80) = odrOdbc("FLG280")
                g有無f2(81) = odrOdbc("FLG281")
                g有無f2(82) = odrOdbc("FLG282")
                g有無f2(83) = odrOdbc("FLG283")
                g有無f2(84) = odrOdbc("FLG284")
                g有無f2(85) = odrOdbc("FLG285")
                g有無f2(86) = odrOdbc("FLG286")
                g有無f2(87) = odrOdbc("FLG287")
                g有無f2(88) = odrOdbc("FLG288")
                g有無f2(89) = odrOdbc("FLG289")
                g有無f2(90) = odrOdbc("FLG290")
                g有無f2(91) = odrOdbc("FLG291")
                g有無f2(92) = odrOdbc("FLG292")
                g有無f2(93) = odrOdbc("FLG293")
                g有無f2(94) = odrOdbc("FLG294")
                g有無f2(95) = odrOdbc("FLG295")
                g有無f2(96) = odrOdbc("FLG296")
                g有無f2(97) = odrOdbc("FLG297")
                g有無f2(98) = odrOdbc("FLG298")
                ' With slot 99 loaded from FLG299, all of g有無f2 except slot 0 now mirrors the row.
                g有無f2(99) = odrOdbc("FLG299")

                ' g有無f3 follows the same rule with the prefix FLG3, for example slot 5 from
                ' FLG305. Only g有無f2 and g有無f3 are tested by the label code below.
                g有無f3(1) = odrOdbc("FLG301")
                g有無f3(2) = odrOdbc("FLG302")
                g有無f3(3) = odrOdbc("FLG303")
                g有無f3(4) = odrOdbc("FLG304")
                g有無f3(5) = odrOdbc("FLG305")
                g有無f3(6) = odrOdbc("FLG306")
                g有無f3(7) = odrOdbc("FLG307")
                g有無f3(8) = odrOdbc("FLG308")
                g有無f3(9) = odrOdbc("FLG309")
                g有無f3(10) = odrOdbc("FLG310")
                g有無f3(11) = odrOdbc("FLG311")
                g有無f3(12) = odrOdbc("FLG312")
                g有無f3(13) = odrOdbc("FLG313")
                g有無f3(14) = odrOdbc("FLG314")
                g有無f3(15) = odrOdbc("FLG315")
                g有無f3(16) = odrOdbc("FLG316")
                g有無f3(17) = odrOdbc("FLG317")
                g有無f3(18) = odrOdbc("FLG318")
                g有無f3(19) = odrOdbc("FLG319")
                g有無f3(20) = odrOdbc("FLG320")
                g有無f3(21) = odrOdbc("FLG321")
                g有無f3(22) = odrOdbc("FLG322")
                g有無f3(23) = odrOdbc("FLG323")
                g有無f3(24) = odrOdbc("FLG324")
                g有無f3(25) = odrOdbc("FLG325")
                g有無f3(26) = odrOdbc("FLG326")
                g有無f3(27) = odrOdbc("FLG327")
                g有無f3(28) = odrOdbc("FLG328")
                g有無f3(29) = odrOdbc("FLG329")
                g有無f3(30) = odrOdbc("FLG330")
                g有無f3(31) = odrOdbc("FLG331")
                g有無f3(32) = odrOdbc("FLG332")
                g有無f3(33) = odrOdbc("FLG333")
                g有無f3(34) = odrOdbc("FLG334")
                g有無f3(35) = odrOdbc("FLG335")
                g有無f3(36) = odrOdbc("FLG336")
                g有無f3(37) = odrOdbc("FLG337")
                g有無f3(38) = odrOdbc("FLG338")
                g有無f3(39) = odrOdbc("FLG339")
                g有無f3(40) = odrOdbc("FLG340")
                g有無f3(41) = odrOdbc("FLG341")
                g有無f3(42) = odrOdbc("FLG342")
                g有無f3(43) = odrOdbc("FLG343")
                g有無f3(44) = odrOdbc("FLG344")
                g有無f3(45) = odrOdbc("FLG345")
                g有無f3(46) = odrOdbc("FLG346")
                g有無f3(47) = odrOdbc("FLG347")
                g有無f3(48) = odrOdbc("FLG348")
                g有無f3(49) = odrOdbc("FLG349")
                g有無f3(50) = odrOdbc("FLG350")
                g有無f3(51) = odrOdbc("FLG351")
                g有無f3(52) = odrOdbc("FLG352")
                g有無f3(53) = odrOdbc("FLG353")
                g有無f3(54) = odrOdbc("FLG354")
                g有無f3(55) = odrOdbc("FLG355")
                g有無f3(56) = odrOdbc("FLG356")
                g有無f3(57) = odrOdbc("FLG357")
                g有無f3(58) = odrOdbc("FLG358")
                g有無f3(59) = odrOdbc("FLG359")
                g有無f3(60) = odrOdbc("FLG360")
                g有無f3(61) = odrOdbc("FLG361")
                g有無f3(62) = odrOdbc("FLG362")
                g有無f3(63) = odrOdbc("FLG363")
                g有無f3(64) = odrOdbc("FLG364")
                g有無f3(65) = odrOdbc("FLG365")
                g有無f3(66) = odrOdbc("FLG366")
                g有無f3(67) = odrOdbc("FLG367")
                g有無f3(68) = odrOdbc("FLG368")
                g有無f3(69) = odrOdbc("FLG369")
                g有無f3(70) = odrOdbc("FLG370")
                g有無f3(71) = odrOdbc("FLG371")
                g有無f3(72) = odrOdbc("FLG372")
                g有無f3(73) = odrOdbc("FLG373")
                g有無f3(74) = odrOdbc("FLG374")
                g有無f3(75) = odrOdbc("FLG375")
                g有無f3(76) = odrOdbc("FLG376")
                g有無f3(77) = odrOdbc("FLG377")
                g有無f3(78) = odrOdbc("FLG378")
                g有無f3(79) = odrOdbc("FLG379")
                g有無f3(80) = odrOdbc("FLG380")
                g有無f3(81) = odrOdbc("FLG381")
                g有無f3(82) = odrOdbc("FLG382")
                g有無f3(83) = odrOdbc("FLG383")
                g有無f3(84) = odrOdbc("FLG384")
                g有無f3(85) = odrOdbc("FLG385")
                g有無f3(86) = odrOdbc("FLG386")
                g有無f3(87) = odrOdbc("FLG387")
                g有無f3(88) = odrOdbc("FLG388")
                g有無f3(89) = odrOdbc("FLG389")
                g有無f3(90) = odrOdbc("FLG390")
                g有無f3(91) = odrOdbc("FLG391")
                g有無f3(92) = odrOdbc("FLG392")
                g有無f3(93) = odrOdbc("FLG393")
                g有無f3(94) = odrOdbc("FLG394")
                g有無f3(95) = odrOdbc("FLG395")
                g有無f3(96) = odrOdbc("FLG396")
                g有無f3(97) = odrOdbc("FLG397")
                g有無f3(98) = odrOdbc("FLG398")
                ' All three arrays are loaded at this point; the code from here on only reads them
                ' to set the labels.
                g有無f3(99) = odrOdbc("FLG399")

                '窓データを表示する

                If g有無f2(23) = 1 Then
                    有無Y070211F.Text = "有"
                    有無Y070211F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070211F.Text = "無"
                    有無Y070211F.ForeColor = Drawing.Color.Red
                End If

                ' The labels come in groups of three per code: the F label, then FZ, then the one
                ' with no suffix, fed from three consecutive slots. Here 有無Y070211FZ uses slot 24,
                ' between the F label at 23 and the plain label at 25.
                If g有無f2(24) = 1 Then
                    有無Y070211FZ.Text = "有"
                    有無Y070211FZ.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070211FZ.Text = "無"
                    有無Y070211FZ.ForeColor = Drawing.Color.Red
                End If

                ' The test is strictly = 1, so 0, 2 or any other stored value shows 無 in red.
                If g有無f2(25) = 1 Then
                    有無Y070211.Text = "有"
                    有無Y070211.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070211.Text = "無"
                    有無Y070211.ForeColor = Drawing.Color.Red
                End If

                ' The Y070212 group continues right after Y070211, using g有無f2 slots 26, 27 and
                ' 28.
                If g有無f2(26) = 1 Then
                    有無Y070212F.Text = "有"
                    有無Y070212F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070212F.Text = "無"
                    有無Y070212F.ForeColor = Drawing.Color.Red
                End If

                ' The FZ label of the Y070212 group, slot 27.
                If g有無f2(27) = 1 Then
                    有無Y070212FZ.Text = "有"
                    有無Y070212FZ.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070212FZ.Text = "無"
                    有無Y070212FZ.ForeColor = Drawing.Color.Red
                End If

                ' The plain Y070212 label, slot 28, which ends the first run of consecutive slots.
                If g有無f2(28) = 1 Then
                    有無Y070212.Text = "有"
                    有無Y070212.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070212.Text = "無"
                    有無Y070212.ForeColor = Drawing.Color.Red
                End If

                ' The slot numbers jump here: the Y070213 group reads g有無f2 slots 52 to 54 rather
                ' than 29 to 31. Each group's slots have to be looked up in this code and cannot
                ' be worked out from the previous group.
                If g有無f2(52) = 1 Then
                    有無Y070213F.Text = "有"
                    有無Y070213F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070213F.Text = "無"
                    有無Y070213F.ForeColor = Drawing.Color.Red
                End If

                ' The FZ label of the Y070213 group, slot 53.
                If g有無f2(53) = 1 Then
                    有無Y070213FZ.Text = "有"
                    有無Y070213FZ.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070213FZ.Text = "無"
                    有無Y070213FZ.ForeColor = Drawing.Color.Red
                End If

                ' The plain Y070213 label, slot 54.
                If g有無f2(54) = 1 Then
                    有無Y070213.Text = "有"
                    有無Y070213.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070213.Text = "無"
                    有無Y070213.ForeColor = Drawing.Color.Red
                End If

                ' The Y070214 group reads g有無f2 slots 68, 69 and 70.
                If g有無f2(68) = 1 Then
                    有無Y070214F.Text = "有"
                    有無Y070214F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070214F.Text = "無"
                    有無Y070214F.ForeColor = Drawing.Color.Red
                End If

                ' The FZ label of the Y070214 group, slot 69.
                If g有無f2(69) = 1 Then
                    有無Y070214FZ.Text = "有"
                    有無Y070214FZ.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070214FZ.Text = "無"
                    有無Y070214FZ.ForeColor = Drawing.Color.Red
                End If

                ' The plain Y070214 label, slot 70.
                If g有無f2(70) = 1 Then
                    有無Y070214.Text = "有"
                    有無Y070214.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070214.Text = "無"
                    有無Y070214.ForeColor = Drawing.Color.Red
                End If

                ' Y070215 is the last group taken from g有無f2, using slots 81 to 83.
                If g有無f2(81) = 1 Then
                    有無Y070215F.Text = "有"
                    有無Y070215F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070215F.Text = "無"
                    有無Y070215F.ForeColor = Drawing.Color.Red
                End If

                ' The FZ label of the Y070215 group, slot 82.
                If g有無f2(82) = 1 Then
                    有無Y070215FZ.Text = "有"
                    有無Y070215FZ.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070215FZ.Text = "無"
                    有無Y070215FZ.ForeColor = Drawing.Color.Red
                End If

                ' The plain Y070215 label, slot 83, the highest g有無f2 slot this method reads.
                If g有無f2(83) = 1 Then
                    有無Y070215.Text = "有"
                    有無Y070215.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070215.Text = "無"
                    有無Y070215.ForeColor = Drawing.Color.Red
                End If

                ' From Y070216 on, the flags come from g有無f3 instead of g有無f2. This group uses
                ' slots 3, 4 and 5.
                If g有無f3(3) = 1 Then
                    有無Y070216F.Text = "有"
                    有無Y070216F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070216F.Text = "無"
                    有無Y070216F.ForeColor = Drawing.Color.Red
                End If

                ' The FZ label of the Y070216 group, g有無f3 slot 4.
                If g有無f3(4) = 1 Then
                    有無Y070216FZ.Text = "有"
                    有無Y070216FZ.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070216FZ.Text = "無"
                    有無Y070216FZ.ForeColor = Drawing.Color.Red
                End If

                ' The plain Y070216 label, g有無f3 slot 5.
                If g有無f3(5) = 1 Then
                    有無Y070216.Text = "有"
                    有無Y070216.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070216.Text = "無"
                    有無Y070216.ForeColor = Drawing.Color.Red
                End If

                '//Y070217F
                If g有無f3(21) = 1 Then
                    有無Y070217F.Text = "有"
                    有無Y070217F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070217F.Text = "無"
                    有無Y070217F.ForeColor = Drawing.Color.Red
                End If

                ' Y070217, Y070218 and Y070219 form one unbroken run over g有無f3 slots 21 to 29,
                ' three slots per code in F, FZ, plain order; this FZ label uses slot 22.
                If g有無f3(22) = 1 Then
                    有無Y070217FZ.Text = "有"
                    有無Y070217FZ.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070217FZ.Text = "無"
                    有無Y070217FZ.ForeColor = Drawing.Color.Red
                End If
                '//Y070217 
                If g有無f3(23) = 1 Then
                    有無Y070217.Text = "有"
                    有無Y070217.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070217.Text = "無"
                    有無Y070217.ForeColor = Drawing.Color.Red
                End If

                '//Y070218F
                If g有無f3(24) = 1 Then
                    有無Y070218F.Text = "有"
                    有無Y070218F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070218F.Text = "無"
                    有無Y070218F.ForeColor = Drawing.Color.Red
                End If

                ' The FZ label of the Y070218 group, slot 25, in the middle of the 24 to 26 block.
                If g有無f3(25) = 1 Then
                    有無Y070218FZ.Text = "有"
                    有無Y070218FZ.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070218FZ.Text = "無"
                    有無Y070218FZ.ForeColor = Drawing.Color.Red
                End If
                '//Y070218 
                If g有無f3(26) = 1 Then
                    有無Y070218.Text = "有"
                    有無Y070218.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070218.Text = "無"
                    有無Y070218.ForeColor = Drawing.Color.Red
                End If

                '//Y070219F
                If g有無f3(27) = 1 Then
                    有無Y070219F.Text = "有"
                    有無Y070219F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070219F.Text = "無"
                    有無Y070219F.ForeColor = Drawing.Color.Red
                End If

                ' The FZ label of the Y070219 group, slot 28.
                If g有無f3(28) = 1 Then
                    有無Y070219FZ.Text = "有"
                    有無Y070219FZ.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070219FZ.Text = "無"
                    有無Y070219FZ.ForeColor = Drawing.Color.Red
                End If
                '//Y070219 
                If g有無f3(29) = 1 Then
                    有無Y070219.Text = "有"
                    有無Y070219.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070219.Text = "無"
                    有無Y070219.ForeColor = Drawing.Color.Red
                End If

                ' Y07021A takes the last group, g有無f3 slots 62 to 64. Adding a label means adding
                ' a branch here and also a matching blank-out pair in the Else branch; otherwise
                ' that label keeps its old text when no row is found.
                If g有無f3(62) = 1 Then
                    有無Y07021AF.Text = "有"
                    有無Y07021AF.ForeColor = Drawing.Color.Blue
                Else
                    有無Y07021AF.Text = "無"
                    有無Y07021AF.ForeColor = Drawing.Color.Red
                End If


                ' The FZ label of the Y07021A group, slot 63.
                If g有無f3(63) = 1 Then
                    有無Y07021AFZ.Text = "有"
                    有無Y07021AFZ.ForeColor = Drawing.Color.Blue
                Else
                    有無Y07021AFZ.Text = "無"
                    有無Y07021AFZ.ForeColor = Drawing.Color.Red
                End If

                ' The plain Y07021A label, slot 64, the last label set on the row-found path.
                If g有無f3(64) = 1 Then
                    有無Y07021A.Text = "有"
                    有無Y07021A.ForeColor = Drawing.Color.Blue
                Else
                    有無Y07021A.Text = "無"
                    有無Y07021A.ForeColor = Drawing.Color.Red
                End If

            Else
                有無Y070211F.Text = ""
                有無Y070211F.ForeColor = Drawing.Color.Red
                有無Y070211FZ.Text = ""
                有無Y070211FZ.ForeColor = Drawing.Color.Red
                有無Y070211.Text = ""
                有無Y070211.ForeColor = Drawing.Color.Red
                有無Y070212F.Text = ""
                有無Y070212F.ForeColor = Drawing.Color.Red
                有無Y070212FZ.Text = ""
                有無Y070212FZ.ForeColor = Drawing.Color.Red
                有無Y070212.Text = ""
                有無Y070212.ForeColor = Drawing.Color.Red

                有無Y070213F.Text = ""
                有無Y070213F.ForeColor = Drawing.Color.Red
                有無Y070213FZ.Text = ""
                有無Y070213FZ.ForeColor = Drawing.Color.Red
                有無Y070213.Text = ""
                有無Y070213.ForeColor = Drawing.Color.Red

                有無Y070214F.Text = ""
                有無Y070214F.ForeColor = Drawing.Color.Red
                有無Y070214FZ.Text = ""
                有無Y070214FZ.ForeColor = Drawing.Color.Red
                有無Y070214.Text = ""
                有無Y070214.ForeColor = Drawing.Color.Red

                有無Y070215F.Text = ""
                有無Y070215F.ForeColor = Drawing.Color.Red
                有無Y070215FZ.Text = ""
                有無Y070215FZ.ForeColor = Drawing.Color.Red
                有無Y070215.Text = ""
                有無Y070215.ForeColor = Drawing.Color.Red

                有無Y070216F.Text = ""
                有無Y070216F.ForeColor = Drawing.Color.Red
                有無Y070216FZ.Text = ""
                有無Y070216FZ.ForeColor = Drawing.Color.Red
                有無Y070216.Text = ""
                有無Y070216.ForeColor = Drawing.Color.Red
                '//Y070217F 
                有無Y070217F.Text = ""
                有無Y070217F.ForeColor = Drawing.Color.Red
                有無Y070217FZ.Text = ""
                有無Y070217FZ.ForeColor = Drawing.Color.Red
                '//Y070217 
                有無Y070217.Text = ""
                有無Y070217.ForeColor = Drawing.Color.Red
                '//Y070218F 
                有無Y070218F.Text = ""
                有無Y070218F.ForeColor = Drawing.Color.Red
                有無Y070218FZ.Text = ""
                有無Y070218FZ.ForeColor = Drawing.Color.Red
                '//Y070218 
                有無Y070218.Text = ""
                有無Y070218.ForeColor = Drawing.Color.Red
                '//Y070219F 
                有無Y070219F.Text = ""
                有無Y070219F.ForeColor = Drawing.Color.Red
                有無Y070219FZ.Text = ""
                有無Y070219FZ.ForeColor = Drawing.Color.Red
                '//Y070219 
                有無Y070219.Text = ""
                有無Y070219.ForeColor = Drawing.Color.Red
                '//Y07021AF 
                有無Y07021AF.Text = ""
                有無Y07021AF.ForeColor = Drawing.Color.Red
                有無Y07021AFZ.Text = ""
                有無Y07021AFZ.ForeColor = Drawing.Color.Red
                有無Y07021A.Text = ""
                有無Y07021A.ForeColor = Drawing.Color.Red

            End If

            ' Closes the connection and then disposes the reader, on the normal path only. If an
            ' exception is thrown earlier in the Try, neither line runs and only the Finally block
            ' does.
            odbcDB1.Disconnect()
            odrOdbc.Dispose()

        Catch ex As Exception
            ' Shows the exception message under the title 有無Set. Labels set before the failure
            ' keep their new values and the rest keep their old ones, so the page can show a mix
            ' after an error.
            JMsgBox("有無Set", ex.Message)

        Finally
            ' Runs on every path out of the Try, including after an exception, so OdbcDbIf is
            ' disposed there. The early Exit Sub after a failed jan.JAN更新 happens before the Try,
            ' so this line does not run in that case.
            odbcDB1.Dispose()
        End Try
    End Sub
#End Region
End Class
