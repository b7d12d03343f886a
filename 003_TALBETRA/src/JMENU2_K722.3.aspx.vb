' Reads one row of presence flags from the 実績有無表 table over ODBC and shows twenty of them on the
' page as 有/無 labels. Prs_有無Set first calls jan.JAN更新 and stops at once if that returns False.
' Otherwise it clears the three flag arrays g有無f1, g有無f2 and g有無f3, then queries by gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. It copies columns FLG01–FLG99, FLG201–FLG299 and FLG301–FLG399
' into indexes 1 to 99 of those arrays and paints the labels from selected indexes. The filter
' values and arrays are state outside the method, so they must hold the wanted values before the
' call, and other code sees the loaded flags after it. Database and reader errors are shown
' through JMsgBox rather than thrown to the caller.
Imports System.Data.Odbc
Imports System.Web.UI

Partial Public Class JMENU2_K722
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Takes no parameters and returns nothing; its results are the contents of the three flag
    ''' arrays and the Text and ForeColor of twenty labels. The steps run in a fixed order: the
    ''' JAN更新 check, the array reset, the query, then label painting. A False from the check
    ''' therefore leaves both the arrays and the labels exactly as an earlier call left them.
    ''' </summary>
    Private Sub Prs_有無Set()
        ' Stays Nothing until ExecuteSql2 returns inside the Try; it is disposed only on the
        ' normal path at the end of the Try.
        Dim dr As OdbcDataReader = Nothing
        ' The query text is built piece by piece below, and each piece starts with a space so the
        ' parts do not run together.
        Dim SqlWrk As String = ""
        ' Created before the JAN更新 check but connected only inside the Try; the Finally block
        ' disposes it on every path that enters the Try.
        Dim Db1 As New OdbcDbIf
        ' Loop counter for clearing indexes 0 to 99 of each flag array.
        Dim x As Integer

        ' The call gets the year, the two codes, Mn.複保F and the constants 1 and 887. Only its
        ' Boolean result is used here, and False ends the whole method before any database access.
        If jan.JAN更新(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887) = False Then
            ' The title names the 実績有無 file and the message says the update failed, so the user
            ' learns why the labels did not change.
            JMsgBox("実績有無ファイル", "更新に失敗しました。")
            ' This exit comes before the Try, so no connection is open yet, and the flag arrays
            ' still hold their previous contents because the reset loop has not run.
            Exit Sub
        End If

        '****************************************
        '　実績有無表より有無ﾌﾗｸﾞを取得ｼｸﾞ
        '****************************************
        SqlWrk = "Select"
        ' Select * makes every FLG column available by name to dr.Item. If a column named below is
        ' absent from the table, that dr.Item call throws and control goes to the Catch.
        SqlWrk = SqlWrk & " *"
        SqlWrk = SqlWrk & " From 実績有無表"
        ' NENDO is compared as a quoted string literal built from gﾈﾝﾄﾞ, so a value X produces
        ' Where NENDO ='X'.
        SqlWrk = SqlWrk & " Where NENDO =" & "'" & gﾈﾝﾄﾞ & "'"
        ' TCD and HCD are appended without quotes, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must render
        ' as literals the database accepts in a numeric comparison. With values 13 and 5, the tail
        ' reads And TCD =13 And HCD =5.
        SqlWrk = SqlWrk & "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        SqlWrk = SqlWrk & "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' A semicolon ends the statement before it goes to ExecuteSql2.
        SqlWrk = SqlWrk & ";"

        ' Clears indexes 0 through 99 so no flag from an earlier call survives. When no row is
        ' found, the arrays stay all zero, and index 0 is never loaded from the table, so it is 0
        ' once this loop has run. Each array needs an upper bound of at least 99, and because this
        ' loop runs outside the Try, an out-of-range error here would reach the caller instead of
        ' JMsgBox.
        For x = 0 To 99
            g有無f1(x) = 0                     'フラグ配列１ｼｸﾞ
            g有無f2(x) = 0                     'フラグ配列２ｼｸﾞ
            g有無f3(x) = 0                     'フラグ配列３ｼｸﾞ
        Next

        ' Everything from connecting to painting the labels sits inside this Try. Any exception,
        ' such as a failed connection, a missing column or a value the array element cannot take,
        ' ends in the Catch. If it happens while the columns are being copied, the labels keep
        ' their previous text.
        Try
            ' Opens the connection with three identical string arguments and -1; the query below
            ' runs on this connection.
            Db1.Connect("kokuho", "kokuho", "kokuho", -1)
            ' ExecuteSql2 returns an OdbcDataReader placed before the first row, so HasRows is
            ' checked before Read. An empty result therefore takes the Else branch instead of
            ' reading a row that does not exist.
            dr = Db1.ExecuteSql2(SqlWrk, -1)
            ' With no matching row, the Else branch blanks all twenty labels and colours them red.
            ' This keeps the no-record case (empty text) apart from a record whose flag is not 1
            ' (text 無, also red).
            If dr.HasRows = True Then
                ' Only the first row is read. If several rows share the same NENDO, TCD and HCD,
                ' the rest are ignored, and which one comes first is up to the database, since the
                ' query has no Order By.
                dr.Read()

                ' Column FLGnn goes into g有無f1(n) for n from 1 to 99, written with two digits, so
                ' FLG07 fills index 7. The value is stored as dr.Item returns it, with whatever
                ' conversion the array's element type needs on assignment.
                g有無f1(1) = (dr.Item("FLG01"))     'フラグ
                g有無f1(2) = (dr.Item("FLG02"))     'フラグ
                g有無f1(3) = (dr.Item("FLG03"))     'フラグ
                g有無f1(4) = (dr.Item("FLG04"))     'フラグ
                g有無f1(5) = (dr.Item("FLG05"))     'フラグ
                g有無f1(6) = (dr.Item("FLG06"))     'フラグ
                g有無f1(7) = (dr.Item("FLG07"))     'フラグ
                g有無f1(8) = (dr.Item("FLG08"))     'フラグ
                g有無f1(9) = (dr.Item("FLG09"))     'フラグ
                g有無f1(10) = (dr.Item("FLG10"))     'フラグ

                g有無f1(11) = (dr.Item("FLG11"))     'フラグ
                g有無f1(12) = (dr.Item("FLG12"))     'フラグ
                g有無f1(13) = (dr.Item("FLG13"))     'フラグ
                g有無f1(14) = (dr.Item("FLG14"))     'フラグ
                g有無f1(15) = (dr.Item("FLG15"))     'フラグ
                g有無f1(16) = (dr.Item("FLG16"))     'フラグ
                g有無f1(17) = (dr.Item("FLG17"))     'フラグ
                g有無f1(18) = (dr.Item("FLG18"))     'フラグ
                g有無f1(19) = (dr.Item("FLG19"))     'フラグ
                g有無f1(20) = (dr.Item("FLG20"))     'フラグ

                g有無f1(21) = (dr.Item("FLG21"))     'フラグ
                g有無f1(22) = (dr.Item("FLG22"))     'フラグ
                g有無f1(23) = (dr.Item("FLG23"))     'フラグ
                g有無f1(24) = (dr.Item("FLG24"))     'フラグ
                g有無f1(25) = (dr.Item("FLG25"))     'フラグ
                g有無f1(26) = (dr.Item("FLG26"))     'フラグ
                g有無f1(27) = (dr.Item("FLG27"))     'フラグ
                g有無f1(28) = (dr.Item("FLG28"))     'フラグ
                g有無f1(29) = (dr.Item("FLG29"))     'フラグ
                g有無f1(30) = (dr.Item("FLG30"))     'フラグ

                g有無f1(31) = (dr.Item("FLG31"))     'フラグ
                g有無f1(32) = (dr.Item("FLG32"))     'フラグ
                g有無f1(33) = (dr.Item("FLG33"))     'フラグ
                g有無f1(34) = (dr.Item("FLG34"))     'フラグ
                g有無f1(35) = (dr.Item("FLG35"))     'フラグ
                g有無f1(36) = (dr.Item("FLG36"))     'フラグ
                g有無f1(37) = (dr.Item("FLG37"))     'フラグ
                g有無f1(38) = (dr.Item("FLG38"))     'フラグ
                g有無f1(39) = (dr.Item("FLG39"))     'フラグ
                g有無f1(40) = (dr.Item("FLG40"))     'フラグ

                g有無f1(41) = (dr.Item("FLG41"))     'フラグ
                g有無f1(42) = (dr.Item("FLG42"))     'フラグ
                g有無f1(43) = (dr.Item("FLG43"))     'フラグ
                g有無f1(44) = (dr.Item("FLG44"))     'フラグ
                g有無f1(45) = (dr.Item("FLG45"))     'フラグ
                g有無f1(46) = (dr.Item("FLG46"))     'フラグ
                g有無f1(47) = (dr.Item("FLG47"))     'フラグ
                g有無f1(48) = (dr.Item("FLG48"))     'フラグ
                g有無f1(49) = (dr.Item("FLG49"))     'フラグ
                g有無f1(50) = (dr.Item("FLG50"))     'フラグ

                g有無f1(51) = (dr.Item("FLG51"))     'フラグ
                g有無f1(52) = (dr.Item("FLG52"))     'フラグ
                g有無f1(53) = (dr.Item("FLG53"))     'フラグ
                g有無f1(54) = (dr.Item("FLG54"))     'フラグ
                g有無f1(55) = (dr.Item("FLG55"))     'フラグ
                g有無f1(56) = (dr.Item("FLG56"))     'フラグ
                g有無f1(57) = (dr.Item("FLG57"))     'フラグ
                g有無f1(58) = (dr.Item("FLG58"))     'フラグ
                g有無f1(59) = (dr.Item("FLG59"))     'フラグ
                g有無f1(60) = (dr.Item("FLG60"))     'フラグ

                g有無f1(61) = (dr.Item("FLG61"))     'フラグ
                g有無f1(62) = (dr.Item("FLG62"))     'フラグ
                g有無f1(63) = (dr.Item("FLG63"))     'フラグ
                g有無f1(64) = (dr.Item("FLG64"))     'フラグ
                g有無f1(65) = (dr.Item("FLG65"))     'フラグ
                g有無f1(66) = (dr.Item("FLG66"))     'フラグ
                g有無f1(67) = (dr.Item("FLG67"))     'フラグ
                g有無f1(68) = (dr.Item("FLG68"))     'フラグ
                g有無f1(69) = (dr.Item("FLG69"))     'フラグ
                g有無f1(70) = (dr.Item("FLG70"))     'フラグ

                g有無f1(71) = (dr.Item("FLG71"))     'フラグ
                g有無f1(72) = (dr.Item("FLG72"))     'フラグ
                g有無f1(73) = (dr.Item("FLG73"))     'フラグ
                g有無f1(74) = (dr.Item("FLG74"))     'フラグ
                g有無f1(75) = (dr.Item("FLG75"))     'フラグ
                g有無f1(76) = (dr.Item("FLG76"))     'フラグ
                g有無f1(77) = (dr.Item("FLG77"))     'フラグ
                g有無f1(78) = (dr.Item("FLG78"))     'フラグ
                g有無f1(79) = (dr.Item("FLG79"))     'フラグ
                g有無f1(80) = (dr.Item("FLG80"))     'フラグ

                g有無f1(81) = (dr.Item("FLG81"))     'フラグ
                g有無f1(82) = (dr.Item("FLG82"))     'フラグ
                g有無f1(83) = (dr.Item("FLG83"))     'フラグ
                g有無f1(84) = (dr.Item("FLG84"))     'フラグ
                g有無f1(85) = (dr.Item("FLG85"))     'フラグ
                g有無f1(86) = (dr.Item("FLG86"))     'フラグ
                g有無f1(87) = (dr.Item("FLG87"))     'フラグ
                g有無f1(88) = (dr.Item("FLG88"))     'フラグ
                g有無f1(89) = (dr.Item("FLG89"))     'フラグ
                g有無f1(90) = (dr.Item("FLG90"))     'フラグ

                g有無f1(91) = (dr.Item("FLG91"))     'フラグ
                g有無f1(92) = (dr.Item("FLG92"))     'フラグ
                g有無f1(93) = (dr.Item("FLG93"))     'フラグ
                g有無f1(94) = (dr.Item("FLG94"))     'フラグ
                g有無f1(95) = (dr.Item("FLG95"))     'フラグ
                g有無f1(96) = (dr.Item("FLG96"))     'フラグ
                g有無f1(97) = (dr.Item("FLG97"))     'フラグ
                g有無f1(98) = (dr.Item("FLG98"))     'フラグ
                ' The first set ends at index 99, matching the bound cleared by the reset loop.
                g有無f1(99) = (dr.Item("FLG99"))     'フラグ


                ' The second set follows the same pattern with a leading 2: FLG2nn goes into
                ' g有無f2(n). For example, FLG229 fills index 29, which drives 有無Y070221F below.
                g有無f2(1) = (dr.Item("FLG201"))     'フラグ
                g有無f2(2) = (dr.Item("FLG202"))     'フラグ
                g有無f2(3) = (dr.Item("FLG203"))     'フラグ
                g有無f2(4) = (dr.Item("FLG204"))     'フラグ
                g有無f2(5) = (dr.Item("FLG205"))     'フラグ
                g有無f2(6) = (dr.Item("FLG206"))     'フラグ
                g有無f2(7) = (dr.Item("FLG207"))     'フラグ
                g有無f2(8) = (dr.Item("FLG208"))     'フラグ
                g有無f2(9) = (dr.Item("FLG209"))     'フラグ
                g有無f2(10) = (dr.Item("FLG210"))     'フラグ

                g有無f2(11) = (dr.Item("FLG211"))     'フラグ
                g有無f2(12) = (dr.Item("FLG212"))     'フラグ
                g有無f2(13) = (dr.Item("FLG213"))     'フラグ
                g有無f2(14) = (dr.Item("FLG214"))     'フラグ
                g有無f2(15) = (dr.Item("FLG215"))     'フラグ
                g有無f2(16) = (dr.Item("FLG216"))     'フラグ
                g有無f2(17) = (dr.Item("FLG217"))     'フラグ
                g有無f2(18) = (dr.Item("FLG218"))     'フラグ
                g有無f2(19) = (dr.Item("FLG219"))     'フラグ
                g有無f2(20) = (dr.Item("FLG220"))     'フラグ

                g有無f2(21) = (dr.Item("FLG221"))     'フラグ
                g有無f2(22) = (dr.Item("FLG222"))     'フラグ
                g有無f2(23) = (dr.Item("FLG223"))     'フラグ
                g有無f2(24) = (dr.Item("FLG224"))     'フラグ
                g有無f2(25) = (dr.Item("FLG225"))     'フラグ
                g有無f2(26) = (dr.Item("FLG226"))     'フラグ
                g有無f2(27) = (dr.Item("FLG227"))     'フラグ
                g有無f2(28) = (dr.Item("FLG228"))     'フラグ
                g有無f2(29) = (dr.Item("FLG229"))     'フラグ
                g有無f2(30) = (dr.Item("FLG230"))     'フラグ

                g有無f2(31) = (dr.Item("FLG231"))     'フラグ
                g有無f2(32) = (dr.Item("FLG232"))     'フラグ
                g有無f2(33) = (dr.Item("FLG233"))     'フラグ
                g有無f2(34) = (dr.Item("FLG234"))     'フラグ
                g有無f2(35) = (dr.Item("FLG235"))     'フラグ
                g有無f2(36) = (dr.Item("FLG236"))     'フラグ
                g有無f2(37) = (dr.Item("FLG237"))     'フラグ
                g有無f2(38) = (dr.Item("FLG238"))     'フラグ
                g有無f2(39) = (dr.Item("FLG239"))     'フラグ
                g有無f2(40) = (dr.Item("FLG240"))     'フラグ

                g有無f2(41) = (dr.Item("FLG241"))     'フラグ
                g有無f2(42) = (dr.Item("FLG242"))     'フラグ
                g有無f2(43) = (dr.Item("FLG243"))     'フラグ
                g有無f2(44) = (dr.Item("FLG244"))     'フラグ
                g有無f2(45) = (dr.Item("FLG245"))     'フラグ
                g有無f2(46) = (dr.Item("FLG246"))     'フラグ
                g有無f2(47) = (dr.Item("FLG247"))     'フラグ
                g有無f2(48) = (dr.Item("FLG248"))     'フラグ
                g有無f2(49) = (dr.Item("FLG249"))     'フラグ
                g有無f2(50) = (dr.Item("FLG250"))     'フラグ

                g有無f2(51) = (dr.Item("FLG251"))     'フラグ
                g有無f2(52) = (dr.Item("FLG252"))     'フラグ
                g有無f2(53) = (dr.Item("FLG253"))     'フラグ
                g有無f2(54) = (dr.Item("FLG254"))     'フラグ
                g有無f2(55) = (dr.Item("FLG255"))     'フラグ
                g有無f2(56) = (dr.Item("FLG256"))     'フラグ
                g有無f2(57) = (dr.Item("FLG257"))     'フラグ
                g有無f2(58) = (dr.Item("FLG258"))     'フラグ
                g有無f2(59) = (dr.Item("FLG259"))     'フラグ
                g有無f2(60) = (dr.Item("FLG260"))     'フラグ

                g有無f2(61) = (dr.Item("FLG261"))     'フラグ
                g有無f2(62) = (dr.Item("FLG262"))     'フラグ
                g有無f2(63) = (dr.Item("FLG263"))     'フラグ
                g有無f2(64) = (dr.Item("FLG264"))     'フラグ
                g有無f2(65) = (dr.Item("FLG265"))     'フラグ
                g有無f2(66) = (dr.Item("FLG266"))     'フラグ
                g有無f2(67) = (dr.Item("FLG267"))     'フラグ
                g有無f2(68) = (dr.Item("FLG268"))     'フラグ
                g有無f2(69) = (dr.Item("FLG269"))     'フラグ
                g有無f2(70) = (dr.Item("FLG270"))     'フラグ

                g有無f2(71) = (dr.Item("FLG271"))     'フラグ
                g有無f2(72) = (dr.Item("FLG272"))     'フラグ
                g有無f2(73) = (dr.Item("FLG273"))     'フラグ
                g有無f2(74) = (dr.Item("FLG274"))     'フラグ
                g有無f2(75) = (dr.Item("FLG275"))     'フラグ
                g有無f2(76) = (dr.Item("FLG276"))     'フラグ
                g有無f2(77) = (dr.Item("FLG277"))     'フラグ
                g有無f2(78) = (dr.Item("FLG278"))     'フラグ
                g有無f2(79) = (dr.Item("FLG279"))     'フラグ
                g有無f2(80) = (dr.Item("FLG280"))     'フラグ

                g有無f2(81) = (dr.Item("FLG281"))     'フラグ
                g有無f2(82) = (dr.Item("FLG282"))     'フラグ
                g有無f2(83) = (dr.Item("FLG283"))     'フラグ
                g有無f2(84) = (dr.Item("FLG284"))     'フラグ
                g有無f2(85) = (dr.Item("FLG285"))     'フラグ
                g有無f2(86) = (dr.Item("FLG286"))     'フラグ
                g有無f2(87) = (dr.Item("FLG287"))     'フラグ
                g有無f2(88) = (dr.Item("FLG288"))     'フラグ
                g有無f2(89) = (dr.Item("FLG289"))     'フラグ
                g有無f2(90) = (dr.Item("FLG290"))     'フラグ

                g有無f2(91) = (dr.Item("FLG291"))     'フラグ
                g有無f2(92) = (dr.Item("FLG292"))     'フラグ
                g有無f2(93) = (dr.Item("FLG293"))     'フラグ
                g有無f2(94) = (dr.Item("FLG294"))     'フラグ
                g有無f2(95) = (dr.Item("FLG295"))     'フラグ
                g有無f2(96) = (dr.Item("FLG296"))     'フラグ
                g有無f2(97) = (dr.Item("FLG297"))     'フラグ
                g有無f2(98) = (dr.Item("FLG298"))     'フラグ
                g有無f2(99) = (dr.Item("FLG299"))     'フラグ


                ' The third set uses a leading 3: FLG3nn goes into g有無f3(n). For example, FLG306
                ' fills index 6, which drives 有無Y070226F below.
                g有無f3(1) = (dr.Item("FLG301"))     'フラグ
                g有無f3(2) = (dr.Item("FLG302"))     'フラグ
                g有無f3(3) = (dr.Item("FLG303"))     'フラグ
                g有無f3(4) = (dr.Item("FLG304"))     'フラグ
                g有無f3(5) = (dr.Item("FLG305"))     'フラグ
                g有無f3(6) = (dr.Item("FLG306"))     'フラグ
                g有無f3(7) = (dr.Item("FLG307"))     'フラグ
                g有無f3(8) = (dr.Item("FLG308"))     'フラグ
                g有無f3(9) = (dr.Item("FLG309"))     'フラグ
                g有無f3(10) = (dr.Item("FLG310"))     'フラグ

                g有無f3(11) = (dr.Item("FLG311"))     'フラグ
                g有無f3(12) = (dr.Item("FLG312"))     'フラグ
                g有無f3(13) = (dr.Item("FLG313"))     'フラグ
                g有無f3(14) = (dr.Item("FLG314"))     'フラグ
                g有無f3(15) = (dr.Item("FLG315"))     'フラグ
                g有無f3(16) = (dr.Item("FLG316"))     'フラグ
                g有無f3(17) = (dr.Item("FLG317"))     'フラグ
                g有無f3(18) = (dr.Item("FLG318"))     'フラグ
                g有無f3(19) = (dr.Item("FLG319"))     'フラグ
                g有無f3(20) = (dr.Item("FLG320"))     'フラグ

                g有無f3(21) = (dr.Item("FLG321"))     'フラグ
                g有無f3(22) = (dr.Item("FLG322"))     'フラグ
                g有無f3(23) = (dr.Item("FLG323"))     'フラグ
                g有無f3(24) = (dr.Item("FLG324"))     'フラグ
                g有無f3(25) = (dr.Item("FLG325"))     'フラグ
                g有無f3(26) = (dr.Item("FLG326"))     'フラグ
                g有無f3(27) = (dr.Item("FLG327"))     'フラグ
                g有無f3(28) = (dr.Item("FLG328"))     'フラグ
                g有無f3(29) = (dr.Item("FLG329"))     'フラグ
                g有無f3(30) = (dr.Item("FLG330"))     'フラグ

                g有無f3(31) = (dr.Item("FLG331"))     'フラグ
                g有無f3(32) = (dr.Item("FLG332"))     'フラグ
                g有無f3(33) = (dr.Item("FLG333"))     'フラグ
                g有無f3(34) = (dr.Item("FLG334"))     'フラグ
                g有無f3(35) = (dr.Item("FLG335"))     'フラグ
                g有無f3(36) = (dr.Item("FLG336"))     'フラグ
                g有無f3(37) = (dr.Item("FLG337"))     'フラグ
                g有無f3(38) = (dr.Item("FLG338"))     'フラグ
                g有無f3(39) = (dr.Item("FLG339"))     'フラグ
                g有無f3(40) = (dr.Item("FLG340"))     'フラグ

                g有無f3(41) = (dr.Item("FLG341"))     'フラグ
                g有無f3(42) = (dr.Item("FLG342"))     'フラグ
                g有無f3(43) = (dr.Item("FLG343"))     'フラグ
                g有無f3(44) = (dr.Item("FLG344"))     'フラグ
                g有無f3(45) = (dr.Item("FLG345"))     'フラグ
                g有無f3(46) = (dr.Item("FLG346"))     'フラグ
                g有無f3(47) = (dr.Item("FLG347"))     'フラグ
                g有無f3(48) = (dr.Item("FLG348"))     'フラグ
                g有無f3(49) = (dr.Item("FLG349"))     'フラグ
                g有無f3(50) = (dr.Item("FLG350"))     'フラグ

                g有無f3(51) = (dr.Item("FLG351"))     'フラグ
                g有無f3(52) = (dr.Item("FLG352"))     'フラグ
                g有無f3(53) = (dr.Item("FLG353"))     'フラグ
                g有無f3(54) = (dr.Item("FLG354"))     'フラグ
                g有無f3(55) = (dr.Item("FLG355"))     'フラグ
                g有無f3(56) = (dr.Item("FLG356"))     'フラグ
                g有無f3(57) = (dr.Item("FLG357"))     'フラグ
                g有無f3(58) = (dr.Item("FLG358"))     'フラグ
                g有無f3(59) = (dr.Item("FLG359"))     'フラグ
                g有無f3(60) = (dr.Item("FLG360"))     'フラグ

                g有無f3(61) = (dr.Item("FLG361"))     'フラグ
                g有無f3(62) = (dr.Item("FLG362"))     'フラグ
                g有無f3(63) = (dr.Item("FLG363"))     'フラグ
                g有無f3(64) = (dr.Item("FLG364"))     'フラグ
                g有無f3(65) = (dr.Item("FLG365"))     'フラグ
                g有無f3(66) = (dr.Item("FLG366"))     'フラグ
                g有無f3(67) = (dr.Item("FLG367"))     'フラグ
                g有無f3(68) = (dr.Item("FLG368"))     'フラグ
                g有無f3(69) = (dr.Item("FLG369"))     'フラグ
                g有無f3(70) = (dr.Item("FLG370"))     'フラグ

                g有無f3(71) = (dr.Item("FLG371"))     'フラグ
                g有無f3(72) = (dr.Item("FLG372"))     'フラグ
                g有無f3(73) = (dr.Item("FLG373"))     'フラグ
                g有無f3(74) = (dr.Item("FLG374"))     'フラグ
                g有無f3(75) = (dr.Item("FLG375"))     'フラグ
                g有無f3(76) = (dr.Item("FLG376"))     'フラグ
                g有無f3(77) = (dr.Item("FLG377"))     'フラグ
                g有無f3(78) = (dr.Item("FLG378"))     'フラグ
                g有無f3(79) = (dr.Item("FLG379"))     'フラグ
                g有無f3(80) = (dr.Item("FLG380"))     'フラグ

                g有無f3(81) = (dr.Item("FLG381"))     'フラグ
                g有無f3(82) = (dr.Item("FLG382"))     'フラグ
                g有無f3(83) = (dr.Item("FLG383"))     'フラグ
                g有無f3(84) = (dr.Item("FLG384"))     'フラグ
                g有無f3(85) = (dr.Item("FLG385"))     'フラグ
                g有無f3(86) = (dr.Item("FLG386"))     'フラグ
                g有無f3(87) = (dr.Item("FLG387"))     'フラグ
                g有無f3(88) = (dr.Item("FLG388"))     'フラグ
                g有無f3(89) = (dr.Item("FLG389"))     'フラグ
                g有無f3(90) = (dr.Item("FLG390"))     'フラグ

                g有無f3(91) = (dr.Item("FLG391"))     'フラグ
                g有無f3(92) = (dr.Item("FLG392"))     'フラグ
                g有無f3(93) = (dr.Item("FLG393"))     'フラグ
                g有無f3(94) = (dr.Item("FLG394"))     'フラグ
                g有無f3(95) = (dr.Item("FLG395"))     'フラグ
                g有無f3(96) = (dr.Item("FLG396"))     'フラグ
                g有無f3(97) = (dr.Item("FLG397"))     'フラグ
                g有無f3(98) = (dr.Item("FLG398"))     'フラグ
                ' At this point all 297 flags from the row are loaded, 99 in each array. Only
                ' twenty of them are shown on this page; the others are only stored.
                g有無f3(99) = (dr.Item("FLG399"))     'フラグ

                ' Every label is painted by the same rule: exactly 1 gives 有 in blue, and any
                ' other value, such as 0, 2 or a negative number, gives 無 in red. Labels come in
                ' pairs, the F-suffixed one taken from one index and the plain one from the next.
                ' For example, g有無f2(29)=1 and g有無f2(30)=0 show a blue 有 on 有無Y070221F and a red 無
                ' on 有無Y070221.
                If g有無f2(29) = 1 Then
                    有無Y070221F.Text = "有"
                    有無Y070221F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070221F.Text = "無"
                    有無Y070221F.ForeColor = Drawing.Color.Red
                End If
                If g有無f2(30) = 1 Then
                    有無Y070221.Text = "有"
                    有無Y070221.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070221.Text = "無"
                    有無Y070221.ForeColor = Drawing.Color.Red
                End If
                ' The 222 pair reads g有無f2 indexes 31 and 32, directly after the 221 pair's 29 and
                ' 30.
                If g有無f2(31) = 1 Then
                    有無Y070222F.Text = "有"
                    有無Y070222F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070222F.Text = "無"
                    有無Y070222F.ForeColor = Drawing.Color.Red
                End If
                If g有無f2(32) = 1 Then
                    有無Y070222.Text = "有"
                    有無Y070222.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070222.Text = "無"
                    有無Y070222.ForeColor = Drawing.Color.Red
                End If
                ' The 223 pair jumps to g有無f2 indexes 55 and 56; indexes 33 to 54 are loaded but
                ' not shown here.
                If g有無f2(55) = 1 Then
                    有無Y070223F.Text = "有"
                    有無Y070223F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070223F.Text = "無"
                    有無Y070223F.ForeColor = Drawing.Color.Red
                End If
                If g有無f2(56) = 1 Then
                    有無Y070223.Text = "有"
                    有無Y070223.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070223.Text = "無"
                    有無Y070223.ForeColor = Drawing.Color.Red
                End If
                ' The 224 pair uses g有無f2 indexes 71 and 72.
                If g有無f2(71) = 1 Then
                    有無Y070224F.Text = "有"
                    有無Y070224F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070224F.Text = "無"
                    有無Y070224F.ForeColor = Drawing.Color.Red
                End If
                If g有無f2(72) = 1 Then
                    有無Y070224.Text = "有"
                    有無Y070224.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070224.Text = "無"
                    有無Y070224.ForeColor = Drawing.Color.Red
                End If
                ' The 225 pair uses g有無f2 indexes 84 and 85, the highest indexes taken from the
                ' second array.
                If g有無f2(84) = 1 Then
                    有無Y070225F.Text = "有"
                    有無Y070225F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070225F.Text = "無"
                    有無Y070225F.ForeColor = Drawing.Color.Red
                End If
                If g有無f2(85) = 1 Then
                    有無Y070225.Text = "有"
                    有無Y070225.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070225.Text = "無"
                    有無Y070225.ForeColor = Drawing.Color.Red
                End If
                ' From the 226 pair on, flags come from g有無f3, starting here with indexes 6 and 7.
                If g有無f3(6) = 1 Then
                    有無Y070226F.Text = "有"
                    有無Y070226F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070226F.Text = "無"
                    有無Y070226F.ForeColor = Drawing.Color.Red
                End If
                If g有無f3(7) = 1 Then
                    有無Y070226.Text = "有"
                    有無Y070226.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070226.Text = "無"
                    有無Y070226.ForeColor = Drawing.Color.Red
                End If


                ' The 227, 228 and 229 pairs read g有無f3 indexes 30 to 35 in a row, two per pair in
                ' order: 30 and 31, then 32 and 33, then 34 and 35.
                If g有無f3(30) = 1 Then
                    有無Y070227F.Text = "有"
                    有無Y070227F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070227F.Text = "無"
                    有無Y070227F.ForeColor = Drawing.Color.Red
                End If
                If g有無f3(31) = 1 Then
                    有無Y070227.Text = "有"
                    有無Y070227.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070227.Text = "無"
                    有無Y070227.ForeColor = Drawing.Color.Red
                End If
                If g有無f3(32) = 1 Then
                    有無Y070228F.Text = "有"
                    有無Y070228F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070228F.Text = "無"
                    有無Y070228F.ForeColor = Drawing.Color.Red
                End If
                If g有無f3(33) = 1 Then
                    有無Y070228.Text = "有"
                    有無Y070228.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070228.Text = "無"
                    有無Y070228.ForeColor = Drawing.Color.Red
                End If

                If g有無f3(34) = 1 Then
                    有無Y070229F.Text = "有"
                    有無Y070229F.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070229F.Text = "無"
                    有無Y070229F.ForeColor = Drawing.Color.Red
                End If
                If g有無f3(35) = 1 Then
                    有無Y070229.Text = "有"
                    有無Y070229.ForeColor = Drawing.Color.Blue
                Else
                    有無Y070229.Text = "無"
                    有無Y070229.ForeColor = Drawing.Color.Red
                End If
                ' The last pair, with the A suffix, reads g有無f3 indexes 65 and 66, which completes
                ' the twenty labels also blanked in the no-row branch.
                If g有無f3(65) = 1 Then
                    有無Y07022AF.Text = "有"
                    有無Y07022AF.ForeColor = Drawing.Color.Blue
                Else
                    有無Y07022AF.Text = "無"
                    有無Y07022AF.ForeColor = Drawing.Color.Red
                End If
                If g有無f3(66) = 1 Then
                    有無Y07022A.Text = "有"
                    有無Y07022A.ForeColor = Drawing.Color.Blue
                Else
                    有無Y07022A.Text = "無"
                    有無Y07022A.ForeColor = Drawing.Color.Red
                End If

            Else
                有無Y070221F.Text = ""
                有無Y070221F.ForeColor = Drawing.Color.Red
                有無Y070221.Text = ""
                有無Y070221.ForeColor = Drawing.Color.Red
                有無Y070222F.Text = ""
                有無Y070222F.ForeColor = Drawing.Color.Red
                有無Y070222.Text = ""
                有無Y070222.ForeColor = Drawing.Color.Red
                有無Y070223F.Text = ""
                有無Y070223F.ForeColor = Drawing.Color.Red
                有無Y070223.Text = ""
                有無Y070223.ForeColor = Drawing.Color.Red
                有無Y070224F.Text = ""
                有無Y070224F.ForeColor = Drawing.Color.Red
                有無Y070224.Text = ""
                有無Y070224.ForeColor = Drawing.Color.Red
                有無Y070225F.Text = ""
                有無Y070225F.ForeColor = Drawing.Color.Red
                有無Y070225.Text = ""
                有無Y070225.ForeColor = Drawing.Color.Red
                有無Y070226F.Text = ""
                有無Y070226F.ForeColor = Drawing.Color.Red
                有無Y070226.Text = ""
                有無Y070226.ForeColor = Drawing.Color.Red
                有無Y070227F.Text = ""
                有無Y070227F.ForeColor = Drawing.Color.Red
                有無Y070227.Text = ""
                有無Y070227.ForeColor = Drawing.Color.Red
                有無Y070228F.Text = ""
                有無Y070228F.ForeColor = Drawing.Color.Red
                有無Y070228.Text = ""
                有無Y070228.ForeColor = Drawing.Color.Red
                有無Y070229F.Text = ""
                有無Y070229F.ForeColor = Drawing.Color.Red
                有無Y070229.Text = ""
                有無Y070229.ForeColor = Drawing.Color.Red
                有無Y07022AF.Text = ""
                有無Y07022AF.ForeColor = Drawing.Color.Red
                有無Y07022A.Text = ""
                有無Y07022A.ForeColor = Drawing.Color.Red
            End If

            ' Reached only when no exception occurred: the connection is disconnected and then the
            ' reader is disposed. On an exception path both calls are skipped, and only the
            ' Finally's Db1.Dispose runs.
            Db1.Disconnect()
            dr.Dispose()

        Catch ex As Exception
            ' Shows the title 有無Set with the exception message. The exception is not rethrown, so
            ' the caller gets no signal from the method itself that loading failed.
            JMsgBox("有無Set", ex.Message)
            ' The Finally still runs after this Exit Sub, so Db1 is disposed on this path too.
            Exit Sub

        Finally
            ' Runs after success, after a caught exception and after the Exit Sub in the Catch,
            ' covering every path that entered the Try.
            Db1.Dispose()
        End Try
    End Sub

End Class
