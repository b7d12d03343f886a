' Reads one row of yes/no flags from 実績有無表 for the current year, prefecture code and insurer code,
' and shows twenty of those flags on the page as 有 or 無 labels. Prs_有無Set first calls jan.JAN更新
' with the same three keys plus Mn.複保F, and stops at once if that call returns false, so the table
' is read only after that call succeeds. It then zeroes three flag arrays declared outside this
' method (g有無f1, g有無f2, g有無f3), fills them from the row by column number, and uses chosen entries
' to set the text and colour of ten pairs of labels. OdbcDbIf handles the connection, query and
' disconnect, and JMsgBox shows any error to the user.
Imports System
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Drawing
Imports Microsoft.Reporting.WebForms


Partial Public Class JMENU2_K711
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Runs in a fixed order: the JAN更新 call, the query text, the array reset, then connect, read,
    ''' fill and label update. The arrays stay zero when no row matches, so code that reads g有無f1,
    ''' g有無f2 or g有無f3 after this method sees zero for any flag that was not loaded.
    ''' </summary>
    Private Sub Prs_有無Set()
        ' Assigned only inside the Try, after the connection opens. It is disposed only on the
        ' normal path near the end of the Try.
        Dim OdbcReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' Created before the Try so that the Finally block can always dispose it, even when
        ' Connect or the query throws.
        Dim cmDB As New OdbcDbIf

        ' Guard step. The method reads the table only when JAN更新 returns true for the current
        ' year, prefecture code, insurer code and Mn.複保F. The literal arguments 1 and 887 are
        ' passed through as they stand.
        If Not (jan.JAN更新(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887)) Then
            ' On failure the user gets a message and the method exits before the array reset. The
            ' flag arrays and the twenty labels keep whatever values an earlier call left in them.
            JMsgBox("実績有無ファイル", "更新に失敗しました。")
            Exit Sub
        End If

        ' Builds the query by joining text, keyed on the same three values passed to JAN更新. For
        ' example, with a prefecture code of 13 and an insurer code of 130001, the text ends
        ' "Where NENDO ='<year>' And TCD =13 And HCD =130001;".
        strSQL = "Select"
        strSQL &= " *"
        strSQL &= " From 実績有無表"
        ' NENDO is compared as quoted text. TCD and HCD on the next two lines are not quoted, so
        ' their values go into the SQL as bare numbers.
        strSQL &= " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        strSQL &= "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        strSQL &= "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' A trailing semicolon ends the statement. It is part of the string that is passed to
        ' ExecuteSql2.
        strSQL &= ";"

        ' The reset runs outside the Try, so the arrays are cleared even if the connection later
        ' fails.
        Dim i As Integer
        ' Each array must have an upper bound of at least 99, or this loop throws before the Try
        ' begins. Index 0 is cleared here but no column ever fills it, so it always stays 0 after
        ' this method runs.
        For i = 0 To 99
            g有無f1(i) = 0
            g有無f2(i) = 0
            g有無f3(i) = 0
        Next

        ' Everything from the connect step down is guarded. Any exception skips the rest of the
        ' block, goes to the Catch, and then to cmDB.Dispose in the Finally.
        Try
            ' The three identical strings and the -1 are passed to OdbcDbIf.Connect as they stand.
            ' How they are used is decided inside that class.
            cmDB.Connect("kokuho", "kokuho", "kokuho", -1)
            ' Returns an OdbcDataReader over the result. The -1 is passed through to ExecuteSql2
            ' unchanged.
            OdbcReader = cmDB.ExecuteSql2(strSQL, -1)    '   SQL文を実行
            ' When no row matches, the Else branch sets all twenty labels to empty text and red.
            ' The arrays then keep the zeros from the reset loop.
            If OdbcReader.HasRows = True Then       '   該当データ有り？
                ' Only one Read call is made, so if several rows match the keys, only the first
                ' row returned is used.
                OdbcReader.Read()

                ' g有無f1(i) comes from column FLG plus i as two digits, from FLG01 to FLG99. If a
                ' column value cannot be converted to the array's element type, control jumps to
                ' the Catch, and every later entry keeps its zero from the reset.
                g有無f1(1) = OdbcReader("FLG01")
                g有無f1(2) = OdbcReader("FLG02")
                g有無f1(3) = OdbcReader("FLG03")
                g有無f1(4) = OdbcReader("FLG04")
                g有無f1(5) = OdbcReader("FLG05")
                g有無f1(6) = OdbcReader("FLG06")
                g有無f1(7) = OdbcReader("FLG07")
                g有無f1(8) = OdbcReader("FLG08")
                g有無f1(9) = OdbcReader("FLG09")
                g有無f1(10) = OdbcReader("FLG10")
                g有無f1(11) = OdbcReader("FLG11")
                g有無f1(12) = OdbcReader("FLG12")
                g有無f1(13) = OdbcReader("FLG13")
                g有無f1(14) = OdbcReader("FLG14")
                g有無f1(15) = OdbcReader("FLG15")
                g有無f1(16) = OdbcReader("FLG16")
                g有無f1(17) = OdbcReader("FLG17")
                g有無f1(18) = OdbcReader("FLG18")
                g有無f1(19) = OdbcReader("FLG19")
                g有無f1(20) = OdbcReader("FLG20")
                g有無f1(21) = OdbcReader("FLG21")
                g有無f1(22) = OdbcReader("FLG22")
                g有無f1(23) = OdbcReader("FLG23")
                g有無f1(24) = OdbcReader("FLG24")
                g有無f1(25) = OdbcReader("FLG25")
                g有無f1(26) = OdbcReader("FLG26")
                g有無f1(27) = OdbcReader("FLG27")
                g有無f1(28) = OdbcReader("FLG28")
                g有無f1(29) = OdbcReader("FLG29")
                g有無f1(30) = OdbcReader("FLG30")
                g有無f1(31) = OdbcReader("FLG31")
                g有無f1(32) = OdbcReader("FLG32")
                g有無f1(33) = OdbcReader("FLG33")
                g有無f1(34) = OdbcReader("FLG34")
                g有無f1(35) = OdbcReader("FLG35")
                g有無f1(36) = OdbcReader("FLG36")
                g有無f1(37) = OdbcReader("FLG37")
                g有無f1(38) = OdbcReader("FLG38")
                g有無f1(39) = OdbcReader("FLG39")
                g有無f1(40) = OdbcReader("FLG40")
                g有無f1(41) = OdbcReader("FLG41")
                g有無f1(42) = OdbcReader("FLG42")
                g有無f1(43) = OdbcReader("FLG43")
                g有無f1(44) = OdbcReader("FLG44")
                g有無f1(45) = OdbcReader("FLG45")
                g有無f1(46) = OdbcReader("FLG46")
                g有無f1(47) = OdbcReader("FLG47")
                g有無f1(48) = OdbcReader("FLG48")
                g有無f1(49) = OdbcReader("FLG49")
                g有無f1(50) = OdbcReader("FLG50")
                g有無f1(51) = OdbcReader("FLG51")
                g有無f1(52) = OdbcReader("FLG52")
                g有無f1(53) = OdbcReader("FLG53")
                g有無f1(54) = OdbcReader("FLG54")
                g有無f1(55) = OdbcReader("FLG55")
                g有無f1(56) = OdbcReader("FLG56")
                g有無f1(57) = OdbcReader("FLG57")
                g有無f1(58) = OdbcReader("FLG58")
                g有無f1(59) = OdbcReader("FLG59")
                g有無f1(60) = OdbcReader("FLG60")
                g有無f1(61) = OdbcReader("FLG61")
                g有無f1(62) = OdbcReader("FLG62")
                g有無f1(63) = OdbcReader("FLG63")
                g有無f1(64) = OdbcReader("FLG64")
                g有無f1(65) = OdbcReader("FLG65")
                g有無f1(66) = OdbcReader("FLG66")
                g有無f1(67) = OdbcReader("FLG67")
                g有無f1(68) = OdbcReader("FLG68")
                g有無f1(69) = OdbcReader("FLG69")
                g有無f1(70) = OdbcReader("FLG70")
                g有無f1(71) = OdbcReader("FLG71")
                g有無f1(72) = OdbcReader("FLG72")
                g有無f1(73) = OdbcReader("FLG73")
                g有無f1(74) = OdbcReader("FLG74")
                g有無f1(75) = OdbcReader("FLG75")
                g有無f1(76) = OdbcReader("FLG76")
                g有無f1(77) = OdbcReader("FLG77")
                g有無f1(78) = OdbcReader("FLG78")
                g有無f1(79) = OdbcReader("FLG79")
                g有無f1(80) = OdbcReader("FLG80")
                g有無f1(81) = OdbcReader("FLG81")
                g有無f1(82) = OdbcReader("FLG82")
                g有無f1(83) = OdbcReader("FLG83")
                g有無f1(84) = OdbcReader("FLG84")
                g有無f1(85) = OdbcReader("FLG85")
                g有無f1(86) = OdbcReader("FLG86")
                g有無f1(87) = OdbcReader("FLG87")
                g有無f1(88) = OdbcReader("FLG88")
                g有無f1(89) = OdbcReader("FLG89")
                g有無f1(90) = OdbcReader("FLG90")
                g有無f1(91) = OdbcReader("FLG91")
                g有無f1(92) = OdbcReader("FLG92")
                g有無f1(93) = OdbcReader("FLG93")
                g有無f1(94) = OdbcReader("FLG94")
                g有無f1(95) = OdbcReader("FLG95")
                g有無f1(96) = OdbcReader("FLG96")
                g有無f1(97) = OdbcReader("FLG97")
                g有無f1(98) = OdbcReader("FLG98")
                g有無f1(99) = OdbcReader("FLG99")

                ' g有無f2(i) comes from column FLG2 plus i as two digits. For example, g有無f2(19)
                ' comes from FLG219 and g有無f2(99) from FLG299.
                g有無f2(1) = OdbcReader("FLG201")
                g有無f2(2) = OdbcReader("FLG202")
                g有無f2(3) = OdbcReader("FLG203")
                g有無f2(4) = OdbcReader("FLG204")
                g有無f2(5) = OdbcReader("FLG205")
                g有無f2(6) = OdbcReader("FLG206")
                g有無f2(7) = OdbcReader("FLG207")
                g有無f2(8) = OdbcReader("FLG208")
                g有無f2(9) = OdbcReader("FLG209")
                g有無f2(10) = OdbcReader("FLG210")
                g有無f2(11) = OdbcReader("FLG211")
                g有無f2(12) = OdbcReader("FLG212")
                g有無f2(13) = OdbcReader("FLG213")
                g有無f2(14) = OdbcReader("FLG214")
                g有無f2(15) = OdbcReader("FLG215")
                g有無f2(16) = OdbcReader("FLG216")
                g有無f2(17) = OdbcReader("FLG217")
                g有無f2(18) = OdbcReader("FLG218")
                g有無f2(19) = OdbcReader("FLG219")
                g有無f2(20) = OdbcReader("FLG220")
                g有無f2(21) = OdbcReader("FLG221")
                g有無f2(22) = OdbcReader("FLG222")
                g有無f2(23) = OdbcReader("FLG223")
                g有無f2(24) = OdbcReader("FLG224")
                g有無f2(25) = OdbcReader("FLG225")
                g有無f2(26) = OdbcReader("FLG226")
                g有無f2(27) = OdbcReader("FLG227")
                g有無f2(28) = OdbcReader("FLG228")
                g有無f2(29) = OdbcReader("FLG229")
                g有無f2(30) = OdbcReader("FLG230")
                g有無f2(31) = OdbcReader("FLG231")
                g有無f2(32) = OdbcReader("FLG232")
                g有無f2(33) = OdbcReader("FLG233")
                g有無f2(34) = OdbcReader("FLG234")
                g有無f2(35) = OdbcReader("FLG235")
                g有無f2(36) = OdbcReader("FLG236")
                g有無f2(37) = OdbcReader("FLG237")
                g有無f2(38) = OdbcReader("FLG238")
                g有無f2(39) = OdbcReader("FLG239")
                g有無f2(40) = OdbcReader("FLG240")
                g有無f2(41) = OdbcReader("FLG241")
                g有無f2(42) = OdbcReader("FLG242")
                g有無f2(43) = OdbcReader("FLG243")
                g有無f2(44) = OdbcReader("FLG244")
                g有無f2(45) = OdbcReader("FLG245")
                g有無f2(46) = OdbcReader("FLG246")
                g有無f2(47) = OdbcReader("FLG247")
                g有無f2(48) = OdbcReader("FLG248")
                g有無f2(49) = OdbcReader("FLG249")
                g有無f2(50) = OdbcReader("FLG250")
                g有無f2(51) = OdbcReader("FLG251")
                g有無f2(52) = OdbcReader("FLG252")
                g有無f2(53) = OdbcReader("FLG253")
                g有無f2(54) = OdbcReader("FLG254")
                g有無f2(55) = OdbcReader("FLG255")
                g有無f2(56) = OdbcReader("FLG256")
                g有無f2(57) = OdbcReader("FLG257")
                g有無f2(58) = OdbcReader("FLG258")
                g有無f2(59) = OdbcReader("FLG259")
                g有無f2(60) = OdbcReader("FLG260")
                g有無f2(61) = OdbcReader("FLG261")
                g有無f2(62) = OdbcReader("FLG262")
                g有無f2(63) = OdbcReader("FLG263")
                g有無f2(64) = OdbcReader("FLG264")
                g有無f2(65) = OdbcReader("FLG265")
                g有無f2(66) = OdbcReader("FLG266")
                g有無f2(67) = OdbcReader("FLG267")
                g有無f2(68) = OdbcReader("FLG268")
                g有無f2(69) = OdbcReader("FLG269")
                g有無f2(70) = OdbcReader("FLG270")
                g有無f2(71) = OdbcReader("FLG271")
                g有無f2(72) = OdbcReader("FLG272")
                g有無f2(73) = OdbcReader("FLG273")
                g有無f2(74) = OdbcReader("FLG274")
                g有無f2(75) = OdbcReader("FLG275")
                g有無f2(76) = OdbcReader("FLG276")
                g有無f2(77) = OdbcReader("FLG277")
                g有無f2(78) = OdbcReader("FLG278")
                g有無f2(79) = OdbcReader("FLG279")
                g有無f2(80) = OdbcReader("FLG280")
                g有無f2(81) = OdbcReader("FLG281")
                g有無f2(82) = OdbcReader("FLG282")
                g有無f2(83) = OdbcReader("FLG283")
                g有無f2(84) = OdbcReader("FLG284")
                g有無f2(85) = OdbcReader("FLG285")
                g有無f2(86) = OdbcReader("FLG286")
                g有無f2(87) = OdbcReader("FLG287")
                g有無f2(88) = OdbcReader("FLG288")
                g有無f2(89) = OdbcReader("FLG289")
                g有無f2(90) = OdbcReader("FLG290")
                g有無f2(91) = OdbcReader("FLG291")
                g有無f2(92) = OdbcReader("FLG292")
                g有無f2(93) = OdbcReader("FLG293")
                g有無f2(94) = OdbcReader("FLG294")
                g有無f2(95) = OdbcReader("FLG295")
                g有無f2(96) = OdbcReader("FLG296")
                g有無f2(97) = OdbcReader("FLG297")
                g有無f2(98) = OdbcReader("FLG298")
                g有無f2(99) = OdbcReader("FLG299")

                ' g有無f3(i) follows the same pattern with the prefix FLG3, so g有無f3(1) comes from
                ' FLG301 and g有無f3(61) from FLG361.
                g有無f3(1) = OdbcReader("FLG301")
                g有無f3(2) = OdbcReader("FLG302")
                g有無f3(3) = OdbcReader("FLG303")
                g有無f3(4) = OdbcReader("FLG304")
                g有無f3(5) = OdbcReader("FLG305")
                g有無f3(6) = OdbcReader("FLG306")
                g有無f3(7) = OdbcReader("FLG307")
                g有無f3(8) = OdbcReader("FLG308")
                g有無f3(9) = OdbcReader("FLG309")
                g有無f3(10) = OdbcReader("FLG310")
                g有無f3(11) = OdbcReader("FLG311")
                g有無f3(12) = OdbcReader("FLG312")
                g有無f3(13) = OdbcReader("FLG313")
                g有無f3(14) = OdbcReader("FLG314")
                g有無f3(15) = OdbcReader("FLG315")
                g有無f3(16) = OdbcReader("FLG316")
                g有無f3(17) = OdbcReader("FLG317")
                g有無f3(18) = OdbcReader("FLG318")
                g有無f3(19) = OdbcReader("FLG319")
                g有無f3(20) = OdbcReader("FLG320")
                g有無f3(21) = OdbcReader("FLG321")
                g有無f3(22) = OdbcReader("FLG322")
                g有無f3(23) = OdbcReader("FLG323")
                g有無f3(24) = OdbcReader("FLG324")
                g有無f3(25) = OdbcReader("FLG325")
                g有無f3(26) = OdbcReader("FLG326")
                g有無f3(27) = OdbcReader("FLG327")
                g有無f3(28) = OdbcReader("FLG328")
                g有無f3(29) = OdbcReader("FLG329")
                g有無f3(30) = OdbcReader("FLG330")
                g有無f3(31) = OdbcReader("FLG331")
                g有無f3(32) = OdbcReader("FLG332")
                g有無f3(33) = OdbcReader("FLG333")
                g有無f3(34) = OdbcReader("FLG334")
                g有無f3(35) = OdbcReader("FLG335")
                g有無f3(36) = OdbcReader("FLG336")
                g有無f3(37) = OdbcReader("FLG337")
                g有無f3(38) = OdbcReader("FLG338")
                g有無f3(39) = OdbcReader("FLG339")
                g有無f3(40) = OdbcReader("FLG340")
                g有無f3(41) = OdbcReader("FLG341")
                g有無f3(42) = OdbcReader("FLG342")
                g有無f3(43) = OdbcReader("FLG343")
                g有無f3(44) = OdbcReader("FLG344")
                g有無f3(45) = OdbcReader("FLG345")
                g有無f3(46) = OdbcReader("FLG346")
                g有無f3(47) = OdbcReader("FLG347")
                g有無f3(48) = OdbcReader("FLG348")
                g有無f3(49) = OdbcReader("FLG349")
                g有無f3(50) = OdbcReader("FLG350")
                g有無f3(51) = OdbcReader("FLG351")
                g有無f3(52) = OdbcReader("FLG352")
                g有無f3(53) = OdbcReader("FLG353")
                g有無f3(54) = OdbcReader("FLG354")
                g有無f3(55) = OdbcReader("FLG355")
                g有無f3(56) = OdbcReader("FLG356")
                g有無f3(57) = OdbcReader("FLG357")
                g有無f3(58) = OdbcReader("FLG358")
                g有無f3(59) = OdbcReader("FLG359")
                g有無f3(60) = OdbcReader("FLG360")
                g有無f3(61) = OdbcReader("FLG361")
                g有無f3(62) = OdbcReader("FLG362")
                g有無f3(63) = OdbcReader("FLG363")
                g有無f3(64) = OdbcReader("FLG364")
                g有無f3(65) = OdbcReader("FLG365")
                g有無f3(66) = OdbcReader("FLG366")
                g有無f3(67) = OdbcReader("FLG367")
                g有無f3(68) = OdbcReader("FLG368")
                g有無f3(69) = OdbcReader("FLG369")
                g有無f3(70) = OdbcReader("FLG370")
                g有無f3(71) = OdbcReader("FLG371")
                g有無f3(72) = OdbcReader("FLG372")
                g有無f3(73) = OdbcReader("FLG373")
                g有無f3(74) = OdbcReader("FLG374")
                g有無f3(75) = OdbcReader("FLG375")
                g有無f3(76) = OdbcReader("FLG376")
                g有無f3(77) = OdbcReader("FLG377")
                g有無f3(78) = OdbcReader("FLG378")
                g有無f3(79) = OdbcReader("FLG379")
                g有無f3(80) = OdbcReader("FLG380")
                g有無f3(81) = OdbcReader("FLG381")
                g有無f3(82) = OdbcReader("FLG382")
                g有無f3(83) = OdbcReader("FLG383")
                g有無f3(84) = OdbcReader("FLG384")
                g有無f3(85) = OdbcReader("FLG385")
                g有無f3(86) = OdbcReader("FLG386")
                g有無f3(87) = OdbcReader("FLG387")
                g有無f3(88) = OdbcReader("FLG388")
                g有無f3(89) = OdbcReader("FLG389")
                g有無f3(90) = OdbcReader("FLG390")
                g有無f3(91) = OdbcReader("FLG391")
                g有無f3(92) = OdbcReader("FLG392")
                g有無f3(93) = OdbcReader("FLG393")
                g有無f3(94) = OdbcReader("FLG394")
                g有無f3(95) = OdbcReader("FLG395")
                g有無f3(96) = OdbcReader("FLG396")
                g有無f3(97) = OdbcReader("FLG397")
                g有無f3(98) = OdbcReader("FLG398")
                g有無f3(99) = OdbcReader("FLG399")

                ' Each label pair works the same way. A flag equal to exactly 1 shows 有 in blue,
                ' and any other value, zero included, shows 無 in red. In each pair, the lower of
                ' two consecutive flag indices drives the label ending in F, and the next index
                ' drives the label without F. Here g有無f2(19) drives 有無Y070111F.
                If g有無f2(19) = 1 Then
                    有無Y070111F.Text = "有"
                    有無Y070111F.ForeColor = Color.Blue
                Else
                    有無Y070111F.Text = "無"
                    有無Y070111F.ForeColor = Color.Red
                End If
                ' Second half of the 111 pair. g有無f2(20) comes from column FLG220.
                If g有無f2(20) = 1 Then
                    有無Y070111.Text = "有"
                    有無Y070111.ForeColor = Color.Blue
                Else
                    有無Y070111.Text = "無"
                    有無Y070111.ForeColor = Color.Red
                End If
                ' The 112 pair uses g有無f2(21) and g有無f2(22), the entries right after the 111 pair.
                If g有無f2(21) = 1 Then
                    有無Y070112F.Text = "有"
                    有無Y070112F.ForeColor = Color.Blue
                Else
                    有無Y070112F.Text = "無"
                    有無Y070112F.ForeColor = Color.Red
                End If
                ' g有無f2(22), read from FLG222, sets the plain 112 label.
                If g有無f2(22) = 1 Then
                    有無Y070112.Text = "有"
                    有無Y070112.ForeColor = Color.Blue
                Else
                    有無Y070112.Text = "無"
                    有無Y070112.ForeColor = Color.Red
                End If
                ' g有無f2 entries 23 to 49 are loaded but not shown on this page. The 113 pair reads
                ' entries 50 and 51 (FLG250 and FLG251).
                If g有無f2(50) = 1 Then
                    有無Y070113F.Text = "有"
                    有無Y070113F.ForeColor = Color.Blue
                Else
                    有無Y070113F.Text = "無"
                    有無Y070113F.ForeColor = Color.Red
                End If
                ' g有無f2(51) sets the plain 113 label.
                If g有無f2(51) = 1 Then
                    有無Y070113.Text = "有"
                    有無Y070113.ForeColor = Color.Blue
                Else
                    有無Y070113.Text = "無"
                    有無Y070113.ForeColor = Color.Red
                End If
                ' The 114 pair jumps to g有無f2(66) and g有無f2(67), from FLG266 and FLG267.
                If g有無f2(66) = 1 Then
                    有無Y070114F.Text = "有"
                    有無Y070114F.ForeColor = Color.Blue
                Else
                    有無Y070114F.Text = "無"
                    有無Y070114F.ForeColor = Color.Red
                End If
                ' g有無f2(67) sets the plain 114 label.
                If g有無f2(67) = 1 Then
                    有無Y070114.Text = "有"
                    有無Y070114.ForeColor = Color.Blue
                Else
                    有無Y070114.Text = "無"
                    有無Y070114.ForeColor = Color.Red
                End If
                ' The 115 pair uses g有無f2(79) and g有無f2(80). After it, the labels switch from
                ' g有無f2 to g有無f3.
                If g有無f2(79) = 1 Then
                    有無Y070115F.Text = "有"
                    有無Y070115F.ForeColor = Color.Blue
                Else
                    有無Y070115F.Text = "無"
                    有無Y070115F.ForeColor = Color.Red
                End If
                ' g有無f2(80) is the last g有無f2 entry shown. It comes from FLG280.
                If g有無f2(80) = 1 Then
                    有無Y070115.Text = "有"
                    有無Y070115.ForeColor = Color.Blue
                Else
                    有無Y070115.Text = "無"
                    有無Y070115.ForeColor = Color.Red
                End If
                ' From here on the flags come from g有無f3. The 116 pair uses entries 1 and 2
                ' (FLG301 and FLG302).
                If g有無f3(1) = 1 Then
                    有無Y070116F.Text = "有"
                    有無Y070116F.ForeColor = Color.Blue
                Else
                    有無Y070116F.Text = "無"
                    有無Y070116F.ForeColor = Color.Red
                End If
                ' g有無f3(2) sets the plain 116 label.
                If g有無f3(2) = 1 Then
                    有無Y070116.Text = "有"
                    有無Y070116.ForeColor = Color.Blue
                Else
                    有無Y070116.Text = "無"
                    有無Y070116.ForeColor = Color.Red
                End If
                ' The 117 pair uses g有無f3(15) and g有無f3(16). The 118 and 119 pairs continue with
                ' entries 17 to 20, so six consecutive entries drive three pairs.
                If g有無f3(15) = 1 Then
                    有無Y070117F.Text = "有"
                    有無Y070117F.ForeColor = Color.Blue
                Else
                    有無Y070117F.Text = "無"
                    有無Y070117F.ForeColor = Color.Red
                End If
                ' g有無f3(16) sets the plain 117 label.
                If g有無f3(16) = 1 Then
                    有無Y070117.Text = "有"
                    有無Y070117.ForeColor = Color.Blue
                Else
                    有無Y070117.Text = "無"
                    有無Y070117.ForeColor = Color.Red
                End If
                ' The 118 pair uses g有無f3(17) and g有無f3(18).
                If g有無f3(17) = 1 Then
                    有無Y070118F.Text = "有"
                    有無Y070118F.ForeColor = Color.Blue
                Else
                    有無Y070118F.Text = "無"
                    有無Y070118F.ForeColor = Color.Red
                End If
                ' g有無f3(18) sets the plain 118 label.
                If g有無f3(18) = 1 Then
                    有無Y070118.Text = "有"
                    有無Y070118.ForeColor = Color.Blue
                Else
                    有無Y070118.Text = "無"
                    有無Y070118.ForeColor = Color.Red
                End If
                ' The 119 pair uses g有無f3(19) and g有無f3(20).
                If g有無f3(19) = 1 Then
                    有無Y070119F.Text = "有"
                    有無Y070119F.ForeColor = Color.Blue
                Else
                    有無Y070119F.Text = "無"
                    有無Y070119F.ForeColor = Color.Red
                End If
                ' g有無f3(20) sets the plain 119 label.
                If g有無f3(20) = 1 Then
                    有無Y070119.Text = "有"
                    有無Y070119.ForeColor = Color.Blue
                Else
                    有無Y070119.Text = "無"
                    有無Y070119.ForeColor = Color.Red
                End If
                ' The last pair uses the suffix 11A, which follows 119, and reads g有無f3(60) and
                ' g有無f3(61) (FLG360 and FLG361). None of the g有無f1 entries drive any label here.
                If g有無f3(60) = 1 Then
                    有無Y07011AF.Text = "有"
                    有無Y07011AF.ForeColor = Color.Blue
                Else
                    有無Y07011AF.Text = "無"
                    有無Y07011AF.ForeColor = Color.Red
                End If
                ' g有無f3(61) sets the plain 11A label, the last of the twenty labels set when a row
                ' is found.
                If g有無f3(61) = 1 Then
                    有無Y07011A.Text = "有"
                    有無Y07011A.ForeColor = Color.Blue
                Else
                    有無Y07011A.Text = "無"
                    有無Y07011A.ForeColor = Color.Red
                End If
            Else                                    '   該当データ無し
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

            ' The disconnect happens only on the normal path. If an exception is thrown, this call
            ' and the reader Dispose below are skipped, and only cmDB.Dispose in the Finally runs.
            cmDB.Disconnect()

            ' The reader is disposed after the disconnect, once every value the method needs has
            ' been copied into the arrays and labels.
            OdbcReader.Dispose()
        Catch ex As Exception
            ' The exception text is shown under the title 有無Set. Labels already set before the
            ' error keep their new values, and any not yet reached keep their earlier ones.
            JMsgBox("有無Set", ex.Message)
        Finally
            ' Runs on both the normal and the error path. It does not run when the JAN更新 guard
            ' exits early, because that exit happens before the Try is entered.
            cmDB.Dispose()
        End Try
    End Sub
End Class
