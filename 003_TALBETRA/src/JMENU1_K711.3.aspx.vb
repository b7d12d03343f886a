' Refreshes an existence-flag table for the selected year, prefecture and insurer, then reads that
' table's row back and shows it on the menu as blue 有, red 無 or blank labels. The steps run in a
' fixed order: the jan build call, then the jan update call, then the SELECT text, then clearing
' of the g有無 arrays, then the connection and query. After that, up to 297 flag columns are copied
' into g有無f1, g有無f2 and g有無f3, and ten label pairs are set from the second and third arrays. The
' flag arrays and the selection globals are declared outside this class, so other code shares
' them. Once the two jan calls succeed, the arrays hold the row just read, or zeros when no row
' matched.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Drawing

Partial Class JMENU1_K711
    Inherits System.Web.UI.Page

    '----------------------------------------------------------------------
    ' 有無Set
    '----------------------------------------------------------------------
    Private Sub Prs_有無Set()
        ' Refreshes the record-existence table for the selected year (gﾈﾝﾄﾞ), prefecture
        ' (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) and insurer (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ), loads its single row into g有無f1/f2/f3, and
        ' sets the menu labels from it. A failure is reported through JMsgBox and the method
        ' returns without raising.
        Dim viewrock As OdbcDataReader = Nothing
        ' The text is built by plain concatenation in seven steps. With gﾈﾝﾄﾞ = "X",
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 100, the final text is: Select * From 実績有無表 Where
        ' NENDO ='X'   And TCD =13   And HCD =100;
        Dim strSQL As String = ""
        ' A new OdbcDbIf is created on every call and lives only inside this method, so no
        ' connection is kept between calls. It is declared before the Try so that the Finally
        ' block can reach it.
        Dim db_jksLocal As New OdbcDbIf()
        ' This counter only drives the clearing loop. When the loop ends it is 100, and it is not
        ' used again.
        Dim allArrayCnt As Integer

        ' The table is built first and then updated. If the build fails, the update is never
        ' attempted. Either failure exits before the query runs, so the labels and the g有無 arrays
        ' keep whatever they held before this call.
        If jan.JAN作成(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887) = False Then
            ' Both failure messages pass the same first argument. Only the second text tells the
            ' user whether the build or the update failed.
            Call JMsgBox("実績有無ファイル", "作成に失敗しました。")
            ' The Sub returns no value, so the caller cannot tell this early return from a normal
            ' finish. The message box is the only sign of failure.
            Exit Sub
        End If

        ' This call receives exactly the same six arguments as the build call. Changing the year,
        ' prefecture, insurer, Mn.複保F or the trailing 1 and 887 in only one of the two calls would
        ' give the build and the update different values.
        If jan.JAN更新(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887) = False Then
            ' This is reached only when the build succeeded, because a failed build has already
            ' left the method.
            Call JMsgBox("実績有無ファイル", "更新に失敗しました。")
            Exit Sub
        End If

        '----------------------------------------------------------------------'

        strSQL = "Select"
        ' The asterisk returns every column. The FLG columns are later picked out by name, so any
        ' other columns in the row are ignored.
        strSQL &= " *"
        ' The table name is fixed. Only the three WHERE values change with the current selection.
        strSQL &= " From 実績有無表"
        ' NENDO is compared as quoted text. TCD and HCD are inserted unquoted, so those globals
        ' must hold plain numeric text or the statement fails and ends up in the Catch.
        strSQL &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        ' Each fragment starts with spaces so the keywords stay separated after concatenation.
        ' With a prefecture value of 13, this line adds "   And TCD =13".
        strSQL &= "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' HCD uses the same unquoted form as TCD. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ would leave "HCD =;" at
        ' the end, which is not valid SQL and ends in the Catch.
        strSQL &= "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        strSQL &= ";"
        ' The arrays are shared state, so all three are zeroed first. A missing row or a failed
        ' query then leaves zeros rather than flags left over from an earlier selection. Index 0
        ' is cleared here and never loaded from the table.
        For allArrayCnt = 0 To 99
            ' The upper bound of 99 matches the highest column suffix read later (FLG99, FLG299
            ' and FLG399), so every slot that can be loaded is cleared first.
            g有無f1(allArrayCnt) = 0
            g有無f2(allArrayCnt) = 0
            g有無f3(allArrayCnt) = 0
        Next
        ' Everything from the connection to the label updates sits inside this Try. A failure at
        ' any point shows ex.Message and skips the label updates that had not yet run.
        Try

            ' Connecting inside the Try sends connection errors to the Catch message as well,
            ' instead of raising them to the page.
            db_jksLocal.Connect("kokuho", "kokuho", "kokuho", -1)
            ' The query runs on the connection opened just above. The reader stays open while all
            ' columns and labels are processed and is disposed only after Disconnect.
            viewrock = db_jksLocal.ExecuteSql2(strSQL, -1)

            ' Only the first matching row is read. If more than one row matches the year,
            ' prefecture and insurer, the rest are ignored.
            If viewrock.HasRows = True Then
                ' The Boolean result of Read is not checked, because HasRows has already confirmed
                ' a row. Read is still needed, since Item cannot be used until the reader is
                ' positioned on that row.
                viewrock.Read()

                ' Column FLGnn goes to g有無f1(nn) for nn = 01 to 99. For example, FLG07 is stored
                ' in g有無f1(7).
                g有無f1(1) = viewrock.Item("FLG01")
                ' Item returns Object, so each assignment relies on implicit conversion to the
                ' array's element type. A value that does not convert raises an exception and
                ' leaves the remaining columns unread.
                g有無f1(2) = viewrock.Item("FLG02")
                g有無f1(3) = viewrock.Item("FLG03")
                g有無f1(4) = viewrock.Item("FLG04")
                g有無f1(5) = viewrock.Item("FLG05")
                g有無f1(6) = viewrock.Item("FLG06")
                g有無f1(7) = viewrock.Item("FLG07")
                g有無f1(8) = viewrock.Item("FLG08")
                g有無f1(9) = viewrock.Item("FLG09")
                g有無f1(10) = viewrock.Item("FLG10")
                g有無f1(11) = viewrock.Item("FLG11")
                g有無f1(12) = viewrock.Item("FLG12")
                g有無f1(13) = viewrock.Item("FLG13")
                g有無f1(14) = viewrock.Item("FLG14")
                g有無f1(15) = viewrock.Item("FLG15")
                g有無f1(16) = viewrock.Item("FLG16")
                g有無f1(17) = viewrock.Item("FLG17")
                g有無f1(18) = viewrock.Item("FLG18")
                g有無f1(19) = viewrock.Item("FLG19")
                g有無f1(20) = viewrock.Item("FLG20")
                g有無f1(21) = viewrock.Item("FLG21")
                g有無f1(22) = viewrock.Item("FLG22")
                g有無f1(23) = viewrock.Item("FLG23")
                g有無f1(24) = viewrock.Item("FLG24")
                g有無f1(25) = viewrock.Item("FLG25")
                g有無f1(26) = viewrock.Item("FLG26")
                g有無f1(27) = viewrock.Item("FLG27")
                g有無f1(28) = viewrock.Item("FLG28")
                g有無f1(29) = viewrock.Item("FLG29")
                g有無f1(30) = viewrock.Item("FLG30")
                g有無f1(31) = viewrock.Item("FLG31")
                g有無f1(32) = viewrock.Item("FLG32")
                g有無f1(33) = viewrock.Item("FLG33")
                g有無f1(34) = viewrock.Item("FLG34")
                g有無f1(35) = viewrock.Item("FLG35")
                g有無f1(36) = viewrock.Item("FLG36")
                g有無f1(37) = viewrock.Item("FLG37")
                g有無f1(38) = viewrock.Item("FLG38")
                g有無f1(39) = viewrock.Item("FLG39")
                g有無f1(40) = viewrock.Item("FLG40")
                g有無f1(41) = viewrock.Item("FLG41")
                g有無f1(42) = viewrock.Item("FLG42")
                g有無f1(43) = viewrock.Item("FLG43")
                g有無f1(44) = viewrock.Item("FLG44")
                g有無f1(45) = viewrock.Item("FLG45")
                g有無f1(46) = viewrock.Item("FLG46")
                g有無f1(47) = viewrock.Item("FLG47")
                g有無f1(48) = viewrock.Item("FLG48")
                g有無f1(49) = viewrock.Item("FLG49")
                g有無f1(50) = viewrock.Item("FLG50")
                g有無f1(51) = viewrock.Item("FLG51")
                g有無f1(52) = viewrock.Item("FLG52")
                g有無f1(53) = viewrock.Item("FLG53")
                g有無f1(54) = viewrock.Item("FLG54")
                g有無f1(55) = viewrock.Item("FLG55")
                g有無f1(56) = viewrock.Item("FLG56")
                g有無f1(57) = viewrock.Item("FLG57")
                g有無f1(58) = viewrock.Item("FLG58")
                g有無f1(59) = viewrock.Item("FLG59")
                g有無f1(60) = viewrock.Item("FLG60")
                g有無f1(61) = viewrock.Item("FLG61")
                g有無f1(62) = viewrock.Item("FLG62")
                g有無f1(63) = viewrock.Item("FLG63")
                g有無f1(64) = viewrock.Item("FLG64")
                g有無f1(65) = viewrock.Item("FLG65")
                g有無f1(66) = viewrock.Item("FLG66")
                g有無f1(67) = viewrock.Item("FLG67")
                g有無f1(68) = viewrock.Item("FLG68")
                g有無f1(69) = viewrock.Item("FLG69")
                g有無f1(70) = viewrock.Item("FLG70")
                g有無f1(71) = viewrock.Item("FLG71")
                g有無f1(72) = viewrock.Item("FLG72")
                g有無f1(73) = viewrock.Item("FLG73")
                g有無f1(74) = viewrock.Item("FLG74")
                g有無f1(75) = viewrock.Item("FLG75")
                g有無f1(76) = viewrock.Item("FLG76")
                g有無f1(77) = viewrock.Item("FLG77")
                g有無f1(78) = viewrock.Item("FLG78")
                g有無f1(79) = viewrock.Item("FLG79")
                g有無f1(80) = viewrock.Item("FLG80")
                g有無f1(81) = viewrock.Item("FLG81")
                g有無f1(82) = viewrock.Item("FLG82")
                g有無f1(83) = viewrock.Item("FLG83")
                g有無f1(84) = viewrock.Item("FLG84")
                g有無f1(85) = viewrock.Item("FLG85")
                g有無f1(86) = viewrock.Item("FLG86")
                g有無f1(87) = viewrock.Item("FLG87")
                g有無f1(88) = viewrock.Item("FLG88")
                g有無f1(89) = viewrock.Item("FLG89")
                g有無f1(90) = viewrock.Item("FLG90")
                g有無f1(91) = viewrock.Item("FLG91")
                g有無f1(92) = viewrock.Item("FLG92")
                g有無f1(93) = viewrock.Item("FLG93")
                g有無f1(94) = viewrock.Item("FLG94")
                g有無f1(95) = viewrock.Item("FLG95")
                g有無f1(96) = viewrock.Item("FLG96")
                g有無f1(97) = viewrock.Item("FLG97")
                g有無f1(98) = viewrock.Item("FLG98")
                ' FLG99 is the last column of the first group. The next group starts at FLG201
                ' rather than FLG100, so in every group the array index is the last two digits of
                ' the column name.
                g有無f1(99) = viewrock.Item("FLG99")

                ' Column FLG2nn goes to g有無f2(nn). For example, FLG219 is stored in g有無f2(19),
                ' which drives the label 有無Y070111F below.
                g有無f2(1) = viewrock.Item("FLG201")
                ' Columns are found by name, so their physical order in 実績有無表 does not matter. A
                ' name that does not exist raises an exception, which lands in the Catch.
                g有無f2(2) = viewrock.Item("FLG202")
                g有無f2(3) = viewrock.Item("FLG203")
                g有無f2(4) = viewrock.Item("FLG204")
                g有無f2(5) = viewrock.Item("FLG205")
                g有無f2(6) = viewrock.Item("FLG206")
                g有無f2(7) = viewrock.Item("FLG207")
                g有無f2(8) = viewrock.Item("FLG208")
                g有無f2(9) = viewrock.Item("FLG209")
                g有無f2(10) = viewrock.Item("FLG210")
                g有無f2(11) = viewrock.Item("FLG211")
                g有無f2(12) = viewrock.Item("FLG212")
                g有無f2(13) = viewrock.Item("FLG213")
                g有無f2(14) = viewrock.Item("FLG214")
                g有無f2(15) = viewrock.Item("FLG215")
                g有無f2(16) = viewrock.Item("FLG216")
                g有無f2(17) = viewrock.Item("FLG217")
                g有無f2(18) = viewrock.Item("FLG218")
                ' This is the first g有無f2 slot that any label reads. The other slots used below
                ' are 20, 21, 22, 50, 51, 66, 67, 79 and 80.
                g有無f2(19) = viewrock.Item("FLG219")
                g有無f2(20) = viewrock.Item("FLG220")
                g有無f2(21) = viewrock.Item("FLG221")
                g有無f2(22) = viewrock.Item("FLG222")
                g有無f2(23) = viewrock.Item("FLG223")
                g有無f2(24) = viewrock.Item("FLG224")
                g有無f2(25) = viewrock.Item("FLG225")
                g有無f2(26) = viewrock.Item("FLG226")
                g有無f2(27) = viewrock.Item("FLG227")
                g有無f2(28) = viewrock.Item("FLG228")
                g有無f2(29) = viewrock.Item("FLG229")
                g有無f2(30) = viewrock.Item("FLG230")
                g有無f2(31) = viewrock.Item("FLG231")
                g有無f2(32) = viewrock.Item("FLG232")
                g有無f2(33) = viewrock.Item("FLG233")
                g有無f2(34) = viewrock.Item("FLG234")
                g有無f2(35) = viewrock.Item("FLG235")
                g有無f2(36) = viewrock.Item("FLG236")
                g有無f2(37) = viewrock.Item("FLG237")
                g有無f2(38) = viewrock.Item("FLG238")
                g有無f2(39) = viewrock.Item("FLG239")
                g有無f2(40) = viewrock.Item("FLG240")
                g有無f2(41) = viewrock.Item("FLG241")
                g有無f2(42) = viewrock.Item("FLG242")
                g有無f2(43) = viewrock.Item("FLG243")
                g有無f2(44) = viewrock.Item("FLG244")
                g有無f2(45) = viewrock.Item("FLG245")
                g有無f2(46) = viewrock.Item("FLG246")
                g有無f2(47) = viewrock.Item("FLG247")
                g有無f2(48) = viewrock.Item("FLG248")
                g有無f2(49) = viewrock.Item("FLG249")
                g有無f2(50) = viewrock.Item("FLG250")
                g有無f2(51) = viewrock.Item("FLG251")
                g有無f2(52) = viewrock.Item("FLG252")
                g有無f2(53) = viewrock.Item("FLG253")
                g有無f2(54) = viewrock.Item("FLG254")
                g有無f2(55) = viewrock.Item("FLG255")
                g有無f2(56) = viewrock.Item("FLG256")
                g有無f2(57) = viewrock.Item("FLG257")
                g有無f2(58) = viewrock.Item("FLG258")
                g有無f2(59) = viewrock.Item("FLG259")
                g有無f2(60) = viewrock.Item("FLG260")
                g有無f2(61) = viewrock.Item("FLG261")
                g有無f2(62) = viewrock.Item("FLG262")
                g有無f2(63) = viewrock.Item("FLG263")
                g有無f2(64) = viewrock.Item("FLG264")
                g有無f2(65) = viewrock.Item("FLG265")
                g有無f2(66) = viewrock.Item("FLG266")
                g有無f2(67) = viewrock.Item("FLG267")
                g有無f2(68) = viewrock.Item("FLG268")
                g有無f2(69) = viewrock.Item("FLG269")
                g有無f2(70) = viewrock.Item("FLG270")
                g有無f2(71) = viewrock.Item("FLG271")
                g有無f2(72) = viewrock.Item("FLG272")
                g有無f2(73) = viewrock.Item("FLG273")
                g有無f2(74) = viewrock.Item("FLG274")
                g有無f2(75) = viewrock.Item("FLG275")
                g有無f2(76) = viewrock.Item("FLG276")
                g有無f2(77) = viewrock.Item("FLG277")
                g有無f2(78) = viewrock.Item("FLG278")
                g有無f2(79) = viewrock.Item("FLG279")
                g有無f2(80) = viewrock.Item("FLG280")
                g有無f2(81) = viewrock.Item("FLG281")
                g有無f2(82) = viewrock.Item("FLG282")
                g有無f2(83) = viewrock.Item("FLG283")
                g有無f2(84) = viewrock.Item("FLG284")
                g有無f2(85) = viewrock.Item("FLG285")
                g有無f2(86) = viewrock.Item("FLG286")
                g有無f2(87) = viewrock.Item("FLG287")
                g有無f2(88) = viewrock.Item("FLG288")
                g有無f2(89) = viewrock.Item("FLG289")
                g有無f2(90) = viewrock.Item("FLG290")
                g有無f2(91) = viewrock.Item("FLG291")
                g有無f2(92) = viewrock.Item("FLG292")
                g有無f2(93) = viewrock.Item("FLG293")
                g有無f2(94) = viewrock.Item("FLG294")
                g有無f2(95) = viewrock.Item("FLG295")
                g有無f2(96) = viewrock.Item("FLG296")
                g有無f2(97) = viewrock.Item("FLG297")
                g有無f2(98) = viewrock.Item("FLG298")
                g有無f2(99) = viewrock.Item("FLG299")

                ' Column FLG3nn goes to g有無f3(nn). For example, FLG361 is stored in g有無f3(61),
                ' which drives the label 有無Y07011A below.
                g有無f3(1) = viewrock.Item("FLG301")
                ' Slot 1 of this group drives Y070116F, the first label that takes its flag from
                ' the third group.
                g有無f3(2) = viewrock.Item("FLG302")
                g有無f3(3) = viewrock.Item("FLG303")
                g有無f3(4) = viewrock.Item("FLG304")
                g有無f3(5) = viewrock.Item("FLG305")
                g有無f3(6) = viewrock.Item("FLG306")
                g有無f3(7) = viewrock.Item("FLG307")
                g有無f3(8) = viewrock.Item("FLG308")
                g有無f3(9) = viewrock.Item("FLG309")
                g有無f3(10) = viewrock.Item("FLG310")
                g有無f3(11) = viewrock.Item("FLG311")
                g有無f3(12) = viewrock.Item("FLG312")
                g有無f3(13) = viewrock.Item("FLG313")
                g有無f3(14) = viewrock.Item("FLG314")
                g有無f3(15) = viewrock.Item("FLG315")
                g有無f3(16) = viewrock.Item("FLG316")
                g有無f3(17) = viewrock.Item("FLG317")
                g有無f3(18) = viewrock.Item("FLG318")
                g有無f3(19) = viewrock.Item("FLG319")
                g有無f3(20) = viewrock.Item("FLG320")
                g有無f3(21) = viewrock.Item("FLG321")
                g有無f3(22) = viewrock.Item("FLG322")
                g有無f3(23) = viewrock.Item("FLG323")
                g有無f3(24) = viewrock.Item("FLG324")
                g有無f3(25) = viewrock.Item("FLG325")
                g有無f3(26) = viewrock.Item("FLG326")
                g有無f3(27) = viewrock.Item("FLG327")
                g有無f3(28) = viewrock.Item("FLG328")
                g有無f3(29) = viewrock.Item("FLG329")
                g有無f3(30) = viewrock.Item("FLG330")
                g有無f3(31) = viewrock.Item("FLG331")
                g有無f3(32) = viewrock.Item("FLG332")
                g有無f3(33) = viewrock.Item("FLG333")
                g有無f3(34) = viewrock.Item("FLG334")
                g有無f3(35) = viewrock.Item("FLG335")
                g有無f3(36) = viewrock.Item("FLG336")
                g有無f3(37) = viewrock.Item("FLG337")
                g有無f3(38) = viewrock.Item("FLG338")
                g有無f3(39) = viewrock.Item("FLG339")
                g有無f3(40) = viewrock.Item("FLG340")
                g有無f3(41) = viewrock.Item("FLG341")
                g有無f3(42) = viewrock.Item("FLG342")
                g有無f3(43) = viewrock.Item("FLG343")
                g有無f3(44) = viewrock.Item("FLG344")
                g有無f3(45) = viewrock.Item("FLG345")
                g有無f3(46) = viewrock.Item("FLG346")
                g有無f3(47) = viewrock.Item("FLG347")
                g有無f3(48) = viewrock.Item("FLG348")
                g有無f3(49) = viewrock.Item("FLG349")
                g有無f3(50) = viewrock.Item("FLG350")
                g有無f3(51) = viewrock.Item("FLG351")
                g有無f3(52) = viewrock.Item("FLG352")
                g有無f3(53) = viewrock.Item("FLG353")
                g有無f3(54) = viewrock.Item("FLG354")
                g有無f3(55) = viewrock.Item("FLG355")
                g有無f3(56) = viewrock.Item("FLG356")
                g有無f3(57) = viewrock.Item("FLG357")
                g有無f3(58) = viewrock.Item("FLG358")
                g有無f3(59) = viewrock.Item("FLG359")
                g有無f3(60) = viewrock.Item("FLG360")
                ' The g有無f3 slots read by labels are 1, 2, 15 through 20, 60 and 61. This is the
                ' last of them.
                g有無f3(61) = viewrock.Item("FLG361")
                g有無f3(62) = viewrock.Item("FLG362")
                g有無f3(63) = viewrock.Item("FLG363")
                g有無f3(64) = viewrock.Item("FLG364")
                g有無f3(65) = viewrock.Item("FLG365")
                g有無f3(66) = viewrock.Item("FLG366")
                g有無f3(67) = viewrock.Item("FLG367")
                g有無f3(68) = viewrock.Item("FLG368")
                g有無f3(69) = viewrock.Item("FLG369")
                g有無f3(70) = viewrock.Item("FLG370")
                g有無f3(71) = viewrock.Item("FLG371")
                g有無f3(72) = viewrock.Item("FLG372")
                g有無f3(73) = viewrock.Item("FLG373")
                g有無f3(74) = viewrock.Item("FLG374")
                g有無f3(75) = viewrock.Item("FLG375")
                g有無f3(76) = viewrock.Item("FLG376")
                g有無f3(77) = viewrock.Item("FLG377")
                g有無f3(78) = viewrock.Item("FLG378")
                g有無f3(79) = viewrock.Item("FLG379")
                g有無f3(80) = viewrock.Item("FLG380")
                g有無f3(81) = viewrock.Item("FLG381")
                g有無f3(82) = viewrock.Item("FLG382")
                g有無f3(83) = viewrock.Item("FLG383")
                g有無f3(84) = viewrock.Item("FLG384")
                g有無f3(85) = viewrock.Item("FLG385")
                g有無f3(86) = viewrock.Item("FLG386")
                g有無f3(87) = viewrock.Item("FLG387")
                g有無f3(88) = viewrock.Item("FLG388")
                g有無f3(89) = viewrock.Item("FLG389")
                g有無f3(90) = viewrock.Item("FLG390")
                g有無f3(91) = viewrock.Item("FLG391")
                g有無f3(92) = viewrock.Item("FLG392")
                g有無f3(93) = viewrock.Item("FLG393")
                g有無f3(94) = viewrock.Item("FLG394")
                g有無f3(95) = viewrock.Item("FLG395")
                g有無f3(96) = viewrock.Item("FLG396")
                g有無f3(97) = viewrock.Item("FLG397")
                g有無f3(98) = viewrock.Item("FLG398")
                g有無f3(99) = viewrock.Item("FLG399")
                ' Labels come in pairs. The F-suffixed label reads flag n and the plain label
                ' reads flag n+1, for example f2(19)/f2(20) for Y070111 and f3(60)/f3(61) for
                ' Y07011A. Only a value of exactly 1 shows a blue "有". Any other value, including
                ' 0, shows a red "無".
                If g有無f2(19) = 1 Then
                    有無Y070111F.Text = "有"
                    有無Y070111F.ForeColor = Color.Blue
                Else
                    有無Y070111F.Text = "無"
                    有無Y070111F.ForeColor = Color.Red
                End If
                ' Each label has its own If, so the two labels of a pair can disagree. With f2(19)
                ' = 1 and f2(20) = 0, Y070111F shows a blue 有 and Y070111 shows a red 無.
                If g有無f2(20) = 1 Then
                    有無Y070111.Text = "有"
                    有無Y070111.ForeColor = Color.Blue
                Else
                    有無Y070111.Text = "無"
                    有無Y070111.ForeColor = Color.Red
                End If
                ' Y070112 follows directly after Y070111, using f2(21) and f2(22).
                If g有無f2(21) = 1 Then
                    有無Y070112F.Text = "有"
                    有無Y070112F.ForeColor = Color.Blue
                Else
                    有無Y070112F.Text = "無"
                    有無Y070112F.ForeColor = Color.Red
                End If
                ' The test is an exact equality, so a stored 2 or -1 shows 無 just as 0 does.
                If g有無f2(22) = 1 Then
                    有無Y070112.Text = "有"
                    有無Y070112.ForeColor = Color.Blue
                Else
                    有無Y070112.Text = "無"
                    有無Y070112.ForeColor = Color.Red
                End If
                ' The flag positions are not contiguous across months: f2 uses 19–22, 50–51, 66–67
                ' and 79–80. Changing which month reads which index must keep each F/plain pair on
                ' adjacent flags.
                If g有無f2(50) = 1 Then
                    有無Y070113F.Text = "有"
                    有無Y070113F.ForeColor = Color.Blue
                Else
                    有無Y070113F.Text = "無"
                    有無Y070113F.ForeColor = Color.Red
                End If
                ' This is the plain partner of Y070113F. It reads f2(51), one slot past the F
                ' label's f2(50).
                If g有無f2(51) = 1 Then
                    有無Y070113.Text = "有"
                    有無Y070113.ForeColor = Color.Blue
                Else
                    有無Y070113.Text = "無"
                    有無Y070113.ForeColor = Color.Red
                End If
                ' Y070114 takes its flags from f2(66) and f2(67).
                If g有無f2(66) = 1 Then
                    有無Y070114F.Text = "有"
                    有無Y070114F.ForeColor = Color.Blue
                Else
                    有無Y070114F.Text = "無"
                    有無Y070114F.ForeColor = Color.Red
                End If
                If g有無f2(67) = 1 Then
                    有無Y070114.Text = "有"
                    有無Y070114.ForeColor = Color.Blue
                Else
                    有無Y070114.Text = "無"
                    有無Y070114.ForeColor = Color.Red
                End If
                ' Y070115 is the last pair read from g有無f2, at slots 79 and 80.
                If g有無f2(79) = 1 Then
                    有無Y070115F.Text = "有"
                    有無Y070115F.ForeColor = Color.Blue
                Else
                    有無Y070115F.Text = "無"
                    有無Y070115F.ForeColor = Color.Red
                End If
                If g有無f2(80) = 1 Then
                    有無Y070115.Text = "有"
                    有無Y070115.ForeColor = Color.Blue
                Else
                    有無Y070115.Text = "無"
                    有無Y070115.ForeColor = Color.Red
                End If
                ' From Y070116 onward the flags come from the third group (FLG3nn), not the
                ' second.
                If g有無f3(1) = 1 Then
                    有無Y070116F.Text = "有"
                    有無Y070116F.ForeColor = Color.Blue
                Else
                    有無Y070116F.Text = "無"
                    有無Y070116F.ForeColor = Color.Red
                End If
                ' This is the plain partner of Y070116F and reads f3(2). The next label, Y070117F,
                ' jumps ahead to f3(15).
                If g有無f3(2) = 1 Then
                    有無Y070116.Text = "有"
                    有無Y070116.ForeColor = Color.Blue
                Else
                    有無Y070116.Text = "無"
                    有無Y070116.ForeColor = Color.Red
                End If
                If g有無f3(15) = 1 Then
                    有無Y070117F.Text = "有"
                    有無Y070117F.ForeColor = Color.Blue
                Else
                    有無Y070117F.Text = "無"
                    有無Y070117F.ForeColor = Color.Red
                End If
                If g有無f3(16) = 1 Then
                    有無Y070117.Text = "有"
                    有無Y070117.ForeColor = Color.Blue
                Else
                    有無Y070117.Text = "無"
                    有無Y070117.ForeColor = Color.Red
                End If
                ' Y070118 and Y070119 continue in step, reading f3(17) and f3(18), then f3(19) and
                ' f3(20).
                If g有無f3(17) = 1 Then
                    有無Y070118F.Text = "有"
                    有無Y070118F.ForeColor = Color.Blue
                Else
                    有無Y070118F.Text = "無"
                    有無Y070118F.ForeColor = Color.Red
                End If
                If g有無f3(18) = 1 Then
                    有無Y070118.Text = "有"
                    有無Y070118.ForeColor = Color.Blue
                Else
                    有無Y070118.Text = "無"
                    有無Y070118.ForeColor = Color.Red
                End If
                If g有無f3(19) = 1 Then
                    有無Y070119F.Text = "有"
                    有無Y070119F.ForeColor = Color.Blue
                Else
                    有無Y070119F.Text = "無"
                    有無Y070119F.ForeColor = Color.Red
                End If
                If g有無f3(20) = 1 Then
                    有無Y070119.Text = "有"
                    有無Y070119.ForeColor = Color.Blue
                Else
                    有無Y070119.Text = "無"
                    有無Y070119.ForeColor = Color.Red
                End If
                ' The item after Y070119 is named Y07011A. Its flags are f3(60) and f3(61).
                If g有無f3(60) = 1 Then
                    有無Y07011AF.Text = "有"
                    有無Y07011AF.ForeColor = Color.Blue
                Else
                    有無Y07011AF.Text = "無"
                    有無Y07011AF.ForeColor = Color.Red
                End If
                ' This is the last label set from a flag. When no row matches, the Else branch
                ' below sets all twenty labels to empty text. A blank label therefore means no row
                ' was found, while 無 means a row exists and that flag is not 1.
                If g有無f3(61) = 1 Then
                    有無Y07011A.Text = "有"
                    有無Y07011A.ForeColor = Color.Blue
                Else
                    有無Y07011A.Text = "無"
                    有無Y07011A.ForeColor = Color.Red
                End If
            Else

                有無Y070111F.Text = ""
                有無Y070111F.ForeColor = Color.Red
                有無Y070111.Text = ""
                有無Y070111.ForeColor = Color.Red
                有無Y070112F.Text = ""
                有無Y070112F.ForeColor = Color.Red
                有無Y070112.Text = ""
                有無Y070112.ForeColor = Color.Red
                有無Y070113F.Text = ""
                有無Y070113F.ForeColor = Color.Red
                有無Y070113.Text = ""
                有無Y070113.ForeColor = Color.Red
                有無Y070114F.Text = ""
                有無Y070114F.ForeColor = Color.Red
                有無Y070114.Text = ""
                有無Y070114.ForeColor = Color.Red
                有無Y070115F.Text = ""
                有無Y070115F.ForeColor = Color.Red
                有無Y070115.Text = ""
                有無Y070115.ForeColor = Color.Red
                有無Y070116F.Text = ""
                有無Y070116F.ForeColor = Color.Red
                有無Y070116.Text = ""
                有無Y070116.ForeColor = Color.Red
                有無Y070117F.Text = ""
                有無Y070117F.ForeColor = Color.Red
                有無Y070117.Text = ""
                有無Y070117.ForeColor = Color.Red
                有無Y070118F.Text = ""
                有無Y070118F.ForeColor = Color.Red
                有無Y070118.Text = ""
                有無Y070118.ForeColor = Color.Red
                有無Y070119F.Text = ""
                有無Y070119F.ForeColor = Color.Red
                有無Y070119.Text = ""
                有無Y070119.ForeColor = Color.Red
                有無Y07011AF.Text = ""
                有無Y07011AF.ForeColor = Color.Red
                有無Y07011A.Text = ""
                有無Y07011A.ForeColor = Color.Red
            End If

            ' Disconnect runs only on the success path. When an exception occurs, this line is
            ' skipped and the Finally block's Dispose is what releases the connection object.
            db_jksLocal.Disconnect()

            '---------------------------------------------------------------------'

            viewrock.Dispose()

        Catch ex As Exception
            ' If an exception occurs while the columns are being read, the arrays are left partly
            ' filled and the labels are left unchanged from before the call. Finally still runs
            ' after this Exit Sub.
            JMsgBox("有無Set", ex.Message)
            ' Nothing follows the Try block except End Sub, so this Exit Sub ends the method
            ' exactly as falling through would.
            Exit Sub
        Finally
            ' This runs whether the Try completed or the Catch returned. The connection object is
            ' therefore disposed both after a normal finish and after any exception raised from
            ' Connect onward.
            db_jksLocal.Dispose()
        End Try

    End Sub

End Class
