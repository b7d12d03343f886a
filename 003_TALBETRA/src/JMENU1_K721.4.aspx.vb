' Runs jan.JAN更新 for the keys gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, then reads the matching
' 実績有無表 row and shows the result on this page as 有 or 無 labels for ten report items, Y070211
' through Y07021A. The single method zeroes the shared arrays g有無f1, g有無f2 and g有無f3, then selects
' the row through an OdbcDbIf connection and copies its FLG columns into slots 1 to 99 of each
' array. Fifteen slots of g有無f2 and fifteen of g有無f3 then drive thirty labels, three per item.
' When no row matches, all thirty labels are blanked instead. The three key values are read as
' they stand when the method runs, and every error reaches the user only through JMsgBox.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports OsdbDll

Partial Public Class JMENU1_K721
    Inherits System.Web.UI.Page

    '有無フラグ表示
    Private Sub Prs_有無Set()
        ' The reader is assigned only inside the Try. It stays Nothing if the refresh fails or the
        ' connect throws, and no path past the Try reads it.
        Dim drSql As OdbcDataReader = Nothing
        ' The statement is built by plain string concatenation in the steps below. The values come
        ' straight from the three key variables, with no parameters.
        Dim strSQL As String = ""

        ' The wrapper is created before the refresh check. This lets the Finally block further
        ' down reach the same instance. It is created even on the path that returns early.
        Dim cnOraDB As New OdbcDbIf

        ' The refresh runs before the select, so the read sees the file as JAN更新 left it. On
        ' failure the method returns at once. The flag arrays are not reset and every label keeps
        ' what it showed before.
        If jan.JAN更新(gﾈﾝﾄﾞ, _
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, _
                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, _
                  Mn.複保F, _
                  1, _
                  887) = False Then
            ' A False result from JAN更新 is the only failure signal checked here. The user sees
            ' this message, and no select is attempted afterwards.
            JMsgBox("実績有無ファイル", "更新に失敗しました。")
            ' Leaving here happens before the Try opens. No connection has been opened, and the
            ' arrays and labels are left exactly as an earlier call set them.
            Exit Sub
        End If

        ' Every column is selected, so the reads below can pick the FLG columns by name. Their
        ' positions in the table do not matter, only their names.
        strSQL = "Select"
        ' With * the row may carry extra columns beyond the FLG ones. The reads below ignore them
        ' without any effect.
        strSQL = strSQL & " *"
        ' The same three keys given to JAN更新 above filter this table. The select therefore reads
        ' the row for those keys after the refresh has run.
        strSQL = strSQL & " From 実績有無表"
        ' NENDO is compared as quoted text. TCD and HCD go in unquoted and compare as numbers, so
        ' the prefecture and insurer codes must be plain numbers for the statement to parse.
        strSQL = strSQL & " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        ' Worked example: if gﾈﾝﾄﾞ is 2019, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is 13 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is 130001, the
        ' finished text is "Select * From 実績有無表 Where NENDO ='2019'   And TCD =13   And HCD
        ' =130001;". The extra spaces before And do no harm.
        strSQL = strSQL & "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' If this value were empty, the text would end in "HCD =;". The driver would reject that
        ' text, and the Catch would report the error.
        strSQL = strSQL & "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' The semicolon is sent to the driver as part of the statement text.
        strSQL = strSQL & ";"

        ' The flags are zeroed after the refresh succeeds and before the query. A missing row then
        ' leaves no flags from an earlier year or insurer. A failed read leaves zeros in every
        ' slot past the one that failed. Slot 0 is never filled from the row. The three arrays
        ' need an upper bound of at least 99.
        For i As Integer = 0 To 99
            ' The reset covers slot 0 as well, which is never refilled from the row. Slot 0
            ' therefore always reads 0 after this method runs.
            g有無f1(i) = 0
            ' g有無f2 is one of the two arrays the labels read. Zeroing it here means a row with no
            ' usable value for a slot still leads to 無 rather than a stale 有.
            g有無f2(i) = 0
            ' g有無f3 is reset the same way. It feeds the labels for items 216 through 21A.
            g有無f3(i) = 0
        Next

        ' The Try begins only after the arrays are zeroed. A throw inside it leaves zeros in every
        ' slot that was not yet read.
        Try
            ' A failure to connect throws straight into the Catch. At that point the flags are
            ' already zero and no label has changed on this call.
            cnOraDB.Connect("kokuho", "kokuho", "<password>", -1)
            ' The reader stays open until the dispose below. Every column access in the blocks
            ' that follow depends on it.
            drSql = cnOraDB.ExecuteSql2(strSQL, -1)
            ' Only the first matching row is read, and further rows with the same keys are
            ' ignored. With no row all flags stay 0 and every label is blanked rather than set to
            ' "無". An empty label therefore means the row is absent, not that data is absent.
            If drSql.HasRows = True Then

                ' The Boolean that Read returns is not checked. The HasRows test just above
                ' guarantees a first row, so the column reads that follow see real data.
                drSql.Read()
                ' Slot n of g有無f1 reads FLG plus two digits, so slot 7 reads FLG07. A DBNull in
                ' any column makes CInt throw InvalidCastException. Control then jumps to the
                ' Catch with the arrays only partly filled and no label changed by this call.
                g有無f1(1) = CInt(drSql("FLG01"))
                ' CInt turns the column value into an Integer and rounds half to even. A stored
                ' 1.4 becomes 1 and shows 有, while 0.5 becomes 0 and 1.5 becomes 2, and both of
                ' those show 無. A non-numeric text value throws.
                g有無f1(2) = CInt(drSql("FLG02"))
                g有無f1(3) = CInt(drSql("FLG03"))
                g有無f1(4) = CInt(drSql("FLG04"))
                g有無f1(5) = CInt(drSql("FLG05"))
                g有無f1(6) = CInt(drSql("FLG06"))
                g有無f1(7) = CInt(drSql("FLG07"))
                g有無f1(8) = CInt(drSql("FLG08"))
                g有無f1(9) = CInt(drSql("FLG09"))
                g有無f1(10) = CInt(drSql("FLG10"))
                g有無f1(11) = CInt(drSql("FLG11"))
                g有無f1(12) = CInt(drSql("FLG12"))
                g有無f1(13) = CInt(drSql("FLG13"))
                g有無f1(14) = CInt(drSql("FLG14"))
                g有無f1(15) = CInt(drSql("FLG15"))
                g有無f1(16) = CInt(drSql("FLG16"))
                g有無f1(17) = CInt(drSql("FLG17"))
                g有無f1(18) = CInt(drSql("FLG18"))
                g有無f1(19) = CInt(drSql("FLG19"))
                g有無f1(20) = CInt(drSql("FLG20"))
                g有無f1(21) = CInt(drSql("FLG21"))
                g有無f1(22) = CInt(drSql("FLG22"))
                g有無f1(23) = CInt(drSql("FLG23"))
                g有無f1(24) = CInt(drSql("FLG24"))
                g有無f1(25) = CInt(drSql("FLG25"))
                g有無f1(26) = CInt(drSql("FLG26"))
                g有無f1(27) = CInt(drSql("FLG27"))
                g有無f1(28) = CInt(drSql("FLG28"))
                g有無f1(29) = CInt(drSql("FLG29"))
                g有無f1(30) = CInt(drSql("FLG30"))
                g有無f1(31) = CInt(drSql("FLG31"))
                g有無f1(32) = CInt(drSql("FLG32"))
                g有無f1(33) = CInt(drSql("FLG33"))
                g有無f1(34) = CInt(drSql("FLG34"))
                g有無f1(35) = CInt(drSql("FLG35"))
                g有無f1(36) = CInt(drSql("FLG36"))
                g有無f1(37) = CInt(drSql("FLG37"))
                g有無f1(38) = CInt(drSql("FLG38"))
                g有無f1(39) = CInt(drSql("FLG39"))
                g有無f1(40) = CInt(drSql("FLG40"))
                g有無f1(41) = CInt(drSql("FLG41"))
                g有無f1(42) = CInt(drSql("FLG42"))
                g有無f1(43) = CInt(drSql("FLG43"))
                g有無f1(44) = CInt(drSql("FLG44"))
                g有無f1(45) = CInt(drSql("FLG45"))
                g有無f1(46) = CInt(drSql("FLG46"))
                g有無f1(47) = CInt(drSql("FLG47"))
                g有無f1(48) = CInt(drSql("FLG48"))
                g有無f1(49) = CInt(drSql("FLG49"))
                g有無f1(50) = CInt(drSql("FLG50"))
                g有無f1(51) = CInt(drSql("FLG51"))
                g有無f1(52) = CInt(drSql("FLG52"))
                g有無f1(53) = CInt(drSql("FLG53"))
                g有無f1(54) = CInt(drSql("FLG54"))
                g有無f1(55) = CInt(drSql("FLG55"))
                g有無f1(56) = CInt(drSql("FLG56"))
                g有無f1(57) = CInt(drSql("FLG57"))
                g有無f1(58) = CInt(drSql("FLG58"))
                g有無f1(59) = CInt(drSql("FLG59"))
                g有無f1(60) = CInt(drSql("FLG60"))
                g有無f1(61) = CInt(drSql("FLG61"))
                g有無f1(62) = CInt(drSql("FLG62"))
                g有無f1(63) = CInt(drSql("FLG63"))
                g有無f1(64) = CInt(drSql("FLG64"))
                g有無f1(65) = CInt(drSql("FLG65"))
                g有無f1(66) = CInt(drSql("FLG66"))
                g有無f1(67) = CInt(drSql("FLG67"))
                g有無f1(68) = CInt(drSql("FLG68"))
                g有無f1(69) = CInt(drSql("FLG69"))
                g有無f1(70) = CInt(drSql("FLG70"))
                g有無f1(71) = CInt(drSql("FLG71"))
                g有無f1(72) = CInt(drSql("FLG72"))
                g有無f1(73) = CInt(drSql("FLG73"))
                g有無f1(74) = CInt(drSql("FLG74"))
                g有無f1(75) = CInt(drSql("FLG75"))
                g有無f1(76) = CInt(drSql("FLG76"))
                g有無f1(77) = CInt(drSql("FLG77"))
                g有無f1(78) = CInt(drSql("FLG78"))
                g有無f1(79) = CInt(drSql("FLG79"))
                g有無f1(80) = CInt(drSql("FLG80"))
                g有無f1(81) = CInt(drSql("FLG81"))
                g有無f1(82) = CInt(drSql("FLG82"))
                g有無f1(83) = CInt(drSql("FLG83"))
                g有無f1(84) = CInt(drSql("FLG84"))
                g有無f1(85) = CInt(drSql("FLG85"))
                g有無f1(86) = CInt(drSql("FLG86"))
                g有無f1(87) = CInt(drSql("FLG87"))
                g有無f1(88) = CInt(drSql("FLG88"))
                g有無f1(89) = CInt(drSql("FLG89"))
                g有無f1(90) = CInt(drSql("FLG90"))
                g有無f1(91) = CInt(drSql("FLG91"))
                g有無f1(92) = CInt(drSql("FLG92"))
                g有無f1(93) = CInt(drSql("FLG93"))
                g有無f1(94) = CInt(drSql("FLG94"))
                g有無f1(95) = CInt(drSql("FLG95"))
                g有無f1(96) = CInt(drSql("FLG96"))
                g有無f1(97) = CInt(drSql("FLG97"))
                g有無f1(98) = CInt(drSql("FLG98"))
                ' Slot 99 is the last one filled. That matches the upper bound of the reset loop,
                ' so g有無f1 holds exactly the reset slots 1 to 99 from this row.
                g有無f1(99) = CInt(drSql("FLG99"))

                ' Slot n of g有無f2 reads FLG2 plus two digits, so slot 23 reads FLG223. Every
                ' column from FLG201 to FLG299 must exist in the row, even those no label uses.
                ' Otherwise the reader's indexer throws before any label is set.
                g有無f2(1) = CInt(drSql("FLG201"))
                ' The g有無f2 reads follow the same pattern as g有無f1. The slot index is the last two
                ' digits of the column name after the leading 2.
                g有無f2(2) = CInt(drSql("FLG202"))
                g有無f2(3) = CInt(drSql("FLG203"))
                g有無f2(4) = CInt(drSql("FLG204"))
                g有無f2(5) = CInt(drSql("FLG205"))
                g有無f2(6) = CInt(drSql("FLG206"))
                g有無f2(7) = CInt(drSql("FLG207"))
                g有無f2(8) = CInt(drSql("FLG208"))
                g有無f2(9) = CInt(drSql("FLG209"))
                g有無f2(10) = CInt(drSql("FLG210"))
                g有無f2(11) = CInt(drSql("FLG211"))
                g有無f2(12) = CInt(drSql("FLG212"))
                g有無f2(13) = CInt(drSql("FLG213"))
                g有無f2(14) = CInt(drSql("FLG214"))
                g有無f2(15) = CInt(drSql("FLG215"))
                g有無f2(16) = CInt(drSql("FLG216"))
                g有無f2(17) = CInt(drSql("FLG217"))
                g有無f2(18) = CInt(drSql("FLG218"))
                g有無f2(19) = CInt(drSql("FLG219"))
                g有無f2(20) = CInt(drSql("FLG220"))
                g有無f2(21) = CInt(drSql("FLG221"))
                g有無f2(22) = CInt(drSql("FLG222"))
                ' This slot, read from FLG223, is the first one a label uses. It feeds 有無Y070211F
                ' below.
                g有無f2(23) = CInt(drSql("FLG223"))
                g有無f2(24) = CInt(drSql("FLG224"))
                g有無f2(25) = CInt(drSql("FLG225"))
                g有無f2(26) = CInt(drSql("FLG226"))
                g有無f2(27) = CInt(drSql("FLG227"))
                g有無f2(28) = CInt(drSql("FLG228"))
                g有無f2(29) = CInt(drSql("FLG229"))
                g有無f2(30) = CInt(drSql("FLG230"))
                g有無f2(31) = CInt(drSql("FLG231"))
                g有無f2(32) = CInt(drSql("FLG232"))
                g有無f2(33) = CInt(drSql("FLG233"))
                g有無f2(34) = CInt(drSql("FLG234"))
                g有無f2(35) = CInt(drSql("FLG235"))
                g有無f2(36) = CInt(drSql("FLG236"))
                g有無f2(37) = CInt(drSql("FLG237"))
                g有無f2(38) = CInt(drSql("FLG238"))
                g有無f2(39) = CInt(drSql("FLG239"))
                g有無f2(40) = CInt(drSql("FLG240"))
                g有無f2(41) = CInt(drSql("FLG241"))
                g有無f2(42) = CInt(drSql("FLG242"))
                g有無f2(43) = CInt(drSql("FLG243"))
                g有無f2(44) = CInt(drSql("FLG244"))
                g有無f2(45) = CInt(drSql("FLG245"))
                g有無f2(46) = CInt(drSql("FLG246"))
                g有無f2(47) = CInt(drSql("FLG247"))
                g有無f2(48) = CInt(drSql("FLG248"))
                g有無f2(49) = CInt(drSql("FLG249"))
                g有無f2(50) = CInt(drSql("FLG250"))
                g有無f2(51) = CInt(drSql("FLG251"))
                g有無f2(52) = CInt(drSql("FLG252"))
                g有無f2(53) = CInt(drSql("FLG253"))
                g有無f2(54) = CInt(drSql("FLG254"))
                g有無f2(55) = CInt(drSql("FLG255"))
                g有無f2(56) = CInt(drSql("FLG256"))
                g有無f2(57) = CInt(drSql("FLG257"))
                g有無f2(58) = CInt(drSql("FLG258"))
                g有無f2(59) = CInt(drSql("FLG259"))
                g有無f2(60) = CInt(drSql("FLG260"))
                g有無f2(61) = CInt(drSql("FLG261"))
                g有無f2(62) = CInt(drSql("FLG262"))
                g有無f2(63) = CInt(drSql("FLG263"))
                g有無f2(64) = CInt(drSql("FLG264"))
                g有無f2(65) = CInt(drSql("FLG265"))
                g有無f2(66) = CInt(drSql("FLG266"))
                g有無f2(67) = CInt(drSql("FLG267"))
                g有無f2(68) = CInt(drSql("FLG268"))
                g有無f2(69) = CInt(drSql("FLG269"))
                g有無f2(70) = CInt(drSql("FLG270"))
                g有無f2(71) = CInt(drSql("FLG271"))
                g有無f2(72) = CInt(drSql("FLG272"))
                g有無f2(73) = CInt(drSql("FLG273"))
                g有無f2(74) = CInt(drSql("FLG274"))
                g有無f2(75) = CInt(drSql("FLG275"))
                g有無f2(76) = CInt(drSql("FLG276"))
                g有無f2(77) = CInt(drSql("FLG277"))
                g有無f2(78) = CInt(drSql("FLG278"))
                g有無f2(79) = CInt(drSql("FLG279"))
                g有無f2(80) = CInt(drSql("FLG280"))
                g有無f2(81) = CInt(drSql("FLG281"))
                g有無f2(82) = CInt(drSql("FLG282"))
                g有無f2(83) = CInt(drSql("FLG283"))
                g有無f2(84) = CInt(drSql("FLG284"))
                g有無f2(85) = CInt(drSql("FLG285"))
                g有無f2(86) = CInt(drSql("FLG286"))
                g有無f2(87) = CInt(drSql("FLG287"))
                g有無f2(88) = CInt(drSql("FLG288"))
                g有無f2(89) = CInt(drSql("FLG289"))
                g有無f2(90) = CInt(drSql("FLG290"))
                g有無f2(91) = CInt(drSql("FLG291"))
                g有無f2(92) = CInt(drSql("FLG292"))
                g有無f2(93) = CInt(drSql("FLG293"))
                g有無f2(94) = CInt(drSql("FLG294"))
                g有無f2(95) = CInt(drSql("FLG295"))
                g有無f2(96) = CInt(drSql("FLG296"))
                g有無f2(97) = CInt(drSql("FLG297"))
                g有無f2(98) = CInt(drSql("FLG298"))
                ' FLG299 fills the last g有無f2 slot. Only slots 23 to 28, 52 to 54, 68 to 70 and 81
                ' to 83 are read back by the labels.
                g有無f2(99) = CInt(drSql("FLG299"))

                ' Slot n of g有無f3 reads FLG3 plus two digits, so slot 3 reads FLG303. As with the
                ' second block, all of FLG301 to FLG399 must be present.
                g有無f3(1) = CInt(drSql("FLG301"))
                ' The g有無f3 reads come last of the three blocks. If a value cannot be converted,
                ' the slots after it stay 0, and so do all the labels of this call.
                g有無f3(2) = CInt(drSql("FLG302"))
                g有無f3(3) = CInt(drSql("FLG303"))
                g有無f3(4) = CInt(drSql("FLG304"))
                g有無f3(5) = CInt(drSql("FLG305"))
                g有無f3(6) = CInt(drSql("FLG306"))
                g有無f3(7) = CInt(drSql("FLG307"))
                g有無f3(8) = CInt(drSql("FLG308"))
                g有無f3(9) = CInt(drSql("FLG309"))
                g有無f3(10) = CInt(drSql("FLG310"))
                g有無f3(11) = CInt(drSql("FLG311"))
                g有無f3(12) = CInt(drSql("FLG312"))
                g有無f3(13) = CInt(drSql("FLG313"))
                g有無f3(14) = CInt(drSql("FLG314"))
                g有無f3(15) = CInt(drSql("FLG315"))
                g有無f3(16) = CInt(drSql("FLG316"))
                g有無f3(17) = CInt(drSql("FLG317"))
                g有無f3(18) = CInt(drSql("FLG318"))
                g有無f3(19) = CInt(drSql("FLG319"))
                g有無f3(20) = CInt(drSql("FLG320"))
                g有無f3(21) = CInt(drSql("FLG321"))
                g有無f3(22) = CInt(drSql("FLG322"))
                ' FLG323 fills slot 23. That slot is the third flag of item 217 further down.
                g有無f3(23) = CInt(drSql("FLG323"))
                g有無f3(24) = CInt(drSql("FLG324"))
                g有無f3(25) = CInt(drSql("FLG325"))
                g有無f3(26) = CInt(drSql("FLG326"))
                g有無f3(27) = CInt(drSql("FLG327"))
                g有無f3(28) = CInt(drSql("FLG328"))
                g有無f3(29) = CInt(drSql("FLG329"))
                g有無f3(30) = CInt(drSql("FLG330"))
                g有無f3(31) = CInt(drSql("FLG331"))
                g有無f3(32) = CInt(drSql("FLG332"))
                g有無f3(33) = CInt(drSql("FLG333"))
                g有無f3(34) = CInt(drSql("FLG334"))
                g有無f3(35) = CInt(drSql("FLG335"))
                g有無f3(36) = CInt(drSql("FLG336"))
                g有無f3(37) = CInt(drSql("FLG337"))
                g有無f3(38) = CInt(drSql("FLG338"))
                g有無f3(39) = CInt(drSql("FLG339"))
                g有無f3(40) = CInt(drSql("FLG340"))
                g有無f3(41) = CInt(drSql("FLG341"))
                g有無f3(42) = CInt(drSql("FLG342"))
                g有無f3(43) = CInt(drSql("FLG343"))
                g有無f3(44) = CInt(drSql("FLG344"))
                g有無f3(45) = CInt(drSql("FLG345"))
                g有無f3(46) = CInt(drSql("FLG346"))
                g有無f3(47) = CInt(drSql("FLG347"))
                g有無f3(48) = CInt(drSql("FLG348"))
                g有無f3(49) = CInt(drSql("FLG349"))
                g有無f3(50) = CInt(drSql("FLG350"))
                g有無f3(51) = CInt(drSql("FLG351"))
                g有無f3(52) = CInt(drSql("FLG352"))
                g有無f3(53) = CInt(drSql("FLG353"))
                g有無f3(54) = CInt(drSql("FLG354"))
                g有無f3(55) = CInt(drSql("FLG355"))
                g有無f3(56) = CInt(drSql("FLG356"))
                g有無f3(57) = CInt(drSql("FLG357"))
                g有無f3(58) = CInt(drSql("FLG358"))
                g有無f3(59) = CInt(drSql("FLG359"))
                g有無f3(60) = CInt(drSql("FLG360"))
                g有無f3(61) = CInt(drSql("FLG361"))
                g有無f3(62) = CInt(drSql("FLG362"))
                g有無f3(63) = CInt(drSql("FLG363"))
                g有無f3(64) = CInt(drSql("FLG364"))
                g有無f3(65) = CInt(drSql("FLG365"))
                g有無f3(66) = CInt(drSql("FLG366"))
                g有無f3(67) = CInt(drSql("FLG367"))
                g有無f3(68) = CInt(drSql("FLG368"))
                g有無f3(69) = CInt(drSql("FLG369"))
                g有無f3(70) = CInt(drSql("FLG370"))
                g有無f3(71) = CInt(drSql("FLG371"))
                g有無f3(72) = CInt(drSql("FLG372"))
                g有無f3(73) = CInt(drSql("FLG373"))
                g有無f3(74) = CInt(drSql("FLG374"))
                g有無f3(75) = CInt(drSql("FLG375"))
                g有無f3(76) = CInt(drSql("FLG376"))
                g有無f3(77) = CInt(drSql("FLG377"))
                g有無f3(78) = CInt(drSql("FLG378"))
                g有無f3(79) = CInt(drSql("FLG379"))
                g有無f3(80) = CInt(drSql("FLG380"))
                g有無f3(81) = CInt(drSql("FLG381"))
                g有無f3(82) = CInt(drSql("FLG382"))
                g有無f3(83) = CInt(drSql("FLG383"))
                g有無f3(84) = CInt(drSql("FLG384"))
                g有無f3(85) = CInt(drSql("FLG385"))
                g有無f3(86) = CInt(drSql("FLG386"))
                g有無f3(87) = CInt(drSql("FLG387"))
                g有無f3(88) = CInt(drSql("FLG388"))
                g有無f3(89) = CInt(drSql("FLG389"))
                g有無f3(90) = CInt(drSql("FLG390"))
                g有無f3(91) = CInt(drSql("FLG391"))
                g有無f3(92) = CInt(drSql("FLG392"))
                g有無f3(93) = CInt(drSql("FLG393"))
                g有無f3(94) = CInt(drSql("FLG394"))
                g有無f3(95) = CInt(drSql("FLG395"))
                g有無f3(96) = CInt(drSql("FLG396"))
                g有無f3(97) = CInt(drSql("FLG397"))
                g有無f3(98) = CInt(drSql("FLG398"))
                ' FLG399 ends the reads. Among the g有無f3 slots, the labels use only 3 to 5, 21 to
                ' 29 and 62 to 64.
                g有無f3(99) = CInt(drSql("FLG399"))


                ' Each report item has three labels, suffixed F, FZ and none, fed by three
                ' consecutive flags in that order. Here Y070211 takes f2(23), f2(24) and f2(25).
                ' Only a flag of exactly 1 shows "有" in blue. A 0, or any other value, shows "無"
                ' in red.
                If g有無f2(23) = 1 Then
                    有無Y070211F.Text = "有"
                    有無Y070211F.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070211F.Text = "無"
                    有無Y070211F.ForeColor = System.Drawing.Color.Red
                End If

                ' The FZ label is always fed by the middle one of the item's three slots. Here
                ' that is slot 24 for item 211.
                If g有無f2(24) = 1 Then
                    有無Y070211FZ.Text = "有"
                    有無Y070211FZ.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070211FZ.Text = "無"
                    有無Y070211FZ.ForeColor = System.Drawing.Color.Red
                End If

                ' The label without a suffix takes the third slot. For item 211 that is f2(25),
                ' the last of its three.
                If g有無f2(25) = 1 Then
                    有無Y070211.Text = "有"
                    有無Y070211.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070211.Text = "無"
                    有無Y070211.ForeColor = System.Drawing.Color.Red
                End If


                ' Item 212 starts right where 211 ends, at f2(26). Its three labels take slots 26,
                ' 27 and 28 in the order F, FZ and none.
                If g有無f2(26) = 1 Then
                    有無Y070212F.Text = "有"
                    有無Y070212F.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070212F.Text = "無"
                    有無Y070212F.ForeColor = System.Drawing.Color.Red
                End If

                ' As with the other FZ labels, a flag of 2 or of -1 here shows 無 in red, not 有.
                ' Only the exact value 1 shows 有.
                If g有無f2(27) = 1 Then
                    有無Y070212FZ.Text = "有"
                    有無Y070212FZ.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070212FZ.Text = "無"
                    有無Y070212FZ.ForeColor = System.Drawing.Color.Red
                End If

                ' f2(28) closes the run of six slots from 23 to 28 shared by items 211 and 212.
                If g有無f2(28) = 1 Then
                    有無Y070212.Text = "有"
                    有無Y070212.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070212.Text = "無"
                    有無Y070212.ForeColor = System.Drawing.Color.Red
                End If

                ' The slot for an item cannot be worked out from its number. Items 211 and 212 use
                ' f2(23) to f2(28), while 213 jumps to f2(52) to f2(54). Check every slot against
                ' its column one by one when adding or moving an item.
                If g有無f2(52) = 1 Then
                    有無Y070213F.Text = "有"
                    有無Y070213F.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070213F.Text = "無"
                    有無Y070213F.ForeColor = System.Drawing.Color.Red
                End If

                ' The FZ label of item 213 reads slot 53, the middle one of 52 to 54.
                If g有無f2(53) = 1 Then
                    有無Y070213FZ.Text = "有"
                    有無Y070213FZ.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070213FZ.Text = "無"
                    有無Y070213FZ.ForeColor = System.Drawing.Color.Red
                End If

                ' f2(54) is the last slot of item 213. Slots 55 to 67 are read from the row, but
                ' no label here uses them.
                If g有無f2(54) = 1 Then
                    有無Y070213.Text = "有"
                    有無Y070213.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070213.Text = "無"
                    有無Y070213.ForeColor = System.Drawing.Color.Red
                End If

                ' Item 214 takes f2(68) to f2(70), fourteen slots after the end of item 213's run.
                If g有無f2(68) = 1 Then
                    有無Y070214F.Text = "有"
                    有無Y070214F.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070214F.Text = "無"
                    有無Y070214F.ForeColor = System.Drawing.Color.Red
                End If

                ' Slot 69 feeds only this FZ label. Changing its index moves the label to a
                ' different FLG2 column.
                If g有無f2(69) = 1 Then
                    有無Y070214FZ.Text = "有"
                    有無Y070214FZ.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070214FZ.Text = "無"
                    有無Y070214FZ.ForeColor = System.Drawing.Color.Red
                End If

                ' f2(70) ends item 214. The next item, 215, starts eleven slots later at 81.
                If g有無f2(70) = 1 Then
                    有無Y070214.Text = "有"
                    有無Y070214.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070214.Text = "無"
                    有無Y070214.ForeColor = System.Drawing.Color.Red
                End If

                ' Item 215 reads f2(81) to f2(83). These are the last g有無f2 slots used by any
                ' label.
                If g有無f2(81) = 1 Then
                    有無Y070215F.Text = "有"
                    有無Y070215F.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070215F.Text = "無"
                    有無Y070215F.ForeColor = System.Drawing.Color.Red
                End If

                ' The middle slot of item 215 is 82, which maps to column FLG282.
                If g有無f2(82) = 1 Then
                    有無Y070215FZ.Text = "有"
                    有無Y070215FZ.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070215FZ.Text = "無"
                    有無Y070215FZ.ForeColor = System.Drawing.Color.Red
                End If

                ' f2(83) is the last g有無f2 flag shown on this page. All later items read g有無f3.
                If g有無f2(83) = 1 Then
                    有無Y070215.Text = "有"
                    有無Y070215.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070215.Text = "無"
                    有無Y070215.ForeColor = System.Drawing.Color.Red
                End If

                ' From item 216 onward the flags come from g有無f3. Y070216 uses f3(3), f3(4) and
                ' f3(5).
                If g有無f3(3) = 1 Then
                    有無Y070216F.Text = "有"
                    有無Y070216F.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070216F.Text = "無"
                    有無Y070216F.ForeColor = System.Drawing.Color.Red
                End If

                ' Slot 4 of g有無f3 comes from column FLG304 and feeds the FZ label of item 216.
                If g有無f3(4) = 1 Then
                    有無Y070216FZ.Text = "有"
                    有無Y070216FZ.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070216FZ.Text = "無"
                    有無Y070216FZ.ForeColor = System.Drawing.Color.Red
                End If

                ' f3(5) closes item 216. Slots 6 to 20 sit between this item and item 217 without
                ' feeding any label.
                If g有無f3(5) = 1 Then
                    有無Y070216.Text = "有"
                    有無Y070216.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070216.Text = "無"
                    有無Y070216.ForeColor = System.Drawing.Color.Red
                End If


                ' Items 217, 218 and 219 sit back to back in f3(21) to f3(29), three slots each.
                If g有無f3(21) = 1 Then
                    有無Y070217F.Text = "有"
                    有無Y070217F.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070217F.Text = "無"
                    有無Y070217F.ForeColor = System.Drawing.Color.Red
                End If

                ' Worked example of the three-slot step: item 217 starts at 21, so its FZ label is
                ' 21 + 1 = 22. Item 218 then starts at 21 + 3 = 24.
                If g有無f3(22) = 1 Then
                    有無Y070217FZ.Text = "有"
                    有無Y070217FZ.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070217FZ.Text = "無"
                    有無Y070217FZ.ForeColor = System.Drawing.Color.Red
                End If

                ' f3(23), read from column FLG323, is the last slot for item 217.
                If g有無f3(23) = 1 Then
                    有無Y070217.Text = "有"
                    有無Y070217.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070217.Text = "無"
                    有無Y070217.ForeColor = System.Drawing.Color.Red
                End If

                ' Item 218 begins at f3(24), right after item 217. Its three labels read slots 24,
                ' 25 and 26.
                If g有無f3(24) = 1 Then
                    有無Y070218F.Text = "有"
                    有無Y070218F.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070218F.Text = "無"
                    有無Y070218F.ForeColor = System.Drawing.Color.Red
                End If

                ' The FZ label of item 218 reads slot 25, from column FLG325.
                If g有無f3(25) = 1 Then
                    有無Y070218FZ.Text = "有"
                    有無Y070218FZ.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070218FZ.Text = "無"
                    有無Y070218FZ.ForeColor = System.Drawing.Color.Red
                End If

                ' f3(26) closes item 218. The next slot, 27, begins item 219.
                If g有無f3(26) = 1 Then
                    有無Y070218.Text = "有"
                    有無Y070218.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070218.Text = "無"
                    有無Y070218.ForeColor = System.Drawing.Color.Red
                End If

                ' Item 219 uses f3(27) to f3(29). These are the last three slots of the continuous
                ' run that starts at 21.
                If g有無f3(27) = 1 Then
                    有無Y070219F.Text = "有"
                    有無Y070219F.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070219F.Text = "無"
                    有無Y070219F.ForeColor = System.Drawing.Color.Red
                End If

                ' The FZ label of item 219 comes from column FLG328.
                If g有無f3(28) = 1 Then
                    有無Y070219FZ.Text = "有"
                    有無Y070219FZ.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070219FZ.Text = "無"
                    有無Y070219FZ.ForeColor = System.Drawing.Color.Red
                End If

                ' f3(29) ends the block that starts at 21. The next label jumps to slot 62.
                If g有無f3(29) = 1 Then
                    有無Y070219.Text = "有"
                    有無Y070219.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y070219.Text = "無"
                    有無Y070219.ForeColor = System.Drawing.Color.Red
                End If

                ' Y07021A follows 219 in the label order but takes f3(62) to f3(64).
                If g有無f3(62) = 1 Then
                    有無Y07021AF.Text = "有"
                    有無Y07021AF.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y07021AF.Text = "無"
                    有無Y07021AF.ForeColor = System.Drawing.Color.Red
                End If

                ' The FZ label of item 21A reads f3(63), which comes from column FLG363.
                If g有無f3(63) = 1 Then
                    有無Y07021AFZ.Text = "有"
                    有無Y07021AFZ.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y07021AFZ.Text = "無"
                    有無Y07021AFZ.ForeColor = System.Drawing.Color.Red
                End If

                ' This is the last of the thirty labels. The Else branch that follows blanks the
                ' same thirty labels and colours each one red. A label added in this branch must
                ' also be added there, or it keeps its old text when the row is missing.
                If g有無f3(64) = 1 Then
                    有無Y07021A.Text = "有"
                    有無Y07021A.ForeColor = System.Drawing.Color.Blue
                Else
                    有無Y07021A.Text = "無"
                    有無Y07021A.ForeColor = System.Drawing.Color.Red
                End If
            Else
                有無Y070211F.Text = ""
                有無Y070211F.ForeColor = System.Drawing.Color.Red
                有無Y070211FZ.Text = ""
                有無Y070211FZ.ForeColor = System.Drawing.Color.Red
                有無Y070211.Text = ""
                有無Y070211.ForeColor = System.Drawing.Color.Red
                有無Y070212F.Text = ""
                有無Y070212F.ForeColor = System.Drawing.Color.Red
                有無Y070212FZ.Text = ""
                有無Y070212FZ.ForeColor = System.Drawing.Color.Red
                有無Y070212.Text = ""
                有無Y070212.ForeColor = System.Drawing.Color.Red
                有無Y070213F.Text = ""
                有無Y070213F.ForeColor = System.Drawing.Color.Red
                有無Y070213FZ.Text = ""
                有無Y070213FZ.ForeColor = System.Drawing.Color.Red
                有無Y070213.Text = ""
                有無Y070213.ForeColor = System.Drawing.Color.Red
                有無Y070214F.Text = ""
                有無Y070214F.ForeColor = System.Drawing.Color.Red
                有無Y070214FZ.Text = ""
                有無Y070214FZ.ForeColor = System.Drawing.Color.Red
                有無Y070214.Text = ""
                有無Y070214.ForeColor = System.Drawing.Color.Red
                有無Y070215F.Text = ""
                有無Y070215F.ForeColor = System.Drawing.Color.Red
                有無Y070215FZ.Text = ""
                有無Y070215FZ.ForeColor = System.Drawing.Color.Red
                有無Y070215.Text = ""
                有無Y070215.ForeColor = System.Drawing.Color.Red
                有無Y070216F.Text = ""
                有無Y070216F.ForeColor = System.Drawing.Color.Red
                有無Y070216FZ.Text = ""
                有無Y070216FZ.ForeColor = System.Drawing.Color.Red
                有無Y070216.Text = ""
                有無Y070216.ForeColor = System.Drawing.Color.Red
                有無Y070217F.Text = ""
                有無Y070217F.ForeColor = System.Drawing.Color.Red
                有無Y070217FZ.Text = ""
                有無Y070217FZ.ForeColor = System.Drawing.Color.Red
                有無Y070217.Text = ""
                有無Y070217.ForeColor = System.Drawing.Color.Red
                有無Y070218F.Text = ""
                有無Y070218F.ForeColor = System.Drawing.Color.Red
                有無Y070218FZ.Text = ""
                有無Y070218FZ.ForeColor = System.Drawing.Color.Red
                有無Y070218.Text = ""
                有無Y070218.ForeColor = System.Drawing.Color.Red
                有無Y070219F.Text = ""
                有無Y070219F.ForeColor = System.Drawing.Color.Red
                有無Y070219FZ.Text = ""
                有無Y070219FZ.ForeColor = System.Drawing.Color.Red
                有無Y070219.Text = ""
                有無Y070219.ForeColor = System.Drawing.Color.Red
                有無Y07021AF.Text = ""
                有無Y07021AF.ForeColor = System.Drawing.Color.Red
                有無Y07021AFZ.Text = ""
                有無Y07021AFZ.ForeColor = System.Drawing.Color.Red
                有無Y07021A.Text = ""
                有無Y07021A.ForeColor = System.Drawing.Color.Red
            End If
            ' This is reached only when the query and every read and label update have completed
            ' without an exception.
            cnOraDB.Disconnect()
            ' The reader is released after the connection has been closed. This line sits outside
            ' the If, so it also runs when no row matched.
            drSql.Dispose()
        Catch ex As Exception
            ' This catches failures in connecting, in the query and in the casts, and shows them
            ' under the title "有無Set". If the throw happens during the reads, no label has been
            ' touched yet, and the disconnect and reader dispose above are skipped.
            JMsgBox("有無Set", ex.Message)
        Finally
            ' This runs on both the normal and the error path of the Try. It does not run on the
            ' early return after a failed refresh, which happens before the Try.
            cnOraDB.Dispose()
        End Try
    End Sub

End Class
