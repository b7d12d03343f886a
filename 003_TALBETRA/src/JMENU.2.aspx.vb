' Refreshes the results-presence data for the selected year, prefecture and insurer, then shows on
' this page whether each report item has results. Prs_有無Set first asks jan to create the data and
' then to update it. It stops with a message if either step reports failure. Otherwise it queries
' 実績有無表 through OdbcDbIf and copies the first matching row's FLG columns into three shared flag
' arrays indexed 0 to 99. It then turns those flags into label text and colour. Most labels test
' one flag; six summary labels require a whole group of flags to be 1. The arrays are globals, so
' other code that reads them afterwards sees whatever this method left in them.
Imports System.Drawing
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Web.HttpContext
Imports System.Web.UI.Page
Imports System.Runtime.InteropServices

Partial Public Class JMENU2
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Brings the results-presence data up to date for the selected year (gﾈﾝﾄﾞ), prefecture
    ''' (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) and insurer (gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ). It then loads the matching row of 実績有無表 into
    ''' the global arrays g有無f1, g有無f2 and g有無f3, and sets each 有無 label on the page from them. A
    ''' label can end up in one of three states: "有" in blue, "無" in red, or blank in red. Blank
    ''' appears when no row exists, or on a summary (K) label whose flags are not all set.
    ''' </summary>
    Private Sub Prs_有無Set()

        ' Stays Nothing until ExecuteSql2 returns, so an exception from Connect or ExecuteSql2
        ' leaves it unset. Its Dispose call sits at the end of the Try, not in the Finally, so it
        ' runs only when every earlier step inside the Try has completed.
        Dim OdbcDbSetLedgerN As Odbc.OdbcDataReader = Nothing
        ' Holds the SQL text as it is assembled piece by piece. It is built only after both jan
        ' calls have succeeded, so a failed create or update never produces a statement.
        Dim L_Entry As String = ""
        ' The ODBC wrapper is created here, before the two early exits. The Finally that disposes
        ' it belongs to the Try further down, so it is disposed only on paths that actually enter
        ' that Try.
        Dim OdbcDb As New OdbcDbIf

        ' Creation and then update must both succeed before the table is queried. Either failure
        ' shows a message and returns. The labels and the flag arrays then keep whatever they held
        ' from the previous call, because the reset loop further down has not run yet. Both calls
        ' receive identical arguments. They sit outside the Try, so an exception thrown from them
        ' goes to the caller, not to the message box in the Catch below.
        If jan.JAN作成(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887) = False Then
            ' The first argument is the message title and the second the body, as in the later
            ' JMsgBox call that passes "有無Set" and ex.Message. Because this is a Sub, the caller
            ' gets a normal return with no result value to test.
            JMsgBox("実績有無ファイル", "作成に失敗しました。")
            Exit Sub
        End If
        ' Runs only after creation has reported success. The SELECT below is built and run only
        ' after this call has also reported success.
        If jan.JAN更新(gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, Mn.複保F, 1, 887) = False Then
            ' Uses the same title as the create failure, so only the body text tells the user
            ' which of the two steps failed.
            JMsgBox("実績有無ファイル", "更新に失敗しました。")
            Exit Sub
        End If

        'SQL文
        L_Entry = "Select"

        'Select項目
        L_Entry = L_Entry & " *"

        ' SELECT * returns every column of the table, and the code below picks 297 of them by name
        ' (99 in each of three runs). Extra columns are ignored. A column name the reader does not
        ' have raises an exception at the point it is read, which sends control to the Catch.
        L_Entry = L_Entry & " From 実績有無表"

        '条件
        L_Entry = L_Entry & " Where NENDO ='" & gﾈﾝﾄﾞ & "'"
        ' TCD and HCD are appended without quotes, so the database compares them as numbers, while
        ' NENDO is wrapped in single quotes and compared as text. With a prefecture number of 13
        ' and an insurer number of 130005, these two lines add "   And TCD =13   And HCD =130005"
        ' to the text.
        L_Entry = L_Entry & "   And TCD =" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
        ' The three conditions together select the row. The leading spaces only separate SQL
        ' tokens and do not affect the match.
        L_Entry = L_Entry & "   And HCD =" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ

        ' The trailing semicolon becomes part of the text handed to ExecuteSql2. The statement is
        ' complete at this point but is not executed until after the flag reset and the
        ' connection.
        L_Entry = L_Entry & ";"

        ' This loop runs after the two Exit Sub checks and before the query. When no row matches,
        ' or an exception stops the copy partway, every flag not yet read is 0 rather than a value
        ' from an earlier call. Index 0 is cleared but never filled from a column.
        Dim i As Integer
        ' The bounds 0 To 99 require each of the three arrays to have an upper bound of at least
        ' 99. A smaller array raises IndexOutOfRangeException here, outside the Try, so the
        ' exception reaches the caller.
        For i = 0 To 99
            g有無f1(i) = 0
            g有無f2(i) = 0
            g有無f3(i) = 0
        Next


        ' Only connecting, querying, copying columns and setting labels are inside the Try. The
        ' Finally therefore covers OdbcDb from Connect onwards.
        Try
            ' The SQL text and the cleared flags are ready before the connection opens. A failure
            ' here goes straight to the Catch with every flag at 0 and every label unchanged.
            OdbcDb.Connect("kokuho", "kokuho", "kokuho", -1)

            ' The returned reader starts positioned before the first row. HasRows is tested before
            ' Read, so an empty result never reaches the column reads.
            OdbcDbSetLedgerN = OdbcDb.ExecuteSql2(L_Entry, -1)
            ' Only the first matching row is read; any further rows with the same NENDO, TCD and
            ' HCD are ignored. With no row, the Else branch blanks every label in red and every
            ' flag stays at the 0 set by the loop above. The page then shows neither "有" nor "無"
            ' anywhere.
            If OdbcDbSetLedgerN.HasRows = True Then
                ' HasRows being True guarantees a first row, so the result of Read is not checked.
                OdbcDbSetLedgerN.Read()

                ' Column FLGnn goes to g有無f1(nn), FLG2nn to g有無f2(nn) and FLG3nn to g有無f3(nn), for
                ' nn from 01 to 99. For example, g有無f2(19) holds FLG219 and g有無f3(60) holds
                ' FLG360. The array name and index in each label test below are the only link
                ' between a label and its column.
                g有無f1(1) = OdbcDbSetLedgerN("FLG01")
                g有無f1(2) = OdbcDbSetLedgerN("FLG02")
                g有無f1(3) = OdbcDbSetLedgerN("FLG03")
                g有無f1(4) = OdbcDbSetLedgerN("FLG04")
                g有無f1(5) = OdbcDbSetLedgerN("FLG05")
                g有無f1(6) = OdbcDbSetLedgerN("FLG06")
                g有無f1(7) = OdbcDbSetLedgerN("FLG07")
                g有無f1(8) = OdbcDbSetLedgerN("FLG08")
                g有無f1(9) = OdbcDbSetLedgerN("FLG09")
                g有無f1(10) = OdbcDbSetLedgerN("FLG10")
                g有無f1(11) = OdbcDbSetLedgerN("FLG11")
                g有無f1(12) = OdbcDbSetLedgerN("FLG12")
                g有無f1(13) = OdbcDbSetLedgerN("FLG13")
                g有無f1(14) = OdbcDbSetLedgerN("FLG14")
                g有無f1(15) = OdbcDbSetLedgerN("FLG15")
                g有無f1(16) = OdbcDbSetLedgerN("FLG16")
                g有無f1(17) = OdbcDbSetLedgerN("FLG17")
                g有無f1(18) = OdbcDbSetLedgerN("FLG18")
                g有無f1(19) = OdbcDbSetLedgerN("FLG19")
                g有無f1(20) = OdbcDbSetLedgerN("FLG20")
                g有無f1(21) = OdbcDbSetLedgerN("FLG21")
                g有無f1(22) = OdbcDbSetLedgerN("FLG22")
                g有無f1(23) = OdbcDbSetLedgerN("FLG23")
                g有無f1(24) = OdbcDbSetLedgerN("FLG24")
                g有無f1(25) = OdbcDbSetLedgerN("FLG25")
                g有無f1(26) = OdbcDbSetLedgerN("FLG26")
                g有無f1(27) = OdbcDbSetLedgerN("FLG27")
                g有無f1(28) = OdbcDbSetLedgerN("FLG28")
                g有無f1(29) = OdbcDbSetLedgerN("FLG29")
                g有無f1(30) = OdbcDbSetLedgerN("FLG30")
                g有無f1(31) = OdbcDbSetLedgerN("FLG31")
                g有無f1(32) = OdbcDbSetLedgerN("FLG32")
                g有無f1(33) = OdbcDbSetLedgerN("FLG33")
                g有無f1(34) = OdbcDbSetLedgerN("FLG34")
                g有無f1(35) = OdbcDbSetLedgerN("FLG35")
                g有無f1(36) = OdbcDbSetLedgerN("FLG36")
                g有無f1(37) = OdbcDbSetLedgerN("FLG37")
                g有無f1(38) = OdbcDbSetLedgerN("FLG38")
                g有無f1(39) = OdbcDbSetLedgerN("FLG39")
                g有無f1(40) = OdbcDbSetLedgerN("FLG40")
                g有無f1(41) = OdbcDbSetLedgerN("FLG41")
                g有無f1(42) = OdbcDbSetLedgerN("FLG42")
                g有無f1(43) = OdbcDbSetLedgerN("FLG43")
                g有無f1(44) = OdbcDbSetLedgerN("FLG44")
                g有無f1(45) = OdbcDbSetLedgerN("FLG45")
                g有無f1(46) = OdbcDbSetLedgerN("FLG46")
                g有無f1(47) = OdbcDbSetLedgerN("FLG47")
                g有無f1(48) = OdbcDbSetLedgerN("FLG48")
                g有無f1(49) = OdbcDbSetLedgerN("FLG49")
                g有無f1(50) = OdbcDbSetLedgerN("FLG50")
                g有無f1(51) = OdbcDbSetLedgerN("FLG51")
                g有無f1(52) = OdbcDbSetLedgerN("FLG52")
                g有無f1(53) = OdbcDbSetLedgerN("FLG53")
                g有無f1(54) = OdbcDbSetLedgerN("FLG54")
                g有無f1(55) = OdbcDbSetLedgerN("FLG55")
                g有無f1(56) = OdbcDbSetLedgerN("FLG56")
                g有無f1(57) = OdbcDbSetLedgerN("FLG57")
                g有無f1(58) = OdbcDbSetLedgerN("FLG58")
                g有無f1(59) = OdbcDbSetLedgerN("FLG59")
                g有無f1(60) = OdbcDbSetLedgerN("FLG60")
                g有無f1(61) = OdbcDbSetLedgerN("FLG61")
                g有無f1(62) = OdbcDbSetLedgerN("FLG62")
                g有無f1(63) = OdbcDbSetLedgerN("FLG63")
                g有無f1(64) = OdbcDbSetLedgerN("FLG64")
                g有無f1(65) = OdbcDbSetLedgerN("FLG65")
                g有無f1(66) = OdbcDbSetLedgerN("FLG66")
                g有無f1(67) = OdbcDbSetLedgerN("FLG67")
                g有無f1(68) = OdbcDbSetLedgerN("FLG68")
                g有無f1(69) = OdbcDbSetLedgerN("FLG69")
                g有無f1(70) = OdbcDbSetLedgerN("FLG70")
                g有無f1(71) = OdbcDbSetLedgerN("FLG71")
                g有無f1(72) = OdbcDbSetLedgerN("FLG72")
                g有無f1(73) = OdbcDbSetLedgerN("FLG73")
                g有無f1(74) = OdbcDbSetLedgerN("FLG74")
                g有無f1(75) = OdbcDbSetLedgerN("FLG75")
                g有無f1(76) = OdbcDbSetLedgerN("FLG76")
                g有無f1(77) = OdbcDbSetLedgerN("FLG77")
                g有無f1(78) = OdbcDbSetLedgerN("FLG78")
                g有無f1(79) = OdbcDbSetLedgerN("FLG79")
                g有無f1(80) = OdbcDbSetLedgerN("FLG80")
                g有無f1(81) = OdbcDbSetLedgerN("FLG81")
                g有無f1(82) = OdbcDbSetLedgerN("FLG82")
                g有無f1(83) = OdbcDbSetLedgerN("FLG83")
                g有無f1(84) = OdbcDbSetLedgerN("FLG84")
                g有無f1(85) = OdbcDbSetLedgerN("FLG85")
                g有無f1(86) = OdbcDbSetLedgerN("FLG86")
                g有無f1(87) = OdbcDbSetLedgerN("FLG87")
                g有無f1(88) = OdbcDbSetLedgerN("FLG88")
                g有無f1(89) = OdbcDbSetLedgerN("FLG89")
                g有無f1(90) = OdbcDbSetLedgerN("FLG90")
                g有無f1(91) = OdbcDbSetLedgerN("FLG91")
                g有無f1(92) = OdbcDbSetLedgerN("FLG92")
                g有無f1(93) = OdbcDbSetLedgerN("FLG93")
                g有無f1(94) = OdbcDbSetLedgerN("FLG94")
                g有無f1(95) = OdbcDbSetLedgerN("FLG95")
                g有無f1(96) = OdbcDbSetLedgerN("FLG96")
                g有無f1(97) = OdbcDbSetLedgerN("FLG97")
                g有無f1(98) = OdbcDbSetLedgerN("FLG98")
                g有無f1(99) = OdbcDbSetLedgerN("FLG99")

                ' The g有無f2 run starts here. Its column names put a 2 before the two-digit index,
                ' so FLG201 follows FLG99 in this copy but lands in g有無f2(1), not in a hundredth
                ' slot of g有無f1.
                g有無f2(1) = OdbcDbSetLedgerN("FLG201")
                g有無f2(2) = OdbcDbSetLedgerN("FLG202")
                g有無f2(3) = OdbcDbSetLedgerN("FLG203")
                g有無f2(4) = OdbcDbSetLedgerN("FLG204")
                g有無f2(5) = OdbcDbSetLedgerN("FLG205")
                g有無f2(6) = OdbcDbSetLedgerN("FLG206")
                g有無f2(7) = OdbcDbSetLedgerN("FLG207")
                g有無f2(8) = OdbcDbSetLedgerN("FLG208")
                g有無f2(9) = OdbcDbSetLedgerN("FLG209")
                g有無f2(10) = OdbcDbSetLedgerN("FLG210")
                g有無f2(11) = OdbcDbSetLedgerN("FLG211")
                g有無f2(12) = OdbcDbSetLedgerN("FLG212")
                g有無f2(13) = OdbcDbSetLedgerN("FLG213")
                g有無f2(14) = OdbcDbSetLedgerN("FLG214")
                g有無f2(15) = OdbcDbSetLedgerN("FLG215")
                g有無f2(16) = OdbcDbSetLedgerN("FLG216")
                g有無f2(17) = OdbcDbSetLedgerN("FLG217")
                g有無f2(18) = OdbcDbSetLedgerN("FLG218")
                g有無f2(19) = OdbcDbSetLedgerN("FLG219")
                g有無f2(20) = OdbcDbSetLedgerN("FLG220")
                g有無f2(21) = OdbcDbSetLedgerN("FLG221")
                g有無f2(22) = OdbcDbSetLedgerN("FLG222")
                g有無f2(23) = OdbcDbSetLedgerN("FLG223")
                g有無f2(24) = OdbcDbSetLedgerN("FLG224")
                g有無f2(25) = OdbcDbSetLedgerN("FLG225")
                g有無f2(26) = OdbcDbSetLedgerN("FLG226")
                g有無f2(27) = OdbcDbSetLedgerN("FLG227")
                g有無f2(28) = OdbcDbSetLedgerN("FLG228")
                g有無f2(29) = OdbcDbSetLedgerN("FLG229")
                g有無f2(30) = OdbcDbSetLedgerN("FLG230")
                g有無f2(31) = OdbcDbSetLedgerN("FLG231")
                g有無f2(32) = OdbcDbSetLedgerN("FLG232")
                g有無f2(33) = OdbcDbSetLedgerN("FLG233")
                g有無f2(34) = OdbcDbSetLedgerN("FLG234")
                g有無f2(35) = OdbcDbSetLedgerN("FLG235")
                g有無f2(36) = OdbcDbSetLedgerN("FLG236")
                g有無f2(37) = OdbcDbSetLedgerN("FLG237")
                g有無f2(38) = OdbcDbSetLedgerN("FLG238")
                g有無f2(39) = OdbcDbSetLedgerN("FLG239")
                g有無f2(40) = OdbcDbSetLedgerN("FLG240")
                g有無f2(41) = OdbcDbSetLedgerN("FLG241")
                g有無f2(42) = OdbcDbSetLedgerN("FLG242")
                g有無f2(43) = OdbcDbSetLedgerN("FLG243")
                g有無f2(44) = OdbcDbSetLedgerN("FLG244")
                g有無f2(45) = OdbcDbSetLedgerN("FLG245")
                g有無f2(46) = OdbcDbSetLedgerN("FLG246")
                g有無f2(47) = OdbcDbSetLedgerN("FLG247")
                g有無f2(48) = OdbcDbSetLedgerN("FLG248")
                g有無f2(49) = OdbcDbSetLedgerN("FLG249")
                g有無f2(50) = OdbcDbSetLedgerN("FLG250")
                g有無f2(51) = OdbcDbSetLedgerN("FLG251")
                g有無f2(52) = OdbcDbSetLedgerN("FLG252")
                g有無f2(53) = OdbcDbSetLedgerN("FLG253")
                g有無f2(54) = OdbcDbSetLedgerN("FLG254")
                g有無f2(55) = OdbcDbSetLedgerN("FLG255")
                g有無f2(56) = OdbcDbSetLedgerN("FLG256")
                g有無f2(57) = OdbcDbSetLedgerN("FLG257")
                g有無f2(58) = OdbcDbSetLedgerN("FLG258")
                g有無f2(59) = OdbcDbSetLedgerN("FLG259")
                g有無f2(60) = OdbcDbSetLedgerN("FLG260")
                g有無f2(61) = OdbcDbSetLedgerN("FLG261")
                g有無f2(62) = OdbcDbSetLedgerN("FLG262")
                g有無f2(63) = OdbcDbSetLedgerN("FLG263")
                g有無f2(64) = OdbcDbSetLedgerN("FLG264")
                g有無f2(65) = OdbcDbSetLedgerN("FLG265")
                g有無f2(66) = OdbcDbSetLedgerN("FLG266")
                g有無f2(67) = OdbcDbSetLedgerN("FLG267")
                g有無f2(68) = OdbcDbSetLedgerN("FLG268")
                g有無f2(69) = OdbcDbSetLedgerN("FLG269")
                g有無f2(70) = OdbcDbSetLedgerN("FLG270")
                g有無f2(71) = OdbcDbSetLedgerN("FLG271")
                g有無f2(72) = OdbcDbSetLedgerN("FLG272")
                g有無f2(73) = OdbcDbSetLedgerN("FLG273")
                g有無f2(74) = OdbcDbSetLedgerN("FLG274")
                g有無f2(75) = OdbcDbSetLedgerN("FLG275")
                g有無f2(76) = OdbcDbSetLedgerN("FLG276")
                g有無f2(77) = OdbcDbSetLedgerN("FLG277")
                g有無f2(78) = OdbcDbSetLedgerN("FLG278")
                g有無f2(79) = OdbcDbSetLedgerN("FLG279")
                g有無f2(80) = OdbcDbSetLedgerN("FLG280")
                g有無f2(81) = OdbcDbSetLedgerN("FLG281")
                g有無f2(82) = OdbcDbSetLedgerN("FLG282")
                g有無f2(83) = OdbcDbSetLedgerN("FLG283")
                g有無f2(84) = OdbcDbSetLedgerN("FLG284")
                g有無f2(85) = OdbcDbSetLedgerN("FLG285")
                g有無f2(86) = OdbcDbSetLedgerN("FLG286")
                g有無f2(87) = OdbcDbSetLedgerN("FLG287")
                g有無f2(88) = OdbcDbSetLedgerN("FLG288")
                g有無f2(89) = OdbcDbSetLedgerN("FLG289")
                g有無f2(90) = OdbcDbSetLedgerN("FLG290")
                g有無f2(91) = OdbcDbSetLedgerN("FLG291")
                g有無f2(92) = OdbcDbSetLedgerN("FLG292")
                g有無f2(93) = OdbcDbSetLedgerN("FLG293")
                g有無f2(94) = OdbcDbSetLedgerN("FLG294")
                g有無f2(95) = OdbcDbSetLedgerN("FLG295")
                g有無f2(96) = OdbcDbSetLedgerN("FLG296")
                g有無f2(97) = OdbcDbSetLedgerN("FLG297")
                g有無f2(98) = OdbcDbSetLedgerN("FLG298")
                g有無f2(99) = OdbcDbSetLedgerN("FLG299")

                ' The third run uses the FLG3 prefix. Because g有無f1 and g有無f2 are read first, a
                ' failed read here leaves those two arrays fully copied, while the later g有無f3
                ' slots stay at 0.
                g有無f3(1) = OdbcDbSetLedgerN("FLG301")
                g有無f3(2) = OdbcDbSetLedgerN("FLG302")
                g有無f3(3) = OdbcDbSetLedgerN("FLG303")
                g有無f3(4) = OdbcDbSetLedgerN("FLG304")
                g有無f3(5) = OdbcDbSetLedgerN("FLG305")
                g有無f3(6) = OdbcDbSetLedgerN("FLG306")
                g有無f3(7) = OdbcDbSetLedgerN("FLG307")
                g有無f3(8) = OdbcDbSetLedgerN("FLG308")
                g有無f3(9) = OdbcDbSetLedgerN("FLG309")
                g有無f3(10) = OdbcDbSetLedgerN("FLG310")
                g有無f3(11) = OdbcDbSetLedgerN("FLG311")
                g有無f3(12) = OdbcDbSetLedgerN("FLG312")
                g有無f3(13) = OdbcDbSetLedgerN("FLG313")
                g有無f3(14) = OdbcDbSetLedgerN("FLG314")
                g有無f3(15) = OdbcDbSetLedgerN("FLG315")
                g有無f3(16) = OdbcDbSetLedgerN("FLG316")
                g有無f3(17) = OdbcDbSetLedgerN("FLG317")
                g有無f3(18) = OdbcDbSetLedgerN("FLG318")
                g有無f3(19) = OdbcDbSetLedgerN("FLG319")
                g有無f3(20) = OdbcDbSetLedgerN("FLG320")
                g有無f3(21) = OdbcDbSetLedgerN("FLG321")
                g有無f3(22) = OdbcDbSetLedgerN("FLG322")
                g有無f3(23) = OdbcDbSetLedgerN("FLG323")
                g有無f3(24) = OdbcDbSetLedgerN("FLG324")
                g有無f3(25) = OdbcDbSetLedgerN("FLG325")
                g有無f3(26) = OdbcDbSetLedgerN("FLG326")
                g有無f3(27) = OdbcDbSetLedgerN("FLG327")
                g有無f3(28) = OdbcDbSetLedgerN("FLG328")
                g有無f3(29) = OdbcDbSetLedgerN("FLG329")
                g有無f3(30) = OdbcDbSetLedgerN("FLG330")
                g有無f3(31) = OdbcDbSetLedgerN("FLG331")
                g有無f3(32) = OdbcDbSetLedgerN("FLG332")
                g有無f3(33) = OdbcDbSetLedgerN("FLG333")
                g有無f3(34) = OdbcDbSetLedgerN("FLG334")
                g有無f3(35) = OdbcDbSetLedgerN("FLG335")
                g有無f3(36) = OdbcDbSetLedgerN("FLG336")
                g有無f3(37) = OdbcDbSetLedgerN("FLG337")
                g有無f3(38) = OdbcDbSetLedgerN("FLG338")
                g有無f3(39) = OdbcDbSetLedgerN("FLG339")
                g有無f3(40) = OdbcDbSetLedgerN("FLG340")
                g有無f3(41) = OdbcDbSetLedgerN("FLG341")
                g有無f3(42) = OdbcDbSetLedgerN("FLG342")
                g有無f3(43) = OdbcDbSetLedgerN("FLG343")
                g有無f3(44) = OdbcDbSetLedgerN("FLG344")
                g有無f3(45) = OdbcDbSetLedgerN("FLG345")
                g有無f3(46) = OdbcDbSetLedgerN("FLG346")
                g有無f3(47) = OdbcDbSetLedgerN("FLG347")
                g有無f3(48) = OdbcDbSetLedgerN("FLG348")
                g有無f3(49) = OdbcDbSetLedgerN("FLG349")
                g有無f3(50) = OdbcDbSetLedgerN("FLG350")
                g有無f3(51) = OdbcDbSetLedgerN("FLG351")
                g有無f3(52) = OdbcDbSetLedgerN("FLG352")
                g有無f3(53) = OdbcDbSetLedgerN("FLG353")
                g有無f3(54) = OdbcDbSetLedgerN("FLG354")
                g有無f3(55) = OdbcDbSetLedgerN("FLG355")
                g有無f3(56) = OdbcDbSetLedgerN("FLG356")
                g有無f3(57) = OdbcDbSetLedgerN("FLG357")
                g有無f3(58) = OdbcDbSetLedgerN("FLG358")
                g有無f3(59) = OdbcDbSetLedgerN("FLG359")
                g有無f3(60) = OdbcDbSetLedgerN("FLG360")
                g有無f3(61) = OdbcDbSetLedgerN("FLG361")
                g有無f3(62) = OdbcDbSetLedgerN("FLG362")
                g有無f3(63) = OdbcDbSetLedgerN("FLG363")
                g有無f3(64) = OdbcDbSetLedgerN("FLG364")
                g有無f3(65) = OdbcDbSetLedgerN("FLG365")
                g有無f3(66) = OdbcDbSetLedgerN("FLG366")
                g有無f3(67) = OdbcDbSetLedgerN("FLG367")
                g有無f3(68) = OdbcDbSetLedgerN("FLG368")
                g有無f3(69) = OdbcDbSetLedgerN("FLG369")
                g有無f3(70) = OdbcDbSetLedgerN("FLG370")
                g有無f3(71) = OdbcDbSetLedgerN("FLG371")
                g有無f3(72) = OdbcDbSetLedgerN("FLG372")
                g有無f3(73) = OdbcDbSetLedgerN("FLG373")
                g有無f3(74) = OdbcDbSetLedgerN("FLG374")
                g有無f3(75) = OdbcDbSetLedgerN("FLG375")
                g有無f3(76) = OdbcDbSetLedgerN("FLG376")
                g有無f3(77) = OdbcDbSetLedgerN("FLG377")
                g有無f3(78) = OdbcDbSetLedgerN("FLG378")
                g有無f3(79) = OdbcDbSetLedgerN("FLG379")
                g有無f3(80) = OdbcDbSetLedgerN("FLG380")
                g有無f3(81) = OdbcDbSetLedgerN("FLG381")
                g有無f3(82) = OdbcDbSetLedgerN("FLG382")
                g有無f3(83) = OdbcDbSetLedgerN("FLG383")
                g有無f3(84) = OdbcDbSetLedgerN("FLG384")
                g有無f3(85) = OdbcDbSetLedgerN("FLG385")
                g有無f3(86) = OdbcDbSetLedgerN("FLG386")
                g有無f3(87) = OdbcDbSetLedgerN("FLG387")
                g有無f3(88) = OdbcDbSetLedgerN("FLG388")
                g有無f3(89) = OdbcDbSetLedgerN("FLG389")
                g有無f3(90) = OdbcDbSetLedgerN("FLG390")
                g有無f3(91) = OdbcDbSetLedgerN("FLG391")
                g有無f3(92) = OdbcDbSetLedgerN("FLG392")
                g有無f3(93) = OdbcDbSetLedgerN("FLG393")
                g有無f3(94) = OdbcDbSetLedgerN("FLG394")
                g有無f3(95) = OdbcDbSetLedgerN("FLG395")
                g有無f3(96) = OdbcDbSetLedgerN("FLG396")
                g有無f3(97) = OdbcDbSetLedgerN("FLG397")
                g有無f3(98) = OdbcDbSetLedgerN("FLG398")
                g有無f3(99) = OdbcDbSetLedgerN("FLG399")

                ' Only a flag of exactly 1 counts as present; 0 or any other value shows "無" in
                ' red. Every single-flag label below uses this same test. Unlike the summary
                ' labels, these never go blank while a row exists.
                If g有無f1(1) = 1 Then
                    有無Y03.Text = "有"
                    有無Y03.ForeColor = Color.Blue
                Else
                    有無Y03.Text = "無"
                    有無Y03.ForeColor = Color.Red
                End If

                ' Y04 shows FLG02, next to Y03's FLG01. The no-row branch at the end blanks the
                ' same labels in the same order as these tests. A label added here needs a
                ' matching pair of Text and ForeColor lines there, or it keeps its old value when
                ' no row exists.
                If g有無f1(2) = 1 Then
                    有無Y04.Text = "有"
                    有無Y04.ForeColor = Color.Blue
                Else
                    有無Y04.Text = "無"
                    有無Y04.ForeColor = Color.Red
                End If

                ' NB shows FLG03. Every block sets Text and ForeColor together in both branches,
                ' so a label never mixes text from this call with a colour from an earlier one.
                If g有無f1(3) = 1 Then
                    有無NB.Text = "有"
                    有無NB.ForeColor = Color.Blue
                Else
                    有無NB.Text = "無"
                    有無NB.ForeColor = Color.Red
                End If

                ' NC1 shows FLG04, one index before NCB's FLG05. The NB to NG group takes FLG03 to
                ' FLG06, with NC2 and NC3 inserted from a different part of the row.
                If g有無f1(4) = 1 Then
                    有無NC1.Text = "有"
                    有無NC1.ForeColor = Color.Blue
                Else
                    有無NC1.Text = "無"
                    有無NC1.ForeColor = Color.Red
                End If

                ' NC2 and NC3 read g有無f1(42) and g有無f1(43), not the next indexes after NC1's 4.
                ' The labels follow page order, not flag order, so index numbers jump throughout
                ' this section.
                If g有無f1(42) = 1 Then
                    有無NC2.Text = "有"
                    有無NC2.ForeColor = Color.Blue
                Else
                    有無NC2.Text = "無"
                    有無NC2.ForeColor = Color.Red
                End If

                ' NC3 shows FLG43, one past NC2's FLG42. The next index, FLG44, goes to Y070210.
                If g有無f1(43) = 1 Then
                    有無NC3.Text = "有"
                    有無NC3.ForeColor = Color.Blue
                Else
                    有無NC3.Text = "無"
                    有無NC3.ForeColor = Color.Red
                End If

                ' NCB returns to the low run with FLG05 after the NC2 and NC3 detour.
                If g有無f1(5) = 1 Then
                    有無NCB.Text = "有"
                    有無NCB.ForeColor = Color.Blue
                Else
                    有無NCB.Text = "無"
                    有無NCB.ForeColor = Color.Red
                End If

                ' NG shows FLG06, the last of the NB to NG group. FLG07 starts the Y05 labels.
                If g有無f1(6) = 1 Then
                    有無NG.Text = "有"
                    有無NG.ForeColor = Color.Blue
                Else
                    有無NG.Text = "無"
                    有無NG.ForeColor = Color.Red
                End If

                ' Y0500 shows FLG07. The three plain Y05 labels take the consecutive columns FLG07
                ' to FLG09.
                If g有無f1(7) = 1 Then
                    有無Y0500.Text = "有"
                    有無Y0500.ForeColor = Color.Blue
                Else
                    有無Y0500.Text = "無"
                    有無Y0500.ForeColor = Color.Red
                End If

                ' The H labels Y0500H, Y0501H and Y0502H read g有無f1 69–71. Their partners Y0500,
                ' Y0501 and Y0502 read 7–9.
                If g有無f1(69) = 1 Then
                    有無Y0500H.Text = "有"
                    有無Y0500H.ForeColor = Color.Blue
                Else
                    有無Y0500H.Text = "無"
                    有無Y0500H.ForeColor = Color.Red
                End If

                ' Y0501 shows FLG08. Each plain Y05 label and its H partner are 62 indexes apart:
                ' 7 and 69, 8 and 70, 9 and 71.
                If g有無f1(8) = 1 Then
                    有無Y0501.Text = "有"
                    有無Y0501.ForeColor = Color.Blue
                Else
                    有無Y0501.Text = "無"
                    有無Y0501.ForeColor = Color.Red
                End If

                ' Y0501H shows FLG70. An H label and its plain partner are tested independently,
                ' so one can show 有 while the other shows 無.
                If g有無f1(70) = 1 Then
                    有無Y0501H.Text = "有"
                    有無Y0501H.ForeColor = Color.Blue
                Else
                    有無Y0501H.Text = "無"
                    有無Y0501H.ForeColor = Color.Red
                End If

                ' Y0502 shows FLG09, the last of the plain Y05 run.
                If g有無f1(9) = 1 Then
                    有無Y0502.Text = "有"
                    有無Y0502.ForeColor = Color.Blue
                Else
                    有無Y0502.Text = "無"
                    有無Y0502.ForeColor = Color.Red
                End If


                ' Y0502H shows FLG71. FLG72 directly after it starts the 60 F labels, so the H
                ' labels and the 60 F labels together occupy FLG69 to FLG75.
                If g有無f1(71) = 1 Then
                    有無Y0502H.Text = "有"
                    有無Y0502H.ForeColor = Color.Blue
                Else
                    有無Y0502H.Text = "無"
                    有無Y0502H.ForeColor = Color.Red
                End If

                ' Y070110F shows FLG10. The 10F labels of the 0701 to 0704 rows take FLG10, FLG11,
                ' FLG12 and FLG13, one per row.
                If g有無f1(10) = 1 Then
                    有無Y070110F.Text = "有"
                    有無Y070110F.ForeColor = Color.Blue
                Else
                    有無Y070110F.Text = "無"
                    有無Y070110F.ForeColor = Color.Red
                End If

                ' Y070110FZ reads g有無f3(14), which is column FLG314. Y070110 also uses index 14,
                ' but from g有無f1, which is column FLG14. The same index in different arrays means
                ' different columns.
                If g有無f3(14) = 1 Then
                    有無Y070110FZ.Text = "有"
                    有無Y070110FZ.ForeColor = Color.Blue
                Else
                    有無Y070110FZ.Text = "無"
                    有無Y070110FZ.ForeColor = Color.Red
                End If

                ' Y070110 sits in the low g有無f1 run at FLG14. The 10 labels of the later rows
                ' (070210, 070310, 070410) read FLG44, FLG47 and FLG50 instead.
                If g有無f1(14) = 1 Then
                    有無Y070110.Text = "有"
                    有無Y070110.ForeColor = Color.Blue
                Else
                    有無Y070110.Text = "無"
                    有無Y070110.ForeColor = Color.Red
                End If


                ' With every flag at 0 or 1, this sum reaches 20 only when all twenty listed flags
                ' are 1. For example, nineteen 1s and one 0 give 19, and the label goes blank
                ' rather than showing "無". The threshold has to equal the number of terms, so
                ' adding or removing a flag here means changing 20 as well. The g有無f2 and g有無f3
                ' indexes used by the six summary (K) labels do not overlap each other or any
                ' single-flag label.
                If g有無f2(19) + g有無f2(20) + g有無f2(21) + g有無f2(22) + g有無f2(50) + g有無f2(51) _
                    + g有無f2(66) + g有無f2(67) + g有無f2(79) + g有無f2(80) _
                    + g有無f3(1) + g有無f3(2) + g有無f3(15) + g有無f3(16) + g有無f3(17) + g有無f3(18) _
                    + g有無f3(19) + g有無f3(20) + g有無f3(60) + g有無f3(61) = 20 Then
                    有無Y07011K.Text = "有"
                    有無Y07011K.ForeColor = Color.Blue
                Else
                    有無Y07011K.Text = ""
                    有無Y07011K.ForeColor = Color.Red
                End If

                ' The 30 and 40 pairs of the 0701–0704 labels read g有無f2 1–12 in order.
                ' 070130F/070130 read 1/2, 070230F/070230 read 3/4, 070240F/070240 read 5/6,
                ' 070330F/070330 read 7/8, 070340F/070340 read 9/10, and 070430F/070430 read
                ' 11/12.
                If g有無f2(1) = 1 Then
                    有無Y070130F.Text = "有"
                    有無Y070130F.ForeColor = Color.Blue
                Else
                    有無Y070130F.Text = "無"
                    有無Y070130F.ForeColor = Color.Red
                End If

                ' Y070130 shows FLG202, the second flag of the g有無f2 run used by the 30 and 40
                ' pairs. Its F partner is tested separately, so the two can differ.
                If g有無f2(2) = 1 Then
                    有無Y070130.Text = "有"
                    有無Y070130.ForeColor = Color.Blue
                Else
                    有無Y070130.Text = "無"
                    有無Y070130.ForeColor = Color.Red
                End If

                ' The F labels of the 50 and 60 rows draw on two runs of g有無f1. 070150F, 070250F,
                ' 070350F and 070450F read 63–66. 070160F, 070260F, 070360F and 070460F read
                ' 72–75.
                If g有無f1(63) = 1 Then
                    有無Y070150F.Text = "有"
                    有無Y070150F.ForeColor = Color.Blue
                Else
                    有無Y070150F.Text = "無"
                    有無Y070150F.ForeColor = Color.Red
                End If

                ' Y070150 shows FLG15. The unsuffixed 50 labels of rows 0702 to 0704 read FLG45,
                ' FLG48 and FLG51 instead.
                If g有無f1(15) = 1 Then
                    有無Y070150.Text = "有"
                    有無Y070150.ForeColor = Color.Blue
                Else
                    有無Y070150.Text = "無"
                    有無Y070150.ForeColor = Color.Red
                End If

                ' Y070160F shows FLG72, the first 60 F flag, placed right after Y0502H's FLG71.
                If g有無f1(72) = 1 Then
                    有無Y070160F.Text = "有"
                    有無Y070160F.ForeColor = Color.Blue
                Else
                    有無Y070160F.Text = "無"
                    有無Y070160F.ForeColor = Color.Red
                End If

                ' Y070160 shows FLG16. The unsuffixed 60 labels of the later rows read FLG46,
                ' FLG49 and FLG52.
                If g有無f1(16) = 1 Then
                    有無Y070160.Text = "有"
                    有無Y070160.ForeColor = Color.Blue
                Else
                    有無Y070160.Text = "無"
                    有無Y070160.ForeColor = Color.Red
                End If

                ' Y070210F shows FLG11, the second of the 10F run FLG10 to FLG13.
                If g有無f1(11) = 1 Then
                    有無Y070210F.Text = "有"
                    有無Y070210F.ForeColor = Color.Blue
                Else
                    有無Y070210F.Text = "無"
                    有無Y070210F.ForeColor = Color.Red
                End If

                ' Y070210FZ reads g有無f2(13), which is FLG213. Its partners Y070210F and Y070210
                ' read g有無f1(11) and g有無f1(44).
                If g有無f2(13) = 1 Then
                    有無Y070210FZ.Text = "有"
                    有無Y070210FZ.ForeColor = Color.Blue
                Else
                    有無Y070210FZ.Text = "無"
                    有無Y070210FZ.ForeColor = Color.Red
                End If

                ' Y070210 shows FLG44, the index right after NC3's FLG43.
                If g有無f1(44) = 1 Then
                    有無Y070210.Text = "有"
                    有無Y070210.ForeColor = Color.Blue
                Else
                    有無Y070210.Text = "無"
                    有無Y070210.ForeColor = Color.Red
                End If


                ' This is the same all-or-nothing rule over thirty flags, hence 30. Fifteen come
                ' from g有無f2 (23–28, 52–54, 68–70, 81–83) and fifteen from g有無f3 (3–5, 21–29,
                ' 62–64). A single 0 among them leaves Y07021K blank and red.
                If g有無f2(23) + g有無f2(24) + g有無f2(25) + g有無f2(26) + g有無f2(27) + g有無f2(28) _
                    + g有無f2(52) + g有無f2(53) + g有無f2(54) + g有無f2(68) + g有無f2(69) + g有無f2(70) _
                    + g有無f2(81) + g有無f2(82) + g有無f2(83) _
                    + g有無f3(3) + g有無f3(4) + g有無f3(5) + g有無f3(21) + g有無f3(22) + g有無f3(23) _
                    + g有無f3(24) + g有無f3(25) + g有無f3(26) + g有無f3(27) + g有無f3(28) + g有無f3(29) _
                    + g有無f3(62) + g有無f3(63) + g有無f3(64) = 30 Then
                    有無Y07021K.Text = "有"
                    有無Y07021K.ForeColor = Color.Blue
                Else
                    有無Y07021K.Text = ""
                    有無Y07021K.ForeColor = Color.Red
                End If

                ' Y070220F and Y070220 read g有無f1(57) and g有無f1(58). The matching Y070320F and
                ' Y070320 read 22 and 23.
                If g有無f1(57) = 1 Then
                    有無Y070220F.Text = "有"
                    有無Y070220F.ForeColor = Color.Blue
                Else
                    有無Y070220F.Text = "無"
                    有無Y070220F.ForeColor = Color.Red
                End If

                ' Y070220 shows FLG58. Row 0702's 20 pair uses FLG57 and FLG58, while row 0703's
                ' uses FLG22 and FLG23, so the two rows are not a fixed step apart.
                If g有無f1(58) = 1 Then
                    有無Y070220.Text = "有"
                    有無Y070220.ForeColor = Color.Blue
                Else
                    有無Y070220.Text = "無"
                    有無Y070220.ForeColor = Color.Red
                End If

                ' Twenty terms, ten from each array: g有無f2 29–32, 55, 56, 71, 72, 84, 85 and g有無f3
                ' 6, 7, 30–35, 65, 66. All twenty must be 1 for "有".
                If g有無f2(29) + g有無f2(30) + g有無f2(31) + g有無f2(32) + g有無f2(55) + g有無f2(56) _
                    + g有無f2(71) + g有無f2(72) + g有無f2(84) + g有無f2(85) _
                    + g有無f3(6) + g有無f3(7) + g有無f3(30) + g有無f3(31) + g有無f3(32) + g有無f3(33) _
                    + g有無f3(34) + g有無f3(35) + g有無f3(65) + g有無f3(66) = 20 Then
                    有無Y07022K.Text = "有"
                    有無Y07022K.ForeColor = Color.Blue
                Else
                    有無Y07022K.Text = ""
                    有無Y07022K.ForeColor = Color.Red
                End If

                ' Y070230F shows FLG203. From here to Y070240 the four labels take FLG203 to
                ' FLG206 in order.
                If g有無f2(3) = 1 Then
                    有無Y070230F.Text = "有"
                    有無Y070230F.ForeColor = Color.Blue
                Else
                    有無Y070230F.Text = "無"
                    有無Y070230F.ForeColor = Color.Red
                End If

                ' Y070230 shows FLG204. None of g有無f2 1 to 12 feeds a summary sum or another label
                ' in this method, so this flag affects only this label.
                If g有無f2(4) = 1 Then
                    有無Y070230.Text = "有"
                    有無Y070230.ForeColor = Color.Blue
                Else
                    有無Y070230.Text = "無"
                    有無Y070230.ForeColor = Color.Red
                End If

                ' Y070240F shows FLG205. Row 0702's 40 pair follows its 30 pair on the next two
                ' columns.
                If g有無f2(5) = 1 Then
                    有無Y070240F.Text = "有"
                    有無Y070240F.ForeColor = Color.Blue
                Else
                    有無Y070240F.Text = "無"
                    有無Y070240F.ForeColor = Color.Red
                End If

                ' Y070240 shows FLG206, closing row 0702's g有無f2 flags. Row 0703 resumes at
                ' FLG207.
                If g有無f2(6) = 1 Then
                    有無Y070240.Text = "有"
                    有無Y070240.ForeColor = Color.Blue
                Else
                    有無Y070240.Text = "無"
                    有無Y070240.ForeColor = Color.Red
                End If

                ' Y070250F shows FLG64, the second of the 50 F run FLG63 to FLG66.
                If g有無f1(64) = 1 Then
                    有無Y070250F.Text = "有"
                    有無Y070250F.ForeColor = Color.Blue
                Else
                    有無Y070250F.Text = "無"
                    有無Y070250F.ForeColor = Color.Red
                End If

                ' Y070250 shows FLG45. With FLG46 for Y070260 directly below, the unsuffixed 50
                ' and 60 labels of this row sit on adjacent columns.
                If g有無f1(45) = 1 Then
                    有無Y070250.Text = "有"
                    有無Y070250.ForeColor = Color.Blue
                Else
                    有無Y070250.Text = "無"
                    有無Y070250.ForeColor = Color.Red
                End If

                ' Y070260F shows FLG73, the second of the 60 F run FLG72 to FLG75.
                If g有無f1(73) = 1 Then
                    有無Y070260F.Text = "有"
                    有無Y070260F.ForeColor = Color.Blue
                Else
                    有無Y070260F.Text = "無"
                    有無Y070260F.ForeColor = Color.Red
                End If

                ' Y070260 shows FLG46. The unsuffixed 50 and 60 pairs of rows 0702, 0703 and 0704
                ' are 45 and 46, 48 and 49, and 51 and 52.
                If g有無f1(46) = 1 Then
                    有無Y070260.Text = "有"
                    有無Y070260.ForeColor = Color.Blue
                Else
                    有無Y070260.Text = "無"
                    有無Y070260.ForeColor = Color.Red
                End If

                ' Y070310F shows FLG12, the third of the 10F run.
                If g有無f1(12) = 1 Then
                    有無Y070310F.Text = "有"
                    有無Y070310F.ForeColor = Color.Blue
                Else
                    有無Y070310F.Text = "無"
                    有無Y070310F.ForeColor = Color.Red
                End If

                ' Y070310 shows FLG47, which falls between the 0702 and 0703 pairs of 50 and 60
                ' labels (45 and 46, 48 and 49).
                If g有無f1(47) = 1 Then
                    有無Y070310.Text = "有"
                    有無Y070310.ForeColor = Color.Blue
                Else
                    有無Y070310.Text = "無"
                    有無Y070310.ForeColor = Color.Red
                End If

                ' Twenty terms, ten from each array: g有無f2 33–36, 57, 58, 73, 74, 86, 87 and g有無f3
                ' 8, 9, 36–41, 67, 68. All must be 1 for "有"; otherwise the label is blank.
                If g有無f2(33) + g有無f2(34) + g有無f2(35) + g有無f2(36) + g有無f2(57) + g有無f2(58) _
                    + g有無f2(73) + g有無f2(74) + g有無f2(86) + g有無f2(87) _
                    + g有無f3(8) + g有無f3(9) + g有無f3(36) + g有無f3(37) + g有無f3(38) + g有無f3(39) _
                    + g有無f3(40) + g有無f3(41) + g有無f3(67) + g有無f3(68) = 20 Then
                    有無Y07031K.Text = "有"
                    有無Y07031K.ForeColor = Color.Blue
                Else
                    有無Y07031K.Text = ""
                    有無Y07031K.ForeColor = Color.Red
                End If

                ' Y070320F shows FLG22. Of the two 20 pairs in rows 0701 to 0704, this is the one
                ' that reads low g有無f1 indexes.
                If g有無f1(22) = 1 Then
                    有無Y070320F.Text = "有"
                    有無Y070320F.ForeColor = Color.Blue
                Else
                    有無Y070320F.Text = "無"
                    有無Y070320F.ForeColor = Color.Red
                End If

                ' Y070320 shows FLG23. FLG24 belongs to Y060010 in the 06 series.
                If g有無f1(23) = 1 Then
                    有無Y070320.Text = "有"
                    有無Y070320.ForeColor = Color.Blue
                Else
                    有無Y070320.Text = "無"
                    有無Y070320.ForeColor = Color.Red
                End If

                ' Twenty terms, ten from each array: g有無f2 37–40, 59, 60, 75, 76, 88, 89 and g有無f3
                ' 10, 11, 42–47, 69, 70. All must be 1 for "有".
                If g有無f2(37) + g有無f2(38) + g有無f2(39) + g有無f2(40) + g有無f2(59) + g有無f2(60) _
                    + g有無f2(75) + g有無f2(76) + g有無f2(88) + g有無f2(89) _
                    + g有無f3(10) + g有無f3(11) + g有無f3(42) + g有無f3(43) + g有無f3(44) + g有無f3(45) _
                    + g有無f3(46) + g有無f3(47) + g有無f3(69) + g有無f3(70) = 20 Then
                    有無Y07032K.Text = "有"
                    有無Y07032K.ForeColor = Color.Blue
                Else
                    有無Y07032K.Text = ""
                    有無Y07032K.ForeColor = Color.Red
                End If

                ' Y070330F shows FLG207, the first of row 0703's four g有無f2 labels, which read
                ' FLG207 to FLG210.
                If g有無f2(7) = 1 Then
                    有無Y070330F.Text = "有"
                    有無Y070330F.ForeColor = Color.Blue
                Else
                    有無Y070330F.Text = "無"
                    有無Y070330F.ForeColor = Color.Red
                End If

                ' Y070330 shows FLG208.
                If g有無f2(8) = 1 Then
                    有無Y070330.Text = "有"
                    有無Y070330.ForeColor = Color.Blue
                Else
                    有無Y070330.Text = "無"
                    有無Y070330.ForeColor = Color.Red
                End If

                ' Y070340F shows FLG209.
                If g有無f2(9) = 1 Then
                    有無Y070340F.Text = "有"
                    有無Y070340F.ForeColor = Color.Blue
                Else
                    有無Y070340F.Text = "無"
                    有無Y070340F.ForeColor = Color.Red
                End If

                ' Y070340 shows FLG210. FLG211 and FLG212 go to row 0704's 30 pair, and that row
                ' has no 40 pair.
                If g有無f2(10) = 1 Then
                    有無Y070340.Text = "有"
                    有無Y070340.ForeColor = Color.Blue
                Else
                    有無Y070340.Text = "無"
                    有無Y070340.ForeColor = Color.Red
                End If

                ' Y070350F shows FLG65, the third of the 50 F run.
                If g有無f1(65) = 1 Then
                    有無Y070350F.Text = "有"
                    有無Y070350F.ForeColor = Color.Blue
                Else
                    有無Y070350F.Text = "無"
                    有無Y070350F.ForeColor = Color.Red
                End If

                ' Y070350 shows FLG48.
                If g有無f1(48) = 1 Then
                    有無Y070350.Text = "有"
                    有無Y070350.ForeColor = Color.Blue
                Else
                    有無Y070350.Text = "無"
                    有無Y070350.ForeColor = Color.Red
                End If

                ' Y070360F shows FLG74, the third of the 60 F run.
                If g有無f1(74) = 1 Then
                    有無Y070360F.Text = "有"
                    有無Y070360F.ForeColor = Color.Blue
                Else
                    有無Y070360F.Text = "無"
                    有無Y070360F.ForeColor = Color.Red
                End If

                ' Y070360 shows FLG49.
                If g有無f1(49) = 1 Then
                    有無Y070360.Text = "有"
                    有無Y070360.ForeColor = Color.Blue
                Else
                    有無Y070360.Text = "無"
                    有無Y070360.ForeColor = Color.Red
                End If

                ' Y070410F shows FLG13, the last of the 10F run. Unlike rows 0701 and 0702, row
                ' 0704 has no FZ label.
                If g有無f1(13) = 1 Then
                    有無Y070410F.Text = "有"
                    有無Y070410F.ForeColor = Color.Blue
                Else
                    有無Y070410F.Text = "無"
                    有無Y070410F.ForeColor = Color.Red
                End If

                ' Y070410 shows FLG50, continuing the 10 labels of rows 0702 to 0704 at 44, 47 and
                ' 50, a step of three.
                If g有無f1(50) = 1 Then
                    有無Y070410.Text = "有"
                    有無Y070410.ForeColor = Color.Blue
                Else
                    有無Y070410.Text = "無"
                    有無Y070410.ForeColor = Color.Red
                End If

                ' Twenty terms, ten from each array: g有無f2 41–44, 61, 62, 77, 78, 90, 91 and g有無f3
                ' 12, 13, 48–53, 71, 72. All must be 1 for "有".
                If g有無f2(41) + g有無f2(42) + g有無f2(43) + g有無f2(44) + g有無f2(61) + g有無f2(62) _
                    + g有無f2(77) + g有無f2(78) + g有無f2(90) + g有無f2(91) _
                    + g有無f3(12) + g有無f3(13) + g有無f3(48) + g有無f3(49) + g有無f3(50) + g有無f3(51) _
                    + g有無f3(52) + g有無f3(53) + g有無f3(71) + g有無f3(72) = 20 Then
                    有無Y07041K.Text = "有"
                    有無Y07041K.ForeColor = Color.Blue
                Else
                    有無Y07041K.Text = ""
                    有無Y07041K.ForeColor = Color.Red
                End If

                ' Y070430F shows FLG211.
                If g有無f2(11) = 1 Then
                    有無Y070430F.Text = "有"
                    有無Y070430F.ForeColor = Color.Blue
                Else
                    有無Y070430F.Text = "無"
                    有無Y070430F.ForeColor = Color.Red
                End If

                ' Y070430 shows FLG212, the last of the g有無f2 run 1 to 12 used by the 30 and 40
                ' labels.
                If g有無f2(12) = 1 Then
                    有無Y070430.Text = "有"
                    有無Y070430.ForeColor = Color.Blue
                Else
                    有無Y070430.Text = "無"
                    有無Y070430.ForeColor = Color.Red
                End If

                ' Y070450F shows FLG66, the last of the 50 F run.
                If g有無f1(66) = 1 Then
                    有無Y070450F.Text = "有"
                    有無Y070450F.ForeColor = Color.Blue
                Else
                    有無Y070450F.Text = "無"
                    有無Y070450F.ForeColor = Color.Red
                End If

                ' Y070450 shows FLG51.
                If g有無f1(51) = 1 Then
                    有無Y070450.Text = "有"
                    有無Y070450.ForeColor = Color.Blue
                Else
                    有無Y070450.Text = "無"
                    有無Y070450.ForeColor = Color.Red
                End If

                ' Y070460F shows FLG75, the end of the 60 F run and of the FLG69 to FLG75 block it
                ' shares with the H labels.
                If g有無f1(75) = 1 Then
                    有無Y070460F.Text = "有"
                    有無Y070460F.ForeColor = Color.Blue
                Else
                    有無Y070460F.Text = "無"
                    有無Y070460F.ForeColor = Color.Red
                End If

                ' Y070460 shows FLG52. The 08 series that follows starts back at FLG17.
                If g有無f1(52) = 1 Then
                    有無Y070460.Text = "有"
                    有無Y070460.ForeColor = Color.Blue
                Else
                    有無Y070460.Text = "無"
                    有無Y070460.ForeColor = Color.Red
                End If

                ' Y080100F shows FLG17. The F labels 080100F, 080210F, 080310F and 080400F take
                ' FLG17 to FLG20. Y080220F and Y080320F are the exceptions, at FLG60 and FLG54.
                If g有無f1(17) = 1 Then
                    有無Y080100F.Text = "有"
                    有無Y080100F.ForeColor = Color.Blue
                Else
                    有無Y080100F.Text = "無"
                    有無Y080100F.ForeColor = Color.Red
                End If

                ' Y080100 shows FLG21, the index right after the 08 F run.
                If g有無f1(21) = 1 Then
                    有無Y080100.Text = "有"
                    有無Y080100.ForeColor = Color.Blue
                Else
                    有無Y080100.Text = "無"
                    有無Y080100.ForeColor = Color.Red
                End If

                ' Y080210F shows FLG18.
                If g有無f1(18) = 1 Then
                    有無Y080210F.Text = "有"
                    有無Y080210F.ForeColor = Color.Blue
                Else
                    有無Y080210F.Text = "無"
                    有無Y080210F.ForeColor = Color.Red
                End If

                ' Y080210FZ reads g有無f2(14), which is FLG214. This is not the g有無f3(14) used by
                ' Y070110FZ.
                If g有無f2(14) = 1 Then
                    有無Y080210FZ.Text = "有"
                    有無Y080210FZ.ForeColor = Color.Blue
                Else
                    有無Y080210FZ.Text = "無"
                    有無Y080210FZ.ForeColor = Color.Red
                End If

                ' Y080210 shows FLG53. The unsuffixed and exceptional F labels of the 08 series,
                ' together with row 0702's 20 pair at FLG57 and FLG58, fill every column from
                ' FLG53 to FLG61.
                If g有無f1(53) = 1 Then
                    有無Y080210.Text = "有"
                    有無Y080210.ForeColor = Color.Blue
                Else
                    有無Y080210.Text = "無"
                    有無Y080210.ForeColor = Color.Red
                End If

                ' Y080220F and Y080220 read g有無f1(60) and g有無f1(61). By contrast, Y080320F and
                ' Y080320 read 54 and 55, and Y080310 reads 56.
                If g有無f1(60) = 1 Then
                    有無Y080220F.Text = "有"
                    有無Y080220F.ForeColor = Color.Blue
                Else
                    有無Y080220F.Text = "無"
                    有無Y080220F.ForeColor = Color.Red
                End If

                ' Y080220 shows FLG61, the top of the FLG53 to FLG61 block.
                If g有無f1(61) = 1 Then
                    有無Y080220.Text = "有"
                    有無Y080220.ForeColor = Color.Blue
                Else
                    有無Y080220.Text = "無"
                    有無Y080220.ForeColor = Color.Red
                End If

                ' Y080310F shows FLG19.
                If g有無f1(19) = 1 Then
                    有無Y080310F.Text = "有"
                    有無Y080310F.ForeColor = Color.Blue
                Else
                    有無Y080310F.Text = "無"
                    有無Y080310F.ForeColor = Color.Red
                End If

                ' Y080310 shows FLG56.
                If g有無f1(56) = 1 Then
                    有無Y080310.Text = "有"
                    有無Y080310.ForeColor = Color.Blue
                Else
                    有無Y080310.Text = "無"
                    有無Y080310.ForeColor = Color.Red
                End If

                ' Y080320F shows FLG54.
                If g有無f1(54) = 1 Then
                    有無Y080320F.Text = "有"
                    有無Y080320F.ForeColor = Color.Blue
                Else
                    有無Y080320F.Text = "無"
                    有無Y080320F.ForeColor = Color.Red
                End If

                ' Y080320 shows FLG55.
                If g有無f1(55) = 1 Then
                    有無Y080320.Text = "有"
                    有無Y080320.ForeColor = Color.Blue
                Else
                    有無Y080320.Text = "無"
                    有無Y080320.ForeColor = Color.Red
                End If

                ' Y080400F shows FLG20, the last of the 08 F run.
                If g有無f1(20) = 1 Then
                    有無Y080400F.Text = "有"
                    有無Y080400F.ForeColor = Color.Blue
                Else
                    有無Y080400F.Text = "無"
                    有無Y080400F.ForeColor = Color.Red
                End If

                ' Y080400 shows FLG59.
                If g有無f1(59) = 1 Then
                    有無Y080400.Text = "有"
                    有無Y080400.ForeColor = Color.Blue
                Else
                    有無Y080400.Text = "無"
                    有無Y080400.ForeColor = Color.Red
                End If

                ' Y060010 shows FLG24. The 10 labels of rows 0600 to 0603 take FLG24 to FLG27 in
                ' row order.
                If g有無f1(24) = 1 Then
                    有無Y060010.Text = "有"
                    有無Y060010.ForeColor = Color.Blue
                Else
                    有無Y060010.Text = "無"
                    有無Y060010.ForeColor = Color.Red
                End If

                ' The Z labels in the 06 series read g有無f2 or g有無f3, while their unsuffixed
                ' partners read g有無f1. For example, Y060010 is FLG24 and Y060010Z is FLG215.
                If g有無f2(15) = 1 Then
                    有無Y060010Z.Text = "有"
                    有無Y060010Z.ForeColor = Color.Blue
                Else
                    有無Y060010Z.Text = "無"
                    有無Y060010Z.ForeColor = Color.Red
                End If

                ' Y060020 shows FLG76. FLG76 to FLG80 go, in order, to Y060020, Y060060, Y060120,
                ' Y060220 and Y060320.
                If g有無f1(76) = 1 Then
                    有無Y060020.Text = "有"
                    有無Y060020.ForeColor = Color.Blue
                Else
                    有無Y060020.Text = "無"
                    有無Y060020.ForeColor = Color.Red
                End If

                ' Y060030 shows FLG85, and Y060040 takes FLG86 next.
                If g有無f1(85) = 1 Then
                    有無Y060030.Text = "有"
                    有無Y060030.ForeColor = Color.Blue
                Else
                    有無Y060030.Text = "無"
                    有無Y060030.ForeColor = Color.Red
                End If

                ' Y060040 shows FLG86. FLG87 and FLG88 go to Y090030 and Y090040, which makes
                ' FLG88 the highest g有無f1 index any label in this method reads.
                If g有無f1(86) = 1 Then
                    有無Y060040.Text = "有"
                    有無Y060040.ForeColor = Color.Blue
                Else
                    有無Y060040.Text = "無"
                    有無Y060040.ForeColor = Color.Red
                End If

                ' Y060050 shows FLG67, the index right after the 50 F run FLG63 to FLG66.
                If g有無f1(67) = 1 Then
                    有無Y060050.Text = "有"
                    有無Y060050.ForeColor = Color.Blue
                Else
                    有無Y060050.Text = "無"
                    有無Y060050.ForeColor = Color.Red
                End If

                ' Y060060 shows FLG77, the second of the 06 series 20-style run FLG76 to FLG80.
                If g有無f1(77) = 1 Then
                    有無Y060060.Text = "有"
                    有無Y060060.ForeColor = Color.Blue
                Else
                    有無Y060060.Text = "無"
                    有無Y060060.ForeColor = Color.Red
                End If

                ' Y0600B0 reads g有無f1(41), out of sequence with the neighbouring 0600 labels.
                If g有無f1(41) = 1 Then
                    有無Y0600B0.Text = "有"
                    有無Y0600B0.ForeColor = Color.Blue
                Else
                    有無Y0600B0.Text = "無"
                    有無Y0600B0.ForeColor = Color.Red
                End If

                ' Y060110 shows FLG25. Its Z partner reads FLG216 from g有無f2.
                If g有無f1(25) = 1 Then
                    有無Y060110.Text = "有"
                    有無Y060110.ForeColor = Color.Blue
                Else
                    有無Y060110.Text = "無"
                    有無Y060110.ForeColor = Color.Red
                End If

                ' Y060110Z shows FLG216. The Z labels of rows 0600 to 0603 take FLG215 to FLG218
                ' in row order.
                If g有無f2(16) = 1 Then
                    有無Y060110Z.Text = "有"
                    有無Y060110Z.ForeColor = Color.Blue
                Else
                    有無Y060110Z.Text = "無"
                    有無Y060110Z.ForeColor = Color.Red
                End If

                ' From here the 0601 labels switch arrays in pairs. 111/111Z read g有無f2(45)/(46)
                ' and 112/112Z read g有無f2(63)/(64). 113/113Z read g有無f3(54)/(55) and 114/114Z read
                ' g有無f3(73)/(74).
                If g有無f2(45) = 1 Then
                    有無Y060111.Text = "有"
                    有無Y060111.ForeColor = Color.Blue
                Else
                    有無Y060111.Text = "無"
                    有無Y060111.ForeColor = Color.Red
                End If

                ' Y060111Z shows FLG246, adjacent to Y060111's FLG245.
                If g有無f2(46) = 1 Then
                    有無Y060111Z.Text = "有"
                    有無Y060111Z.ForeColor = Color.Blue
                Else
                    有無Y060111Z.Text = "無"
                    有無Y060111Z.ForeColor = Color.Red
                End If

                ' Y060112 shows FLG263.
                If g有無f2(63) = 1 Then
                    有無Y060112.Text = "有"
                    有無Y060112.ForeColor = Color.Blue
                Else
                    有無Y060112.Text = "無"
                    有無Y060112.ForeColor = Color.Red
                End If

                ' Y060112Z shows FLG264. FLG265 goes to Y060122.
                If g有無f2(64) = 1 Then
                    有無Y060112Z.Text = "有"
                    有無Y060112Z.ForeColor = Color.Blue
                Else
                    有無Y060112Z.Text = "無"
                    有無Y060112Z.ForeColor = Color.Red
                End If

                ' Y060113 shows FLG354.
                If g有無f3(54) = 1 Then
                    有無Y060113.Text = "有"
                    有無Y060113.ForeColor = Color.Blue
                Else
                    有無Y060113.Text = "無"
                    有無Y060113.ForeColor = Color.Red
                End If

                ' Y060113Z shows FLG355. FLG356 goes to Y060123.
                If g有無f3(55) = 1 Then
                    有無Y060113Z.Text = "有"
                    有無Y060113Z.ForeColor = Color.Blue
                Else
                    有無Y060113Z.Text = "無"
                    有無Y060113Z.ForeColor = Color.Red
                End If

                ' Y060114 shows FLG373.
                If g有無f3(73) = 1 Then
                    有無Y060114.Text = "有"
                    有無Y060114.ForeColor = Color.Blue
                Else
                    有無Y060114.Text = "無"
                    有無Y060114.ForeColor = Color.Red
                End If

                ' Y060114Z shows FLG374. FLG375 goes to Y060124.
                If g有無f3(74) = 1 Then
                    有無Y060114Z.Text = "有"
                    有無Y060114Z.ForeColor = Color.Blue
                Else
                    有無Y060114Z.Text = "無"
                    有無Y060114Z.ForeColor = Color.Red
                End If

                ' Y060120 shows FLG78, the middle of the FLG76 to FLG80 run.
                If g有無f1(78) = 1 Then
                    有無Y060120.Text = "有"
                    有無Y060120.ForeColor = Color.Blue
                Else
                    有無Y060120.Text = "無"
                    有無Y060120.ForeColor = Color.Red
                End If

                ' Y060121 to Y060124 take one flag each, from g有無f2 47 and 65 and g有無f3 56 and 75.
                If g有無f2(47) = 1 Then
                    有無Y060121.Text = "有"
                    有無Y060121.ForeColor = Color.Blue
                Else
                    有無Y060121.Text = "無"
                    有無Y060121.ForeColor = Color.Red
                End If

                ' Each of Y060121 to Y060124 takes the index just after its 11x pair: 45 and 46
                ' then 47, 63 and 64 then 65, 54 and 55 then 56, and 73 and 74 then 75.
                If g有無f2(65) = 1 Then
                    有無Y060122.Text = "有"
                    有無Y060122.ForeColor = Color.Blue
                Else
                    有無Y060122.Text = "無"
                    有無Y060122.ForeColor = Color.Red
                End If

                ' Y060123 shows FLG356.
                If g有無f3(56) = 1 Then
                    有無Y060123.Text = "有"
                    有無Y060123.ForeColor = Color.Blue
                Else
                    有無Y060123.Text = "無"
                    有無Y060123.ForeColor = Color.Red
                End If

                ' Y060124 shows FLG375.
                If g有無f3(75) = 1 Then
                    有無Y060124.Text = "有"
                    有無Y060124.ForeColor = Color.Blue
                Else
                    有無Y060124.Text = "無"
                    有無Y060124.ForeColor = Color.Red
                End If

                ' Y060210 shows FLG26.
                If g有無f1(26) = 1 Then
                    有無Y060210.Text = "有"
                    有無Y060210.ForeColor = Color.Blue
                Else
                    有無Y060210.Text = "無"
                    有無Y060210.ForeColor = Color.Red
                End If

                ' Y060210Z shows FLG217.
                If g有無f2(17) = 1 Then
                    有無Y060210Z.Text = "有"
                    有無Y060210Z.ForeColor = Color.Blue
                Else
                    有無Y060210Z.Text = "無"
                    有無Y060210Z.ForeColor = Color.Red
                End If

                ' Y060220 shows FLG79.
                If g有無f1(79) = 1 Then
                    有無Y060220.Text = "有"
                    有無Y060220.ForeColor = Color.Blue
                Else
                    有無Y060220.Text = "無"
                    有無Y060220.ForeColor = Color.Red
                End If

                ' Y060310 shows FLG27, the last of the 06 10 labels.
                If g有無f1(27) = 1 Then
                    有無Y060310.Text = "有"
                    有無Y060310.ForeColor = Color.Blue
                Else
                    有無Y060310.Text = "無"
                    有無Y060310.ForeColor = Color.Red
                End If

                ' Y060310Z shows FLG218, the last of the 06 Z run. FLG219 is the first flag of the
                ' Y07011K sum.
                If g有無f2(18) = 1 Then
                    有無Y060310Z.Text = "有"
                    有無Y060310Z.ForeColor = Color.Blue
                Else
                    有無Y060310Z.Text = "無"
                    有無Y060310Z.ForeColor = Color.Red
                End If

                ' Y060320 shows FLG80, the end of the FLG76 to FLG80 run.
                If g有無f1(80) = 1 Then
                    有無Y060320.Text = "有"
                    有無Y060320.ForeColor = Color.Blue
                Else
                    有無Y060320.Text = "無"
                    有無Y060320.ForeColor = Color.Red
                End If

                ' Y060400 shows FLG62, between the 08 block that ends at FLG61 and the 50 F run
                ' that starts at FLG63.
                If g有無f1(62) = 1 Then
                    有無Y060400.Text = "有"
                    有無Y060400.ForeColor = Color.Blue
                Else
                    有無Y060400.Text = "無"
                    有無Y060400.ForeColor = Color.Red
                End If

                ' The 0900 labels read g有無f1 28, 81, 87, 88, 68 and 82 in page order, not in index
                ' order.
                If g有無f1(28) = 1 Then
                    有無Y090010.Text = "有"
                    有無Y090010.ForeColor = Color.Blue
                Else
                    有無Y090010.Text = "無"
                    有無Y090010.ForeColor = Color.Red
                End If

                ' Y090020 shows FLG81.
                If g有無f1(81) = 1 Then
                    有無Y090020.Text = "有"
                    有無Y090020.ForeColor = Color.Blue
                Else
                    有無Y090020.Text = "無"
                    有無Y090020.ForeColor = Color.Red
                End If

                ' Y090030 shows FLG87.
                If g有無f1(87) = 1 Then
                    有無Y090030.Text = "有"
                    有無Y090030.ForeColor = Color.Blue
                Else
                    有無Y090030.Text = "無"
                    有無Y090030.ForeColor = Color.Red
                End If

                ' Y090040 shows FLG88.
                If g有無f1(88) = 1 Then
                    有無Y090040.Text = "有"
                    有無Y090040.ForeColor = Color.Blue
                Else
                    有無Y090040.Text = "無"
                    有無Y090040.ForeColor = Color.Red
                End If

                ' Y090050 shows FLG68, between Y060050's FLG67 and Y0500H's FLG69.
                If g有無f1(68) = 1 Then
                    有無Y090050.Text = "有"
                    有無Y090050.ForeColor = Color.Blue
                Else
                    有無Y090050.Text = "無"
                    有無Y090050.ForeColor = Color.Red
                End If

                ' Y090060 shows FLG82.
                If g有無f1(82) = 1 Then
                    有無Y090060.Text = "有"
                    有無Y090060.ForeColor = Color.Blue
                Else
                    有無Y090060.Text = "無"
                    有無Y090060.ForeColor = Color.Red
                End If

                ' Y090110 shows FLG29. The 10 labels of rows 0900, 0901 and 0902 read FLG28, FLG29
                ' and FLG30.
                If g有無f1(29) = 1 Then
                    有無Y090110.Text = "有"
                    有無Y090110.ForeColor = Color.Blue
                Else
                    有無Y090110.Text = "無"
                    有無Y090110.ForeColor = Color.Red
                End If

                ' Y090111 and Y090112 read g有無f2(48) and g有無f3(57). Y090121 and Y090122 below read
                ' g有無f2(49) and g有無f3(58).
                If g有無f2(48) = 1 Then
                    有無Y090111.Text = "有"
                    有無Y090111.ForeColor = Color.Blue
                Else
                    有無Y090111.Text = "無"
                    有無Y090111.ForeColor = Color.Red
                End If

                ' Y090112 shows FLG357.
                If g有無f3(57) = 1 Then
                    有無Y090112.Text = "有"
                    有無Y090112.ForeColor = Color.Blue
                Else
                    有無Y090112.Text = "無"
                    有無Y090112.ForeColor = Color.Red
                End If

                ' Y090120 shows FLG83. The 20 labels of rows 0901 and 0902 read FLG83 and FLG84.
                If g有無f1(83) = 1 Then
                    有無Y090120.Text = "有"
                    有無Y090120.ForeColor = Color.Blue
                Else
                    有無Y090120.Text = "無"
                    有無Y090120.ForeColor = Color.Red
                End If

                ' Y090121 shows FLG249.
                If g有無f2(49) = 1 Then
                    有無Y090121.Text = "有"
                    有無Y090121.ForeColor = Color.Blue
                Else
                    有無Y090121.Text = "無"
                    有無Y090121.ForeColor = Color.Red
                End If

                ' Y090122 shows FLG358.
                If g有無f3(58) = 1 Then
                    有無Y090122.Text = "有"
                    有無Y090122.ForeColor = Color.Blue
                Else
                    有無Y090122.Text = "無"
                    有無Y090122.ForeColor = Color.Red
                End If

                ' Y090210 shows FLG30.
                If g有無f1(30) = 1 Then
                    有無Y090210.Text = "有"
                    有無Y090210.ForeColor = Color.Blue
                Else
                    有無Y090210.Text = "無"
                    有無Y090210.ForeColor = Color.Red
                End If

                ' Y090220 shows FLG84.
                If g有無f1(84) = 1 Then
                    有無Y090220.Text = "有"
                    有無Y090220.ForeColor = Color.Blue
                Else
                    有無Y090220.Text = "無"
                    有無Y090220.ForeColor = Color.Red
                End If

                ' Y10 shows FLG31. Y10, Y1101 and Y21 read FLG31, FLG32 and FLG33 in that order.
                If g有無f1(31) = 1 Then
                    有無Y10.Text = "有"
                    有無Y10.ForeColor = Color.Blue
                Else
                    有無Y10.Text = "無"
                    有無Y10.ForeColor = Color.Red
                End If

                ' Y1101 shows FLG32.
                If g有無f1(32) = 1 Then
                    有無Y1101.Text = "有"
                    有無Y1101.ForeColor = Color.Blue
                Else
                    有無Y1101.Text = "無"
                    有無Y1101.ForeColor = Color.Red
                End If

                ' Y1102 reads g有無f3(59), while Y1101 above reads g有無f1(32).
                If g有無f3(59) = 1 Then
                    有無Y1102.Text = "有"
                    有無Y1102.ForeColor = Color.Blue
                Else
                    有無Y1102.Text = "無"
                    有無Y1102.ForeColor = Color.Red
                End If

                ' Y21 shows FLG33.
                If g有無f1(33) = 1 Then
                    有無Y21.Text = "有"
                    有無Y21.ForeColor = Color.Blue
                Else
                    有無Y21.Text = "無"
                    有無Y21.ForeColor = Color.Red
                End If

                ' Y0100 shows FLG35, and Y0102 takes FLG36 next.
                If g有無f1(35) = 1 Then
                    有無Y0100.Text = "有"
                    有無Y0100.ForeColor = Color.Blue
                Else
                    有無Y0100.Text = "無"
                    有無Y0100.ForeColor = Color.Red
                End If

                ' Y0102 shows FLG36.
                If g有無f1(36) = 1 Then
                    有無Y0102.Text = "有"
                    有無Y0102.ForeColor = Color.Blue
                Else
                    有無Y0102.Text = "無"
                    有無Y0102.ForeColor = Color.Red
                End If

                ' K0404 shows FLG37. The four K04 labels take FLG37 to FLG40 in order, each B
                ' label directly after its partner.
                If g有無f1(37) = 1 Then
                    有無K0404.Text = "有"
                    有無K0404.ForeColor = Color.Blue
                Else
                    有無K0404.Text = "無"
                    有無K0404.ForeColor = Color.Red
                End If

                ' K0404B shows FLG38.
                If g有無f1(38) = 1 Then
                    有無K0404B.Text = "有"
                    有無K0404B.ForeColor = Color.Blue
                Else
                    有無K0404B.Text = "無"
                    有無K0404B.ForeColor = Color.Red
                End If

                ' K0405 shows FLG39.
                If g有無f1(39) = 1 Then
                    有無K0405.Text = "有"
                    有無K0405.ForeColor = Color.Blue
                Else
                    有無K0405.Text = "無"
                    有無K0405.ForeColor = Color.Red
                End If

                ' K0405B shows FLG40. It is the last label test, and Disconnect follows directly
                ' once the If ends.
                If g有無f1(40) = 1 Then
                    有無K0405B.Text = "有"
                    有無K0405B.ForeColor = Color.Blue
                Else
                    有無K0405B.Text = "無"
                    有無K0405B.ForeColor = Color.Red
                End If

            Else
                有無Y03.Text = ""
                有無Y03.ForeColor = Color.Red
                有無Y04.Text = ""
                有無Y04.ForeColor = Color.Red
                有無NB.Text = ""
                有無NB.ForeColor = Color.Red
                有無NC1.Text = ""
                有無NC1.ForeColor = Color.Red
                有無NC2.Text = ""
                有無NC2.ForeColor = Color.Red
                有無NC3.Text = ""
                有無NC3.ForeColor = Color.Red
                有無NCB.Text = ""
                有無NCB.ForeColor = Color.Red
                有無NG.Text = ""
                有無NG.ForeColor = Color.Red
                有無Y0500.Text = ""
                有無Y0500.ForeColor = Color.Red
                有無Y0500H.Text = ""
                有無Y0500H.ForeColor = Color.Red
                有無Y0501.Text = ""
                有無Y0501.ForeColor = Color.Red
                有無Y0501H.Text = ""
                有無Y0501H.ForeColor = Color.Red
                有無Y0502.Text = ""
                有無Y0502.ForeColor = Color.Red
                有無Y0502H.Text = ""
                有無Y0502H.ForeColor = Color.Red
                有無Y070110F.Text = ""
                有無Y070110F.ForeColor = Color.Red
                有無Y070110FZ.Text = ""
                有無Y070110FZ.ForeColor = Color.Red
                有無Y070110.Text = ""
                有無Y070110.ForeColor = Color.Red
                有無Y07011K.Text = ""
                有無Y07011K.ForeColor = Color.Red
                有無Y070130F.Text = ""
                有無Y070130F.ForeColor = Color.Red
                有無Y070130.Text = ""
                有無Y070130.ForeColor = Color.Red
                有無Y070150F.Text = ""
                有無Y070150F.ForeColor = Color.Red
                有無Y070150.Text = ""
                有無Y070150.ForeColor = Color.Red
                有無Y070160F.Text = ""
                有無Y070160F.ForeColor = Color.Red
                有無Y070160.Text = ""
                有無Y070160.ForeColor = Color.Red
                有無Y070210F.Text = ""
                有無Y070210F.ForeColor = Color.Red
                有無Y070210FZ.Text = ""
                有無Y070210FZ.ForeColor = Color.Red
                有無Y070210.Text = ""
                有無Y070210.ForeColor = Color.Red
                有無Y07021K.Text = ""
                有無Y07021K.ForeColor = Color.Red
                有無Y070220F.Text = ""
                有無Y070220F.ForeColor = Color.Red
                有無Y070220.Text = ""
                有無Y070220.ForeColor = Color.Red
                有無Y07022K.Text = ""
                有無Y07022K.ForeColor = Color.Red
                有無Y070230F.Text = ""
                有無Y070230F.ForeColor = Color.Red
                有無Y070230.Text = ""
                有無Y070230.ForeColor = Color.Red
                有無Y070240F.Text = ""
                有無Y070240F.ForeColor = Color.Red
                有無Y070240.Text = ""
                有無Y070240.ForeColor = Color.Red
                有無Y070250F.Text = ""
                有無Y070250F.ForeColor = Color.Red
                有無Y070250.Text = ""
                有無Y070250.ForeColor = Color.Red
                有無Y070260F.Text = ""
                有無Y070260F.ForeColor = Color.Red
                有無Y070260.Text = ""
                有無Y070260.ForeColor = Color.Red
                有無Y070310F.Text = ""
                有無Y070310F.ForeColor = Color.Red
                有無Y070310.Text = ""
                有無Y070310.ForeColor = Color.Red
                有無Y07031K.Text = ""
                有無Y07031K.ForeColor = Color.Red
                有無Y070320F.Text = ""
                有無Y070320F.ForeColor = Color.Red
                有無Y070320.Text = ""
                有無Y070320.ForeColor = Color.Red
                有無Y07032K.Text = ""
                有無Y07032K.ForeColor = Color.Red
                有無Y070330F.Text = ""
                有無Y070330F.ForeColor = Color.Red
                有無Y070330.Text = ""
                有無Y070330.ForeColor = Color.Red
                有無Y070340F.Text = ""
                有無Y070340F.ForeColor = Color.Red
                有無Y070340.Text = ""
                有無Y070340.ForeColor = Color.Red
                有無Y070350F.Text = ""
                有無Y070350F.ForeColor = Color.Red
                有無Y070350.Text = ""
                有無Y070350.ForeColor = Color.Red
                有無Y070360F.Text = ""
                有無Y070360F.ForeColor = Color.Red
                有無Y070360.Text = ""
                有無Y070360.ForeColor = Color.Red
                有無Y070410F.Text = ""
                有無Y070410F.ForeColor = Color.Red
                有無Y070410.Text = ""
                有無Y070410.ForeColor = Color.Red
                有無Y07041K.Text = ""
                有無Y07041K.ForeColor = Color.Red
                有無Y070430F.Text = ""
                有無Y070430F.ForeColor = Color.Red
                有無Y070430.Text = ""
                有無Y070430.ForeColor = Color.Red
                有無Y070450F.Text = ""
                有無Y070450F.ForeColor = Color.Red
                有無Y070450.Text = ""
                有無Y070450.ForeColor = Color.Red
                有無Y070460F.Text = ""
                有無Y070460F.ForeColor = Color.Red
                有無Y070460.Text = ""
                有無Y070460.ForeColor = Color.Red
                有無Y080100F.Text = ""
                有無Y080100F.ForeColor = Color.Red
                有無Y080100.Text = ""
                有無Y080100.ForeColor = Color.Red
                有無Y080210F.Text = ""
                有無Y080210F.ForeColor = Color.Red
                有無Y080210FZ.Text = ""
                有無Y080210FZ.ForeColor = Color.Red
                有無Y080210.Text = ""
                有無Y080210.ForeColor = Color.Red
                有無Y080220F.Text = ""
                有無Y080220F.ForeColor = Color.Red
                有無Y080220.Text = ""
                有無Y080220.ForeColor = Color.Red
                有無Y080310F.Text = ""
                有無Y080310F.ForeColor = Color.Red
                有無Y080310.Text = ""
                有無Y080310.ForeColor = Color.Red
                有無Y080320F.Text = ""
                有無Y080320F.ForeColor = Color.Red
                有無Y080320.Text = ""
                有無Y080320.ForeColor = Color.Red
                有無Y080400F.Text = ""
                有無Y080400F.ForeColor = Color.Red
                有無Y080400.Text = ""
                有無Y080400.ForeColor = Color.Red
                有無Y060010.Text = ""
                有無Y060010.ForeColor = Color.Red
                有無Y060010Z.Text = ""
                有無Y060010Z.ForeColor = Color.Red
                有無Y060020.Text = ""
                有無Y060020.ForeColor = Color.Red
                有無Y060030.Text = ""
                有無Y060030.ForeColor = Color.Red
                有無Y060040.Text = ""
                有無Y060040.ForeColor = Color.Red
                有無Y060050.Text = ""
                有無Y060050.ForeColor = Color.Red
                有無Y060060.Text = ""
                有無Y060060.ForeColor = Color.Red
                有無Y0600B0.Text = ""
                有無Y0600B0.ForeColor = Color.Red
                有無Y060110.Text = ""
                有無Y060110.ForeColor = Color.Red
                有無Y060110Z.Text = ""
                有無Y060110Z.ForeColor = Color.Red
                有無Y060111.Text = ""
                有無Y060111.ForeColor = Color.Red
                有無Y060111Z.Text = ""
                有無Y060111Z.ForeColor = Color.Red
                有無Y060112.Text = ""
                有無Y060112.ForeColor = Color.Red
                有無Y060112Z.Text = ""
                有無Y060112Z.ForeColor = Color.Red
                有無Y060113.Text = ""
                有無Y060113.ForeColor = Color.Red
                有無Y060113Z.Text = ""
                有無Y060113Z.ForeColor = Color.Red
                有無Y060114.Text = ""
                有無Y060114.ForeColor = Color.Red
                有無Y060114Z.Text = ""
                有無Y060114Z.ForeColor = Color.Red
                有無Y060120.Text = ""
                有無Y060120.ForeColor = Color.Red
                有無Y060121.Text = ""
                有無Y060121.ForeColor = Color.Red
                有無Y060122.Text = ""
                有無Y060122.ForeColor = Color.Red
                有無Y060123.Text = ""
                有無Y060123.ForeColor = Color.Red
                有無Y060124.Text = ""
                有無Y060124.ForeColor = Color.Red
                有無Y060210.Text = ""
                有無Y060210.ForeColor = Color.Red
                有無Y060210Z.Text = ""
                有無Y060210Z.ForeColor = Color.Red
                有無Y060220.Text = ""
                有無Y060220.ForeColor = Color.Red
                有無Y060310.Text = ""
                有無Y060310.ForeColor = Color.Red
                有無Y060310Z.Text = ""
                有無Y060310Z.ForeColor = Color.Red
                有無Y060320.Text = ""
                有無Y060320.ForeColor = Color.Red
                有無Y060400.Text = ""
                有無Y060400.ForeColor = Color.Red
                有無Y090010.Text = ""
                有無Y090010.ForeColor = Color.Red
                有無Y090020.Text = ""
                有無Y090020.ForeColor = Color.Red
                有無Y090030.Text = ""
                有無Y090030.ForeColor = Color.Red
                有無Y090040.Text = ""
                有無Y090040.ForeColor = Color.Red
                有無Y090050.Text = ""
                有無Y090050.ForeColor = Color.Red
                有無Y090060.Text = ""
                有無Y090060.ForeColor = Color.Red
                有無Y090110.Text = ""
                有無Y090110.ForeColor = Color.Red
                有無Y090111.Text = ""
                有無Y090111.ForeColor = Color.Red
                有無Y090112.Text = ""
                有無Y090112.ForeColor = Color.Red
                有無Y090120.Text = ""
                有無Y090120.ForeColor = Color.Red
                有無Y090121.Text = ""
                有無Y090121.ForeColor = Color.Red
                有無Y090122.Text = ""
                有無Y090122.ForeColor = Color.Red
                有無Y090210.Text = ""
                有無Y090210.ForeColor = Color.Red
                有無Y090220.Text = ""
                有無Y090220.ForeColor = Color.Red
                有無Y10.Text = ""
                有無Y10.ForeColor = Color.Red
                有無Y1101.Text = ""
                有無Y1101.ForeColor = Color.Red
                有無Y1102.Text = ""
                有無Y1102.ForeColor = Color.Red
                有無Y21.Text = ""
                有無Y21.ForeColor = Color.Red
                有無Y0100.Text = ""
                有無Y0100.ForeColor = Color.Red
                有無Y0102.Text = ""
                有無Y0102.ForeColor = Color.Red
                有無K0404.Text = ""
                有無K0404.ForeColor = Color.Red
                有無K0404B.Text = ""
                有無K0404B.ForeColor = Color.Red
                有無K0405.Text = ""
                有無K0405.ForeColor = Color.Red
                有無K0405B.Text = ""
                有無K0405B.ForeColor = Color.Red
            End If

            ' Reached only when nothing above threw an exception. The Finally below disposes
            ' OdbcDb whether or not this point was reached.
            OdbcDb.Disconnect()
            ' Reached only on the success path. On an exception, control jumps past this call to
            ' the Catch, and the Finally disposes only OdbcDb.
            OdbcDbSetLedgerN.Dispose()

        Catch ex As Exception
            ' Any exception from connecting, querying, copying a column or setting a label ends
            ' here as a message titled 有無Set. Flags copied before the failure keep their new
            ' values and later ones stay 0. Labels not yet set keep what they showed before this
            ' call.
            JMsgBox("有無Set", ex.Message)
        Finally
            ' Runs on every exit from the Try, including when Connect itself threw.
            OdbcDb.Dispose()
        End Try

    End Sub

End Class
